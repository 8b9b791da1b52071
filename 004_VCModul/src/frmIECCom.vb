' Runs a sign-on and read exchange with a device over the normal port, the main serial port or
' TCP, inside a dialog. Load builds the request, opens the channel, registers a receive handler
' and sends. Receive gathers the reply, may raise the baud rate, checks the block check character
' and calls Finish. Timer1 is a reply watchdog that resends until MaxTries is reached. Callers
' read Cancel, BCCOK, ReceiveBuf and FDEAResult once the dialog has closed.
Option Strict Off
Option Explicit On

Friend Class frmIECCom
	Inherits System.Windows.Forms.Form
	Private Delegate Sub d()
	
	Public TelNr As String
	Public RequestInterval As String
	Public IECPassWord As String
	Public NoMessage As Boolean
	Public ReadNormal As Boolean
	Public Cancel As Boolean = False
	Public ReceiveBuf As String = ""
	Public BCCOK As Boolean
	
	Private Const Protokoll As String = "E,7,1"
	Private Const MaxTries As Short = 7
	
	Private SendString As String = ""
	Private Tries As Short = 0
	Private WaitInterval As Short = 1500
	Private BaudChanged As Boolean = False
	Private Finished As Boolean = False
	
	Public WithEvents myComm As MySerialCom
    Public FDEA As String = ""
    Public FDEAResult As String = ""
	
	Private Sub frmIECCom_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
		
		lShape.ForeColor = System.Drawing.SystemColors.ScrollBar
		
		' A non-empty password selects the "/?P" form. TelNr "22" then replaces either form with a
		' fixed request.
		If IECPassWord > "" Then
			SendString = "/?P" & IECPassWord & TelNr & RequestInterval & "!" & vbCrLf
		Else
			SendString = "/?" & TelNr & RequestInterval & "!" & vbCrLf
		End If
		If TelNr = "22" Then
			SendString = "/?PMCOTDS22!" & vbCrLf
		End If
		
		Dim BaudInterval As String
		' With a fixed IEC rate, the session starts at the configured table rate. Otherwise it
		' starts at 300 baud, and Receive may switch to a faster rate once.
		If gVCPCState.VCCode.fIECfix Then
			BaudInterval = ComSettings.sBaudrate(gVCPCState.iIndexBaudrate + 1)
		Else
			BaudInterval = "300"
		End If
		' Both serial paths register ReceivefromEvent. TCP registers Receive directly, does not
		' assign myComm, and starts the data timer.
		If ReadNormal Then
			myComm = ComVCNormal
			If ConnectNormal() Then
				_HandleVCNormal = AddressOf ReceivefromEvent
				Send()
			End If
		ElseIf gVCPCState.sCommunication = "TCP" Then 
			_HandleMethod = AddressOf Receive
			Send()
			InitDataTimer(True)
		Else
			myComm = MymdiVC.FCOMVC
			If MymdiVC.Connect(BaudInterval, Protokoll) Then
                _HandleMethod = AddressOf ReceivefromEvent
                Send()
            End If
        End If
		' AndAlso keeps the TCP case from reading myComm. If the serial port failed to open,
		' Cancel is set.
		Cancel = gVCPCState.sCommunication <> "TCP" AndAlso Not myComm.PortIsOpen
		
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		If gVCPCState.sCommunication <> "Modem" Then MymdiVC.ClosePort()
		Cancel = True
		Close()
	End Sub
	
	Private Sub Finish()
		Finished = True
		InitDataTimer(False)
		Timer1.Enabled = False
		If gVCPCState.sCommunication <> "Modem" Then MymdiVC.ClosePort()
		Close() ' ends ShowDialog; its caller reads the result and closes it (under Mono a dialog disposed here never returns)
		' Handlers are cleared so that data arriving later no longer reaches this form.
		_HandleMethod = Nothing
		_HandleVCNormal = Nothing
	End Sub
	
	Public Sub Receive(ByVal sInput As String)
		Dim BCCRec As String
		Dim BCCCalc As String
		Dim IECBaud As String = ""
		
		Timer1.Stop()
		Timer1.Enabled = False
		
		ReceiveBuf = ReceiveBuf & sInput
		Try
			txtSave.AppendText(sInput)
		Catch ex As Exception
		End Try
		
		txtSave.SelectionStart = InStrRev(txtSave.Text, vbLf) + 1
		
		' Acts only once the "/FTL" identification line ends with CRLF.
		If InStr(txtSave.Text, "/FTL") > 0 Then
			If InStr(InStr(txtSave.Text, "/FTL"), txtSave.Text, vbCrLf) > 0 Then
				WaitInterval = 3000
				If TelNr = "23" Then
					Finish()
				Else
					' SendString only changes here. The R1 read command goes out from the next
					' Timer1 tick, 3000 ms later, because ResetComTimer restarts the watchdog.
					If TelNr = "22" Then
						Dim Str_Renamed As String
						Str_Renamed = Chr(1) & "R1" & Chr(2) & FDEA & "(1)" & Chr(3)
						SendString = Str_Renamed & GeneriereBCC(Str_Renamed)
						ReceiveBuf = ""
						TelNr = "22read"
					End If
					If Not gVCPCState.VCCode.fIECfix And Not BaudChanged And gVCPCState.sCommunication <> "TCP" Then ' TCP has no port (myComm) to switch
						' The character after "/FTL" picks the new rate: B gives 1200, C gives
						' 2400 and D gives 4800. BaudChanged limits the switch to once per
						' session.
						Select Case Mid(txtSave.Text, InStr(txtSave.Text, "/FTL") + 4, 1)
							Case "B"
								IECBaud = "1200"
							Case "C"
								IECBaud = "2400"
							Case "D"
								IECBaud = "4800"
						End Select
						myComm.SetSettings(IECBaud & "," & Protokoll) 'use the corresponding protocoll
						BaudChanged = True
					End If
				End If
			End If
		End If
		
		' A reply counts as complete when at least one character, the BCC, follows ETX. BCCCalc
		' covers ReceiveBuf up to and including ETX.
		If InStr(txtSave.Text, Chr(3)) > 0 And Len(txtSave.Text) > InStr(txtSave.Text, Chr(3)) Then
			BCCRec = Mid(ReceiveBuf, InStr(ReceiveBuf, Chr(3)) + 1, 1)
			BCCCalc = GeneriereBCC(Mid(ReceiveBuf, 1, InStr(ReceiveBuf, Chr(3))))
			If BCCRec = BCCCalc Then
				BCCOK = True
				lShape.ForeColor = Color.Lime
			Else
				BCCOK = False
				lShape.ForeColor = Color.Red
			End If
			' While TelNr is still "22", the identification reply finishes nothing; the dialog
			' waits for the read reply.
			If (TelNr.StartsWith("22")) Then
				If TelNr = "22read" Then
					If ReceiveBuf.Contains(FDEA & "(") Then
						Dim strTMP As String = ""
						' Collects characters up to the first ")" and restarts whenever the
						' collection ends in FDEA & "(". For example, with FDEA "1.8.0" and
						' "1.8.0(00123*kWh)", the result is "00123*kWh".
						For i As Integer = 0 To ReceiveBuf.Length - 1
							If ReceiveBuf.Chars(i) = ")" Then
								Exit For
							End If
							strTMP = strTMP & ReceiveBuf.Chars(i)
							If strTMP.Contains(FDEA & "(") Then strTMP = ""
						Next
						FDEAResult = strTMP
					End If
					Dim Str_Renamed As String
					' Sends the "B0" break command before closing.
					Str_Renamed = Chr(1) & "B0" & Chr(3)
					SendString = Str_Renamed & GeneriereBCC(Str_Renamed)
					Send()
					Finish()
				End If
			Else
				Finish()
			End If
		End If
		If Not Finished Then
			ResetComTimer(WaitInterval)
		End If
		
	End Sub
	
	Public Sub ReceivefromEvent(ByVal sInput As String)
		Try
			' Receive is queued on the form's thread. A failure, such as the form having no
			' handle, is only printed.
			Me.BeginInvoke(New d(Sub() Receive(sInput)))
		Catch e As Exception
			Debug.Print(e.Message)
		End Try
	End Sub
	
	
	Private Function ConnectNormal() As Boolean
        ' Resume Next lets an OpenPort error become a message box, while the result comes from
        ' PortIsOpen.
        On Error Resume Next
        myComm.OpenPort(0)

		If Err.Number <> 0 Then
			Call MsgBox("Normale-Port Nr. " & myComm.FSerialCOM.PortName & ": " & Err.Description)
		End If
		ConnectNormal = myComm.PortIsOpen
    End Function
	
	
	Sub Send()
		If gVCPCState.sCommunication = "TCP" Then
			bParity = True

            frmModemControl.Send(SendString)
		Else
            myComm.WriteData(SendString)
		End If
		' Every send restarts the watchdog with the current WaitInterval.
		ResetComTimer(WaitInterval)
	End Sub
	
	
	Private Sub ResetComTimer(Optional ByRef Interval As Short = 1000)
			
		' Stopping first makes the new interval count from zero.
		Timer1.Stop()
		Timer1.Enabled = False
			
		Timer1.Interval = CInt(Interval)
			
		Timer1.Start()
		Timer1.Enabled = True
		
	End Sub
	
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
			
		If Finished Then
			MyBase.Dispose()
		ElseIf Tries >= MaxTries Then 
			Timer1.Stop()
			Timer1.Enabled = False
			If Not NoMessage Then
                MsgBox(FLanguageUtils.GetItem(7084, "Keine Antwort vom angeschlossen Gerät! Überprüfen Sie bitte die Kommunikationseinstellungen und das Passwort.", ""))
            End If
            Cancel = True
			Finish()
		Else
			Send()
			Tries = Tries + 1
		End If
			
	End Sub
	

    Private Sub InitControls()
        DoubleBuffered = InitThisForm(Me, False)
        MaximizeBox = False
        UpdateLanguage()
    End Sub
    Public Sub UpdateLanguage()
        Me.cmdOK.Text = "&OK"
        Me.cmdCancel.Text = FLanguageUtils.GetItem(7956, "&Schließen", "")
        Me.Label2.Text = "BCC:"
        Me.Text = FLanguageUtils.GetItem(6211, "IEC -Kommunikation", "")

    End Sub

    Private Sub pnlShape_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pnlShape.Paint
        ' The lamp is grey at load, then lime or red depending on the BCC check.
        PaintOvalShape(pnlShape, lShape.ForeColor)
    End Sub
End Class
