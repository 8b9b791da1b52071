' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.Support (the VB6 compatibility library),
' which can't be had here. Only the per-item text and data of ListBox and ComboBox that
' ItemDataUtils calls. The data of an item is kept beside the list, keyed by the item object.

Imports System.Runtime.CompilerServices

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public NotInheritable Class Support

        ' Item object -> ItemData, one table per list control.
        Private Shared ReadOnly mItemData As New ConditionalWeakTable(Of Control, Dictionary(Of Object, Integer))

        Private Sub New()
        End Sub

        Private Shared Function GetItems(ByVal ctrl As Control) As IList
            If TypeOf ctrl Is ListBox Then Return DirectCast(ctrl, ListBox).Items
            If TypeOf ctrl Is ComboBox Then Return DirectCast(ctrl, ComboBox).Items
            Throw New ArgumentException("ListBox or ComboBox expected", "ctrl")
        End Function

        Private Shared Function GetDataTable(ByVal ctrl As Control) As Dictionary(Of Object, Integer)
            Return mItemData.GetValue(ctrl, Function(c) New Dictionary(Of Object, Integer)(New ItemComparer()))
        End Function

        ''' <summary>Text shown for the item at iIndex.</summary>
        Public Shared Function GetItemString(ByVal ctrl As Control, ByVal iIndex As Integer) As String
            Return DirectCast(ctrl, ListControl).GetItemText(GetItems(ctrl)(iIndex))
        End Function

        ''' <summary>Replaces the item at iIndex by the text sTxt. Its ItemData stays.</summary>
        Public Shared Sub SetItemString(ByVal ctrl As Control, ByVal iIndex As Integer, ByVal sTxt As String)
            Dim items As IList = GetItems(ctrl)
            Dim tbl = GetDataTable(ctrl)
            Dim oldItem As Object = items(iIndex)
            Dim iData As Integer
            Dim hasData As Boolean = tbl.TryGetValue(oldItem, iData)
            If hasData Then tbl.Remove(oldItem)
            items(iIndex) = sTxt
            If hasData Then tbl(items(iIndex)) = iData
        End Sub

        ''' <summary>ItemData of the item at iIndex; 0 if none was set.</summary>
        Public Shared Function GetItemData(ByVal ctrl As Control, ByVal iIndex As Integer) As Integer
            Dim iData As Integer
            GetDataTable(ctrl).TryGetValue(GetItems(ctrl)(iIndex), iData)
            Return iData
        End Function

        Public Shared Sub SetItemData(ByVal ctrl As Control, ByVal iIndex As Integer, ByVal iData As Integer)
            GetDataTable(ctrl)(GetItems(ctrl)(iIndex)) = iData
        End Sub

        ' Items are told apart by reference (the object in the list), not by their text.
        Private Class ItemComparer
            Implements IEqualityComparer(Of Object)

            Public Overloads Function Equals(ByVal x As Object, ByVal y As Object) As Boolean Implements IEqualityComparer(Of Object).Equals
                Return x Is y
            End Function

            Public Overloads Function GetHashCode(ByVal obj As Object) As Integer Implements IEqualityComparer(Of Object).GetHashCode
                Return RuntimeHelpers.GetHashCode(obj)
            End Function
        End Class

    End Class

End Namespace
