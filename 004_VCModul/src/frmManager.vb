Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
''' <summary>
''' Database manager. Lists the readouts (Auslesungen) and tests (Messungen) of the data database
''' (or of the import file, since RunImportDB points ADODatenDB at it) and, depending on how the
''' caller set it up, opens their documents, deletes them, exports/imports them, hands a readout
''' to the restore/clone routine or to the PMD export.
''' </summary>
Friend Class frmManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only readouts are listed, and cmdSelect hands the chosen readout on instead of showing it.
    ''' </summary>
    Public Auslesungen As Boolean
    ''' <summary>
    ''' With Auslesungen set: cmdSelect writes the pressure sensor data of the readout to a PMD
    ''' file instead of transferring the readout to the device.
    ''' </summary>
    Public PMDExport As Boolean
    ''' <summary>
    ''' Target of cmdExport. Empty means the ini entry Database/Export.
    ''' </summary>
    Public ExportDBName As String = ""
    ''' <summary>
    ''' Source of cmdExport when importing. Empty means the data database (export mode).
    ''' </summary>
    Public ImportDBName As String = ""
    ''' <summary>
    ''' Count of open document windows; frmDocument lowers it when it closes.
    ''' </summary>
    Public Shared iDocCount As Integer
    ' This window's own anonym box; the Shared chkAnonym holds the box of the newest window.
    Private _chkAnonymOwn As System.Windows.Forms.CheckBox

    ' Tag of a list item: "A" readout, otherwise "M" and the Art of the test.
    Private Const C_TagAuslesung As String = "A"
    Private Const C_TagMessung As String = "M"

    Private Sub frmManager_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The document kinds (and the export's anonym box) have no use in picker mode.
        fraDocType.Visible = Not Auslesungen
        FillList()
    End Sub

    Private Sub frmManager_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' RunImportDB pointed the global connection at the import file; the data database is
        ' connected again once the import window is closed.
        If ImportDBName <> "" Then
            ADODatenDB.CloseThis()
            ADODatenDB = New clsADOData("")
        End If
    End Sub

    Private Sub FillList()
        Dim rs As New ADODB.Recordset

        lsvDevice.BeginUpdate()
        lsvDevice.Items.Clear()
        Try
            rs.Open("SELECT UID, FACTORYNUMBER, PCTIME, CUSTOMERCODE, MEASUREPLACE FROM Auslesungen ORDER BY PCTIME DESC", ADODatenDB.gdbdata, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockPessimistic)
            Do While Not rs.EOF
                AddItem(rs, C_TagAuslesung, FLanguageUtils.GetItem("mgrAuslesung", "Auslesung", ""))
                rs.MoveNext()
            Loop
            rs.Close()

            If Not Auslesungen Then
                rs.Open("SELECT UID, FACTORYNUMBER, PCTIME, CUSTOMERCODE, MEASUREPLACE, Art FROM Messungen ORDER BY PCTIME DESC", ADODatenDB.gdbdata, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockPessimistic)
                Do While Not rs.EOF
                    ' Art 1 is the series test (see frmDocSelect); every other test is an
                    ' operational test.
                    If CStr(GetFieldValue(rs, "Art", "")) = "1" Then
                        AddItem(rs, C_TagMessung & "1", FLanguageUtils.GetItem("gcSerTest", "Serienprüfung", ""))
                    Else
                        AddItem(rs, C_TagMessung & CStr(GetFieldValue(rs, "Art", "")), FLanguageUtils.GetItem("gcBetrTest", "Betriebsprüfung", ""))
                    End If
                    rs.MoveNext()
                Loop
                rs.Close()
            End If
        Catch ex As Exception
            MyLogging.WriteExceptionLog(ex)
            MsgBox(ex.Message)
        Finally
            lsvDevice.EndUpdate()
        End Try
        lblCount.Text = CStr(lsvDevice.Items.Count)
        UpdateButtons()
    End Sub

    Private Sub AddItem(ByVal rs As ADODB.Recordset, ByVal sTag As String, ByVal sArt As String)
        Dim LI As System.Windows.Forms.ListViewItem

        ' The item name is the record's UID, as in frmDocSelect.
        LI = lsvDevice.Items.Add(CStr(GetFieldValue(rs, "UID", "")), CStr(GetFieldValue(rs, "FACTORYNUMBER", "")), "")
        LI.SubItems.Add(CStr(GetFieldValue(rs, "PCTIME", "")))
        LI.SubItems.Add(sArt)
        LI.SubItems.Add(CStr(GetFieldValue(rs, "CUSTOMERCODE", "")))
        LI.SubItems.Add(CStr(GetFieldValue(rs, "MEASUREPLACE", "")))
        LI.Tag = sTag
    End Sub

    Private Sub UpdateButtons()
        Dim bSel As Boolean = lsvDevice.SelectedItems.Count > 0
        cmdSelect.Enabled = lsvDevice.SelectedItems.Count = 1
        cmdManagerDelete.Enabled = bSel
        cmdExport.Enabled = bSel
        cmdFertigung.Enabled = lsvDevice.SelectedItems.Count = 1
    End Sub

    Private Sub lsvDevice_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lsvDevice.SelectedIndexChanged
        UpdateButtons()
    End Sub

    Private Sub lsvDevice_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lsvDevice.DoubleClick
        If cmdSelect.Visible And cmdSelect.Enabled Then cmdSelect_Click(cmdSelect, New System.EventArgs())
    End Sub

    Private Sub cmdManagerCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdManagerCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Picker mode (Auslesungen): the readout becomes AktAuslesung and is written to the device
    ''' (or exported as PMD file). Otherwise the chosen record is shown as a document.
    ''' </summary>
    Private Sub cmdSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelect.Click
        If lsvDevice.SelectedItems.Count <> 1 Then Exit Sub
        Dim LI As System.Windows.Forms.ListViewItem = lsvDevice.SelectedItems(0)

        If Auslesungen Then
            AktAuslesung.UID = LI.Name
            AktAuslesung.FactoryNumber = LI.Text
            AktAuslesung.DateTime = LI.SubItems(1).Text
            AktAuslesung.CustomerCode = LI.SubItems(3).Text
            AktAuslesung.MeasurePlace = LI.SubItems(4).Text
            Me.Hide()
            If PMDExport Then
                basPMDExport.WritePMDData()
            Else
                basUser.WriteAllData()
            End If
            Me.Close()
        Else
            ShowDocument(LI)
        End If
    End Sub

    ''' <summary>
    ''' Builds the HTML document of the record, stores it as ProtDir\UID.htm (the file that
    ''' frmDocument saves and prints) and shows it.
    ''' </summary>
    Private Sub ShowDocument(ByVal LI As System.Windows.Forms.ListViewItem)
        Dim sHtml As String
        Dim sUID As String = LI.Name
        Dim frmDoc As New frmDocument
        Dim bZulError As Boolean

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Try
            frmDoc.key = sUID
            frmDoc.FactoryNumber = LI.Text
            frmDoc.MeasureDate = LI.SubItems(1).Text
            frmDoc.CustomerCode = LI.SubItems(3).Text
            frmDoc.MeasurePlace = LI.SubItems(4).Text

            If CStr(LI.Tag) = C_TagAuslesung Then
                If optStammdaten.Checked Then
                    frmDoc.DocumentType = "Stammdaten"
                    frmDoc.DocumentChar = "S"
                    sHtml = frmDoc.Stammdaten(sUID)
                ElseIf optTagebuch.Checked Then
                    frmDoc.DocumentType = "Betriebstagebuch"
                    frmDoc.DocumentChar = "B"
                    sHtml = frmDoc.BetriebsTagebuch(sUID)
                Else
                    frmDoc.DocumentType = "Auslesung"
                    frmDoc.DocumentChar = "A"
                    sHtml = frmDoc.Auslesung(sUID)
                End If
            Else
                frmDoc.DocumentType = "Eichprotokoll"
                ADODatenDB.sUID = sUID ' the test record reads the header values of this test
                frmDoc.DocumentChar = "P"
                sHtml = frmDoc.Eichprotokoll(sUID, bZulError)
                frmDoc.Eichzertifikat = Not bZulError
            End If

            If sHtml = "" Then
                MsgBox(FLanguageUtils.GetItem(550, "Auslesung nicht gefunden", ""))
                frmDoc.Dispose()
                Exit Sub
            End If

            If Not frmDoc.ShowDocument(sHtml) Then frmDoc.Dispose()
        Catch ex As Exception
            MyLogging.WriteExceptionLog(ex)
            MsgBox(ex.Message)
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    Private Sub cmdManagerDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdManagerDelete.Click
        If lsvDevice.SelectedItems.Count = 0 Then Exit Sub
        If MsgBox(CStr(lsvDevice.SelectedItems.Count) & " " & FLanguageUtils.GetItem("mgrDelete", "Datensätze löschen?", "") & vbCr &
                  FLanguageUtils.GetItem(3, "Sind Sie wirklich sicher?", ""), MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Ok Then
            Exit Sub
        End If

        Try
            For Each LI As System.Windows.Forms.ListViewItem In lsvDevice.SelectedItems
                If CStr(LI.Tag) = C_TagAuslesung Then
                    ADODatenDB.DelAuslesung(LI.Name)
                Else
                    ADODatenDB.DeleteMeasr(LI.Name)
                End If
            Next
        Catch ex As Exception
            MyLogging.WriteExceptionLog(ex)
            MsgBox(ex.Message)
        End Try
        FillList()
    End Sub

    ''' <summary>
    ''' Copies the selected records from the source database (data database, or ImportDBName when
    ''' importing) into the target (ExportDBName, or the ini entry Database/Export), together with
    ''' the production data of their factory numbers. The copying itself is basDatabase's.
    ''' </summary>
    Private Sub cmdExport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExport.Click
        Dim sSource As String = ImportDBName
        Dim sTarget As String = ExportDBName
        Dim bFirst As Boolean = True
        Dim iDone As Integer = 0
        Dim sMessage As String
        Dim sErrors As String = ""
        Dim lFactoryNumbers As New List(Of String)

        If lsvDevice.SelectedItems.Count = 0 Then Exit Sub
        ' ExportItem reads frmManager.chkAnonym; it must be this window's box.
        chkAnonym = _chkAnonymOwn

        If Not OpenDatenDB(sSource) Then
            MsgBox(FLanguageUtils.GetItem(377, "Datenbank konnte nicht geöffnet werden", "") & ": " & sSource)
            CloseImExportDB()
            Exit Sub
        End If
        If Not OpenExportDB(sTarget) Then
            MsgBox(FLanguageUtils.GetItem(377, "Datenbank konnte nicht geöffnet werden", "") & ": " & sTarget)
            CloseImExportDB()
            Exit Sub
        End If

        Dim frmProg As New frmProgress
        frmProg.Show()
        Try
            For Each LI As System.Windows.Forms.ListViewItem In lsvDevice.SelectedItems
                If frmProg.Cancel Then Exit For
                frmProg.UpdateStatusInfo(LI.Text & "  " & LI.SubItems(1).Text & "  " & LI.SubItems(2).Text)
                sMessage = ""
                If ExportItem(LI.Name, bFirst, frmProg, sMessage) Then
                    iDone += 1
                ElseIf sMessage <> "" Then
                    sErrors = sErrors & LI.Text & ": " & sMessage & vbCr
                End If
                If Not lFactoryNumbers.Contains(LI.Text) Then lFactoryNumbers.Add(LI.Text)
            Next
            ' The structure exists by now, so bFirst is False here.
            For Each sFNr As String In lFactoryNumbers
                If frmProg.Cancel Then Exit For
                ExportFertigungsdaten(sFNr, bFirst, frmProg)
            Next
        Catch ex As Exception
            MyLogging.WriteExceptionLog(ex)
            sErrors = sErrors & ex.Message & vbCr
        Finally
            CloseImExportDB()
        End Try

        frmProg.UpdateStatusInfo(CStr(iDone) & " / " & CStr(lsvDevice.SelectedItems.Count) & " " & FLanguageUtils.GetItem("mgrCopied", "Datensätze übertragen nach", "") & vbCr & sTarget & vbCr & sErrors)
        frmProg.cmdCancel.Visible = False
        frmProg.cmdOK.Visible = True
    End Sub

    ''' <summary>
    ''' Selects every listed record whose date lies in the entered period (both days included).
    ''' </summary>
    Private Sub cmdDateSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDateSelect.Click
        Dim dVon, dBis, dItem As Date
        Dim sPrompt As String = FLanguageUtils.GetItem(6155, "Bitte Datum und ggf. Zeit im Format: TT.MM.JJJJ  SS:MM eingeben", "")
        Dim sInput As String

        sInput = InputBox(sPrompt, FLanguageUtils.GetItem(3908, "Von:", ""), Today.AddMonths(-1).ToString("dd.MM.yyyy"))
        If sInput = "" Then Exit Sub
        If Not Date.TryParse(sInput, dVon) Then
            MsgBox(FLanguageUtils.GetItem(36, "Ungültiges Datumsformat", ""))
            Exit Sub
        End If
        sInput = InputBox(sPrompt, FLanguageUtils.GetItem(3909, "Bis:", ""), Today.ToString("dd.MM.yyyy"))
        If sInput = "" Then Exit Sub
        If Not Date.TryParse(sInput, dBis) Then
            MsgBox(FLanguageUtils.GetItem(36, "Ungültiges Datumsformat", ""))
            Exit Sub
        End If
        ' A date without a time means the whole day.
        If dBis.TimeOfDay = TimeSpan.Zero Then dBis = dBis.AddDays(1).AddTicks(-1)
        If dBis < dVon Then
            MsgBox(FLanguageUtils.GetItem(7668, "Enddatum muss größer sein als das Startdatum!", ""))
            Exit Sub
        End If

        lsvDevice.MultiSelect = True
        For Each LI As System.Windows.Forms.ListViewItem In lsvDevice.Items
            LI.Selected = Date.TryParse(LI.SubItems(1).Text, dItem) AndAlso dItem >= dVon AndAlso dItem <= dBis
        Next
        lsvDevice.Focus()
    End Sub

    Private Sub cmdFertigung_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFertigung.Click
        If lsvDevice.SelectedItems.Count <> 1 Then Exit Sub
        Dim frmFert As New frmFertigung
        frmFert.Fabriknummer = lsvDevice.SelectedItems(0).Text
        frmFert.Show()
    End Sub

    Private Sub InitControls()
        _chkAnonymOwn = chkAnonym
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        UpdateLanguage()
    End Sub

    Public Sub UpdateLanguage()
        _lsvDevice_ColumnHeader_1.Text = FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "").Trim().TrimEnd(":"c)
        _lsvDevice_ColumnHeader_2.Text = FLanguageUtils.GetItem(900, "Vom (Datum, Uhrzeit)", "")
        _lsvDevice_ColumnHeader_3.Text = FLanguageUtils.GetItem(901, "Art", "")
        _lsvDevice_ColumnHeader_4.Text = FLanguageUtils.GetItem(372, "Kundennummer: ", "").Trim().TrimEnd(":"c)
        _lsvDevice_ColumnHeader_5.Text = FLanguageUtils.GetItem(1670, "Messstelle", "")
        fraDocType.Text = FLanguageUtils.GetItem(877, "Protokolle:", "")
        optAuslesung.Text = FLanguageUtils.GetItem("mgrAuslesung", "Auslesung", "")
        optStammdaten.Text = FLanguageUtils.GetItem("mgrStammdaten", "Stammdaten", "")
        optTagebuch.Text = FLanguageUtils.GetItem("mgrTagebuch", "Betriebstagebuch", "")
        chkAnonym.Text = FLanguageUtils.GetItem("mgrAnonym", "anonym", "")
        cmdManagerCancel.Text = FLanguageUtils.GetItem(7956, "&Schließen", "")
        cmdManagerDelete.Text = FLanguageUtils.GetItem(1821, "&Löschen", "")
        cmdSelect.Text = FLanguageUtils.GetItem(899, "Aus&wählen", "")
        cmdDateSelect.Text = "&" & FLanguageUtils.GetItem(6958, "Zeitraum", "")
        cmdFertigung.Text = "&" & FLanguageUtils.GetItem("mgrFertigung", "Fertigung", "")
        ' The callers set these two for export and import; a language change keeps the mode.
        If ImportDBName <> "" Then
            cmdExport.Text = "&" & FLanguageUtils.GetItem(3766, "Importieren", "")
            Me.Text = FLanguageUtils.GetItem(3767, "Import aus:", "") & " " & ImportDBName
        ElseIf cmdExport.Visible Then
            cmdExport.Text = "&" & FLanguageUtils.GetItem(2566, "Exportieren", "")
            Me.Text = FLanguageUtils.GetItem(2566, "Exportieren", "")
        Else
            cmdExport.Text = "&" & FLanguageUtils.GetItem(2566, "Exportieren", "")
            Me.Text = "Manager"
        End If
    End Sub
End Class
