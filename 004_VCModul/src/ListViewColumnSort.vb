''' <summary>
''' Sortierung einer ListView nach einer Spalte (ListView.ListViewItemSorter). Zahlen und Datumswerte
''' werden als solche verglichen, sonst der Text ohne Beachtung der Groß-/Kleinschreibung.
''' </summary>
Public Class ListViewColumnSort
    Implements IComparer

    Private Const C_Ascending As String = " ▲"
    Private Const C_Descending As String = " ▼"

    ''' <summary>
    ''' Column to sort by (0 = item text).
    ''' </summary>
    Public Property SortColumn As Integer = 0

    ''' <summary>
    ''' None leaves the order unchanged.
    ''' </summary>
    Public Property Order As SortOrder = SortOrder.None

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        If Order = SortOrder.None Then Return 0

        Dim iResult As Integer = CompareTexts(GetColumnText(TryCast(x, ListViewItem)), GetColumnText(TryCast(y, ListViewItem)))
        If Order = SortOrder.Descending Then iResult = -iResult
        Return iResult
    End Function

    Private Function GetColumnText(ByVal item As ListViewItem) As String
        If item Is Nothing Then Return ""
        If SortColumn < 0 OrElse SortColumn >= item.SubItems.Count Then Return ""
        Return item.SubItems(SortColumn).Text
    End Function

    Private Shared Function CompareTexts(ByVal s1 As String, ByVal s2 As String) As Integer
        Dim d1 As Double, d2 As Double
        If Double.TryParse(s1, d1) AndAlso Double.TryParse(s2, d2) Then Return d1.CompareTo(d2)

        Dim dt1 As Date, dt2 As Date
        If Date.TryParse(s1, dt1) AndAlso Date.TryParse(s2, dt2) Then Return dt1.CompareTo(dt2)

        Return String.Compare(s1, s2, StringComparison.CurrentCultureIgnoreCase)
    End Function

    ''' <summary>
    ''' Marks the sort column in its header with an arrow for lv.Sorting (▲ ascending,
    ''' ▼ descending) and removes the mark from all other columns.
    ''' </summary>
    Public Shared Sub ShowSortDirection(ByVal lv As ListView, ByVal iColumn As Integer)
        If lv Is Nothing Then Exit Sub

        For i As Integer = 0 To lv.Columns.Count - 1
            Dim sText As String = lv.Columns(i).Text
            If sText.EndsWith(C_Ascending) OrElse sText.EndsWith(C_Descending) Then sText = sText.Substring(0, sText.Length - C_Ascending.Length)

            If i = iColumn Then
                If lv.Sorting = SortOrder.Ascending Then
                    sText &= C_Ascending
                ElseIf lv.Sorting = SortOrder.Descending Then
                    sText &= C_Descending
                End If
            End If
            lv.Columns(i).Text = sText
        Next
    End Sub

End Class
