' Runs one communication session with a device by working through the shared job list gaJobList
' one command at a time, over a serial port or over TCP. On the first visible activation it resets
' the shared gVCPCState and installs a receive handler. It then calls CommandGenerator, which
' builds the current command and enters its phase routine in state 0 to send it. SendCommand
' writes the data and arms tmrVC with the job's timeout. A complete answer reaches
' ReactionProcedure through HandleInput, and a timeout reaches it through tmrVC_Tick; either way
' the phase routine is re-entered in state 1 to advance, retry, fall back to an earlier phase or
' search for a working baud rate. A run ends when Ende is set and the form is hidden, either
' directly or on the next tmrVC tick.
Option Strict Off
Option Explicit On

Friend Class frmSend
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Form height used when the status detail area is expanded (checkbox checked, caption
	''' "&lt;&lt;").
	''' </summary>
	Private Const Bigheight As Short = 270
	''' <summary>
	''' Collapsed form height. It is applied on Load, on first activation and when the checkbox is
	''' cleared.
	''' </summary>
	Private Const Smallheight As Short = 140
    ''' <summary>
    ''' Shared signature of HandleInput and HandleInputfromEvent, so either one can be stored in
    ''' MyHandleMethod and handed to the receive side.
    ''' </summary>
    Private Delegate Sub ReceiveDelegate(ByVal sData As String)

    ''' <summary>
    ''' Tells tmrVC_Tick to hide the form instead of running ReactionProcedure. It is set on every
    ''' path that ends a run.
    ''' </summary>
    Public Ende As Boolean
    ''' <summary>
    ''' When set, a RIGHTS answer without fEichschalter sets mError, and the next ReactionProcedure
    ''' then closes the port and shows the message.
    ''' </summary>
    Public EichschalterNotwendig As Boolean
    ''' <summary>
    ''' Suppresses the error dialog at the end of the job list and the "cannot be contacted" message
    ''' box after the baud search fails.
    ''' </summary>
    Public NoStop As Boolean
    ''' <summary>
    ''' Once true, ReactionProcedure takes the stop path instead of continuing the current phase.
    ''' </summary>
    Private mError As Boolean
    ''' <summary>
    ''' Baud rates tried in order by mFSIncBaudrateIndex, indexed by iTriedBaudrate. Repeated values
    ''' are tried again.
    ''' </summary>
    Private BaudArray As Object
    ''' <summary>
    ''' Next BaudArray index to try. mFSMain(0) sets it to 1 before the first use.
    ''' </summary>
    Private iTriedBaudrate As Short
    ''' <summary>
    ''' Keeps Activated/VisibleChanged from restarting the job list. It is cleared only after
    ''' mCoPowerUp connects, so a failed connect leaves it set and the next activation starts over.
    ''' </summary>
    Private FirstActivation As Boolean = True

    ''' <summary>
    ''' Handler chosen from the communication mode. Its Invoke is passed to basVCTCP so incoming
    ''' data reaches it.
    ''' </summary>
    Private MyHandleMethod As ReceiveDelegate

    Private Sub frmSend_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.CreateControl()

        BaudArray = {"4800", "2400", "4800", "2400", "9600", "1200"}
        iTriedBaudrate = 0
        VCCommOK = False

        Ende = False

        mError = False
        ' The height must be set before the position defaults are computed, because they use
        ' Me.Height to center the form.
        Me.Height = Smallheight

        Dim vcinifile As String = GetVCIniFile()
        ' Restores the saved position, defaulting to the center of the primary screen. For
        ' example, a screen 1080 high and a form 140 high give a top of 470.
        Me.Top = CSng(basSystem.ReadPrivateProfileString(vcinifile, "Einstellungen", "SendFormTopNET", CStr((Math.Round((Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2))), True))
        Me.Left = CSng(basSystem.ReadPrivateProfileString(vcinifile, "Einstellungen", "SendFormLeftNET", CStr((Math.Round((Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2))), True))


        FirstActivation = True

        'Kind of stupid, but is needed to avoid big shapes are shown
        'in the designer
        shpTxd.BringToFront()
        ShapeContainer1.Visible = True
        ShapeContainer1.BringToFront()
        ShapeContainer2.Visible = True
        ShapeContainer2.BringToFront()
        '-----------------------------------------
    End Sub

    ''' <summary>
    ''' Handles both Activated and VisibleChanged, so it also runs when the form is hidden at the
    ''' end of a run.
    ''' </summary>
    Private Sub frmSend_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated, MyBase.VisibleChanged
        ' A run ends with Hide, but Mono enables the windows ShowDialog disabled only on Close.
        If Not Visible AndAlso Modal Then
            For Each f As Form In Application.OpenForms : f.Enabled = True : Next
        End If
        ' Visible is required because VisibleChanged also fires on Hide. Without it, hiding a
        ' first-time form would start a run.
        If FirstActivation AndAlso Visible Then
            ' Command numbers are 1-based. Erasing ErrList makes CheckData's UBound fail, so error
            ' entries start again at index 1.
            gVCPCState.lngCommandNumber = 1
            gVCPCState.sStatus = ""
            gVCPCState.bError = False
            Erase gVCPCState.ErrList
            gCoReset()

            ' In TCP mode input is handled directly. Otherwise it goes through
            ' HandleInputfromEvent, which posts it to the form's thread with BeginInvoke.
            If gVCPCState.sCommunication = "TCP" Then
                MyHandleMethod = New ReceiveDelegate(AddressOf HandleInput)
                Me.lblBaudrate.Visible = False
                Me.lblBaudrateValue.Visible = False
                Me.lblInterface.Visible = False
                Me.lblInterfaceValue.Visible = False
            Else
                MyHandleMethod = New ReceiveDelegate(AddressOf HandleInputfromEvent)
                Me.lblBaudrate.Visible = True
                Me.lblBaudrateValue.Visible = True
                Me.lblInterface.Visible = True
                Me.lblInterfaceValue.Visible = True

            End If
            ' From here on, any data delivered through basVCTCP runs the selected handler of this
            ' form.
            basVCTCP._HandleMethod = AddressOf MyHandleMethod.Invoke
            ' Starts the first job. The rest of the run is driven by timers and incoming answers.
            CommandGenerator()
            Me.chkStatusChangeSize.Checked = False
            Me.chkStatusChangeSize.Text = ">>"
            Me.Height = Smallheight
        Else
        End If
    End Sub

    ''' <summary>
    ''' Restarts the answer/end timer with a new interval in milliseconds. Stopping it first makes
    ''' the new interval count from now.
    ''' </summary>
    Private Sub StartTimerVC(ByRef Interval As Short)
        tmrVC.Stop()
        tmrVC.Enabled = False
        tmrVC.Interval = Interval
        tmrVC.Enabled = True
        tmrVC.Start()
    End Sub

    Private Sub StopTimerVC()
        tmrVC.Stop()
        tmrVC.Enabled = False
    End Sub

    ''' <summary>
    ''' Saves the current position to the ini keys that Load reads, so the form reopens there.
    ''' </summary>
    Private Sub cmdFix_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFix.Click
        Dim vcinifile As String = GetVCIniFile()
        Kernel32.WritePrivateProfileString("Einstellungen", "SendFormTopNET", CStr(Me.Top), vcinifile)
        Kernel32.WritePrivateProfileString("Einstellungen", "SendFormLeftNET", CStr(Me.Left), vcinifile)
    End Sub
    ''' <summary>
    ''' One-shot wait for a DELAY job. After 1200 ms it moves on to the next command without sending
    ''' anything.
    ''' </summary>
    Private Sub tmrDelay_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrDelay.Tick
        tmrDelay.Stop()
        tmrDelay.Enabled = False
        mCoNextCommand()
    End Sub
    ''' <summary>
    ''' tmrVC has two roles: when Ende is set it finishes the run by hiding the form; otherwise it
    ''' is the answer timeout and lets the current phase see a missing answer (fStatus false) and
    ''' retry.
    ''' </summary>
    Private Sub tmrVC_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrVC.Tick
        If Ende Then
            Me.Hide()
            tmrVC.Stop()
        Else
            tmrVC.Stop()
            tmrVC.Enabled = False

            ReactionProcedure()
        End If
    End Sub

    ''' <summary>
    ''' Switches off the receive indicator 50 ms after the last StartTimerRxd. Each new data chunk
    ''' restarts the timer, so a steady stream keeps it lit.
    ''' </summary>
    Private Sub gtmrRxd_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles gtmrRxd.Tick
        gtmrRxd.Stop()
        gtmrRxd.Enabled = False
        shpRxd.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Transparent
    End Sub
    ''' <summary>
    ''' Switches off the transmit indicator 100 ms after the last send.
    ''' </summary>
    Private Sub gtmrTxd_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles gtmrTxd.Tick
        gtmrTxd.Stop()
        gtmrTxd.Enabled = False
        shpTxd.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Transparent
    End Sub
    Public Sub StartTimerTxd()
        gtmrTxd.Stop()
        gtmrTxd.Enabled = False
        gtmrTxd.Interval = 100
        gtmrTxd.Start()
        gtmrTxd.Enabled = True
        shpTxd.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
    End Sub

    Public Sub StartTimerRxd()
        gtmrRxd.Stop()
        gtmrRxd.Enabled = False
        gtmrRxd.Interval = 50
        gtmrRxd.Start()
        gtmrRxd.Enabled = True
        shpRxd.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
    End Sub
    ''' <summary>
    ''' Appends a five-digit zero-padded CRC of the data and a carriage return; a CRC of 123 becomes
    ''' "00123". mCoUnvalidateRealAnswer removes exactly these 6 characters again before a resend.
    ''' </summary>
    Private Function CompleteSendstring() As String
        CompleteSendstring = gaJobList(gVCPCState.lngCommandNumber).sDataToSend & iCalculateCRC(gaJobList(gVCPCState.lngCommandNumber).sDataToSend).ToString("00000") & vbCr
    End Function

    ''' <summary>
    ''' Indeterminate state changes neither the caption nor the height.
    ''' </summary>
    Private Sub chkStatusChangeSize_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkStatusChangeSize.CheckStateChanged
        If chkStatusChangeSize.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            Me.chkStatusChangeSize.Text = ">>"
            Me.Height = Smallheight
        ElseIf chkStatusChangeSize.CheckState = System.Windows.Forms.CheckState.Checked Then
            Me.chkStatusChangeSize.Text = "<<"
            Me.Height = Bigheight
        End If
        Refresh()
    End Sub

    ''' <summary>
    ''' Setting bCancel makes any ReactionProcedure still pending take the stop path instead of
    ''' sending again.
    ''' </summary>
    Public Sub cmdStatusCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStatusCancel.Click
        gVCPCState.bCancel = True
        VCCommOK = False
        MymdiVC.ClosePort()
        Me.Hide()
    End Sub


    ''' <summary>
    ''' Called after each complete answer or answer timeout. It re-enters the phase recorded in
    ''' sStatus with state 1 (evaluate answer), unless the run was cancelled or mError is set.
    ''' </summary>
    Public Sub ReactionProcedure()
        If (Not gVCPCState.bCancel) And (Not mError) Then
            ' Maximum is one above the job count, so Value (at most the job count) stays in range.
            Me.prbStatus.Maximum = gVCPCState.lngNumberOfJobCommands + 1
            Me.prbStatus.Value = gVCPCState.lngCommandNumber
            ' Each phase routine writes sStatus on entry, so this resumes the phase that sent the
            ' last command.
            Select Case gVCPCState.sStatus
                Case gcVCPC.State.Findsettings
                    mFSMain(1)
                Case gcVCPC.State.PowerUp
                    mCoPowerUp(1)
                Case gcVCPC.State.IDData
                    mCoIDData(1)
                Case gcVCPC.State.JobWork
                    mCoJobWork(1)
                Case gcVCPC.State.PowerDown
                    mCoPowerDown(1)
            End Select
        Else
            MymdiVC.ClosePort()

            If gVCPCState.bCancel Then
            ElseIf mError Then
                MsgBox(FLanguageUtils.GetItem(2026, "Der Eichschalter muss für diese Funktion geöffnet sein!", ""))
            End If
            ' The form is hidden 500 ms later by tmrVC_Tick rather than at once.
            Ende = True
            StartTimerVC(500)
        End If
    End Sub

    ''' <summary>
    ''' Advances to the next job or, after the last one, finishes the run. The error dialog is
    ''' created on every call and disposed on both paths.
    ''' </summary>
    Private Sub mCoNextCommand()
        Dim fError As New frmError

        If (gVCPCState.lngCommandNumber < gVCPCState.lngNumberOfJobCommands) Then
            gVCPCState.lngCommandNumber = gVCPCState.lngCommandNumber + 1
            CommandGenerator()
        Else

            ' The port is closed here only when the list ends with POWERDOWN. Otherwise it stays
            ' open after the run.
            If gaJobList(gVCPCState.lngNumberOfJobCommands).sFunction = "POWERDOWN" Then MymdiVC.ClosePort()
            ' The run counts as successful only if no job recorded a device error (bError).
            VCCommOK = (gVCPCState.bError = False)

            If gVCPCState.bError And Not NoStop Then fError.ShowDialog()
            Ende = True
            Me.Hide()
        End If
        fError.Dispose()
    End Sub
    ''' <summary>
    ''' Prepares and starts the current job. DELAY jobs only wait. Jobs that FillCommand rejects are
    ''' skipped, and write jobs among them are marked "Insufficient Rights". Skipping calls
    ''' mCoNextCommand, which calls back here for the following job.
    ''' </summary>
    Public Sub CommandGenerator()
        If gaJobList(gVCPCState.lngCommandNumber).sFunction = "DELAY" Then
            tmrDelay.Interval = 1200
            tmrDelay.Start()
            tmrDelay.Enabled = True
        ElseIf FillCommand() Then
            Select Case gaJobList(gVCPCState.lngCommandNumber).sState
                Case gcVCPC.State.PowerUp
                    mCoPowerUp(0)
                Case gcVCPC.State.IDData
                    mCoIDData(0)
                Case gcVCPC.State.JobWork
                    mCoJobWork(0)
                Case gcVCPC.State.PowerDown
                    mCoPowerDown(0)
            End Select
        Else
            If gaJobList(gVCPCState.lngCommandNumber).sRW = "W" Then gaJobList(gVCPCState.lngCommandNumber).sErr = "Insufficient Rights"
            mCoNextCommand()
        End If
        ' Runs after the phase routine has set sStatus, so the display shows the phase of the
        ' command just sent.
        AdjustWindow()
    End Sub
    ''' <summary>
    ''' Builds sDataToSend from the function's block number plus a payload and terminator, and sets
    ''' the timeout and expected answer code. Reads end in "NL" and several writes in "NS". Returns
    ''' False when reading is not allowed or writing is locked. DUMMYCOMMAND passes both checks. The
    ''' CRC is added later by CompleteSendstring.
    ''' </summary>
    Public Function FillCommand() As Boolean
        Dim lngCmdNum As Short

        lngCmdNum = gVCPCState.lngCommandNumber
        gaJobList(lngCmdNum).sDataToSend = GetBlocNumber(gaJobList(lngCmdNum).sFunction)
        gaJobList(lngCmdNum).lngTimeoutMs = GetBlocTimeoutTime(gaJobList(lngCmdNum).sFunction)
        gaJobList(lngCmdNum).sSupposedAnswer = GetSupposedAnswer(gaJobList(lngCmdNum).sFunction)

        gaJobList(lngCmdNum).sDataType = GetDataType(gaJobList(lngCmdNum).sFunction)

        If gaJobList(lngCmdNum).sRW = "R" Then


            If ReadAllowed(gaJobList(lngCmdNum).sFunction) Or gaJobList(lngCmdNum).sFunction = "DUMMYCOMMAND" Then


                Select Case gaJobList(lngCmdNum).sFunction
                    Case "MELDLIST"
                        ' With no parameter, "099" is sent as the parameter.
                        If gaJobList(lngCmdNum).sParameter = "" Then

                            gaJobList(lngCmdNum).sDataToSend = gaJobList(lngCmdNum).sDataToSend & "099" & "NL"
                        Else
                            gaJobList(lngCmdNum).sDataToSend = gaJobList(lngCmdNum).sDataToSend & gaJobList(lngCmdNum).sParameter & "NL"
                        End If
                    Case "RIGHTS"
                        gaJobList(lngCmdNum).sDataToSend = gaJobList(lngCmdNum).sDataToSend & DotRight("    " & FTLPW, 4) & DotRight("    " & SupplierPW, 4) & DotRight("    " & CustomerPW, 4) & "NL"
                    Case "DISPLAY"
                        gaJobList(lngCmdNum).sDataToSend = gaJobList(lngCmdNum).sDataToSend & mclVCPutValue(gaJobList(lngCmdNum).sSendValue, "BYTE")
                        ' DISPLAY expects "015" instead of the answer from GetSupposedAnswer.
                        gaJobList(lngCmdNum).sSupposedAnswer = "015"
                    Case Else
                        gaJobList(lngCmdNum).sDataToSend = gaJobList(lngCmdNum).sDataToSend & "NL"


                End Select

                Return True
            Else
                Return False '"Insufficient rights"
            End If
        Else

            If WriteLocked(gaJobList(lngCmdNum).sFunction) And gaJobList(lngCmdNum).sFunction <> "DUMMYCOMMAND" Then
                Return False
            Else
                Select Case gaJobList(lngCmdNum).sFunction
                    Case "RIGHTS"
                        ' Write RIGHTS sends the three passwords unpadded and expects "820".
                        gaJobList(lngCmdNum).sDataToSend = gaJobList(lngCmdNum).sDataToSend & FTLPW & SupplierPW & CustomerPW & "NS"
                        gaJobList(lngCmdNum).sSupposedAnswer = "820"
                    Case "PUTDATETIME", "PUTDATETIMEOVERMONTH", "GETDATE", "GETTIME", "DATELASTPARAM"

                        ' With gfSyncTime set, SyncTime is called and the send value is not
                        ' appended here.
                        If gfSyncTime Then
                            SyncTime()
                        Else
                            gaJobList(lngCmdNum).sDataToSend = gaJobList(lngCmdNum).sDataToSend & mclVCPutValue(gaJobList(lngCmdNum).sSendValue, gaJobList(lngCmdNum).sDataType)
                        End If
                        gaJobList(lngCmdNum).sSupposedAnswer = "800"
                    Case "VBDIFF=0"
                        gaJobList(lngCmdNum).sDataToSend = gaJobList(lngCmdNum).sDataToSend & "001" & "NS"
                        gaJobList(lngCmdNum).sSupposedAnswer = "800"


                    Case "VB", "VN", "VNST", "VBST", "VREF", "VBDIFF", "ENERGY", "ENERGYST"
                        gaJobList(lngCmdNum).sDataToSend = gaJobList(lngCmdNum).sDataToSend & FormatCounter(gaJobList(lngCmdNum).sSendValue, 12) & "NS"
                        gaJobList(lngCmdNum).sSupposedAnswer = "800"

                    ' These two keep the expected answer from GetSupposedAnswer.
                    Case "MELDLISTDELETE", "MELDSTATISTICDELETE"
                        gaJobList(lngCmdNum).sDataToSend = gaJobList(lngCmdNum).sDataToSend & mclVCPutValue(gaJobList(lngCmdNum).sSendValue, gaJobList(lngCmdNum).sDataType)
                    Case "RAMTEST", "EEPROMTEST", "ACKELOG", "ACKNELOG", "DELELOG", "DELNELOG", "DELZST", "PULSEIA1", "PULSEIA2", "PULSEIA3", "PULSEIA4", "MWSBUILDIN", "MWSBUILDOUT", "MWSSTART", "MWSSTOP", "MWSPRESET", "MWSCALIBRATIONTURNOFF", "MWSCALIBRATIONTURNON", "GERG", "GERGBUILDIN", "GERGBUILDOUT", "GERGTURNON", "GERGTURNOFF"
                        gaJobList(lngCmdNum).sDataToSend = gaJobList(lngCmdNum).sDataToSend & mclVCPutValue(gaJobList(lngCmdNum).sSendValue, gaJobList(lngCmdNum).sDataType)
                        gaJobList(lngCmdNum).sSupposedAnswer = "800"
                    Case "SETIECMODE", "CLOSELEGMET", "CLOCKFAST", "DEVICETYPE", "COUNTERREPLACEVB", "COUNTERREPLACEVREF"
                        gaJobList(lngCmdNum).sDataToSend = gaJobList(lngCmdNum).sDataToSend & mclVCPutValue(gaJobList(lngCmdNum).sSendValue, gaJobList(lngCmdNum).sDataType)
                        gaJobList(lngCmdNum).sSupposedAnswer = "800"
                    ' Other writes expect "809", or "015" when ExpertCommand is "015".
                    Case Else
                        gaJobList(lngCmdNum).sDataToSend = gaJobList(lngCmdNum).sDataToSend & mclVCPutValue(gaJobList(lngCmdNum).sSendValue, gaJobList(lngCmdNum).sDataType)
                        If ExpertCommand = "015" Then
                            gaJobList(lngCmdNum).sSupposedAnswer = ExpertCommand
                        Else
                            gaJobList(lngCmdNum).sSupposedAnswer = "809"
                        End If
                End Select
                Return True '"OK"
            End If
        End If
    End Function

    ''' <summary>
    ''' Connection phase. State 0 opens the port and sends the first command. State 1 evaluates the
    ''' answer and retries up to gcVCPC.Trys.iPowerUp before starting the baud search. State 2,
    ''' entered after the ID data phase fails, restarts from the first PowerUp job.
    ''' </summary>
    Private Sub mCoPowerUp(ByRef mintState As Short)
        gVCPCState.sStatus = gcVCPC.State.PowerUp
        Select Case mintState
            Case 0 'State Init
                ' iIndexBaudrate is one below the ComSettings.sBaudrate index; mFSIncBaudrateIndex
                ' stores X-1, so the +1 here selects entry X again.
                If MymdiVC.Connect(ComSettings.sBaudrate(gVCPCState.iIndexBaudrate + 1), "N,8,1") Then 'Erzeugt eine COM-Verbindung
                    gVCPCState.Trys.iPowerUp = 1
                    gaJobList(gVCPCState.lngCommandNumber).sDataToSend = CompleteSendstring()
                    ' Cleared only after a successful connect, so activation events during the run
                    ' do not restart it.
                    FirstActivation = False
                    SendCommand()
                Else
                    'Fatal error
                    gVCPCState.bCancel = True
                    Ende = True
                    StartTimerVC(500)
                End If
            Case 1 'State Answer
                If gaJobList(gVCPCState.lngCommandNumber).fStatus Then
                    mCoNextCommand()
                    gVCPCState.Trys.iPowerUp = gVCPCState.Trys.iPowerUp + 1
                Else
                    If (gVCPCState.Trys.iPowerUp < gcVCPC.Trys.iPowerUp) Then
                        gVCPCState.bError = False
                        gVCPCState.Trys.iPowerUp = gVCPCState.Trys.iPowerUp + 1
                        SendCommand()
                    Else
                        ' Retries are used up, so a different baud rate is tried for the current
                        ' command.
                        mFSMain(0)
                    End If
                End If
            Case 2 'State Retry
                ' The try counter is not reset in state 2, so repeated fallbacks count against the
                ' same limit until the connection is given up.
                If (gVCPCState.Trys.iPowerUp < gcVCPC.Trys.iPowerUp) Then
                    gVCPCState.bError = False
                    gCoGotoState(gcVCPC.State.PowerUp)
                    ' Must follow gCoGotoState, because it clears answers and strips the CRC
                    ' suffix from the new current job onward. CompleteSendstring then rebuilds the
                    ' suffix once instead of appending a second one.
                    mCoUnvalidateRealAnswer()
                    gaJobList(gVCPCState.lngCommandNumber).sDataToSend = CompleteSendstring()
                    SendCommand()
                Else
                    MymdiVC.ClosePort()
                    MsgBox(FLanguageUtils.GetItem(2152, "Kommunikationsfehler, schliesse Verbindung!", ""))
                    Ende = True
                    StartTimerVC(500)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' ID data phase. Failed answers are resent up to gcVCPC.Trys.iIDData times, then the PowerUp
    ''' phase is restarted (state 2). State 2 itself, entered from JobWork, goes back to the first
    ''' IDData job with fresh tries.
    ''' </summary>
    Private Sub mCoIDData(ByRef mintState As Short)
        gVCPCState.sStatus = gcVCPC.State.IDData
        Select Case mintState
            Case 0 'State Init
                gVCPCState.Trys.iIDData = 1
                gaJobList(gVCPCState.lngCommandNumber).sDataToSend = CompleteSendstring()
                SendCommand()
            Case 1 'State Answer
                If gaJobList(gVCPCState.lngCommandNumber).fStatus Then
                    mCoNextCommand()
                Else
                    If gVCPCState.Trys.iIDData < gcVCPC.Trys.iIDData Then
                        gVCPCState.bError = False
                        gVCPCState.Trys.iIDData = gVCPCState.Trys.iIDData + 1
                        SendCommand()
                    Else
                        mCoPowerUp(2)
                    End If
                End If
            Case 2 'State Retry
                gVCPCState.bError = False
                gCoGotoState(gcVCPC.State.IDData)
                gCoReset()
                gVCPCState.Trys.iIDData = 1
                mCoUnvalidateRealAnswer()
                gaJobList(gVCPCState.lngCommandNumber).sDataToSend = CompleteSendstring()
                SendCommand()
        End Select
    End Sub
    ''' <summary>
    ''' Work phase. State 1 moves on after a valid answer or a device error, and otherwise resends
    ''' with a doubled timeout up to gcVCPC.Trys.iJobWork times before falling back to the ID data
    ''' phase.
    ''' </summary>
    Private Sub mCoJobWork(ByRef mintState As Short)
        gVCPCState.sStatus = gcVCPC.State.JobWork
        Select Case mintState
            Case 0 'State Init
                gVCPCState.Trys.iJobWork = 1
                gaJobList(gVCPCState.lngCommandNumber).sDataToSend = CompleteSendstring()
                SendCommand()
            Case 1 'State Answer
                ' bError is set by CheckData when the device reports a bad block state. That job
                ' is already in ErrList, so it is not resent.
                If gaJobList(gVCPCState.lngCommandNumber).fStatus Or gVCPCState.bError Then
                    mCoNextCommand()
                ElseIf gVCPCState.Trys.iJobWork < gcVCPC.Trys.iJobWork Then
                    gVCPCState.bError = False
                    gVCPCState.Trys.iJobWork = gVCPCState.Trys.iJobWork + 1
                    ' Each retry doubles the timeout, for example 2000, 4000, 8000 ms.
                    gaJobList(gVCPCState.lngCommandNumber).lngTimeoutMs = gaJobList(gVCPCState.lngCommandNumber).lngTimeoutMs * 2
                    SendCommand()
                Else
                    mCoIDData(2)
                End If
            Case 2 'State Retry
                gVCPCState.bError = False
                gCoGotoState(gcVCPC.State.JobWork)
                gCoReset()
                gVCPCState.Trys.iJobWork = 1
                mCoUnvalidateRealAnswer()
                gaJobList(gVCPCState.lngCommandNumber).sDataToSend = CompleteSendstring()
                SendCommand()
        End Select

    End Sub
    ''' <summary>
    ''' Shutdown phase. After the retries it moves on anyway, since there is no earlier phase to
    ''' fall back to.
    ''' </summary>
    Private Sub mCoPowerDown(ByRef mintState As Short)
        gVCPCState.sStatus = gcVCPC.State.PowerDown
        Select Case mintState
            Case 0 'State Init
                gVCPCState.Trys.iPowerDown = 1
                gaJobList(gVCPCState.lngCommandNumber).sDataToSend = CompleteSendstring()
                SendCommand()
            Case 1 'State Answer
                If gaJobList(gVCPCState.lngCommandNumber).fStatus Then
                    mCoNextCommand()
                Else
                    If gVCPCState.Trys.iPowerDown < gcVCPC.Trys.iPowerDown Then
                        gVCPCState.bError = False
                        gVCPCState.Trys.iPowerDown = gVCPCState.Trys.iPowerDown + 1
                        SendCommand()
                    Else
                        mCoNextCommand()
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Moves the current command back to the first job up to the current one whose sState matches.
    ''' For example, with jobs 1-2 in PowerUp, job 3 in IDData and current job 5, IDData gives 3.
    ''' Without a match it restarts at job 1 in PowerUp and reports the undefined state.
    ''' </summary>
    Public Sub gCoGotoState(ByRef mstrState As String)

        Dim lngJob As Short
        For lngJob = 1 To gVCPCState.lngCommandNumber
            If gaJobList(lngJob).sState = mstrState Then Exit For
        Next
        If lngJob > gVCPCState.lngCommandNumber Then
            gVCPCState.lngCommandNumber = 1 'back to start
            gVCPCState.sStatus = gcVCPC.State.PowerUp 'fSMain jump to initialization sequence
            MsgBox("gCoGotoState: Undefinierter Zustand")
            Exit Sub
        End If
        gVCPCState.lngCommandNumber = lngJob
        Me.prbStatus.Value = gVCPCState.lngCommandNumber
    End Sub
    ''' <summary>
    ''' Resets results from the current job to the end of the list. Data that ends in CR has already
    ''' been completed, so its 5-digit CRC and CR are cut off; jobs never sent keep their raw data.
    ''' </summary>
    Private Sub mCoUnvalidateRealAnswer()
        Dim lngJob As Short
        For lngJob = gVCPCState.lngCommandNumber To UBound(gaJobList)
            gaJobList(lngJob).sRealAnswer = ""
            gaJobList(lngJob).fStatus = False

            If DotRight(gaJobList(lngJob).sDataToSend, 1) = vbCr Then gaJobList(lngJob).sDataToSend = Strings.Left(gaJobList(lngJob).sDataToSend, Len(gaJobList(lngJob).sDataToSend) - 6)


        Next
    End Sub
    Public Sub AdjustWindow()
        ' Display errors, such as missing port information, must not interrupt the communication
        ' flow.
        On Error Resume Next

        Me.prbStatus.Value = gVCPCState.lngCommandNumber
        Me.lblStatus.Text = gVCPCState.sStatus
        If MymdiVC.FCOMVC.Tag = "Modem" Then
            Me.lblBaudrateValue.Text = frmModemControl.Baudrate
        Else
            ' Shows the text before the first comma of the port settings; "9600,N,8,1" gives
            ' "9600".
            Me.lblBaudrateValue.Text = Mid(MymdiVC.FCOMVC.Settings(), 1, InStr(MymdiVC.FCOMVC.Settings(), ",") - 1)
        End If
        Me.lblInterfaceValue.Text = MymdiVC.FCOMVC.FSerialCOM.PortName
        Me.lblFunction.Text = gaJobList(gVCPCState.lngCommandNumber).sFunction
        Me.lblCommandNumber.Text = CStr(gVCPCState.lngCommandNumber) & "/" & UBound(gaJobList)
        ' Yellow while reading ID data, green while working, red in every other phase.
        Select Case gVCPCState.sStatus
            Case gcVCPC.State.IDData
                Me.shpStatus.BackColor = Color.Yellow
            Case gcVCPC.State.JobWork
                Me.shpStatus.BackColor = Color.Lime
            Case Else
                Me.shpStatus.BackColor = Color.Red
        End Select
    End Sub

    ''' <summary>
    ''' Stops all timers so none fires against the closed form.
    ''' </summary>
    Private Sub frmSend_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        gtmrRxd.Stop()
        gtmrRxd.Enabled = False
        gtmrTxd.Stop()
        gtmrTxd.Enabled = False
        tmrVC.Stop()
        tmrVC.Enabled = False
    End Sub

    ''' <summary>
    ''' Baud rate search. State 0 starts at BaudArray(1) and resends the current command. State 1
    ''' retries at one rate up to gcVCPC.Trys.iFindsettings times, then moves to the next rate. With
    ''' iTriedBaudrate going 1 to 6, the rates 2400, 4800, 2400, 9600 and 1200 are tried before the
    ''' search gives up. In modem mode the rate is not changed and the search gives up after the
    ''' first round of retries.
    ''' </summary>
    Private Sub mFSMain(ByRef mint As Short)

        gVCPCState.sStatus = gcVCPC.State.Findsettings
        ' Expands the form to show the interface details during the search.
        Me.chkStatusChangeSize.Checked = True
        Select Case mint
            Case 0
                iTriedBaudrate = 1

                If Not MymdiVC.FCOMVC.Tag = "Modem" Then
                    mFSIncBaudrateIndex()
                End If

                gVCPCState.Trys.iFindsettings = 1
                SendCommand()
            Case 1
                If gaJobList(gVCPCState.lngCommandNumber).fStatus Then
                    ' The status is set to PowerUp so the next command continues in the normal
                    ' flow.
                    gVCPCState.sStatus = gcVCPC.State.PowerUp
                    mCoNextCommand()
                Else
                    If gVCPCState.Trys.iFindsettings < gcVCPC.Trys.iFindsettings Then
                        gVCPCState.bError = False

                        gVCPCState.Trys.iFindsettings = gVCPCState.Trys.iFindsettings + 1
                        SendCommand()
                    Else
                        'Versuchen mit Baudrate läuft nicht => nächste Baudrate
                        If (iTriedBaudrate <= UBound(BaudArray)) And (Not MymdiVC.FCOMVC.Tag = "Modem") Then
                            mFSIncBaudrateIndex()
                            gVCPCState.Trys.iFindsettings = 1
                            SendCommand()
                        Else
                            'Versuch mit allen Baudraten fehlgeschlagen => Abbruch
                            MymdiVC.ClosePort()
                            ' The run ends with an error and a direct Hide; Ende is not set on
                            ' this path.
                            gVCPCState.bError = True
                            If Not NoStop Then MsgBox(FLanguageUtils.GetItem(2156, "Umwerter kann nicht kontaktiert werden, schliesse Verbindung", ""))
                            Me.Hide()
                        End If
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Reopens the port at the next BaudArray rate and records the matching ComSettings.sBaudrate
    ''' entry as X-1 for mCoPowerUp. Only indexes 1 to UBound-1 are searched, and without a match
    ''' the stored index is left unchanged.
    ''' </summary>
    Private Sub mFSIncBaudrateIndex()

        If MymdiVC.FCOMVC.Tag = "Modem" Then
            iTriedBaudrate = iTriedBaudrate + 1
        Else
            Dim X As Short
            MymdiVC.ClosePort()
            MymdiVC.Connect(BaudArray(iTriedBaudrate), "N,8,1")
            For X = 1 To UBound(ComSettings.sBaudrate) - 1
                If ComSettings.sBaudrate(X) = BaudArray(iTriedBaudrate) Then
                    gVCPCState.iIndexBaudrate = X - 1
                End If
            Next X
            iTriedBaudrate = iTriedBaudrate + 1
        End If
    End Sub
    ''' <summary>
    ''' Sends the prepared data of the current job, then arms tmrVC with the job's timeout and
    ''' lights the transmit indicator. On any exception it reports the message and ends the run 7 ms
    ''' later through tmrVC_Tick.
    ''' </summary>
    Public Sub SendCommand()

        Dim TxdAnswer As String

        Dim lngTimeout As Short

        Try
            TxdAnswer = gaJobList(gVCPCState.lngCommandNumber).sDataToSend
            If gVCPCState.sCommunication = "TCP" Then
                frmModemControl.Send(TxdAnswer)
                InitDataTimer(True)
            Else
                MymdiVC.FCOMVC.WriteData(TxdAnswer)
            End If
            lngTimeout = gaJobList(gVCPCState.lngCommandNumber).lngTimeoutMs
            StartTimerVC(lngTimeout)
            StartTimerTxd()
        Catch ex As Exception

            StopTimerVC()
            MsgBox(ex.Message)
            Ende = True
            StartTimerVC(7)
        End Try
    End Sub


    ''' <summary>
    ''' A complete answer is one that ends in CR and passes the CRC check. If its block state is
    ''' bad, False is returned (retry) until gcVCPC.Trys.iBlocError is reached; after that True is
    ''' returned so CheckData records the error. Incomplete answers fail, except for AKTDATVEKTOR.
    ''' </summary>
    Public Function AnswerCheck() As Boolean


        If DotRight(gaJobList(gVCPCState.lngCommandNumber).sRealAnswer, 1) = vbCr And fCheckCRC(gaJobList(gVCPCState.lngCommandNumber).sRealAnswer) Then

            If BlocstateOK() Then
                'Answer correct and response from VC is OK
                Return True
            Else
                If gVCPCState.Trys.iBlocError < gcVCPC.Trys.iBlocError Then
                    'one more try
                    gVCPCState.Trys.iBlocError = gVCPCState.Trys.iBlocError + 1
                    Return False
                Else
                    'Tried too often => Error
                    Return True
                End If
            End If
        Else

            If gaJobList(gVCPCState.lngCommandNumber).sFunction = "AKTDATVEKTOR" Then
                'at this moment we assume everything is OK so far
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Return Nothing in a Boolean function yields False. A device-reported block error also
    ''' appends the command number to ErrList and sets bError.
    ''' </summary>
    Public Function CheckData() As Boolean
        If AnswerCheck() = False Then
            gaJobList(gVCPCState.lngCommandNumber).fStatus = False
            Return Nothing
            'Fehler bereits festgestellt
        ElseIf Not BlocstateOK() Then
            On Error Resume Next
            Dim i As Short
            ' With ErrList erased, UBound raises an error, so the first entry goes to index 1;
            ' with UBound 2 the next goes to 3.
            i = UBound(gVCPCState.ErrList) + 1
            If Err.Number > 0 Then i = 1
            On Error GoTo 0
            ReDim Preserve gVCPCState.ErrList(i)
            gVCPCState.ErrList(i) = gVCPCState.lngCommandNumber
            gVCPCState.bError = True

            gaJobList(gVCPCState.lngCommandNumber).fStatus = False
            Return Nothing
            'Die POWERDOWN, der +EICHEN Befehl und der CF werden diese Routine wahrscheinlich nicht durchlaufen
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Collects received fragments in the Static buffer bf, which keeps its content between calls
    ''' until a full answer has been taken. A CR starts evaluation.
    ''' </summary>
    Public Sub HandleInput(ByVal S As String)
        Static bf As String
        bf &= S

        ' String comparison: any non-empty chunk lights the receive indicator.
        If S > "" Then StartTimerRxd()

        If InStr(1, bf, vbCr) Then

            ' Removes an echo of the sent command by keeping the rightmost part. For example, 20
            ' sent characters and a 35-character buffer leave the last 15.
            If InStr(1, bf, gaJobList(gVCPCState.lngCommandNumber).sDataToSend) Then
                bf = DotRight(bf, Len(bf) - Len(gaJobList(gVCPCState.lngCommandNumber).sDataToSend))
            End If
            ' Checked again after the echo is removed, because the CR found first may have ended
            ' the echo.
            If InStr(1, bf, vbCr) Then
                ' we have a full command and an answer
                If gaJobList(gVCPCState.lngCommandNumber).sFunction = "AKTDATVEKTOR" And Len(bf) < 94 Then
                    Exit Sub
                Else
                    If gaJobList(gVCPCState.lngCommandNumber).sFunction = "AKTDATVEKTOR" And Len(bf) >= 94 Then
                    End If
                End If
                ' The timeout is stopped first so tmrVC cannot run ReactionProcedure a second time
                ' for this answer.
                StopTimerVC()

                gaJobList(gVCPCState.lngCommandNumber).sRealAnswer = bf
                bf = ""
                gaJobList(gVCPCState.lngCommandNumber).fStatus = CheckData()
                If gaJobList(gVCPCState.lngCommandNumber).fStatus Then
                    If gaJobList(gVCPCState.lngCommandNumber).sFunction = "FIRMWARE" Then

                        mclVCGetFirmware(gaJobList(gVCPCState.lngCommandNumber).sRealAnswer)
                        ' Characters 4 to 7 equal to "VC2 " select VCType -1; any other firmware
                        ' answer gives 0.
                        If Mid(gaJobList(gVCPCState.lngCommandNumber).sRealAnswer, 4, 4) = "VC2 " Then
                            gVCPCState.VCType = -1
                        Else
                            gVCPCState.VCType = 0
                        End If
                    ElseIf gaJobList(gVCPCState.lngCommandNumber).sFunction = "INPUTTYPEVREF" And gVCPCState.iFirmware >= 740 And gVCPCState.iFirmware < 780 And gaJobList(gVCPCState.lngCommandNumber).sRW = "R" Then
                        ' 0=Baureihe B
                        ' 1=Baureihe C (inputVRef=0 or 1)
                        ' 2=Baureihe C (inputVRef=3)
                        ' 3=STF (inputVRef=0)
                        ' 4=STF (inputVRef=1)
                        Select Case VCGetValue(gaJobList(gVCPCState.lngCommandNumber).sRealAnswer, gaJobList(gVCPCState.lngCommandNumber).sDataType)
                            Case 0, 1, 2
                                gVCPCState.VCType = 0
                            Case 3, 4
                                gVCPCState.VCType = 1
                        End Select

                    ElseIf gaJobList(gVCPCState.lngCommandNumber).sFunction = "DEVICETYPE" And gaJobList(gVCPCState.lngCommandNumber).sRW = "R" Then
                        gVCPCState.VCType = VCGetValue(gaJobList(gVCPCState.lngCommandNumber).sRealAnswer, gaJobList(gVCPCState.lngCommandNumber).sDataType)
                    ElseIf gaJobList(gVCPCState.lngCommandNumber).sFunction = "RIGHTS" Then
                        mclVCGetRights((gaJobList(gVCPCState.lngCommandNumber).sRealAnswer))
                        SetMenuRights()
                        SetStatusBar()
                        ' Marks the run for stopping when the switch is required but not open.
                        If Not gVCPCState.Rights.fEichschalter And EichschalterNotwendig = True Then mError = True

                    ElseIf gaJobList(gVCPCState.lngCommandNumber).sFunction = "VC2CODE" Then
                        gVCPCState.VCCode = GetVCCode(gaJobList(gVCPCState.lngCommandNumber).sRealAnswer)
                    ElseIf gaJobList(gVCPCState.lngCommandNumber).sFunction = "MELDLIST" Then
                        UpdateMeldlist()
                    ElseIf gaJobList(gVCPCState.lngCommandNumber).sFunction = "GETTIME" Then

                        ' Stores the local time at which the GETTIME answer arrived.
                        gsTimeReceive = CStr(TimeValue(Now))

                    ElseIf gaJobList(gVCPCState.lngCommandNumber).sFunction = "FACTORYNUMBER" Then

                        gVCPCState.FactoryNumber = VCGetValue(gaJobList(gVCPCState.lngCommandNumber).sRealAnswer, gaJobList(gVCPCState.lngCommandNumber).sDataType)
                    ElseIf gaJobList(gVCPCState.lngCommandNumber).sFunction = "ORDNRELOGOLD" Then

                        gVCPCState.eLogOld = CInt(VCGetValue(gaJobList(gVCPCState.lngCommandNumber).sRealAnswer, gaJobList(gVCPCState.lngCommandNumber).sDataType))
                    ElseIf gaJobList(gVCPCState.lngCommandNumber).sFunction = "ORDNRELOGNEW" Then

                        gVCPCState.eLogNew = CInt(VCGetValue(gaJobList(gVCPCState.lngCommandNumber).sRealAnswer, gaJobList(gVCPCState.lngCommandNumber).sDataType))
                    ElseIf gaJobList(gVCPCState.lngCommandNumber).sFunction = "ELOGSIZE" Then

                        gVCPCState.eLogSize = CShort(VCGetValue(gaJobList(gVCPCState.lngCommandNumber).sRealAnswer, gaJobList(gVCPCState.lngCommandNumber).sDataType))

                    End If
                End If

                ' Called for valid and invalid answers alike; the phase routine decides between
                ' advancing and retrying.
                ReactionProcedure()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Posts the data to the form's thread with BeginInvoke and returns at once. Errors from
    ''' posting are only printed to the debug output.
    ''' </summary>
    Public Sub HandleInputfromEvent(ByVal S As String)
        Try
            Me.BeginInvoke(New ReceiveDelegate(AddressOf HandleInput), New Object() {S})
        Catch ex As Exception
            Debug.Print("VCModul-Warnung: " & ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Sets double buffering from MyHelper, centers the form on its parent, sets Ende and loads the
    ''' captions.
    ''' </summary>
    Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)

        Me.StartPosition = Windows.Forms.FormStartPosition.CenterParent
        Me.MaximizeBox = False

        Ende = True
        UpdateLanguage()
    End Sub
    ''' <summary>
    ''' Loads captions by text id, with the German text as the default.
    ''' </summary>
    Public Sub UpdateLanguage()
        Me.cntCommunicationPhase.Text = FLanguageUtils.GetItem(2171, "Kommunikationsphase", "")
        Me.cntInterfaceActivity.Text = FLanguageUtils.GetItem(2176, "Schnittstellen-Aktivität", "")
        Me.lblBaudrate.Text = FLanguageUtils.GetItem(1129, "Baudrate", "") & ":"
        Me.lblInterface.Text = FLanguageUtils.GetItem(1880, "Schnittstelle", "") & ":"
        Me.cmdStatusCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        Me.Text = FLanguageUtils.GetItem(2168, "Datentransfer läuft...", "")
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Does what the cancel button does and also stops all timers first.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs)
        gtmrRxd.Stop()
        gtmrRxd.Enabled = False
        gtmrTxd.Stop()
        gtmrTxd.Enabled = False
        tmrVC.Stop()
        tmrVC.Enabled = False
        gVCPCState.bCancel = True
        VCCommOK = False
        MymdiVC.ClosePort()
        Me.Hide()
    End Sub

    Private Sub prbStatus_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles prbStatus.Click

    End Sub
End Class
