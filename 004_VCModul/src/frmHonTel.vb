Imports System.IO.Ports
Imports VCModul.basConstants
Imports VCModul.basUsefull

''' <summary>
''' Sends a calorific-value telegram (Ho,n) or a gas-quality telegram (GBH: Ho,n, rho,n, CO2, H2)
''' periodically on a second COM port, as a calorific-value device would feed the corrector. Same
''' framing as the encoder telegram of frmEncTel: fields separated by US, closed by FS, followed by
''' the check character and CR LF. What arrives on the receive port is shown.
''' </summary>
Partial Friend Class frmHonTel
    Inherits System.Windows.Forms.Form
    Dim FS As String = Chr(28)
    Dim US As String = Chr(31)
    Dim status As String
    Dim Telegramm As String
    Dim sReceived As String = ""

    Const EinheitHon As String = "kWh/m3"
    Const EinheitRhon As String = "kg/m3"
    Const EinheitMol As String = "mol-%"

    Private _comm_1 As MySerialCom = Nothing
    ' Only used when the receive port is not the send port.
    Private _comm_2 As MySerialCom = Nothing

    Property FComm1 As MySerialCom
        Get
            If _comm_1 Is Nothing Then
                ' Same line settings as the encoder telegram: 2400 baud, even parity, 7 data bits,
                ' one stop bit. Bytes with parity errors are replaced by "?".
                _comm_1 = New MySerialCom(2400, Parity.Even, StopBits.One, 7, "COM1")
                _comm_1.RtsEnable = False
                _comm_1.FSerialCOM.ParityReplace = 63
            End If
            Return _comm_1
        End Get
        Set(ByVal Value As MySerialCom)
            _comm_1 = Value
        End Set
    End Property

    Private Sub frmHonTel_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        Dim Recordset As String
        Dim ININame As String
        ININame = GetVCIniFile()
        FillCOMPorts()
        If ComSettings.NrOfComPorts > 0 Then
            For i = 0 To ComSettings.NrOfComPorts - 1
                cboInterface.Items.Add(ComSettings.sInterface(i))
                cboReceiveInterface.Items.Add(ComSettings.sInterface(i))
            Next i

            ' The stored interface numbers are 1-based. Any conversion failure selects the first
            ' port.
            Recordset = ReadPrivateProfileString(ININame, "CommunicationVC2Modul", "HonInterface", "Interface1", True)
            Try
                cboInterface.SelectedIndex = CShort(Mid(Recordset, Len("Interface") + 1)) - 1
            Catch ex As Exception
                cboInterface.SelectedIndex = 0
            End Try
            Recordset = ReadPrivateProfileString(ININame, "CommunicationVC2Modul", "HonReceiveInterface", "Interface1", True)
            Try
                cboReceiveInterface.SelectedIndex = CShort(Mid(Recordset, Len("Interface") + 1)) - 1
            Catch ex As Exception
                cboReceiveInterface.SelectedIndex = 0
            End Try
        Else
            MsgBox(FLanguageUtils.GetItem(7795, "Keine Schnittstelle vorhanden!", ""))
        End If

        Recordset = ReadPrivateProfileString(ININame, "HonTel", "HonSendRate", "10", True)
        cboSendRate.SelectedIndex = 0
        For i = 0 To cboSendRate.Items.Count - 1
            If Recordset = cboSendRate.Items(i).ToString Then
                cboSendRate.SelectedIndex = i
            End If
        Next
    End Sub

    Private Sub cboInterface_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboInterface.SelectedIndexChanged
        ' Stored 1-based, matching the -1 applied when it is read back in the load handler.
        Call Kernel32.WritePrivateProfileString("CommunicationVC2Modul", "HonInterface", "Interface" & CStr(cboInterface.SelectedIndex + 1), GetVCIniFile())
    End Sub

    Private Sub cboReceiveInterface_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboReceiveInterface.SelectedIndexChanged
        Call Kernel32.WritePrivateProfileString("CommunicationVC2Modul", "HonReceiveInterface", "Interface" & CStr(cboReceiveInterface.SelectedIndex + 1), GetVCIniFile())
    End Sub

    Private Sub cboSendRate_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSendRate.SelectedIndexChanged
        Call Kernel32.WritePrivateProfileString("HonTel", "HonSendRate", cboSendRate.SelectedItem.ToString, GetVCIniFile())
    End Sub

    Private Sub optGBH_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optGBH.CheckedChanged
        ' The gas-quality values are part of the GBH telegram only.
        udnRhon.Enabled = optGBH.Checked
        udnCO2.Enabled = optGBH.Checked
        udnH2.Enabled = optGBH.Checked
    End Sub

    Private Sub cmdStart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStart.Click
        status = "0"
        sReceived = ""
        lblReceived.Text = ""
        If OpenPort() Then
            ' The first telegram goes out at once, the next ones with the send interval.
            Timer1_Tick(Timer1, New System.EventArgs())
            SetTimer()
            cmdStart.Visible = False
            cmdStop.Visible = True
            MymdiVC.StatusBar1.Items(7).Image = MymdiVC.Picture1.Image
            Dim txt As String = cboInterface.SelectedItem.ToString
            MymdiVC.StatusBar1.Items(7).Text = "BW-Tel (" & txt & ")"
            fraSettings.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Brennwert: a US Ho,n US kWh/m3 US status FS. GBH: g US Ho,n US rho,n US CO2 US H2 US status
    ''' FS. Numbers are written with a decimal point, e.g. "11.200".
    ''' </summary>
    Private Sub makeHonTel()
        Dim ci As System.Globalization.CultureInfo = System.Globalization.CultureInfo.InvariantCulture
        Dim sHon As String = udnHon.Value.ToString("0.000", ci)

        If optGBH.Checked Then
            Telegramm = "g" & US & sHon & US & udnRhon.Value.ToString("0.0000", ci) & US & udnCO2.Value.ToString("0.00", ci) & US & udnH2.Value.ToString("0.00", ci) & US & status & FS
        Else
            Telegramm = "h" & US & sHon & US & EinheitHon & US & status & FS
        End If
        ' The check character covers everything from the type letter through FS. CR LF follows it
        ' and is not included.
        Telegramm = Telegramm & BCC(Telegramm) & vbCrLf

        lblHexTel.Text = ""
        Dim i As Short
        For i = 1 To Len(Telegramm)
            lblHexTel.Text = lblHexTel.Text & Hex(Asc(Mid(Telegramm, i, 1))) & " "
        Next i
        lblTel.Text = ShowTel(Telegramm)
    End Sub

    ''' <summary>
    ''' Starts at 127 and XORs in each character code, as frmEncTel.BCC does.
    ''' </summary>
    Public Function BCC(ByVal Tel As String) As String
        Dim i, res As Short

        res = 127
        For i = 1 To Len(Tel)
            res = res Xor Asc(Mid(Tel, i, 1))
        Next i
        BCC = Chr(res)
    End Function

    Private Sub sendTel()
        On Error Resume Next
        FComm1.WriteData(Telegramm)
    End Sub

    Private Function OpenPort() As Boolean
        Dim ret As Boolean
        Try
            Dim txt As String = cboInterface.SelectedItem.ToString
            ' Skips the first three characters of the item text. Example: "COM12" opens port 12.
            ret = FComm1.OpenPort(CInt(Mid(txt, 4, Len(txt) - 3)))
            If ret Then
                If cboReceiveInterface.SelectedIndex < 0 Or cboReceiveInterface.SelectedIndex = cboInterface.SelectedIndex Then
                    AddHandler FComm1.FSerialCOM.DataReceived, AddressOf Comm_OnComm
                Else
                    txt = cboReceiveInterface.SelectedItem.ToString
                    _comm_2 = New MySerialCom(2400, Parity.Even, StopBits.One, 7, "COM1")
                    _comm_2.RtsEnable = False
                    _comm_2.FSerialCOM.ParityReplace = 63
                    ret = _comm_2.OpenPort(CInt(Mid(txt, 4, Len(txt) - 3)))
                    If ret Then
                        AddHandler _comm_2.FSerialCOM.DataReceived, AddressOf Comm_OnComm
                    Else
                        FComm1.ClosePort()
                        _comm_2 = Nothing
                    End If
                End If
            End If
        Catch ex As Exception
            ret = False
        End Try
        If Not ret Then MsgBox(FLanguageUtils.GetItem(3959, "Schnittstelle konnte nicht geöffnet werden! Bitte überprüfen Sie die Einstellungen.", ""))
        Return ret
    End Function

    ''' <summary>
    ''' Raised on the port's reader thread; the text is shown on the UI thread.
    ''' </summary>
    Private Sub Comm_OnComm(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        Dim s As String
        If _comm_2 IsNot Nothing Then
            s = _comm_2.ReadData()
        Else
            s = FComm1.ReadData()
        End If
        If s = "" Or Me.IsDisposed Then Exit Sub
        Me.BeginInvoke(New Action(Of String)(AddressOf ShowReceived), s)
    End Sub

    Private Sub ShowReceived(ByVal s As String)
        ' Only the last 60 characters are kept for display.
        sReceived = Microsoft.VisualBasic.Right(sReceived & s, 60)
        lblReceived.Text = FLanguageUtils.GetItem(8400, "Empfangen", "") & ": " & ShowTel(sReceived)
    End Sub

    Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
        ' Each reset step runs even if closing a port throws.
        On Error Resume Next
        Timer1.Stop()
        RemoveHandler FComm1.FSerialCOM.DataReceived, AddressOf Comm_OnComm
        FComm1.ClosePort()
        If _comm_2 IsNot Nothing Then
            RemoveHandler _comm_2.FSerialCOM.DataReceived, AddressOf Comm_OnComm
            _comm_2.ClosePort()
            _comm_2 = Nothing
        End If
        cmdStart.Visible = True
        cmdStop.Visible = False
        MymdiVC.StatusBar1.Items(7).Image = MymdiVC.Picture2.Image
        fraSettings.Enabled = True
    End Sub

    Private Sub SetTimer()
        Dim i As Integer
        i = CInt(CSng(cboSendRate.SelectedItem.ToString) * 1000)
        ' Guards against a zero or negative interval.
        If i <= 0 Then i = 1000
        Timer1.Interval = i
        Timer1.Start()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        Me.Hide()

        ' While the port is open the form is only hidden, and the timer keeps sending.
        If FComm1.PortIsOpen = False Then Me.Close()

    End Sub

    ''' <summary>
    ''' Control characters are shown by name (US, FS, CR, LF) or as their decimal code.
    ''' </summary>
    Private Function ShowTel(ByVal Tel As String) As String
        Dim i As Short
        Dim hzTel As String = ""

        For i = 1 To Len(Tel)
            Select Case Asc(Mid(Tel, i, 1))
                Case 31
                    hzTel = hzTel & "<US>"
                Case 28
                    hzTel = hzTel & "<FS>"
                Case 13
                    hzTel = hzTel & "<CR>"
                Case 10
                    hzTel = hzTel & "<LF>"
                Case Else
                    If Asc(Mid(Tel, i, 1)) < 31 Or Asc(Mid(Tel, i, 1)) > 120 Then
                        hzTel = hzTel & "<" & Str(Asc(Mid(Tel, i, 1))) & ">"
                    Else
                        hzTel = hzTel & Mid(Tel, i, 1)
                    End If
            End Select
        Next i

        Return hzTel
    End Function

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick

        makeHonTel()

        sendTel()

    End Sub

    Private Sub InitControls()
        DoubleBuffered = MyHelper.InitThisForm(Me, False)
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False

        UpdateLanguage()
    End Sub

    Public Sub UpdateLanguage()
        fraSettings.Text = FLanguageUtils.GetItem(3220, "Einstellungen", "")
        lblCOMPort.Text = FLanguageUtils.GetItem(8327, "Senden", "") & ":"
        lblReceive.Text = FLanguageUtils.GetItem(8400, "Empfangen", "") & ":"
        lblSendRate.Text = FLanguageUtils.GetItem(7962, "Sende-Intervall", "") & ":"
        Label7.Text = FLanguageUtils.GetItem(7959, "Sekunden", "")
        fraVorgaben.Text = FLanguageUtils.GetItem("HonGBH", "Gasbeschaffenheit", "")
        optBrennwert.Text = FLanguageUtils.GetItem(7967, "Brennwert-Telegramm", "")
        optGBH.Text = FLanguageUtils.GetItem("HonGBHTel", "GBH-Telegramm", "")
        lblHonVal.Text = FLanguageUtils.GetItem(1474, "Brennwert (Ho,n)", "")
        lblRhon.Text = FLanguageUtils.GetItem(1472, "Normdichte (rho, n)", "")
        lblCO2.Text = FLanguageUtils.GetItem(1462, "Kohlendioxyd (CO2)", "")
        lblH2.Text = FLanguageUtils.GetItem(1456, "Wasserstoff (H2)", "")
        Label1.Text = EinheitHon
        Label2.Text = EinheitRhon
        Label3.Text = EinheitMol
        Label4.Text = EinheitMol
        Frame1.Text = FLanguageUtils.GetItem(2501, "Übertragung", "")
        Label6.Text = FLanguageUtils.GetItem("HonSent", "Gesendetes Telegramm", "") & ":"
        cmdStart.Text = "&" & FLanguageUtils.GetItem(2318, "Start", "")
        cmdStop.Text = FLanguageUtils.GetItem(7952, "S&top", "")
        cmdCancel.Text = FLanguageUtils.GetItem(7956, "S&chließen", "")
        Me.Text = FLanguageUtils.GetItem("HonTelSend", "Brennwert-Telegramm senden", "")
    End Sub
End Class
