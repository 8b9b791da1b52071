' Provides an expert view where the user enters a command code or block name, reads or writes that
' block on the device, and sees the returned value. Load clears the job list, queues a POWERUP
' command, calls VCIDDATA and VCPowerDown, shows the send dialog, grants all rights, and fills the
' command dropdown. Read and Write resolve txtCommand into sExpertFunction, falling back to
' DUMMYCOMMAND when needed. CreateJobList then queues jobs for that function, MymdiVC.MySendForm
' runs them, and FillForm pulls the answer from the shared gaJobList. Cyclic reading repeats the
' read through Timer1, with ReadActive and noInit coordinating the repeated calls.
Option Strict Off
Option Explicit On
Friend Class frmExpert

    ''' <summary>
    ''' Function name resolved by Read or Write; CreateJobList queues jobs for it and FillForm uses
    ''' it to find the matching answers.
    ''' </summary>
    Dim sExpertFunction As String
    ''' <summary>
    ''' Base caption captured in Load; FillForm appends the factory number to this value, so
    ''' repeated reads never stack numbers onto the title.
    ''' </summary>
    Dim MyCaption As String
    ''' <summary>
    ''' Set while a read runs so timer ticks that arrive during the modal send dialog do not start
    ''' another read.
    ''' </summary>
    Dim ReadActive As Boolean
    ''' <summary>
    ''' True only during a timer-driven read, which makes CreateJobList leave out the POWERUP job.
    ''' </summary>
    Dim noInit As Boolean

    'Alle Konstanten, die sich nicht zu Anzeigen eignen
    Dim NoShow() As Integer = {31, 0}

    'Alle Konstanten, die als Teil der Blocknummer scheinen, jedoch nicht nach der Nummer abgefragt werden.
    Dim NoParam() As Integer = {7, 8, 42}

    ''' <summary>
    ''' Pairs a display text with a numeric code; the DisplayMember and ValueMember strings below
    ''' refer to these property names.
    ''' </summary>
    Private Class ComboItem
        Public Property DisplayString As String
        Public Property ItemData As Short

        Public Sub New(ByVal DisplayString As String, Optional ByVal ItemData As Short = 0)

            Me.DisplayString = DisplayString
            Me.ItemData = ItemData

        End Sub
    End Class

    Private Sub frmExpert_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load

        'Letzte Jobliste
        gaJobList = Nothing
        ' The list and its count are cleared together, in the same way as in CreateJobList, before
        ' new jobs are queued.
        gVCPCState.lngNumberOfJobCommands = 0

        'Gerätedaten
        AddCommand("POWERUP", "R", "POWERUP")
        VCIDDATA()

        'Rücksetzen, wenn ein Sendeprozess gestoppt wurde
        VCPowerDown()

        'Fabriknummer und Firmware-Version anzeigen
        MymdiVC.MySendForm.ShowDialog()

        MyCaption = Me.Text

        'Lesen aktiv
        ReadActive = False

        ' Index 0 is the "Nur Lesen" entry with value 0 that UpdateLanguage adds, so the combo
        ' must already be filled at this point.
        cboReadParam.SelectedIndex = 0

        'Index zur Firmware erzeugen
        'nach Powerup, nach Geräteidentifikation
        gVCPCState.iIndexFirmware = UBound(gcVCPC.DB.Firmware)

        'alle Rechte
        gVCPCState.Rights.fEichschalter = True
        gVCPCState.Rights.fFTL = True
        gVCPCState.Rights.fCustomerSupplier = True

        'Befehle auflisten
        For i As Short = 1 To 999
            ' Codes are three-digit strings, e.g. 7 becomes "007".
            Dim t As String = i.ToString("000")
            Dim Z As String = GetMeaning(t)
            ' Z > "" is true for any non-empty meaning, so only codes with a meaning are listed,
            ' and codes in NoShow (such as 31) are left out.
            If Z > "" And Not ValueInNoShow(i) Then cboCommand.Items.Add(New ComboItem(Z, i))
        Next
        cboCommand.DisplayMember = "DisplayString"
        cboCommand.ValueMember = "ItemData"
    End Sub


    Private Sub setExpertCommand(ByRef sCommand As String)

        ' Code "100" is stored as "000"; every other code is passed through unchanged.
        If sCommand = "100" Then
            ExpertCommand = "000"
        Else
            ExpertCommand = sCommand
        End If

    End Sub

    Public Function CommandOK() As Boolean

        ' Numeric input counts as valid when GetFunction finds a name for it; any other text is
        ' valid when GetBlocNumber finds a block number.
        If IsNumeric(txtCommand.Text) Then
            If GetFunction(txtCommand.Text) > "" Then
                CommandOK = True
            Else
                CommandOK = False
            End If

        Else
            CommandOK = GetBlocNumber(txtCommand.Text) > ""
        End If
    End Function

    Private Sub cboCommand_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCommand.SelectedIndexChanged
        ' ItemData is read late-bound under Option Strict Off. Writing the padded code fires
        ' txtCommand_TextChanged, which selects this same item again.
        Dim Value As Short = CShort(cboCommand.Items(cboCommand.SelectedIndex).itemdata)
        txtCommand.Text = Value.ToString("000")
    End Sub

    Private Sub cmdRead_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRead.Click
        Dim CommandOK As Boolean = True

        lblMeldung.Text = ""
        lblFehlermeldung.Visible = False
        txtValue.Text = ""

        If IsNumeric(txtCommand.Text) Then
            If GetFunction(txtCommand.Text) > "" Then
                sExpertFunction = GetFunction(txtCommand.Text)
                ' A block that may not be read is replaced by DUMMYCOMMAND and its code is kept
                ' via setExpertCommand. CommandOK stays True, so the job list is still sent.
                If Not ReadAllowed(sExpertFunction) Then
                    sExpertFunction = "DUMMYCOMMAND"
                    setExpertCommand(txtCommand.Text)
                    lblFehlermeldung.Visible = True
                    lblMeldung.Text = FLanguageUtils.GetItem(4836, "Block laut Firmware-Eintrag nicht lesbar", "")
                End If
            Else
                ' A numeric code without a function name takes the same DUMMYCOMMAND path, but no
                ' message is shown.
                sExpertFunction = "DUMMYCOMMAND"
                setExpertCommand(txtCommand.Text)
            End If
        Else
            ' Names are trimmed and upper-cased before lookup, and the result is written back to
            ' the box, so "display " becomes "DISPLAY".
            txtCommand.Text = UCase(LTrim(RTrim(txtCommand.Text)))
            If GetBlocNumber(txtCommand.Text) > "" Then
                sExpertFunction = txtCommand.Text
                If Not ReadAllowed(sExpertFunction) Then
                    sExpertFunction = "DUMMYCOMMAND"
                    setExpertCommand(GetBlocNumber(txtCommand.Text))
                    lblFehlermeldung.Visible = True
                    lblMeldung.Text = FLanguageUtils.GetItem(4836, "Block laut Firmware-Eintrag nicht lesbar", "")
                End If
            Else
                lblFehlermeldung.Visible = True
                lblMeldung.Text = FLanguageUtils.GetItem(4839, "Es konnte keine Blocknummer ermittelt werden!", "")
                ' This is the only case in which nothing is sent.
                CommandOK = False
            End If

        End If

        If CommandOK Then

            ' The 10 ms timer keeps ticking while the modal dialog below is open. ReadActive makes
            ' those ticks skip until this read has finished.
            If chkZykl.CheckState = CheckState.Checked Then
                Timer1.Interval = 10
                Timer1.Start()
                ReadActive = True
            End If

            'Befehle ausgeben
            CreateJobList("R")

            'Befehle ausführen für Experten-Modus
            MymdiVC.MySendForm.ShowDialog()

            ' After a failed exchange the cyclic box is cleared, so the next tick stops the timer.
            If VCCommOK Then FillForm() Else chkZykl.CheckState = CheckState.Unchecked
        End If
        ' Cleared on every path, so the next timer tick may start a new read.
        ReadActive = False

    End Sub

    Private Sub cmdWrite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWrite.Click
        Dim CommandOK As Boolean = True

        lblMeldung.Text = ""
        lblFehlermeldung.Visible = False

        If IsNumeric(txtCommand.Text) Then
            If GetFunction(txtCommand.Text) > "" Then
                sExpertFunction = GetFunction(txtCommand.Text)
                ' Same resolution as in cmdRead_Click, but the check is WriteLocked instead of
                ' ReadAllowed.
                If WriteLocked(sExpertFunction) Then
                    sExpertFunction = "DUMMYCOMMAND"
                    setExpertCommand(txtCommand.Text)
                    lblFehlermeldung.Visible = True
                    lblMeldung.Text = FLanguageUtils.GetItem(4840, "Block laut Firmware-Eintrag nicht schreibbar", "")
                End If
            Else
                sExpertFunction = "DUMMYCOMMAND"
                setExpertCommand(txtCommand.Text)
            End If
        Else
            txtCommand.Text = UCase(LTrim(RTrim(txtCommand.Text)))
            If GetBlocNumber(txtCommand.Text) > "" Then
                sExpertFunction = txtCommand.Text
                If WriteLocked(sExpertFunction) Then
                    sExpertFunction = "DUMMYCOMMAND"
                    setExpertCommand(GetBlocNumber(txtCommand.Text))
                    lblFehlermeldung.Visible = True
                    lblMeldung.Text = FLanguageUtils.GetItem(4840, "Block laut Firmware-Eintrag nicht schreibbar", "")
                End If
            Else
                lblFehlermeldung.Visible = True
                lblMeldung.Text = FLanguageUtils.GetItem(4839, "Es konnte keine Blocknummer ermittelt werden!", "")
                CommandOK = False
            End If

        End If

        If CommandOK Then

            'Befehle ausgeben
            CreateJobList("W")

            'Befehlsliste ausführen für Schreiben im Experten-Modus
            MymdiVC.MySendForm.ShowDialog()

            ' The job list reads the block again after writing it, so the value shown is the
            ' device's answer after the write.
            If VCCommOK Then FillForm()
        End If

    End Sub


    Private Sub CreateJobList(ByRef Direction As String)
        Dim Index As Short

        'letzte Jobliste
        gaJobList = Nothing
        gVCPCState.lngNumberOfJobCommands = 0

        ' POWERUP is skipped only for reads started from Timer1_Tick.
        If Not noInit Then
            'Init
            AddCommand("POWERUP", "R", "POWERUP")
        End If

        'Geräteidentifikation
        AddCommand("FIRMWARE", "R", "IDDATA")
        AddCommand("RIGHTS", "R", "IDDATA")

        ' A write job is queued before the read of the same function, so the value is read back
        ' after it has been sent.
        If Direction = "W" Then
            'Befehl schreiben
            AddCommand(sExpertFunction, "W", "JOBWORK")
            ' The value goes to the entry indexed by the current job count, which is taken to be
            ' the job just added.
            gaJobList(gVCPCState.lngNumberOfJobCommands).sSendValue = txtValue.Text
        End If
        'Befehl lesen
        AddCommand(sExpertFunction, "R", "JOBWORK")

        ' The read parameter is used only when the combo is visible (command "015" or DISPLAY).
        ' For example, "-> - Taste" sends "4".
        If cboReadParam.Visible Then
            Index = CShort(cboReadParam.Items(cboReadParam.SelectedIndex).itemdata)
            gaJobList(gVCPCState.lngNumberOfJobCommands).sSendValue = Index.ToString
        End If

        'Rücksetzen, wenn ein Sendeprozess gestoppt wurde
        If (chkZykl.CheckState <> CheckState.Checked) Then VCPowerDown()

    End Sub
    Private Sub FillForm()
        Dim RealAnswer As String
        Dim Index As Short

        ' Entries start at index 1. Each read entry for sExpertFunction overwrites txtValue, so
        ' the last match wins.
        For Index = 1 To UBound(gaJobList)
            If (gaJobList(Index).sRW = "R" And gaJobList(Index).sFunction = sExpertFunction) Then
                'Realantwort ist der gesendete Datenstring (D04  12.00;)
                RealAnswer = gaJobList(Index).sRealAnswer
                txtValue.Text = VCGetValue(RealAnswer, gaJobList(Index).sDataType)
            End If
        Next Index
        Me.Text = MyCaption & " " & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & gVCPCState.FactoryNumber

    End Sub
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As EventArgs) Handles Timer1.Tick

        If chkZykl.CheckState = CheckState.Checked Then
            ' A tick that arrives while a read is still running is ignored.
            If Not ReadActive Then
                ReadActive = True 'Lesen-Zustand in Arbeit
                ' noInit is set only around the call, so the first manual read still includes
                ' POWERUP while later cyclic reads do not.
                noInit = True
                cmdRead_Click(cmdRead, New System.EventArgs())
                noInit = False
                ReadActive = False
            End If
        Else
            ' Unchecking "Zyklisch" stops the timer on the next tick.
            Timer1.Stop()
        End If
    End Sub

    Private Sub txtCommand_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCommand.TextChanged

        ' The match is exact, so "15" shows the read parameter only after Validating has turned it
        ' into "015".
        If txtCommand.Text = "015" Or UCase(txtCommand.Text) = "DISPLAY" Then
            cboReadParam.Visible = True
            lblReadParam.Visible = True
        Else
            cboReadParam.Visible = False
            lblReadParam.Visible = False
        End If

        If IsNumeric(txtCommand.Text) Then
            'Dropdown-Box passend stellen
            For Each Item As ComboItem In cboCommand.Items
                ' Keeps the dropdown in step with typed codes. Setting SelectedItem writes the
                ' same code back to this box.
                If Item.ItemData.ToString("000") = txtCommand.Text Then cboCommand.SelectedItem = Item
            Next
        End If

    End Sub

    Private Sub txtCommand_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCommand.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If IsNumeric(txtCommand.Text) Then
            ' Short numeric entries get "00" prepended and are passed through DotRight with length
            ' 3.
            If Len(txtCommand.Text) < 3 Then txtCommand.Text = DotRight("00" & txtCommand.Text, 3)
        End If
        If txtCommand.Text = "015" Or UCase(txtCommand.Text) = "DISPLAY" Then
            cboReadParam.Visible = True
            lblReadParam.Visible = True
        Else
            cboReadParam.Visible = False
            lblReadParam.Visible = False
        End If
        ' Cancel is written back unchanged, so validation never blocks leaving the field.
        eventArgs.Cancel = Cancel
    End Sub

    Private Function ValueInNoShow(ByRef value As Short) As Boolean
        Dim c As Short

        ValueInNoShow = False

        ' Scans every entry, returning True if any entry matches the value.
        For c = 0 To UBound(NoShow)
            If value = NoShow(c) Then ValueInNoShow = True
        Next

    End Function

    Private Sub InitControls()
        ' DoubleBuffered takes whatever MyHelper.InitThisForm returns.
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)

        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MaximizeBox = False

        'Sprache aktualisieren
        UpdateLanguage()

    End Sub

    Public Sub UpdateLanguage()

        Command1.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        chkZykl.Text = FLanguageUtils.GetItem(6140, "Zyklisch", "")
        cmdWrite.Text = "&" & FLanguageUtils.GetItem(1327, "Schreiben", "")
        cmdRead.Text = "&" & FLanguageUtils.GetItem(1331, "Lesen", "")
        Frame1.Text = FLanguageUtils.GetItem(1328, "Befehl", "")
        lblReadParam.Text = FLanguageUtils.GetItem(6143, "Lese-Parameter", "") & ":"
        lblWert.Text = FLanguageUtils.GetItem(1329, "Wert", "") & ":"
        lblBlocknummer.Text = FLanguageUtils.GetItem(1330, "Block-Nummer:", "")
        lblFehlermeldung.Text = FLanguageUtils.GetItem(1304, "Fehlermeldung:", "")
        ' Load stores this title as MyCaption.
        Me.Text = FLanguageUtils.GetItem(1326, "Experten-Modus", "")

        'cboReadParam
        cboReadParam.Items.Clear()
        ' The item values 0, 1, 4, 2 and 8 are not in display order. The selected value, not its
        ' position, is what CreateJobList sends.
        cboReadParam.Items.Add(New ComboItem(FLanguageUtils.GetItem(6081, "Nur Lesen", ""), 0))
        cboReadParam.Items.Add(New ComboItem(FLanguageUtils.GetItem(6082, "F - Taste", ""), 1))
        cboReadParam.Items.Add(New ComboItem(FLanguageUtils.GetItem(6083, "-> - Taste", ""), 4))
        cboReadParam.Items.Add(New ComboItem(FLanguageUtils.GetItem(6084, "+ - Taste", ""), 2))
        cboReadParam.Items.Add(New ComboItem(FLanguageUtils.GetItem(6085, "K - Taste", ""), 8))
        cboReadParam.DisplayMember = "DisplayString"
        cboReadParam.ValueMember = "ItemData"

    End Sub


End Class
