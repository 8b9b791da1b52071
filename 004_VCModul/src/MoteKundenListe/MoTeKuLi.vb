' Shows customer records from the shared customer table in a WinForms ListView and lets the user
' sort, filter, mark, copy, paste, delete, add, edit and print them. Each list item carries its
' KundenTyp in Tag, so every action reads the customer from the item and then changes both the
' shared table and the visible items. Methods also set the shared Kunde and KunSel values that
' EditKunde and KundenAdd rely on, so selection must happen before an edit or a paste. The sort
' order is kept in an ini file as "column|order", and printing splits the visible rows across
' pages.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Runtime.Remoting
Imports System.Text
Imports System.Windows.Forms
Imports VCModul.Mote
Imports System.Windows


Namespace MoteKundenListe
Public Class MoTeKuLi
    ''' <summary>
    ''' Pipe-terminated device codes, in the same form as the device filter that UpdateListView
    ''' tests with a substring match.
    ''' </summary>
    Public Const C_TDSModul_Filter = "MCO|TC2|PDS|MC2|KM2|TDS|KMU|"
    Public Const C_VCModul_Filter = "VC2|VC3|"

    Private _lv As ListView
    Private _colsort As ListViewColumnSort

    ''' <summary>
    ''' Together with _KunZwa this works as an in-memory clipboard: copy or delete stores the
    ''' customer here and sets the flag, and paste works only once the flag is set.
    ''' </summary>
    Private _BelZwa As Boolean
    Private _KunZwa As KundenTyp
    Private _sKundenPath As String = ""
    Private _sGerFilter As String = ""
    Private _lItemCnt As Label = Nothing
    Private _sSortSettings As String = "1|1"
    ''' <summary>
    ''' Upper limit on the number of customers; pasting is refused once the table holds this many.
    ''' </summary>
    Private _iLizAnzahl As Short = 1000

    Private _bDblClickMarkItem As Boolean = False
    Private _bDblClickEdit As Boolean = False
    Private _bDblClickClose As Boolean = False

    Private _iPageCount As Integer
    Private _pPrintContent As List(Of String)
    Private _printFont As Font

    ''' <summary>
    ''' Collects every item that has been shown, so FilterItems can bring back rows that an earlier
    ''' filter removed; DeleteKunde must drop items from it as well.
    ''' </summary>
    Private _pItemsBackup As List(Of ListViewItem) = New List(Of ListViewItem)

    Public Property F_DblClick_MarkItem As Boolean
        Get
            Return _bDblClickMarkItem
        End Get
        Set(value As Boolean)
            _bDblClickMarkItem = value
        End Set
    End Property

    Public Property F_DblClick_Edit As Boolean
        Get
            Return _bDblClickEdit
        End Get
        Set(value As Boolean)
            _bDblClickEdit = value
        End Set
    End Property

    Public Property F_DblClick_Close As Boolean
        Get
            Return _bDblClickClose
        End Get
        Set(value As Boolean)
            _bDblClickClose = value
        End Set
    End Property

    Public Sub New(lv As ListView, sKundenPath As String, sGerFilter As String, lItemCnt As Label, iLizAnzahl As Short)
        ' A missing ListView is replaced by an unbound one, so _lv is never Nothing after
        ' construction and the Nothing checks elsewhere are only defensive.
        _lv = If(lv, New ListView)

        ' The sort settings must be read before InitListView, which parses them;
        ' UpdateListView(False) then fills the list, because InitListView has just cleared it.
        _sSortSettings = GetKuLiSortSettings()

        _sGerFilter = sGerFilter
        _sKundenPath = sKundenPath
        _BelZwa = False
        _KunZwa = Nothing
        _lItemCnt = lItemCnt

        _printFont = New Font("Courier New", 9)
        _iLizAnzahl = iLizAnzahl

        InitListView()
        UpdateListView(False)
    End Sub

    Public Sub InitListView()
        _colsort = New ListViewColumnSort
        With _lv
            .FullRowSelect = True
            .CheckBoxes = False
            .MultiSelect = False
            .HideSelection = False
            .View = View.Details
            .AllowColumnReorder = False
            InitColumnHeader()
            .Items.Clear()

            .ListViewItemSorter = _colsort
            Dim shValue As Short
            ' "1|1" becomes column 1 ascending; any second value other than 1, for example "3|2",
            ' gives descending. Any text without exactly one "|" falls back to column 1 ascending.
            Dim asSettings() As String = _sSortSettings.Split("|")
            If asSettings.Length = 2 Then
                If Short.TryParse(asSettings(0), shValue) Then
                    _colsort.SortColumn = shValue
                End If
                If Short.TryParse(asSettings(1), shValue) Then
                    If shValue = 1 Then
                        _colsort.Order = SortOrder.Ascending
                    Else
                        _colsort.Order = SortOrder.Descending
                    End If
                End If
            Else
                _colsort.SortColumn = 1
                _colsort.Order = SortOrder.Ascending
            End If

            ' The ListView's own Sorting flag is kept equal to the comparer's order before
            ' sorting, as ListColumnClick does as well.
            .Sorting = _colsort.Order
            .Sort()

            ListViewColumnSort.ShowSortDirection(_lv, _colsort.SortColumn)

            ' The handlers are added each time this method runs, so calling it again on the same
            ' ListView adds them once more.
            AddHandler .ColumnClick, AddressOf ListColumnClick
            AddHandler .MouseDoubleClick, AddressOf DoubleClickEvent
            AddHandler .KeyPress, AddressOf ListKeyPress
        End With
    End Sub

    Private Sub DoubleClickEvent(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        ' A double click on empty space, with no item under the mouse, does nothing.
        Dim liSel As ListViewItem = sender.GetItemAt(e.X, e.Y)
        If liSel Is Nothing Then Return

        ' Sets the shared current customer and its table index first, so that closing the dialog
        ' or editing afterwards works on the clicked row.
        Kunde = liSel.Tag
        KunSel = KunTab.IndexOf(Kunde)
        If _bDblClickClose Then
            Dim cElem As Control = sender
            ' Walks up the parent chain to the first Form and closes it with OK; this returns
            ' early, so closing takes priority over marking and editing.
            Do While Not cElem.Parent Is Nothing
                If TypeOf cElem.Parent Is Form Then
                    CType(cElem.Parent, Form).DialogResult = DialogResult.OK
                    CType(cElem.Parent, Form).Close()
                    Return
                End If
                cElem = cElem.Parent
            Loop
        End If
        If _bDblClickMarkItem Then
            Kunde.Mark = Not Kunde.Mark
            UpdateListView(True)
        End If
        If _bDblClickEdit Then
            ' Flags for EditKunde: an existing customer is being edited, not a new one.
            bKunNeu = False
            bKunTemp = True
            If EditKunde() Then
                UpdateListView(True)
                SelectKundeInListView(Kunde)
            End If
        End If
    End Sub
    Private Sub InitColumnHeader()
        If _lv Is Nothing Then Return
        With _lv.Columns
            Dim chh As ColumnHeader
            .Clear()
            ' Nine columns in a fixed order (0 to 8); the sort column number saved in the ini file
            ' refers to these positions.
            For h As Short = 0 To 8
                chh = New ColumnHeader
                chh.Name = "_col_" & h.ToString
                chh.TextAlign = HorizontalAlignment.Left
                Select Case h
                    Case 0 : chh.Text = "M" : chh.Width = 30
                    Case 1 : chh.Text = "Kennung" : chh.Width = 100
                    Case 2 : chh.Text = "Kundenname" : chh.Width = 150
                    Case 3 : chh.Text = "M.Ini." : chh.Width = 60 : chh.TextAlign = HorizontalAlignment.Center
                    Case 4 : chh.Text = "TelNr. / IP-Adresse:Port" : chh.Width = 140
                    Case 5 : chh.Text = "Anschluss" : chh.Width = 80
                    Case 6 : chh.Text = "Gerät" : chh.Width = 60
                    Case 7 : chh.Text = "Kanal" : chh.Width = 70
                    Case 8 : chh.Text = "ID" : chh.Width = 60 : chh.TextAlign = HorizontalAlignment.Center
                End Select
                .Add(chh)
            Next
        End With
    End Sub
    Public Sub UpdateListView(bKunTabIstGeändert As Boolean)
        If _lv Is Nothing Then Return

        With _lv
            ' The selected position is captured before a refill and reselected by index
            ' afterwards, so after sorting it may point to a different customer.
            Dim iSelInx As Integer = If(.SelectedIndices.Count > 0, .SelectedIndices.Item(0), -1)

            .BeginUpdate()
            Try
                ' An empty list is built from the whole shared table; a filled list is only
                ' refreshed and pruned, so new table entries must be added to the list on their
                ' own, as KundenAdd does.
                If .Items.Count = 0 Then
                    For Each kd As KundenTyp In KunTab
                        ' The filter is tested as a case-insensitive substring: with filter
                        ' "VC2|VC3|", a customer whose device is "vc3" is shown and one with "TDS"
                        ' is not.
                        If _sGerFilter = "" OrElse _sGerFilter.ToLower.Contains(kd.Ger.ToLower) Then
                            AddKundeToListView(kd)
                        End If
                    Next
                    .Sort()
                    If iSelInx > -1 AndAlso iSelInx < .Items.Count Then
                        .Items.Item(iSelInx).Selected = True
                        .EnsureVisible(iSelInx)
                    End If

                Else
                    ' Walks backwards so RemoveAt does not shift the items that are still to be
                    ' visited.
                    For inx As Integer = .Items.Count - 1 To 0 Step -1
                        Dim iLvit As ListViewItem = .Items(inx)
                        Dim kd As KundenTyp = iLvit.Tag
                        If _sGerFilter <> "" AndAlso Not _sGerFilter.ToLower.Contains(kd.Ger.ToLower) Then
                            .Items.RemoveAt(inx)
                        Else
                            kd.UpdateListViewItem(iLvit)
                        End If
                    Next
                End If
            Finally
                .EndUpdate()
                ' Runs in Finally so the shared change flag and the counter label are updated even
                ' when a step above throws.
                KunTabIstGeändert = bKunTabIstGeändert
                If _lItemCnt IsNot Nothing Then _lItemCnt.Text = .Items.Count.ToString
            End Try
        End With
    End Sub

    ''' <summary>
    ''' On success this also sets the shared Kunde and KunSel to the selected row; with nothing
    ''' selected it clears them to Nothing and -1, and callers check Kunde afterwards.
    ''' </summary>
    Public Function GetSelectedItem(Optional bShowMessage As Boolean = True) As ListViewItem
        If _lv Is Nothing Then Return Nothing
        Dim liSel = If(_lv.SelectedItems.Count > 0, _lv.SelectedItems.Item(0), Nothing)
        If liSel Is Nothing Then
            If bShowMessage Then MsgBox("Zuerst auf einen Eintrag klicken", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Info")
            Kunde = Nothing
            KunSel = -1
            Return Nothing
        End If
        Kunde = liSel.Tag
        KunSel = KunTab.IndexOf(Kunde)
        Return liSel
    End Function

    Private Sub ListColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs)
        Dim l1v As ListView = _lv
        If l1v Is Nothing Then Return
        If _colsort Is Nothing Then Return
        ' Determine if clicked column is already the column that is being sorted.
        If (e.Column = _colsort.SortColumn) Then
            ' Reverse the current sort direction for this column.
            If (_colsort.Order = SortOrder.Ascending) Then
                _colsort.Order = SortOrder.Descending
            Else
                _colsort.Order = SortOrder.Ascending
            End If
        Else
            ' Set the column number that is to be sorted; default to ascending.
            _colsort.SortColumn = e.Column
            _colsort.Order = SortOrder.Ascending
        End If

        ' Perform the sort with these new sort options.
        l1v.Sorting = _colsort.Order
        l1v.Sort()
        ' Redraws the sort-direction marker on the newly active column header.
        ListViewColumnSort.ShowSortDirection(l1v, _colsort.SortColumn)
    End Sub

    Private Sub ListKeyPress(sender As Object, e As KeyPressEventArgs)
        ' Ctrl key combinations arrive as control characters, so the codes 3, 22 and 24 come from
        ' the key character and not from a key code.
        Dim k As Short = Asc(e.KeyChar)
        Select Case k
            Case 3 'strg-C
                Dim si As ListViewItem = GetSelectedItem()
                If Kunde Is Nothing Then Exit Sub
                _KunZwa = Kunde
                _BelZwa = True
            Case 22 'strg-V
                If _BelZwa Then
                    ' Checks the limit against the whole table, not only against the filtered rows
                    ' that are visible.
                    If KunTab.Count >= _iLizAnzahl Then
                        MsgBox("Anzahl Kunden ist auf" & Str(_iLizAnzahl) & " begrenzt", vbCritical, "Nicht möglich")
                        Exit Sub
                    End If
                    ' A paste counts as a new customer; KundenAdd inserts it at the currently
                    ' selected table index, or appends it when nothing is selected.
                    bKunNeu = True
                    ' Each paste adds its own copy, as the list file would hold it.
                    KundenAdd(New KundenTyp(_KunZwa.ToCsv()))
                End If
            Case 24 'Entf
                Dim sz As ListViewItem = GetSelectedItem()
                If Kunde Is Nothing Then
                    k = 0
                Else
                    ' The deleted customer is kept in the clipboard, so it can be pasted back with
                    ' Ctrl-V.
                    _KunZwa = Kunde
                    _BelZwa = True
                    DeleteKunde(sz, Kunde)
                End If
        End Select
        ' Setting k to 0 swallows the key press when the delete had no selection; the other codes
        ' go on unchanged.
        e.KeyChar = Chr(k)
        If k = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Compares case-insensitively, skips records whose Sr is 0 or less, and sets the shared Kunde
    ''' to the first match; Kenn itself is not changed.
    ''' </summary>
    Public Function KunSuchenByKenn(ByRef Kenn As String) As Boolean
        For Each kd As KundenTyp In KunTab
            If kd.Sr > 0 AndAlso kd.Kenn.ToLower = Kenn.ToLower() Then
                Kunde = kd
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Affects only the items that are currently in the ListView, so customers hidden by the device
    ''' or text filter keep their mark.
    ''' </summary>
    Public Sub MarkAllItems(bState As Boolean)
        If _lv Is Nothing Then Return
        Try
            _lv.BeginUpdate()
            For Each liObj As ListViewItem In _lv.Items
                Dim iSelKu As KundenTyp = liObj.Tag
                iSelKu.Mark = bState
                iSelKu.UpdateListViewItem(liObj)
            Next
        Finally
            _lv.EndUpdate()
            KunTabIstGeändert = True
        End Try
    End Sub

    Public Function GetIniSettingSort() As String
        If _colsort Is Nothing Then Return "1|1"
        ' The order is written as its numeric enum value, so column 2 sorted descending gives
        ' "2|2" and ascending gives "2|1", the form InitListView reads back.
        Return _colsort.SortColumn.ToString & "|" & String.Format("{0:d}", _colsort.Order)
    End Function

    Public Sub KundenAdd(ByRef pKunde As KundenTyp)
        If _lv Is Nothing Then Return
        If pKunde Is Nothing Then Return

        ' A new customer is inserted before the selected table position, or appended when KunSel
        ' is negative; otherwise the entry at KunSel is replaced in place.
        If bKunNeu Then
            If KunSel < 0 Then
                KunSel = KundenAnzahl
                KunTab.Add(pKunde)
            Else
                KunTab.Insert(KunSel, pKunde)
            End If
            If _lItemCnt IsNot Nothing Then _lItemCnt.Text = _lv.Items.Count.ToString
            AddKundeToListView(pKunde)
        Else
            KunTab(KunSel) = pKunde
        End If
        ' The refresh updates the item texts and applies the device filter, then the customer is
        ' selected by name.
        UpdateListView(True)
        SelectKundeInListView(pKunde)
    End Sub

    Public Function AddKundeToListView(pKunde As KundenTyp) As ListViewItem
        If _lv Is Nothing Then Return Nothing
        If pKunde Is Nothing Then Return Nothing

        ' The customer builds its own item, with its device name turned into a device index; the
        ' item's Tag is expected to hold the customer, as every other method reads it from there.
        Dim liView As ListViewItem = pKunde.GetListViewItem(FGerCfg.GerNameToIndex(pKunde.Ger))
        _lv.Items.Add(liView)
        Return liView
    End Function

    Public Sub SelectKundeInListView(pKunde As KundenTyp)
        If _lv Is Nothing Then Return
        If pKunde Is Nothing Then Return

        _lv.SelectedItems.Clear()
        For Each litem As ListViewItem In _lv.Items
            ' Matches by Name, so when two customers share a name the first visible one is
            ' selected.
            If CType(litem.Tag, KundenTyp).Name = pKunde.Name Then
                litem.Selected = True
                litem.EnsureVisible()
                Return
            End If
        Next
    End Sub

    Public Sub DeleteKunde(lvItem As ListViewItem, pKunde As KundenTyp)
        If _lv Is Nothing Then Return
        If pKunde Is Nothing Then Return

        KunTab.Remove(pKunde)
        _lv.Items.Remove(lvItem)
        ' Also removed from the filter backup; otherwise the next FilterItems call would show the
        ' deleted row again.
        _pItemsBackup?.Remove(lvItem)
        UpdateListView(True)
    End Sub

    Public Function AddToKuList(sComData As String) As KundenTyp
        Dim FId As Integer = 0
        For Each kd As KundenTyp In KunTab
            ' FId ends as the FId of the last table entry, so the new customer gets that value
            ' plus one; with an empty table it gets 1.
            FId = kd.FId
            ' Warns once for each existing customer whose phone or address text contains the given
            ' data; any "No" cancels before anything is added.
            If kd.TelNr.Contains(sComData) Then
                Dim title As String = "Kunde hinzufügen"
                Dim message As String = "Es existiert bereits ein Kunde '" & kd.Name & ", " & kd.TelNr &
                    "' mit diesen Kontaktdaten." & Environment.NewLine &
                    "Wollen Sie fortfahren?"
                Dim buttons As MessageBoxButtons = MessageBoxButtons.YesNo
                If MessageBox.Show(message, title, buttons, MessageBoxIcon.Question) = DialogResult.No Then
                    Return Nothing
                End If
            End If
        Next

        Dim kd1 As KundenTyp = New KundenTyp
        kd1.FId = FId + 1
        kd1.TelNr = sComData
        bKunTemp = False
        bKunNeu = False
        ' The record is appended and selected before the edit dialog opens, so the dialog works on
        ' it through KunSel; on cancel it is removed again from the end of the table.
        KunTab.Add(kd1)
        KunSel = KunTab.Count - 1
        If EditKunde() Then
            Return kd1
        Else
            KunTab.RemoveAt(KunTab.Count - 1)
            Return Nothing
        End If
    End Function

    Public Function EditKunde() As Boolean
        ' Both forms are disposed when the dialog closes; the result is True only when the edit
        ' form returns OK.
        Using frKuEd As FrmKunEdit = New FrmKunEdit()
            Using frKu As FrmKunden = New FrmKunden(_sKundenPath, _sGerFilter, _iLizAnzahl)
                frKuEd.FFrmKunden = frKu
                Return (frKuEd.ShowDialog() = DialogResult.OK)
            End Using
        End Using
    End Function

    Public Sub PrintKuLi()
        Using kd As PrintDocument = New PrintDocument
            Using prtDlg As PrintDialog = New PrintDialog
                prtDlg.Document = kd
                prtDlg.PrinterSettings = kd.PrinterSettings
                prtDlg.AllowSomePages = False
                Dim result As DialogResult = prtDlg.ShowDialog()
                If result = Windows.Forms.DialogResult.OK Then
                    ' The lines are captured once, in the current visible order, and PrintKuLiPage
                    ' uses them up page by page.
                    _pPrintContent = GetPrintContent()
                    prtDlg.PrinterSettings = prtDlg.PrinterSettings 'Für Settings wie Doppelseitig
                    AddHandler kd.PrintPage, AddressOf PrintKuLiPage
                    kd.Print()
                End If
            End Using
        End Using
    End Sub

    Private Function GetPrintHeader() As List(Of String)
        Dim ListHeader As List(Of String) = New List(Of String)
        ' The page number comes from _iPageCount, which GetPrintContent resets to 1 and
        ' PrintKuLiPage increases before each further page.
        ListHeader.Add(Space(17) & "MoTe   Kundenliste" & Space(15) & Today & "    Seite " & _iPageCount)
        ListHeader.Add(" ")
        ListHeader.Add(" ")
        ListHeader.Add(" Nr M Kennung  Kundenname            M.Ini.  Telefonnummer   Anschluß Gerät Kanal")
        ListHeader.Add(" ")
        ListHeader.Add(" ")
        Return ListHeader
    End Function

    Private Function GetPrintContent() As List(Of String)
        _iPageCount = 1
        Dim ListContent As List(Of String) = New List(Of String)
        If _lv Is Nothing Then Return ListContent

        Dim iCount As Short = 0
        ' Rows are numbered from 1 in display order, so the printout follows the current sort and
        ' filter.
        For Each litem As ListViewItem In _lv.Items
            iCount += 1
            Dim kd As KundenTyp = litem.Tag
            ListContent.Add(String.Format(" {0} {1}", iCount, kd.ToText))
        Next
        Return ListContent
    End Function

    Private Sub PrintKuLiPage(sender As Object, e As PrintPageEventArgs)
        If _pPrintContent Is Nothing Then Return

        Dim pxPos As Single = 0
        Dim iLineCount As Integer = 0
        Dim pxPosX As Single = e.MarginBounds.Left
        Dim pxPosY As Single = e.MarginBounds.Top
        Dim iHeight As Integer = e.MarginBounds.Height + e.MarginBounds.Top - pxPosY
        ' Example: a margin area 900 units high with a line height of 15 gives 60 lines; the six
        ' header lines leave 54 customer lines per page.
        Dim iLinesPerPage As Single = iHeight / _printFont.GetHeight(e.Graphics)

        Dim ListHeader As List(Of String) = GetPrintHeader()
        MyHelper.PreparePrintPage(e.Graphics)
        For Each s As String In ListHeader
            pxPos = pxPosY + iLineCount * _printFont.GetHeight(e.Graphics)
            e.Graphics.DrawString(s, _printFont, Brushes.Black, pxPosX, pxPos, New StringFormat())
            iLineCount += 1
        Next

        ' Lines are taken from the front of the list and removed, so each page continues where the
        ' previous one stopped.
        Do While iLineCount < iLinesPerPage
            Dim s As String = Nothing
            If _pPrintContent.Count > 0 Then
                s = _pPrintContent(0)
                pxPos = pxPosY + iLineCount * _printFont.GetHeight(e.Graphics)
                e.Graphics.DrawString(s, _printFont, Brushes.Black, pxPosX, pxPos, New StringFormat())
                iLineCount += 1
                _pPrintContent.RemoveAt(0)
            Else
                Exit Do
            End If
        Loop
        ' Another page is requested only while lines remain; the print engine then calls this
        ' handler again.
        If _pPrintContent.Count > 0 Then
            e.HasMorePages = True
            _iPageCount += 1
        Else
            e.HasMorePages = False
        End If
    End Sub

    Private Function GetKuLiSortSettings() As String
        Dim sPath As String = IniFileUtils.GetConfigFilePath
        ' The ini file sits in the config folder and is named after the assembly with "FTL"
        ' removed; the value is kept under section "Settings", key "KuLiSort".
        Dim sIniFile As String = Path.Combine(sPath, My.Application.Info.AssemblyName.Replace("FTL", "") & ".ini")
        Dim sValue As New StringBuilder(5)
        Dim iDefValue As String = "1|1"
        ' At most 4 characters are read into the buffer; when nothing is read, "1|1" is used.
        Kernel32.GetPrivateProfileString("Settings", "KuLiSort", iDefValue, sValue, 4, sIniFile)
        If sValue.Length > 0 Then Return sValue.ToString
        Return iDefValue
    End Function

    Public Sub SetKuLiSortSettings(ByVal sValue As String)
        Dim sPath As String = IniFileUtils.GetConfigFilePath
        Dim sIniFile As String = Path.Combine(sPath, My.Application.Info.AssemblyName.Replace("FTL", "") & ".ini")
        Kernel32.WritePrivateProfileString("Settings", "KuLiSort", sValue, sIniFile)
    End Sub

    Public Sub FilterItems(s As String)
        If _lv Is Nothing Then Return
        With _lv
            .BeginUpdate()
            Try
                ' Backup-Liste erstellen
                For Each liObj As ListViewItem In .Items
                    ' Every item that has been on screen is added to the backup once, so repeated
                    ' filtering never loses rows.
                    If Not _pItemsBackup.Contains(liObj) Then
                        _pItemsBackup.Add(liObj)
                    End If
                Next

                'Filter aufheben
                .Items.Clear()
                For Each backupItem As ListViewItem In _pItemsBackup
                    ' An empty filter restores all backed-up items; any other text keeps an item
                    ' when any of its columns contains it, case-sensitively, so "Ber" matches
                    ' "Berlin" but not "berlin".
                    If s = "" Then
                        .Items.Add(backupItem)
                        Continue For
                    End If
                    ' nachsehen, ob Filter in einer Subitem-Spalte vorkommt
                    For Each subItem As ListViewItem.ListViewSubItem In backupItem.SubItems
                        If subItem.Text.Contains(s) Then
                            .Items.Add(backupItem)
                            Exit For
                        End If
                    Next
                Next
            Finally
                .EndUpdate()
            End Try
        End With
    End Sub
End Class
End Namespace
