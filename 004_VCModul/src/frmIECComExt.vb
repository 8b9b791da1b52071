' Runs an IEC meter write session over the serial port. The load handler connects, builds a
' numbered list of telegrams and sends the first one. Each received chunk then reaches Receive,
' which decides whether to move on to the next telegram. Telegrams go out one at a time in list
' order: an identification request, one W1 write per StoreValues entry from index 1, a W2 write,
' and a B0 break. Timer1 resends the current telegram when no answer arrives, and Finish stops the
' timer, releases the port and unhooks Receive. CommandNr selects the telegram being sent and,
' minus one, the StoreValues entry whose OK flag an ACK or NAK sets.
Option Strict Off
Option Explicit On
Imports Vb = Microsoft.VisualBasic
Friend Class frmIECComExt
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' One value to write: DEA goes before the parentheses of the W1 telegram, Value goes inside
    ''' them, and OK is set from the meter's ACK or NAK.
    ''' </summary>
    Public Structure TStoreElement
        Dim DEA As String
        Dim Value As String
        Dim OK As Boolean
    End Structure
	''' <summary>
	''' Element 0 is never sent; entries 1 to UBound each become one W1 telegram, so callers fill
	''' from index 1.
	''' </summary>
	Public StoreValues() As TStoreElement
	Public del As String
	Public value As String
    Public TelNr As String
    Public RequestInterval As String
    Public IECPassWord As String
	Public Cancel As Boolean
    Public BCCOK As Boolean
    Public OpenPort As Boolean
    Public ClosePort As Boolean
	
    Private Const Protokoll As String = "E,7,1"
    ''' <summary>
    ''' Tries is only zeroed on load, so these five resends are shared by all telegrams of one
    ''' session, not granted per telegram.
    ''' </summary>
    Private Const MaxTries As Short = 5
	
	Private SendString As String
	Private Tries As Short
	''' <summary>
	''' Timeout in milliseconds: 2000 until the identification answer arrives, then 5000.
	''' </summary>
	Private WaitInterval As Short
	
    Private SOH As String = Chr(1)
    Private STX As String = Chr(2)
    Private ETX As String = Chr(3)
    Private ACK As String = Chr(6)
    Private NAK As String = Chr(21)
    ''' <summary>
    ''' Element 0 stays empty; FillCommands appends from index 1, which matches CommandNr starting
    ''' at 0 and being incremented before every send.
    ''' </summary>
    Private IECKommList(0) As TIECKommStep
	Private CommandNr As Short
	
    Private Sub frmIECComExt_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Baudrate As String

        txtSave.Text = ""
        Tries = 0
        WaitInterval = 2000
        lShape.ForeColor = System.Drawing.SystemColors.ScrollBar

        MymdiVC.FCOMVC.Tag = "IECEXT"

        If gVCPCState.VCCode.fIECfix Then
            ' With fIECfix the configured speed is kept all session; otherwise the session opens
            ' at 300 baud and Receive switches speed after identification.
            Baudrate = ComSettings.sBaudrate(gVCPCState.iIndexBaudrate + 1)
        Else
            Baudrate = "300"
        End If
		
        If StoreValues.Length > 0 Then
            If MymdiVC.Connect(Baudrate, Protokoll) Then
                ' Receive is hooked before the first send, so the reply to the identification
                ' request is handled.
                _HandleMethod = AddressOf Receive
                FillCommands()
                CommandNr = 0
                NextCommand()
            End If
        Else
            MsgBox(FLanguageUtils.GetItem(7086, "Kein Befehl angegeben"))
        End If

        Exit Sub
    End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Cancel = True
        Finish()
    End Sub
    Private Sub Finish()
        System.Windows.Forms.Application.DoEvents()
        Timer1.Stop()
        Timer1.Enabled = False
        System.Windows.Forms.Application.DoEvents()

        Debug.Print("Timer1 Stopped")

        ' A cancel always closes the port; otherwise it is closed only when ClosePort is set and
        ' the link is not a modem.
        If Cancel = True Or (ClosePort = True And gVCPCState.sCommunication <> "Modem") Then
            MymdiVC.ClosePort()
        End If
        _HandleMethod = Nothing
        Close() ' a hidden modal dialog does not give its owner back under Mono
    End Sub
    Public Sub Receive(ByVal sInput As [String])
        Dim baudrate As String = ""
        Try
            ' Handling is posted with BeginInvoke to run on the form's thread; the Try only guards
            ' the posting, since exceptions inside the lambda are raised later on that thread.
            Me.BeginInvoke(Sub()
                               ' Any received data restarts the timeout, so an answer that arrives
                               ' in several chunks does not trigger a resend.
                               ResetTimer(WaitInterval)

                               Dim input As String = sInput
                               txtSave.SelectedText = input
                               txtSave.SelectionStart = Len(txtSave.Text)
                               txtSave.SelectionLength = 0

                               ' Chunks accumulate in the current telegram's Answer; if the echo
                               ' of the sent command appears, the answer is cut by the command's
                               ' length so the echo is not taken as the reply.
                               Dim answer As String = IECKommList(CommandNr).Answer & input
                               If InStr(1, answer, IECKommList(CommandNr).sCommand) <> 0 Then
                                   answer = DotRight(answer, Len(answer) - Len(IECKommList(CommandNr).sCommand))
                               End If
                               IECKommList(CommandNr).Answer = answer

                               'Got FTL
                               If InStr(answer, "/FTL") > 0 And InStr(answer, vbCrLf) > 0 Then
                                   WaitInterval = 5000 'set idle timeout 5 sec after wakeup
                                   If Not gVCPCState.VCCode.fIECfix Then
                                       ' The character after the first /FTL in the whole
                                       ' transcript picks the new speed, e.g. /FTLC gives 2400
                                       ' baud, applied with the E,7,1 framing.
                                       Select Case Mid(txtSave.Text, InStr(txtSave.Text, "/FTL") + 4, 1)
                                           Case "B"
                                               baudrate = "1200"
                                           Case "C"
                                               baudrate = "2400"
                                           Case "D"
                                               baudrate = "4800"
                                       End Select
                                       MymdiVC.FCOMVC.SetSettings(baudrate & "," & Protokoll)
                                   End If
                               End If

                               'IF Anwer A LOT
                               If InStr(answer, IECKommList(CommandNr).EndPattern) > 0 Or answer = ACK Or answer = NAK Then 'Answer directly to command ready
                                   ' For the identification telegram, the session only advances if
                                   ' the identity string contains /FTL.
                                   If IECKommList(CommandNr).EndPattern = vbCrLf Then
                                       If InStr(answer, "/FTL") > 0 Then
                                           NextCommand()
                                       End If
                                   End If

                                   If InStr(answer, ACK) > 0 Then
                                       Debug.Print("ACK   Answer: " & answer)
                                       ' CommandNr minus one maps a telegram to its value: with
                                       ' StoreValues UBound 2, telegrams 2 and 3 set entries 1 and
                                       ' 2, while the W2 telegram at 4 fails 4 <= 3 and sets
                                       ' nothing.
                                       If CommandNr <= UBound(StoreValues) + 1 Then
                                           StoreValues(CommandNr - 1).OK = True
                                       End If
                                       NextCommand()
                                   End If
                                   ' A NAK marks the value as failed and moves on; the telegram is
                                   ' not resent.
                                   If InStr(answer, NAK) > 0 Then
                                       Debug.Print("NAK   Answer: " & answer)
                                       If CommandNr <= UBound(StoreValues) + 1 Then
                                           StoreValues(CommandNr - 1).OK = False
                                       End If
                                       NextCommand()
                                   End If
                               End If
                               'IF Anwer A LOT
                           End Sub)
        Catch ex As Exception
            MsgBox("frmIECComExt.Receive: " & ex.Message)
        End Try
    End Sub
	
	Private Sub frmIECComExt_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
	End Sub
	Sub Send()
        MymdiVC.FCOMVC.WriteData(IECKommList(CommandNr).sCommand)
		ResetTimer(WaitInterval)
        Debug.Print("Gesendet: " & IECKommList(CommandNr).sCommand)

        Exit Sub
	End Sub
    ''' <summary>
    ''' Stopping before setting the interval restarts the countdown from zero.
    ''' </summary>
    Private Sub ResetTimer(Optional ByRef Interval As Short = 1000)
        Timer1.Stop()
        Timer1.Enabled = False
        Timer1.Interval = Interval
        Timer1.Start()
        Timer1.Enabled = True
    End Sub
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        ' Each tick without a reply resends the current telegram; once MaxTries resends are used,
        ' the port is closed and the dialog ends as cancelled.
        If Tries >= MaxTries Then
            Timer1.Stop()
            Timer1.Enabled = False
            MymdiVC.ClosePort()
            MsgBox(FLanguageUtils.GetItem(7084, "Keine Antwort vom angeschlossen Gerät! Überprüfen Sie bitte die Kommunikationseinstellungen und das Passwort."))
            Cancel = True
            Close()
        Else
            Send()
            Tries = Tries + 1
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Grows the list by one and fills the new last slot.
    ''' </summary>
    Private Sub AddIECCommand(ByRef sCommand As String, ByRef EndPattern As String)
        Dim ListLen As Short

        ListLen = UBound(IECKommList) + 1
        ReDim Preserve IECKommList(ListLen)
        IECKommList(UBound(IECKommList)).sCommand = sCommand
        IECKommList(UBound(IECKommList)).EndPattern = EndPattern

    End Sub
    Private Sub FillCommands()
        Dim nr As Integer
        Dim sCommand As String
        Dim EndPattern As String

        ' Resets to the single empty slot so a repeated call does not append to an old list.
        ReDim IECKommList(0)
        EndPattern = vbCrLf

        'Request Indetification
        sCommand = "/?PMCOTDS22!" & vbCrLf
        ' Sign-on request; its reply is awaited up to CR LF.
        AddIECCommand(sCommand, EndPattern)

        'Store Values
        For nr = 1 To UBound(StoreValues)
            ' Each write telegram is SOH, W1, STX, DEA(Value), ETX, then the result of
            ' GeneriereBCC over the built string.
            sCommand = SOH & "W1" & STX & StoreValues(nr).DEA & "(" & StoreValues(nr).Value & ")" & ETX
            sCommand = sCommand & GeneriereBCC(sCommand)
            AddIECCommand(sCommand, ACK)
        Next nr

        'Pause RF-Power
        sCommand = SOH & "W2" & STX & "10(6)" & ETX
        sCommand = sCommand & GeneriereBCC(sCommand)
        AddIECCommand(sCommand, ACK)

        'Terminate session
        sCommand = SOH & "B0" & ETX
        sCommand = sCommand & GeneriereBCC(sCommand)
        ' An empty end pattern tells NextCommand not to wait for a reply to the break telegram.
        EndPattern = ""
        AddIECCommand(sCommand, EndPattern)

    End Sub
    Private Sub NextCommand()
        CommandNr = CommandNr + 1
        If CommandNr <= UBound(IECKommList) Then
            SendString = IECKommList(CommandNr).sCommand
            Send()
            ' For a telegram with no expected reply, the timer is stopped, 500 ms pass, and the
            ' recursion runs past the list end into Finish.
            If IECKommList(CommandNr).EndPattern = "" Then
                Timer1.Stop()
                Timer1.Enabled = False
                Kernel32.Sleep(500)
                NextCommand()
            End If
        Else
            ' Puts CommandNr back on the last telegram so it stays a valid index.
            CommandNr = CommandNr - 1
            Finish()
        End If
    End Sub
    Private Sub InitControls()
        ' Sets the defaults: the port is opened and closed by this dialog and the run is not
        ' cancelled.
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)

        Me.StartPosition = Windows.Forms.FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.OpenPort = True
        Me.ClosePort = True
        Me.Cancel = False
        UpdateLanguage()
    End Sub
    Sub UpdateLanguage()
        cmdOK.Text = "&OK"
        cmdCancel.Text = FLanguageUtils.GetItem(7956, "&Schließen")
        Label2.Text = "BCC:"
        Text = FLanguageUtils.GetItem(6211, "IEC -Kommunikation")
        Exit Sub
    End Sub

    Private Sub pnlShape_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pnlShape.Paint
        ' Draws the status lamp in lShape's colour, which the load handler sets to the scrollbar
        ' colour.
        MyHelper.PaintOvalShape(pnlShape, lShape.ForeColor)
    End Sub
End Class
