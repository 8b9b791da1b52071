' Lets the user connect either through a dial-up modem on a serial port or through a TCP client,
' and optionally switches a multiplexer to transparent mode once the line is up. Load picks the
' modem or IP layout from IPMode. The Dial button checks the input, stores it in the shared Last*
' values and calls Connect, which hands off to ConnectGSM or ConnectTCP. Connection state is
' shared with the rest of the program through mymdiVC.FCOMVC.Tag ("ModemIni", "Modem", "TCP" or
' empty) and gVCPCState.sCommunication, and ResetCom and disconnect set both back to the direct
' interface. Wait loops call DoEvents, so Cancel or Hangup clicks can run mid-wait and end them
' through the Cancelled and Hangup flags.
Imports System.Environment
Imports System.IO
Imports System.IO.Ports

Friend Class frmModemControl
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Read from the ini file by GetSettings and combined with ",e,7,1" or ",n,8,1" to form the
	''' port settings string.
	''' </summary>
	Public Baudrate As String
	''' <summary>
	''' Chooses the TCP path (True) or the modem path; it can be set before the form loads or
	''' changed by picking a customer from the list.
	''' </summary>
	Public IPMode As Boolean
	''' <summary>
	''' When True, tellMessage stores text in Message instead of showing a message box.
	''' </summary>
	Public remote As Boolean

	Public Message As String
	Public Connected As Boolean
	''' <summary>
	''' Port name whose text from the fourth character on is parsed as the port number in OpenPort.
	''' It stays empty until GetSettings succeeds, and cmdKundenListe_Click relies on that to load
	''' settings once.
	''' </summary>
	Private ComPort As String
	''' <summary>
	''' Modem init command, taken from the ini file or from the chosen customer's entry; ConnectGSM
	''' prefixes "AT " when it is missing.
	''' </summary>
	Private inistring As String
	Private LinePrefix As String
	''' <summary>
	''' "P" or "T", placed right after "ATD" in the dial command.
	''' </summary>
	Private DialMode As String
	''' <summary>
	''' Cancelled and Hangup are polled by Readcom so that a blocking wait ends early when the
	''' matching button is clicked.
	''' </summary>
	Private Cancelled As Boolean
	Private Hangup As Boolean
	''' <summary>
	''' Set when the modem only answered after the fallback framing command; ResetCom then sends the
	''' restoring command before it closes the port.
	''' </summary>
	Private ProtChanged As Boolean
	''' <summary>
	''' Index 0 is a new label that is never placed on the form; 1 to 3 are the designer labels for
	''' the phase, the last command sent and the last reply.
	''' </summary>
	Private lblStatus() As Label
	Private optDevice() As RadioButton

    Private Sub frmModemControl_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ProtChanged = False
        ' A "Modem" tag means an earlier opening of this form left a live modem connection, so
        ' only Hangup is offered.
        If mymdiVC.FCOMVC.Tag = "Modem" Then
            cmdDial.Enabled = False
            cmdHangup.Enabled = True
            Connected = True
        Else
            Connected = False
        End If
        If IPMode Then
            SetModeDisplay(IPMode, LastIP & ":" & LastPort)
        Else
            ' Modem settings are loaded only in modem mode; IP mode shows the stored address and
            ' port instead.
            Call GetSettings()
            SetModeDisplay(IPMode, LastPhoneNumber)
        End If

        shpStatus.BackColor = Color.FromKnownColor(KnownColor.GrayText)

        ' Errors from the selections below are ignored. For example, LastMuxChannel -1 from a
        ' non-MUX dial gives index -2, which is skipped and leaves index 0 selected.
        On Error Resume Next
        cboChannelNr.SelectedIndex = 0
        If LastMux = "" Or LastMuxChannel = 0 Then
            ckbMUX.CheckState = CType(CheckState.Unchecked, CheckState)
        Else
            ckbMUX.CheckState = CType(CheckState.Checked, CheckState)
            ' Checking a matching radio button fires optDevice_CheckedChanged, which refills the
            ' channel list and selects index 0. The stored channel is therefore applied only after
            ' this loop.
            For i As Short = 0 To 3
                If LastMux = optDevice(i).Text Then optDevice(i).Checked = True
            Next
        End If

        cboChannelNr.SelectedIndex = LastMuxChannel - 1
    End Sub

    ''' <summary>
    ''' Shows either the phone fields or the address and port fields. In IP mode, Target goes to
    ''' isIP, which fills the two strings shown as address and port.
    ''' </summary>
    Private Sub SetModeDisplay(ByRef IP As Boolean, ByRef Target As String)
        Dim IP1 As String = ""
        Dim IP2 As String = ""

        fraIPStatus.Visible = IP
        fraModemStatus.Visible = Not IP
        lblAreaCode.Visible = Not IP
        txtAreaCode.Visible = Not IP
        lblPhoneNumber.Visible = Not IP
        txtPhoneNumber.Visible = Not IP
        txtIP.Visible = IP
        lblIP.Visible = IP
        txtPort.Visible = IP
        lblPort.Visible = IP
        lblColon.Visible = IP
        If IP Then
            isIP(Target, IP1, IP2)
            txtIP.Text = IP1
            txtPort.Text = IP2
        Else
            txtPhoneNumber.Text = Target
        End If
    End Sub

    ''' <summary>
    ''' The multiplexer options frame is visible only while the box is checked.
    ''' </summary>
    Private Sub ckbMUX_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckbMUX.CheckStateChanged
        If ckbMUX.CheckState = CType(CheckState.Checked, CheckState) Then
            fraMuxData.Visible = True
        Else
            fraMuxData.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the serial port, sends the init string (falling back to a framing change plus a plain
    ''' AT), dials, waits for CONNECT and, if requested, switches the multiplexer. Every failure
    ''' path ends in ResetCom.
    ''' </summary>
    Public Sub ConnectGSM()
        Dim OK As String
        Dim Dummy As Boolean
        Dim Limit As Short

        ' Only Hangup stays clickable during the blocking waits below, because Readcom's DoEvents
        ' lets that click run mid-wait.
        Cancelled = False
        Hangup = False
        cmdDial.Enabled = False
        cmdHangup.Enabled = True
        cmdCancel.Enabled = False
        cmdKundenListe.Enabled = False

        If OpenPort() Then
            ' The check ignores case, so "at&f" is kept as is, while "&F" becomes "AT &F".
            If UCase(Mid(inistring, 1, 2)) <> "AT" Then inistring = "AT " & inistring
            lblStatus(2).Text = inistring
            lblStatus(3).Text = ""

            ' This tag marks the port as busy with modem setup; "Modem" is set only after a
            ' successful CONNECT.
            mymdiVC.FCOMVC.Tag = "ModemIni"

            mymdiVC.FCOMVC.WriteData(inistring & vbCr)
            Limit = 6
            ' The echo is passed so that the modem echoing the command back does not count as the
            ' answer. The wait is up to 6 polls of 500 ms, about 3 s.
            OK = Readcom(Limit, inistring & Chr(13))
            ' With no OK, the framing command and a plain AT are tried. An OK to the plain AT sets
            ' ProtChanged so that ResetCom restores the framing later.
            If InStr(OK, "OK") = 0 Then
                mymdiVC.FCOMVC.WriteData("AT+icf=3,4" & vbCr)
                Limit = 1
                OK = Readcom(Limit)
                mymdiVC.FCOMVC.WriteData("AT" & vbCr)
                Limit = 11
                OK = Readcom(Limit)
                If InStr(OK, "OK") Then ProtChanged = True
            End If

            If InStr(OK, "OK") Then
                shpStatus.BackColor = Color.Lime

                lblStatus(1).Text = FLanguageUtils.GetItem(1898, "Verbindungs-Aufbau", "")
                ' Built from DialMode, the area code text and LastPhoneNumber. For example, "T",
                ' "0" and "12345" give "ATDT012345".
                lblStatus(2).Text = "ATD" & DialMode & txtAreaCode.Text & LastPhoneNumber
                lblStatus(3).Text = ""

                mymdiVC.FCOMVC.WriteData("ATD" & DialMode & txtAreaCode.Text & LastPhoneNumber & vbCr)

                ' The wait for the answer is up to 220 polls of 500 ms, about 110 s.
                Limit = 220
                OK = Readcom(Limit)

                ' InStr gives a position; And-ing it with Not Cancelled (-1 or 0) keeps it nonzero
                ' only when CONNECT was seen and no cancel happened.
                If InStr(OK, "CONNECT") And Not Cancelled Then
                    shpStatus.BackColor = Color.Lime

                    ' Dummy stays False when MUX is off; the Unchecked test on the next line
                    ' covers that case.
                    If ckbMUX.CheckState = CType(CheckState.Checked, CheckState) Then Dummy = SetMUXTransparent()

                    If ckbMUX.CheckState = CType(CheckState.Unchecked, CheckState) Or (ckbMUX.CheckState = CType(CheckState.Checked, CheckState) And Dummy) Then
                        ' Load, cmdCancel and FormClosed look for the "Modem" tag and keep the
                        ' port open when they find it.
                        mymdiVC.FCOMVC.Tag = "Modem"
                        mymdiVC.StatusBar1.Items(0).Text = FLanguageUtils.GetItem(1846, "Datenquelle: ", "") & FLanguageUtils.GetItem(1848, "MODEM - Connect", "") & " (" & ComPort & ")"
                        gVCPCState.sCommunication = "Modem"
                        tellMessage(FLanguageUtils.GetItem(4125, "Die Modemverbindung ist zustande gekommen", ""))
                        Connected = True
                    Else
                        tellMessage(FLanguageUtils.GetItem(4177, "Der Multiplexer schaltet nicht durch!", ""))
                        ResetCom()
                    End If
                Else
                    ' After Hangup or Cancel the handlers have already reset the port, so no
                    ' message or second reset follows.
                    If Not Hangup And Not Cancelled Then
                        If InStr(OK, "ERROR") Then
                            tellMessage(FLanguageUtils.GetItem(4255, "Kommunikationsfehler!", ""))
                        Else
                            tellMessage(FLanguageUtils.GetItem(1875, "Angerufenes Modem nimmt nicht ab", ""))
                        End If
                        ResetCom()
                    End If
                End If
            Else
                tellMessage(FLanguageUtils.GetItem(1888, "Das Modem antwortet nicht", ""))
                ResetCom()
            End If
        Else
            tellMessage(FLanguageUtils.GetItem(4127, "Der Port kann nicht geöffnet werden", ""))
            ResetCom()
        End If
    End Sub

    ''' <summary>
    ''' Any earlier TCP session is dropped first. The loop then polls the client every 500 ms until
    ''' it reports connected or 11 polls (about 5.5 s) have passed.
    ''' </summary>
    Public Sub ConnectTCP()
        disconnect()
        gVCPCState.sCommunication = "TCP"

        FTCPClient.Connect(LastIP, CInt(LastPort), -1)

        Dim connectionTries As Short
        Dim dummy As String = "IP Nach Connect " & FLanguageUtils.GetItem(8137, "Status", "") & ": " & FTCPClient.IsConnected()
        LogPrint(dummy, False)

        Do
            Call Kernel32.Sleep(500)
            System.Windows.Forms.Application.DoEvents()
            connectionTries = connectionTries + 1
        Loop Until FTCPClient.IsConnected Or connectionTries > 10
        ' A failed multiplexer switch calls disconnect, which clears Connected, so the second test
        ' falls to the Else branch.
        Connected = FTCPClient.IsConnected()
        If Connected Then

            cmdDial.Enabled = False
            shpIPConnect.BackColor = Color.Lime
            lblStatusIP.Text = FLanguageUtils.GetItem(8433, "Verbunden", "")

            If ckbMUX.CheckState = CType(CheckState.Checked, CheckState) Then
                If Not SetMUXTransparentTCP() Then
                    dummy = FLanguageUtils.GetItem(4177, "Der Multiplexer schaltet nicht durch!", "")
                    tellMessage(dummy)
                    disconnect()
                    cmdDial.Enabled = True
                End If
            End If
            If Connected Then
                mymdiVC.FCOMVC.Tag = "TCP"
                mymdiVC.StatusBar1.Items(0).Text = FLanguageUtils.GetItem(1846, "Datenquelle: ", "") & FLanguageUtils.GetItem(1847, "TCP - Connect", "") & " (" & ComPort & ")"
                gVCPCState.sCommunication = "TCP"
                dummy = FLanguageUtils.GetItem(8435, "Die Verbindung ist zustande gekommen", "")
                tellMessage(dummy)
                Connected = True
                cmdHangup.Enabled = True
            Else
                gVCPCState.sCommunication = FLanguageUtils.GetItem("gcCommDirect", "VC-Schnittstelle", "")
                cmdDial.Enabled = True
            End If

        Else
            dummy = FLanguageUtils.GetItem(8436, "Keine IP-Verbindung!", "")
            tellMessage(dummy)
            disconnect()
            gVCPCState.sCommunication = FLanguageUtils.GetItem("gcCommDirect", "VC-Schnittstelle", "")
            cmdDial.Enabled = True
            Connected = False
        End If
    End Sub

    ''' <summary>
    ''' In IP mode, this needs a valid address and a numeric port. In modem mode, at least one of
    ''' area code or number must be filled, and a channel must be chosen when MUX with the channel
    ''' option is on.
    ''' </summary>
    Private Sub cmdDial_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDial.Click

        Dim MuxChannelNr As Short
        Dim Dummy As String

        If IPMode Then
            If IsValidIPAddress(txtIP.Text) And IsNumeric(txtPort.Text) Then
                cmdDial.Enabled = False
                LastIP = txtIP.Text
                LastPort = txtPort.Text
                Call Connect()
            Else
                Dummy = FLanguageUtils.GetItem(8532, "Bitte IP-Adresse und Port-Nummer eingeben!", "")
                tellMessage(Dummy)
                Exit Sub
            End If
        Else
            If txtAreaCode.Text = "" And txtPhoneNumber.Text = "" Then
                tellMessage(FLanguageUtils.GetItem(1850, "Bitte eine Telefon-Nummer eingeben", ""))
                Exit Sub
            Else
                LastPhoneNumber = txtPhoneNumber.Text
            End If
            If ckbMUX.CheckState = CType(CheckState.Checked, CheckState) And optChannel.Checked And cboChannelNr.SelectedIndex = -1 Then
                tellMessage(FLanguageUtils.GetItem(1851, "Bitte einen SSU-Kanal auswählen", ""))
            Else

                If ckbMUX.CheckState = CType(CheckState.Checked, CheckState) Then
                    ' If no device button is checked, LastMux keeps its previous value.
                    For MuxChannelNr = 0 To 3
                        If optDevice(MuxChannelNr).Checked Then LastMux = optDevice(MuxChannelNr).Text
                    Next
                    ' Stored 1-based, so combo index 2 becomes channel 3. -1 marks no multiplexer,
                    ' and Load then leaves the MUX box unchecked because LastMux is empty.
                    LastMuxChannel = CType(cboChannelNr.SelectedIndex + 1, Short)
                Else
                    LastMux = ""
                    LastMuxChannel = -1
                End If
                Connect()
            End If
        End If
    End Sub

    Public Sub Connect()
        ' Dispatches on IPMode; both paths end with Connected reflecting the outcome.
        If IPMode Then ConnectTCP() Else ConnectGSM()
    End Sub

    ''' <summary>
    ''' Shows the customer list and, after OK, takes the global Kunde's number, name, connection
    ''' type, password and modem init entry into the form. A missing customer or an empty number
    ''' leaves the form unchanged.
    ''' </summary>
    Private Sub cmdKundenListe_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdKundenListe.Click
        Dim sdummy As String
        Dim TCPNr As String = ""
        Dim TCPPort As String = ""
        Dim IniFile As String = GetVCIniFile()
        sdummy = ReadPrivateProfileString(IniFile, "Directories", "Kundenliste", Path.GetFullPath(Path.Combine(PathUtils.GetProgramDataDir(), "..\Global")), True)
        Dim MOteKuLi As New FrmKunden(sdummy, "", 1000)

        MOteKuLi.FMoteKuLi.F_DblClick_MarkItem = False
        MOteKuLi.FMoteKuLi.F_DblClick_Edit = False
        MOteKuLi.FMoteKuLi.F_DblClick_Close = True
        ' Only the Cancel branch acts; OK continues below.
        If MOteKuLi.ShowDialog() = DialogResult.OK Then

        Else        'cmdCancel
            Exit Sub
        End If


        If Kunde Is Nothing OrElse Kunde.TelNr = "" Then Exit Sub

        'Kundendaten nicht überschreiben, damit Kundendaten bei Kundenliste abbrechen aktuell bleiben
        'bsp. die Codierung vom Kunden mit der Kundenliste erhalten
        '----------------------------------------------------------
        IPMode = isIP((Kunde.TelNr), TCPNr, TCPPort)
        ' Modem settings are read on first switch from IP mode, before the customer's init string.
        If Not IPMode And ComPort = "" Then Call GetSettings()
        SetModeDisplay(isIP(Kunde.TelNr, TCPNr, TCPPort), Kunde.TelNr)

        lblCustomer.Text = Kunde.Name
        lblConnection.Text = SrAnschlTab(Kunde.Sr)
        txtPassword.Text = Kunde.Pass

        ' A connection text containing "MUX" in any case turns the multiplexer on, and the
        ' DotRight result minus one becomes the channel index. A password other than empty or
        ' "000000" selects the password option.
        If InStr(UCase(lblConnection.Text), "MUX") > 0 Then
            ckbMUX.CheckState = CType(CheckState.Checked, CheckState)
            cboChannelNr.SelectedIndex = CShort(DotRight(lblConnection.Text, 1)) - 1
            If txtPassword.Text > "" And txtPassword.Text <> "000000" Then optPassword.Checked = True
        Else
            ckbMUX.CheckState = CType(CheckState.Unchecked, CheckState)
            cboChannelNr.SelectedIndex = -1
        End If
        ' The customer's ModemIni entry replaces the init string chosen by GetSettings.
        inistring = ReadPrivateProfileString(IniFile, "CommunicationVC2Modul", "ModemIni" & CStr(Kunde.MIni), "", True)

    End Sub

    ''' <summary>
    ''' Uses two-step ini lookups: "ModemBaud" names a key (default "Baud4") whose value is the rate
    ''' (default "4800"), and "IniString" names the ModemIni entry in the same way.
    ''' </summary>
    Public Sub GetSettings()
        Dim s As String
        Dim interfaceNr As Short
        Dim IniFile As String = GetVCIniFile()
        s = ReadPrivateProfileString(IniFile, "CommunicationVC2Modul", "ModemBaud", "Baud4", True)
        Baudrate = ReadPrivateProfileString(IniFile, "CommunicationVC2Modul", s, "4800", True)
        s = ReadPrivateProfileString(IniFile, "CommunicationVC2Modul", "ModemInterface", "Interface1", True)
        ' The number is read from the tenth character on, so "Interface1" gives 1, which becomes
        ' list index 0 on the next line.
        interfaceNr = CType(Mid(s, 10), Short)
        Try
            ' An index out of range shows a message and disables Dial, and ComPort keeps its
            ' previous value.
            ComPort = ComSettings.sInterface(interfaceNr - 1)
        Catch ex As Exception
            tellMessage(FLanguageUtils.GetItem(7795, "Keine Schnittstelle vorhanden!", ""))
            cmdDial.Enabled = False
        End Try
        s = ReadPrivateProfileString(IniFile, "CommunicationVC2Modul", "IniString", "1", True)
        inistring = ReadPrivateProfileString(IniFile, "CommunicationVC2Modul", "ModemIni" & s, "", True)
        LinePrefix = ReadPrivateProfileString(IniFile, "CommunicationVC2Modul", "LinePrefix", "", True)
        ' Only the exact value "Pulse" selects pulse dialing; anything else, including the
        ' default, gives "T".
        If ReadPrivateProfileString(IniFile, "CommunicationVC2Modul", "DialMode", "Frequency", True) = "Pulse" Then
            DialMode = "P"
        Else
            DialMode = "T"
        End If
    End Sub

    ''' <summary>
    ''' Builds the command sent to the multiplexer from the 1-based channel or the typed password.
    ''' For example, channel index 1 without isSSU gives "/?G2T!" plus CR LF.
    ''' </summary>
    Private Function SSUTransCommand(ByRef isSSU As Boolean) As String

        If optChannel.Checked Then
            If isSSU Then
                SSUTransCommand = "/?P000000G" & cboChannelNr.SelectedIndex + 1 & "T!" & vbCrLf
            Else
                SSUTransCommand = "/?G" & cboChannelNr.SelectedIndex + 1 & "T!" & vbCrLf
            End If
        Else
            SSUTransCommand = "/?P" & txtPassword.Text & "T!" & vbCrLf
        End If
    End Function

    ''' <summary>
    ''' A live modem connection stays open; any other state resets the port. Cancelled is set so
    ''' that a running Readcom loop also stops.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        If mymdiVC.FCOMVC.Tag <> "Modem" Then ResetCom()
        Cancelled = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Errors in the port part are ignored so that the UI and state reset below always runs. The
    ''' 500 ms pause gives the restoring command time to go out before the port closes.
    ''' </summary>
    Public Sub ResetCom()
        On Error Resume Next
        If ProtChanged Then
            mymdiVC.FCOMVC.WriteData("AT+ICF=5,1" & vbCr)
        End If
        ProtChanged = False
        Call Kernel32.Sleep(500)
        mymdiVC.FCOMVC.ClosePort()
        mymdiVC.FCOMVC.Tag = ""
        mymdiVC.StatusBar1.Items(0).Text = FLanguageUtils.GetItem(1846, "Datenquelle: ", "") & FLanguageUtils.GetItem("gcCommDirect", "VC-Schnittstelle", "") & " (" & ComSettings.sInterface(gVCPCState.iIndexInterface) & ")"
        On Error GoTo 0
        gVCPCState.sCommunication = FLanguageUtils.GetItem("gcCommDirect", "VC-Schnittstelle", "")
        shpStatus.BackColor = Color.FromKnownColor(KnownColor.GrayText)
        lblStatus(2).Text = ""
        lblStatus(3).Text = ""
        cmdDial.Enabled = True
        cmdHangup.Enabled = False
        cmdCancel.Enabled = True
        cmdKundenListe.Enabled = True
        Connected = False
    End Sub

    ''' <summary>
    ''' On TCP, this breaks the multiplexer when needed and closes the socket with 1 s pauses. On
    ''' serial, it sends "+++" and then "ath", waiting up to 10 polls (about 5 s) for each, and
    ''' finally calls ResetCom.
    ''' </summary>
    Public Sub cmdHangup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHangup.Click
        Dim OK As String
        Dim Limit As Short

        cmdHangup.Enabled = False
        lblStatus(1).Text = FLanguageUtils.GetItem(1899, "Verbindungs-Abbau", "")

        If gVCPCState.sCommunication = "TCP" Then
            If ckbMUX.CheckState = CType(CheckState.Checked, CheckState) Then SSUBreakTCP()
            shpIPConnect.BackColor = Color.Red
            lblStatusIP.Text = FLanguageUtils.GetItem(8437, "Nicht verbunden", "")
            Call Kernel32.Sleep(1000)
            disconnect()
            Call Kernel32.Sleep(1000)
        Else

            If mymdiVC.FCOMVC.OpenPort(0) Then
                If ckbMUX.CheckState = CType(CheckState.Checked, CheckState) Then SSUBreak()
                lblStatus(2).Text = "+++"
                lblStatus(3).Text = ""

                mymdiVC.FCOMVC.WriteData("+++")
                Limit = 10
                OK = Readcom(Limit)

                lblStatus(2).Text = "ath"
                lblStatus(3).Text = ""

                mymdiVC.FCOMVC.WriteData("ath" & vbCr)
                Limit = 10
                OK = Readcom(Limit)
            End If
            ResetCom()
        End If
        ' Set last, so a ConnectGSM wait that this click interrupted sees Hangup on its next poll
        ' and exits without a message.
        Hangup = True
        gVCPCState.sCommunication = FLanguageUtils.GetItem("gcCommDirect", "VC-Schnittstelle", "")
        cmdDial.Enabled = True
    End Sub

    ''' <summary>
    ''' Removes every character below code 32. i does not advance after a removal because the next
    ''' character moves into position i, so "OK" followed by CR LF becomes "OK".
    ''' </summary>
    Private Function FilterString(ByVal S As String) As String
        Dim i As Short

        i = 1
        Do While i <= Len(S)

            If Asc(Mid(S, i, 1)) < 32 Then
                S = Mid(S, 1, i - 1) & Mid(S, i + 1, Len(S) - 1)
            Else
                'Try next byte
                i = i + 1
            End If
        Loop
        FilterString = S
    End Function

    ''' <summary>
    ''' Polls the serial port every 500 ms, blinking shpStatus red and yellow, and adds each read to
    ''' a buffer. With MaxTries 0 the loop runs once.
    ''' </summary>
    Private Function Readcom(Optional ByRef MaxTries As Short = 0, Optional ByVal SendString As String = "") As String
        Dim CompleteStr As String = ""
        Dim TestLimit As Short = 0
        If IsNothing(MaxTries) Then
            MaxTries = 20
        End If
        Do

            If ColorTranslator.ToOle(shpStatus.BackColor) = ColorTranslator.ToOle(Color.Red) Then
                shpStatus.BackColor = Color.Yellow
            Else
                shpStatus.BackColor = Color.Red
            End If
            System.Windows.Forms.Application.DoEvents()
            Call Kernel32.Sleep(500)
            On Error Resume Next
            CompleteStr = CompleteStr & mymdiVC.FCOMVC.ReadData()
            ' Any read error other than 8020 sets Cancelled, which also stops the caller's next
            ' steps.
            If Err.Number > 0 And Err.Number <> 8020 Then Cancelled = True
            On Error GoTo 0
            TestLimit = TestLimit + 1
        Loop Until (InStr(1, CompleteStr, Chr(13)) > 0 And CompleteStr <> SendString) Or TestLimit >= MaxTries Or Cancelled Or Hangup  'Cancel/Hangup if key pressed

        ' Without a CR the result stays unset (Nothing), which InStr treats as containing no "OK"
        ' or "CONNECT".
        If InStr(1, CompleteStr, Chr(13)) Then
            Readcom = CompleteStr
            lblStatus(3).Text = FilterString(CompleteStr)
        End If

    End Function

    ''' <summary>
    ''' Reopens the port with 7 data bits, even parity and 1 stop bit. The number comes from ComPort
    ''' after its third character, so "COM12" gives 12. Any error returns False with a message.
    ''' </summary>
    Function OpenPort() As Boolean

        On Error Resume Next
        If mymdiVC.FCOMVC.PortIsOpen Then mymdiVC.FCOMVC.ClosePort()
        mymdiVC.FCOMVC.SetSettings(Baudrate & ",e,7,1")
        mymdiVC.FCOMVC.SetComPortSettings(True, False, Handshake.None, 1, TransmissionType.Text)
        mymdiVC.FCOMVC.OpenPort(CType(Mid(ComPort, 4, Len(ComPort) - 3), Short))
        If Err.Number > 0 Then
            OpenPort = False
            Select Case Err.Number
                Case 8002
                    tellMessage(FLanguageUtils.GetItem(1880, "Schnittstelle", "") & ComPort & FLanguageUtils.GetItem(1881, " konnte nicht geöffnet werden ", "") & Baudrate & ",E,7,1")
                Case 8005
                    tellMessage(ComPort & FLanguageUtils.GetItem(1882, " kann nicht geöffnet werden,", "") & vbCrLf & FLanguageUtils.GetItem(1883, "weil ein anderes Programm diese Schnittstelle benutzt!", ""), MsgBoxStyle.Information)
                Case Else
                    tellMessage(FLanguageUtils.GetItem(1884, "Fehlernummer: ", "") & Err.Number & vbCrLf & vbCrLf & FLanguageUtils.GetItem(1885, "Schnittstelle konnte nicht geöffnet werden", ""))
            End Select
        Else
            OpenPort = True
        End If
    End Function

    ''' <summary>
    ''' A live modem connection survives closing the form; the TCP client is always closed.
    ''' </summary>
    Private Sub frmModemControl_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If mymdiVC.FCOMVC.Tag <> "Modem" Then
            mymdiVC.FCOMVC.Tag = ""
            On Error Resume Next
            mymdiVC.FCOMVC.ClosePort()
        End If
        disconnect()
    End Sub

    ''' <summary>
    ''' TCP version of SetMUXTransparent. It sends through Send with bParity set and waits about 1 s
    ''' per identification try and 3.5 s per acknowledge try.
    ''' </summary>
    Private Function SetMUXTransparentTCP() As Boolean

        Dim OK As String
        Dim i As Short

        lblStatus(2).Text = FLanguageUtils.GetItem(8288, "Kennung abfragen", "")
		bParity = True
		mymdiVC.FCOMVC.Tag = "ModemIni"

		i = 0
		Do 'Wait for cursor
			' Tries 0 to 2 send the first query and tries 3 to 6 the second, for at most 7 tries.
			If i < 3 Then
				Send("/?23!" & vbCrLf)
			Else
				Send("/?P000000!" & vbCrLf)
			End If
			System.Windows.Forms.Application.DoEvents()
			Call Kernel32.Sleep(500)
			System.Windows.Forms.Application.DoEvents()
			Call Kernel32.Sleep(500)
			System.Windows.Forms.Application.DoEvents()
            OK = getTCPData()
			lblStatus(3).Text = OK
            i = i + 1
        Loop Until InStr(OK, "SU") > 0 Or InStr(OK, "SR") > 0 Or InStr(OK, "/FTL") > 0 Or i > 6
        ' "SU", "SR" or "KM" in the reply leads to the switch command. When "SR" was seen, no
        ' acknowledge is awaited (Ret), and "SSU" in the reply selects the longer command form.
        If InStr(OK, "SU") > 0 Or InStr(OK, "SR") > 0 Or InStr(OK, "KM") > 0 Then
            Dim Ret As Boolean
            Ret = InStr(OK, "SR") > 0
            lblStatus(2).Text = SSUTransCommand(InStr(OK, "SSU") > 0)

            i = 0
            Do 'Wait for ack
                Send(SSUTransCommand(InStr(OK, "SSU") > 0))
                System.Windows.Forms.Application.DoEvents()
                Call Kernel32.Sleep(3500)
                System.Windows.Forms.Application.DoEvents()
                OK = getTCPData()
                i = i + 1
            Loop Until InStr(OK, Chr(6)) <> 0 Or Ret Or i > 5

            If InStr(OK, Chr(6)) <> 0 Or Ret Then
                lblStatus(3).Text = "<ACK>"
                SetMUXTransparentTCP = True
            Else
                lblStatus(3).Text = OK
                SetMUXTransparentTCP = False
            End If
            Call Kernel32.Sleep(1000)
            ' This last read removes any leftover reply before the connection is used.
            OK = getTCPData()

        Else
            ' Without a known identifier, a reply containing "VC" still counts as success.
            SetMUXTransparentTCP = InStr(OK, "VC") > 0
        End If
        bParity = False
    End Function
    ''' <summary>
    ''' Serial version: it waits 2.5 s per identification try and 1.5 s per acknowledge try, then
    ''' always switches the port to 8 data bits with no parity, whatever the result.
    ''' </summary>
    Private Function SetMUXTransparent() As Boolean
        Dim OK As String
        Dim i As Short

        lblStatus(2).Text = FLanguageUtils.GetItem(8288, "Kennung abfragen", "")

        i = 0
        Do 'Wait for cursor
            If i < 3 Then
                mymdiVC.FCOMVC.WriteData("/?23!" & vbCrLf)
            Else
                mymdiVC.FCOMVC.WriteData("/?P000000!" & vbCrLf)
            End If
            Call Kernel32.Sleep(2500)
            OK = mymdiVC.FCOMVC.ReadData()
            lblStatus(3).Text = OK
            i = i + 1
        Loop Until InStr(OK, "SU") > 0 Or InStr(OK, "SR") > 0 Or InStr(OK, "/FTL") > 0 Or i > 6
        If InStr(OK, "SU") > 0 Or InStr(OK, "SR") > 0 Or InStr(OK, "KM") > 0 Then
            Dim Ret As Boolean
            Ret = InStr(OK, "SR") > 0
            lblStatus(2).Text = SSUTransCommand(InStr(OK, "SSU") > 0)

            i = 0
            Do 'Wait for ack
                mymdiVC.FCOMVC.WriteData(SSUTransCommand(InStr(OK, "SSU") > 0))
                Call Kernel32.Sleep(1500)
                OK = mymdiVC.FCOMVC.ReadData() 'Wait for ack
                i = i + 1
            Loop Until InStr(OK, Chr(6)) <> 0 Or Ret Or i > 5
            If InStr(OK, Chr(6)) <> 0 Or Ret Then
                lblStatus(3).Text = "<ACK>"
                SetMUXTransparent = True
            Else
                lblStatus(3).Text = OK
                SetMUXTransparent = False
            End If
            Call Kernel32.Sleep(1000)
            OK = mymdiVC.FCOMVC.ReadData()

        Else

            SetMUXTransparent = (InStr(OK, "VC") > 0)
        End If
        mymdiVC.FCOMVC.SetSettings(Baudrate & ",n,8,1")
    End Function

    ''' <summary>
    ''' Sets even parity with 7 data bits again before sending the break sequence, then reads and
    ''' drops the reply.
    ''' </summary>
    Private Sub SSUBreak()
        mymdiVC.FCOMVC.SetSettings(Baudrate & ",e,7,1")
        mymdiVC.FCOMVC.WriteData(Chr(1) & "B0" & Chr(3) & "q")
        Call Kernel32.Sleep(500)
        Dim OK As String = mymdiVC.FCOMVC.ReadData()
    End Sub

    ''' <summary>
    ''' Sends the break sequence twice with parity added, pausing 500 ms after each send.
    ''' </summary>
    Private Sub SSUBreakTCP()
        bParity = True
        Send(Chr(1) & "B0" & Chr(3) & "G")
        System.Windows.Forms.Application.DoEvents()
        Call Kernel32.Sleep(500)
        System.Windows.Forms.Application.DoEvents()
        Send(Chr(1) & "B0" & Chr(3) & "G")
        System.Windows.Forms.Application.DoEvents()
        Call Kernel32.Sleep(500)
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub optChannel_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optChannel.CheckedChanged
        ' CheckedChanged also fires on the button being unchecked, so only the newly checked
        ' button reacts.
        If eventSender.Checked Then
            If optChannel.Checked Then
                cboChannelNr.Visible = True
                txtPassword.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the list with "1" to Count and selects the first entry.
    ''' </summary>
    Private Sub FillChannels(ByRef Count As Short)
        Dim i As Short

        cboChannelNr.Items.Clear()
        For i = 1 To Count
            cboChannelNr.Items.Add(CStr(i))
        Next i
        cboChannelNr.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Attached in InitControls. Device 0 gets 7 channels and no password option; devices 1 to 3
    ''' get 2 channels and the password option.
    ''' </summary>
    Private Sub optDevice_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If eventSender.Checked Then
            Select Case MyHelper.GetIndexOfSender(optDevice, eventSender)
                Case 0
                    Call FillChannels(7)
                    optPassword.Visible = False
                    txtPassword.Visible = False
                Case 1
                    Call FillChannels(2)
                    optPassword.Visible = True
                Case 2
                    Call FillChannels(2)
                    optPassword.Visible = True
                Case 3
                    Call FillChannels(2)
                    optPassword.Visible = True
            End Select
        End If

    End Sub

    Private Sub optPassword_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPassword.CheckedChanged
        If eventSender.Checked Then
            If optPassword.Checked Then
                cboChannelNr.Visible = False
                txtPassword.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows a message box, or in remote mode only stores the text in Message.
    ''' </summary>
    Private Sub tellMessage(ByRef Msg As String, Optional ByRef Button As MsgBoxStyle = MsgBoxStyle.OkOnly)
        If remote Then
            Message = Msg
        Else
            MsgBox(Msg, Button)
        End If
    End Sub
	
	Public Sub Send(ByRef S As String)
		Dim A As Short
		Dim O As String 
		
		O = ""
		' With no live TCP connection nothing is sent and the disconnect path runs instead.
		If FTCPClient.IsConnected Then
			If bParity Then
				FTCPClient.SendData(AddParity(S))
			Else
				FTCPClient.SendData(S)
			End If
			For A = 1 To Len(S)
				If Asc(Mid(S, A, 1)) <= 32 Or Asc(Mid(S, A, 1)) >= 128 Then
					O = O & "<" & Str(Asc(Mid(S, A, 1))) & ">"
				Else
					O = O & Mid(S, A, 1)
				End If
			Next A
		Else
			disconnect()
		End If
		
	End Sub
	
	''' <summary>
	''' Closes the client only when connected and logs either success or the exception text.
	''' Connected is cleared in every case.
	''' </summary>
	Public Sub disconnect() 

		If FTCPClient.IsConnected Then
            Dim dummy As String
            Try
                FTCPClient.Close()
                dummy = "IP disconnected "
                LogPrint(dummy, False)
            Catch ex1 As Exception
                dummy = ex1.Message
                LogPrint(dummy, False)
            End Try

        End If
        Connected = False
    End Sub

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Fills the control arrays that the handlers index into and wires the device buttons' handler
    ''' by hand, before the texts are localised.
    ''' </summary>
    Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = Windows.Forms.FormStartPosition.CenterScreen
        Me.MaximizeBox = False

        ReDim lblStatus(3)
        ReDim optDevice(3)
        Me.lblStatus(0) = New System.Windows.Forms.Label
        Me.lblStatus(1) = Me._lblStatus_1
        Me.lblStatus(2) = Me._lblStatus_2
        Me.lblStatus(3) = Me._lblStatus_3
        Me.optDevice(0) = Me._optDevice_0
        Me.optDevice(1) = Me._optDevice_1
        Me.optDevice(2) = Me._optDevice_2
        Me.optDevice(3) = Me._optDevice_3
        For Each radbtn As RadioButton In optDevice
            AddHandler radbtn.CheckedChanged, AddressOf optDevice_CheckedChanged
        Next
        UpdateLanguage()
    End Sub

    ''' <summary>
    ''' Each text is looked up by number, with the German text as the default.
    ''' </summary>
    Sub UpdateLanguage()

        fraIPStatus.Text = FLanguageUtils.GetItem(1896, "Verbindungs-Status", "")
        lblStatusIP.Text = FLanguageUtils.GetItem(8437, "Nicht verbunden", "")

        cmdKundenListe.Text = "&" & FLanguageUtils.GetItem(847, "Kundenliste", "")
        _optDevice_3.Text = FLanguageUtils.GetItem(8291, "Stationsrechner", "")
        optChannel.Text = FLanguageUtils.GetItem(759, "Kanal", "")
        optPassword.Text = FLanguageUtils.GetItem(1494, "Passwort", "")
        ckbMUX.Text = FLanguageUtils.GetItem(8295, "Multiplexer", "")

        fraModemStatus.Text = FLanguageUtils.GetItem(1896, "Verbindungs-Status", "")
        _lblStatus_1.Text = FLanguageUtils.GetItem(1897, "Modem-Initialisierung", "")

        cmdCancel.Text = "&" & FLanguageUtils.GetItem(1345, "Abbruch", "")
        cmdHangup.Text = "&" & FLanguageUtils.GetItem(8455, "Trennen", "")
        cmdDial.Text = "&" & FLanguageUtils.GetItem(8456, "Verbinden", "")
        cntTelefonNumber.Text = FLanguageUtils.GetItem(8457, "Ziel", "")
        lblPort.Text = FLanguageUtils.GetItem(8459, "Port", "")
        lblIP.Text = FLanguageUtils.GetItem(8461, "IP-Nummer", "")
        lblPhoneNumber.Text = FLanguageUtils.GetItem(1792, "Nr.:", "")
        lblAreaCode.Text = FLanguageUtils.GetItem(1917, "Amt:", "")

        Me.Text = FLanguageUtils.GetItem(8452, "Fern-Übertragung", "")

    End Sub

#End Region 
    ''' <summary>
    ''' Both text boxes run the same check, so editing either one updates whether Dial is enabled.
    ''' </summary>
    Private Sub txtIP_TextChanged(sender As Object, e As EventArgs) Handles txtIP.TextChanged
        cmdDial.Enabled = IsValidIPAddress(txtIP.Text) And IsNumeric(txtPort.Text)
    End Sub

    Private Sub txtPort_TextChanged(sender As Object, e As EventArgs) Handles txtPort.TextChanged
        cmdDial.Enabled = IsValidIPAddress(txtIP.Text) And IsNumeric(txtPort.Text)
    End Sub
End Class
