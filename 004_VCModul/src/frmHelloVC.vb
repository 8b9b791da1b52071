' Reads a device's display through a job list of commands and shows it in a two-line text box,
' over TCP or a serial port. Load builds the full job list and RepeatTimer builds a DISPLAY-only
' list; both then go through cmdHelloVC_Click, which resets the command cursor, builds the request
' with FillCommand and sends it. Receive gets each answer, either directly for TCP or through
' ReceivefromEvent otherwise. It then moves on to the next job, or after the last job renders the
' form and restarts RepeatTimer. ComTimer resends when no answer comes and closes the form once
' the retries run out. The job list and cursor are shared globals in gaJobList and gVCPCState.
Friend Partial Class frmHelloVC
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Caption without the factory number, so that FillForm rebuilds the title instead of appending
    ''' to it on every refresh.
    ''' </summary>
    Private MyCaption As String
    ' All commands are setup in a array

    Dim Cancel As Boolean
    Dim I As Short
    ''' <summary>
    ''' Number of resends allowed before giving up: ticks with Tries 0 to 6 resend, and the tick
    ''' that finds Tries at 7 closes the form.
    ''' </summary>
    Const MaxTries As Short = 7
    ''' <summary>
    ''' Reset only in cmdHelloVC_Click and not per command, so every job in one run shares the same
    ''' retry budget.
    ''' </summary>
    Dim Tries As Short

    ''' <summary>
    ''' Array position equals the command index passed to the device; slots 0, 3, 5, 6 and 7 hold
    ''' buttons that are never placed on the form.
    ''' </summary>
    Public cmdHelloVC() As System.Windows.Forms.Button
#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        InitControls()
    End Sub

