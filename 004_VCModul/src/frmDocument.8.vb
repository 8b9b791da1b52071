Option Strict Off
Option Explicit On
Imports System.Drawing.Printing
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Stores the document built by Auslesung, Stammdaten, BetriebsTagebuch or Eichprotokoll as
''' ProtDir\key.htm and shows it. Once the document is loaded, htmlDocument_DownloadComplete gives
''' the file its lasting name (FNr_Datum_hhmm_Messstelle_Art.htm).
''' Under Mono the WebBrowser has no engine (Gecko/libgluezilla is not there): it shows nothing and
''' cannot print. There the document is shown as laid-out text in its place and printed from that
''' text on the default printer.
''' </summary>
Partial Friend Class frmDocument

    Private ReadOnly bTextView As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
    Private txtDocument As TextBox
    Private sPrintLines() As String
    Private iPrintLine As Integer

    ''' <summary>
    ''' key, FactoryNumber, MeasureDate, MeasurePlace and DocumentChar must be set. Returns False
    ''' (after a message) when the document cannot be stored.
    ''' </summary>
    Public Function ShowDocument(ByVal sHtml As String) As Boolean
        Dim sFile As String

        If Not Directory.Exists(ProtDir) Then
            MsgBox(FLanguageUtils.GetItem(362, "Kein gültiges Protokollverzeichnis!", ""), MsgBoxStyle.Exclamation)
            Return False
        End If
        sFile = ProtDir & "\" & key & ".htm"
        Try
            File.WriteAllText(sFile, sHtml, New UTF8Encoding(True))
        Catch ex As Exception
            MyLogging.WriteExceptionLog(ex)
            MsgBox(ex.Message & vbCr & sFile, MsgBoxStyle.Exclamation)
            Return False
        End Try

        frmManager.iDocCount = frmManager.iDocCount + 1
        If bTextView Then
            txtDocument = New TextBox With {.Multiline = True, .ReadOnly = True, .WordWrap = False,
                .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .BackColor = Color.White,
                .Font = New Font(FontFamily.GenericMonospace, 9.0!)}
            txtDocument.Text = HtmlToText(sHtml)
            htmldocument.Visible = False
            Panel1.Controls.Add(txtDocument)
            Me.Show()
            htmlDocument_DownloadComplete()
        Else
            htmldocument.Navigate(New Uri(Path.GetFullPath(sFile)))
            Me.Show()
        End If
        Return True
    End Function

    Private Sub htmldocument_DocumentCompleted(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs) Handles htmldocument.DocumentCompleted
        htmlDocument_DownloadComplete()
    End Sub

    ''' <summary>
    ''' Print button with the text view: cmdPrint_Click's WebBrowser calls do nothing there. Like
    ''' there, PrintPrompt = 1 (the default) shows the print preview first; its printer button prints.
    ''' </summary>
    Private Sub cmdPrint_TextView(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdPrint.Click
        If txtDocument Is Nothing Then Exit Sub
        Try
            Using pd As New PrintDocument
                pd.DocumentName = FactoryNumber & " " & DocumentType
                AddHandler pd.BeginPrint, Sub(s, ev) iPrintLine = 0
                AddHandler pd.PrintPage, AddressOf PrintTextPage
                sPrintLines = txtDocument.Lines
                If basSystem.ReadPrivateProfileString(basMain.GetVCIniFile(), "Einstellungen", "PrintPrompt", "1", True) = "1" Then
                    Using dlg As New PrintPreviewDialog
                        dlg.Document = pd
                        dlg.ClientSize = New Size(800, 600)
                        ' Mono's preview (a ToolBar) leaves its printer button without action: it prints here,
                        ' to the printer and not to the preview the document was last drawn for.
                        For Each tb As ToolBar In dlg.Controls.OfType(Of ToolBar)()
                            AddHandler tb.ButtonClick, Sub(s, ev) If ev.Button Is tb.Buttons(0) Then pd.PrintController = New StandardPrintController() : pd.Print()
                        Next
                        dlg.ShowDialog(Me)
                    End Using
                Else
                    pd.Print()
                End If
            End Using
        Catch ex As Exception
            MyLogging.WriteExceptionLog(ex)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' One page of text lines; the font is made small enough for the longest line to fit.
    ''' </summary>
    Private Sub PrintTextPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim rBounds As Rectangle = e.MarginBounds
        Dim sLongest As String = sPrintLines.OrderByDescending(Function(s) s.Length).FirstOrDefault()
        Dim sngSize As Single = 10.0!
        Using fTest As New Font(FontFamily.GenericMonospace, sngSize)
            Dim sngWidth As Single = e.Graphics.MeasureString(If(sLongest, "") & "M", fTest, PointF.Empty, StringFormat.GenericTypographic).Width
            If sngWidth > rBounds.Width Then sngSize = Math.Max(5.0!, sngSize * rBounds.Width / sngWidth)
        End Using
        Using fPrint As New Font(FontFamily.GenericMonospace, sngSize)
            Dim sngLine As Single = fPrint.GetHeight(e.Graphics)
            Dim sngY As Single = rBounds.Top
            MyHelper.PreparePrintPage(e.Graphics)
            While iPrintLine < sPrintLines.Length AndAlso sngY + sngLine <= rBounds.Bottom
                e.Graphics.DrawString(sPrintLines(iPrintLine), fPrint, Brushes.Black, rBounds.Left, sngY, StringFormat.GenericTypographic)
                sngY += sngLine
                iPrintLine += 1
            End While
        End Using
        e.HasMorePages = iPrintLine < sPrintLines.Length
    End Sub

    ''' <summary>
    ''' Text of an HTML document for a fixed-width font: each table row on lines of its own with its
    ''' cells in columns (a table inside a cell runs on as text of that cell), headings, paragraphs,
    ''' line breaks and rules on lines of their own; style, title and images are left out.
    ''' </summary>
    Friend Shared Function HtmlToText(ByVal sHtml As String) As String
        Const C_MaxLine As Integer = 100
        Dim lstOut As New List(Of String)
        Dim sbLine As New StringBuilder
        Dim lstRows As New List(Of List(Of String))
        Dim lstCells As List(Of String) = Nothing
        Dim sbCell As StringBuilder = Nothing
        Dim iDepth As Integer = 0

        sHtml = Regex.Replace(sHtml, "<!--.*?-->|<!DOCTYPE[^>]*>|<(style|script|title)\b.*?</\1\s*>", "", RegexOptions.Singleline Or RegexOptions.IgnoreCase)

        ' Ends the open cell and row of the outer table.
        Dim CloseCell = Sub()
                            If sbCell IsNot Nothing Then lstCells.Add(sbCell.ToString().Trim())
                            sbCell = Nothing
                        End Sub
        Dim CloseRow = Sub()
                           CloseCell()
                           If lstCells IsNot Nothing Then lstRows.Add(lstCells)
                           lstCells = Nothing
                       End Sub
        Dim FlushLine = Sub()
                            If sbLine.ToString().Trim() <> "" Then lstOut.AddRange(WrapText(sbLine.ToString().Trim(), C_MaxLine))
                            sbLine.Clear()
                        End Sub

        For Each m As Match In Regex.Matches(sHtml, "<(/?)([a-zA-Z0-9]+)[^>]*>|[^<]+|<")
            Dim sTag As String = m.Groups(2).Value.ToLowerInvariant()
            Dim bEnd As Boolean = m.Groups(1).Value = "/"
            If sTag = "" Then
                Dim sText As String = Regex.Replace(WebUtility.HtmlDecode(m.Value), "\s+", " ")
                If sbCell IsNot Nothing Then
                    sbCell.Append(sText)
                ElseIf iDepth = 0 Then
                    sbLine.Append(sText)
                End If
                Continue For
            End If
            Select Case sTag
                Case "table"
                    If Not bEnd Then
                        If iDepth = 0 Then FlushLine()
                        iDepth += 1
                    ElseIf iDepth > 0 Then
                        iDepth -= 1
                        If iDepth = 0 Then
                            CloseRow()
                            lstOut.AddRange(LayoutTable(lstRows))
                            lstRows.Clear()
                        End If
                    End If
                Case "tr"
                    If iDepth = 1 Then
                        CloseRow()
                        If Not bEnd Then lstCells = New List(Of String)
                    ElseIf sbCell IsNot Nothing Then
                        sbCell.Append(vbLf)
                    End If
                Case "td", "th"
                    If iDepth = 1 Then
                        CloseCell()
                        If Not bEnd Then
                            If lstCells Is Nothing Then lstCells = New List(Of String)
                            sbCell = New StringBuilder
                        End If
                    ElseIf sbCell IsNot Nothing Then
                        sbCell.Append(" ")
                    End If
                Case "br", "p", "div", "li", "h1", "h2", "h3", "h4", "h5", "h6", "hr"
                    If sbCell IsNot Nothing Then
                        sbCell.Append(vbLf)
                    ElseIf iDepth = 0 Then
                        FlushLine()
                        If sTag = "hr" Then lstOut.Add(New String("-"c, C_MaxLine))
                    End If
            End Select
        Next
        CloseRow()
        If lstRows.Count > 0 Then lstOut.AddRange(LayoutTable(lstRows))
        FlushLine()

        ' No more than one empty line in a row.
        Dim lstText As New List(Of String)
        For Each sLine As String In lstOut
            If sLine.Trim() <> "" OrElse (lstText.Count > 0 AndAlso lstText(lstText.Count - 1) <> "") Then lstText.Add(sLine.TrimEnd())
        Next
        Return String.Join(vbCrLf, lstText).Trim(ChrW(13), ChrW(10))
    End Function

    ''' <summary>
    ''' Lines of a table: each column as wide as its widest cell line (at most 40 characters), the
    ''' cells of a row side by side, wrapped within their column.
    ''' </summary>
    Private Shared Function LayoutTable(ByVal lstRows As List(Of List(Of String))) As List(Of String)
        Const C_MaxCol As Integer = 40
        Dim lstLines As New List(Of String)
        Dim iCols As Integer = lstRows.Select(Function(r) r.Count).DefaultIfEmpty(0).Max()
        Dim iWidth(iCols - 1) As Integer

        For Each row As List(Of String) In lstRows
            For i As Integer = 0 To row.Count - 1
                For Each sPart As String In row(i).Split(ChrW(10))
                    iWidth(i) = Math.Min(C_MaxCol, Math.Max(iWidth(i), sPart.Trim().Length))
                Next
            Next
        Next
        For Each row As List(Of String) In lstRows
            Dim lstCellLines As New List(Of List(Of String))
            For i As Integer = 0 To row.Count - 1
                Dim lstWrapped As New List(Of String)
                For Each sPart As String In row(i).Split(ChrW(10))
                    If sPart.Trim() <> "" Then lstWrapped.AddRange(WrapText(sPart.Trim(), Math.Max(1, iWidth(i))))
                Next
                lstCellLines.Add(lstWrapped)
            Next
            Dim iHeight As Integer = lstCellLines.Select(Function(c) c.Count).DefaultIfEmpty(0).Max()
            For iLine As Integer = 0 To iHeight - 1
                Dim sb As New StringBuilder
                For i As Integer = 0 To lstCellLines.Count - 1
                    If iWidth(i) = 0 Then Continue For
                    Dim sPart As String = If(iLine < lstCellLines(i).Count, lstCellLines(i)(iLine), "")
                    sb.Append(sPart.PadRight(iWidth(i))).Append("  ")
                Next
                lstLines.Add(sb.ToString().TrimEnd())
            Next
        Next
        lstLines.Add("")
        Return lstLines
    End Function

    ''' <summary>
    ''' Breaks a text into lines of at most iWidth characters, at spaces where there are any.
    ''' </summary>
    Private Shared Function WrapText(ByVal sText As String, ByVal iWidth As Integer) As List(Of String)
        Dim lstLines As New List(Of String)
        Dim sb As New StringBuilder
        For Each sWord As String In sText.Split(" "c)
            If sWord = "" Then Continue For
            If sb.Length > 0 AndAlso sb.Length + 1 + sWord.Length > iWidth Then
                lstLines.Add(sb.ToString())
                sb.Clear()
            End If
            If sb.Length > 0 Then sb.Append(" ")
            sb.Append(sWord)
            While sb.Length > iWidth
                lstLines.Add(sb.ToString(0, iWidth))
                sb.Remove(0, iWidth)
            End While
        Next
        If sb.Length > 0 Then lstLines.Add(sb.ToString())
        Return lstLines
    End Function

End Class
