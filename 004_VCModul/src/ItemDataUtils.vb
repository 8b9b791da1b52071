''' <summary>
''' Forwards each call unchanged to the VB6 compatibility support library's GetItemString,
''' GetItemData, SetItemString and SetItemData. Callers reach both the text and the integer data
''' attached to a control's list entries through one class. Checks on the control and the index are
''' left to that library.
''' </summary>
Public Class ItemDataUtils
    Public Shared Function GetItemString(ByVal ctrl As Windows.Forms.Control, ByVal iIndex As Integer) As String
        Return Compatibility.VB6.Support.GetItemString(ctrl, iIndex)
    End Function

    Public Shared Function GetItemData(ByVal ctrl As Windows.Forms.Control, ByVal iIndex As Integer) As Integer
        Return Compatibility.VB6.Support.GetItemData(ctrl, iIndex)
    End Function

    Public Shared Sub SetItemString(ByVal ctrl As Windows.Forms.Control, ByVal iIndex As Integer, ByVal sTxt As String)
        Compatibility.VB6.Support.SetItemString(ctrl, iIndex, sTxt)
    End Sub

    Public Shared Sub SetItemData(ByVal ctrl As Windows.Forms.Control, ByVal iIndex As Integer, ByVal iData As Integer)
        Compatibility.VB6.Support.SetItemData(ctrl, iIndex, iData)
    End Sub
End Class