#End Region

    'UPGRADE_WARNING: Event frmHelloVC.Load may fire when form is initialized.
    Private Sub frmHelloVC_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
            Handles MyBase.Load
        Dim bInit As Boolean

        txtHelloVCDisplay.BackColor = ColorTranslator.FromOle(RGB(150, 190, 140))
        Text1.BackColor = ColorTranslator.FromOle(RGB(150, 190, 140))
        txtHelloVCDisplay.Text = ""
        ' Selects the last entry of the firmware table.
        gVCPCState.iIndexFirmware = UBound(gcVCPC.DB.Firmware)
        bInit = True
        ' True adds POWERUP, RIGHTS and FACTORYNUMBER ahead of DISPLAY, so the first run also
        ' reads the factory number.
        CreateJobList(bInit)
        ' Captured here, after InitControls has set the localized title.
        MyCaption = Me.Text
        If gVCPCState.sCommunication = "TCP" Then
            ' TCP answers are handled directly, and other transports go through ReceivefromEvent,
            ' which marshals onto the UI thread.
            _HandleMethod = AddressOf Me.Receive
        Else
            _HandleMethod = AddressOf Me.ReceivefromEvent
        End If
        ' Starts the first cycle with hidden button 0, so the request sends value 0.
        cmdHelloVC_Click(cmdHelloVC(0), New System.EventArgs())
    End Sub

    Private Sub cmdHelloVC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' GetIndexOfSender works only because the array positions in InitControls match the
        ' intended indexes.
        Dim Index As Short = MyHelper.GetIndexOfSender(cmdHelloVC, eventSender)
        'Wenn Hintergrund-Timer läuft den Stoppen und Lock Command
        EnableButtons(False)
        ' Stops the periodic refresh so it cannot start a second run while this one is waiting for
        ' answers.
        RepeatTimer.Stop()
        RepeatTimer.Enabled = False

        ' The button index becomes the send value of the job at lngNumberOfJobCommands, which
        ' FillCommand pads into the DISPLAY request.
        gaJobList(gVCPCState.lngNumberOfJobCommands).sSendValue = CStr(Index)
        ' The job list is read from index 1, and Receive advances this cursor.
        gVCPCState.lngCommandNumber = 1
        Tries = 0
        FillCommand()
        ' Opens the port only when it is closed, with no parity, 8 data bits and 1 stop bit.
        If Not MymdiVC.FCOMVC.PortIsOpen Then MymdiVC.Connect(ComSettings.sBaudrate(gVCPCState.iIndexBaudrate + 1), "N,8,1")
        Send()
        ' Renders whatever answer is currently stored; the fresh answer is shown when Receive
        ' reaches the last job.
        FillForm()
    End Sub

    Private Sub CreateJobList(ByRef Init As Boolean)
        Dim sFunction, sRW, sExpectedAnswer As String


        ' Clearing the array and the count makes AddCommand start a new list, so old answers do
        ' not carry over.
        gaJobList = Nothing
        gVCPCState.lngNumberOfJobCommands = 0

        If Init Then
            sFunction = "POWERUP"
            sRW = "R"
            sExpectedAnswer = "POWERUP"
            AddCommand(sFunction, sRW, sExpectedAnswer)

            sFunction = "RIGHTS"
            sRW = "R"
            sExpectedAnswer = "IDDATA"
            AddCommand(sFunction, sRW, sExpectedAnswer)

            sFunction = "FACTORYNUMBER"
            sRW = "R"
            sExpectedAnswer = "IDDATA"
            AddCommand(sFunction, sRW, sExpectedAnswer)
        End If

        sFunction = "DISPLAY"
        sRW = "R"
        sExpectedAnswer = "JOBWORK"
        AddCommand(sFunction, sRW, sExpectedAnswer)
    End Sub

    Private Sub FillForm()
        Dim I As Short
        Dim J As Short

        For I = 1 To UBound(gaJobList)
            If gaJobList(I).sRW = "R" And gaJobList(I).sFunction = "DISPLAY" Then
                For J = 1 To Len(gaJobList(I).sRealAnswer)
                    ' Only characters above 127 are remapped, each through the table below; codes
                    ' not listed and all ASCII characters stay unchanged.
                    If Asc(Mid(gaJobList(I).sRealAnswer, J, 1)) > 127 Then
                        Select Case Asc(Mid(gaJobList(I).sRealAnswer, J, 1))
                            Case 219
                                Mid(gaJobList(I).sRealAnswer, J, 1) = Chr(&H81S)
                            Case 223 '+VC570
                                Mid(gaJobList(I).sRealAnswer, J, 1) = Chr(&HB0S)
                            Case 225 '+VC570
                                Mid(gaJobList(I).sRealAnswer, J, 1) = Chr(&HE4S)
                            Case 226
                                Mid(gaJobList(I).sRealAnswer, J, 1) = Chr(&HDFS)
                            Case 239 '+VC570
                                Mid(gaJobList(I).sRealAnswer, J, 1) = Chr(&HF6S)
                            Case 245 '+VC570
                                Mid(gaJobList(I).sRealAnswer, J, 1) = Chr(&HFCS)
                            Case 253 '+VC570
                                Mid(gaJobList(I).sRealAnswer, J, 1) = Chr(&HF7S)
                            Case 255 '+VC570
                                Mid(gaJobList(I).sRealAnswer, J, 1) = Chr(&H90S)
                        End Select
                    End If
                Next
                ' Splits the value into two rows of 20 characters: a 40-character value fills both
                ' lines, and anything past 40 is dropped.
                txtHelloVCDisplay.Text = Mid(VCGetValue(gaJobList(I).sRealAnswer, gaJobList(I).sDataType), 1, 20)
                txtHelloVCDisplay.Text = txtHelloVCDisplay.Text & vbNewLine
                txtHelloVCDisplay.Text = txtHelloVCDisplay.Text & Mid(VCGetValue(gaJobList(I).sRealAnswer, gaJobList(I).sDataType), 21, 20)

            End If
        Next
        Me.Text = MyCaption & " " & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & gVCPCState.FactoryNumber
    End Sub

    Private Sub frmHelloVC_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clearing Tag releases the port marker that Send sets.
        MymdiVC.ClosePort()
        MymdiVC.FCOMVC.Tag = ""
        Me.Dispose()
    End Sub

    Public Sub Send()
        'Zum Senden
        If gVCPCState.sCommunication = "TCP" Then
            frmModemControl.Send(gaJobList(gVCPCState.lngCommandNumber).sDataToSend)
        Else
            MymdiVC.FCOMVC.WriteData(gaJobList(gVCPCState.lngCommandNumber).sDataToSend)
        End If
        ' CShort raises an overflow error if the timeout exceeds 32767 ms.
        ResetTimer(CShort(gaJobList(gVCPCState.lngCommandNumber).lngTimeoutMs))
        ' Marks the port as in use by this form until FormClosed clears it.
        MymdiVC.FCOMVC.Tag = "Hello"
    End Sub

    Private Sub ResetTimer(Optional ByRef Interval As Short = 1000)
        ComTimer.Stop()
        ComTimer.Enabled = False
        ' Interval is set while the timer is stopped, so a new countdown starts from zero on each
        ' send.
        ComTimer.Interval = Interval
        ComTimer.Start()
        ComTimer.Enabled = True
    End Sub

    Private Sub EnableButtons(ByRef State As Boolean)
        ' Only indexes 1, 2, 4 and 8 are real buttons; hidden button 0 never needs enabling.
        cmdHelloVC(1).Enabled = State
        cmdHelloVC(2).Enabled = State
        cmdHelloVC(4).Enabled = State
        cmdHelloVC(8).Enabled = State
    End Sub

    'UPGRADE_WARNING: Event RepeatTimer.Timer may fire when form is initialized.
    Private Sub RepeatTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RepeatTimer.Tick
        Dim bInit As Boolean
        'Aktuelles Display ermitteln (immer)
        bInit = False
        ' False builds the DISPLAY-only list, so repeated refreshes skip the startup commands.
        CreateJobList(bInit)
        cmdHelloVC_Click(cmdHelloVC(0), New System.EventArgs())
    End Sub

    'UPGRADE_WARNING: Event ComTimer.Timer may fire when form is initialized.
    Private Sub ComTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComTimer.Tick
        If Tries >= MaxTries Then
            ComTimer.Stop()
            ComTimer.Enabled = False
            MymdiVC.ClosePort()
            ' Removing the handler stops any late answer from reaching this closing form.
            _HandleMethod = Nothing
            MsgBox(FLanguageUtils.GetItem(4873, "Keine Antwort vom Umwerter! Überprüfen Sie bitte die Kommunikationseinstellungen und das Passwort.", ""))
            Close() ' a modal dialog disposed in its own loop does not give its owner back under Mono
        Else
            ' Resends the current command unchanged, because the cursor did not move.
            Send()
            Tries = Tries + 1
        End If
    End Sub

    Public Function FillCommand() As Boolean
        'Zeile hat einen gültigen Befehl fülle die Elemente im Array mit den "richtigen" Strings
        With gaJobList(gVCPCState.lngCommandNumber)
            ' The request is the block number, then the padded send value for DISPLAY only, then
            ' "NL", a five-digit CRC and CR. For example, a CRC of 123 is written as "00123".
            .sDataToSend = GetBlocNumber(.sFunction)
            .lngTimeoutMs = GetBlocTimeoutTime(.sFunction)
            .sSupposedAnswer = GetSupposedAnswer(.sFunction)
            .sDataType = GetDataType(.sFunction)
            If .sRW = "R" Then 'Read
                ' When reading is not allowed, the function returns False and leaves sDataToSend
                ' as the bare block number; the callers do not check this result.
                If ReadAllowed(.sFunction) Or .sFunction = "DUMMYCOMMAND" Then
                    Select Case .sFunction
                        Case "DISPLAY"
                            .sDataToSend = .sDataToSend & gMainFillString(.sSendValue, 3, 3, 48, False)
                    End Select
                    .sDataToSend = .sDataToSend & "NL"
                    FillCommand = True
                    .sDataToSend = .sDataToSend & iCalculateCRC(.sDataToSend).ToString("00000") & vbCr
                Else
                    FillCommand = False
                End If
            End If
        End With
    End Function

    Public Sub Receive(ByVal S As String)
        ' Static, so partial chunks accumulate across calls until a CR arrives.
        Static sBuffer As String
        With gaJobList(gVCPCState.lngCommandNumber)
            sBuffer = sBuffer & S
            If InStr(sBuffer, vbCr) Then
                'Wenn Anfangssequenz benutzt eine Hilfsvariable um zu zerlegen !
                If InStr(sBuffer, .sDataToSend) Then sBuffer = Mid(sBuffer, InStr(sBuffer, .sDataToSend) + Len(.sDataToSend))
                If InStr(sBuffer, vbCr) Then
                    ComTimer.Stop()
                    ComTimer.Enabled = False
                    .sRealAnswer = sBuffer
                    sBuffer = ""
                    ' Jobs before the last chain on automatically; the last job (DISPLAY) ends the
                    ' run.
                    If gVCPCState.lngCommandNumber < gVCPCState.lngNumberOfJobCommands Then
                        'Wenn es auch Factory Nummer ist merken in gVCPCState.FactoryNumber
                        If gaJobList(gVCPCState.lngCommandNumber).sFunction = "FACTORYNUMBER" Then
                            ' Stored globally so that FillForm can put it in the caption.
                            gVCPCState.FactoryNumber = VCGetValue(gaJobList(gVCPCState.lngCommandNumber).sRealAnswer, gaJobList(gVCPCState.lngCommandNumber).sDataType)
                        End If
                        gVCPCState.lngCommandNumber = gVCPCState.lngCommandNumber + 1
                        FillCommand()
                        Send()
                    Else
                        FillForm()
                        EnableButtons(True)
                        RepeatTimer.Start()
                        RepeatTimer.Enabled = True
                    End If
                End If
            End If
        End With
    End Sub
    Public Sub ReceivefromEvent(ByVal sInput As String)
        Try
            ' Queues Receive on the form's thread, so the static buffer and the controls are only
            ' used there; a failure such as a missing window handle is only printed.
            Me.BeginInvoke(Sub() Receive(sInput))
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub

    Private Sub InitControls()
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        ' Placeholder buttons fill the unused indexes so that each real button sits at its command
        ' index.
        cmdHelloVC = New System.Windows.Forms.Button() {New System.Windows.Forms.Button(), _cmdHelloVC_1, _cmdHelloVC_2, New System.Windows.Forms.Button(), _cmdHelloVC_4, New System.Windows.Forms.Button(), New System.Windows.Forms.Button(), New System.Windows.Forms.Button(), _cmdHelloVC_8}

        For Each cmd As System.Windows.Forms.Button In cmdHelloVC
            ' Every slot gets the handler, including hidden button 0, which Load and RepeatTimer
            ' click in code.
            AddHandler cmd.Click, AddressOf cmdHelloVC_Click
        Next

        UpdateLanguage()
    End Sub
    Public Sub UpdateLanguage()

        Me.Text = FLanguageUtils.GetItem(6345, "Hallo VC", "") & "..."

    End Sub
End Class
