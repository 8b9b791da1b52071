' Simulates a meter encoder that sends its counter reading as a serial telegram at a fixed
' interval. Start reads the counter width, exponent, start reading and optional stop volume from
' the form, opens the chosen port and starts Timer1. On each tick, makeEncTel advances the volume
' by the flow rate, builds the telegram with its check character, sendTel writes it, and
' showResults counts down the remaining volume. Stop, pause and the volume limit all stop the
' timer, and only Stop and the limit close the port.
Imports System.IO.Ports
Imports VCModul.basConstants
Imports VCModul.basUsefull

Partial Friend Class frmEncTel
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Control characters used to frame the telegram: US separates fields and FS ends the data
    ''' before the check character.
    ''' </summary>
    Dim ENQ As String = Chr(5)
    Dim FS As String = Chr(28)
    Dim US As String = Chr(31)
    Dim status As String
    Dim Telegramm As String
    Dim EncoderVolume As Double
    Dim MaxVolume As Double
    ''' <summary>
    ''' Reading at Start in m3, already scaled by the exponent; the stop limit and the remaining
    ''' volume are measured from it.
    ''' </summary>
    Dim startVolume As Double
    Dim EncWidth As Short
    Dim Exponent As Short
    Dim maxCounterVal As Double
    Dim minCounterVal As Double

    Const maxExponent As Short = 4
    Const minExponent As Short = -4

    Const Einheit As String = "m3"

    ''' <summary>
    ''' Created on first use of FComm1, so the port settings below apply only when no other instance
    ''' has been assigned.
    ''' </summary>
    Private _comm_1 As MySerialCom = Nothing

    Property FComm1 As MySerialCom
        Get
            If _comm_1 Is Nothing Then
                ' Default link is 2400 baud, even parity, 7 data bits and one stop bit on COM1;
                ' OpenPort later passes the number of the selected port.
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

    Private Sub chkMaxVolume_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMaxVolume.CheckStateChanged
        udMaxVolume.Enabled = (chkMaxVolume.CheckState = CheckState.Checked)
    End Sub

    Private Sub cmdPause_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPause.Click
        Timer1.Stop()
        cmdProceed.Visible = True
        cmdPause.Visible = False
    End Sub

    Private Sub cmdProceed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdProceed.Click
        SetTimer()
        cmdProceed.Visible = False
        cmdPause.Visible = True
    End Sub

    Private Sub cmdUpdateInterface_Click()
    End Sub

    Private Sub frmEncTel_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        Dim Recordset As String
        Dim ININame As String
        ' The saved choice holds "Interface" plus a 1-based number; for example "Interface2" gives
        ' index 1, and the default "Interface2" selects the second entry.
        ININame = GetVCIniFile()
        FillCOMPorts()
        If ComSettings.NrOfComPorts > 0 Then
            For i = 0 To ComSettings.NrOfComPorts - 1
                cboInterface.Items.Add(ComSettings.sInterface(i))
            Next i

            Recordset = ReadPrivateProfileString(ININame, "CommunicationVC2Modul", "EncInterface", "Interface2", True)
            Try
                cboInterface.SelectedIndex = CShort(Mid(Recordset, Len("Interface") + 1)) - 1
            Catch ex As Exception

                ' An unreadable or out-of-range saved value falls back to the first interface.
                cboInterface.SelectedIndex = 0
            End Try
            ' The saved interval is matched against the list texts, so a value not in the list
            ' leaves the selection unchanged.
            Recordset = ReadPrivateProfileString(ININame, "EncTel", "EncSendRate", "1", True)
            For i = 0 To cboSendRate.Items.Count - 1
                If Recordset = cboSendRate.Items(i).ToString Then
                    cboSendRate.SelectedIndex = i
                End If
            Next
        Else
            MsgBox(FLanguageUtils.GetItem(7795, "Keine Schnittstelle vorhanden!", ""))
        End If


    End Sub
    Private Sub cboInterface_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboInterface.SelectedIndexChanged
        ' Stores the 1-based form of the selected index, the inverse of the parsing in the Load
        ' handler; index 1 is written as "Interface2".
        Call Kernel32.WritePrivateProfileString("CommunicationVC2Modul", "EncInterface", "Interface" & CStr(CDbl(CStr(cboInterface.SelectedIndex)) + 1), GetVCIniFile())
    End Sub

    Private Sub cmdFlowSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' The three buttons force the flow to forward (1), zero (2) or reverse (3) while keeping
        ' its magnitude.
        Dim Index As Short = MyHelper.GetIndexOfSender(cmdFlowSet, eventSender)
        Select Case Index
            Case 1

                udnFlowRate.Value = Math.Abs(udnFlowRate.Value)
            Case 2

                udnFlowRate.Value = 0
            Case 3

                udnFlowRate.Text = CStr(-1 * Math.Abs(udnFlowRate.Value))
        End Select

    End Sub

    Private Sub cmdStart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStart.Click
        status = "0"
        EncWidth = Convert.ToInt16(udnWidth.Value)
        ' Any failed conversion here is skipped, leaving the previous values of these fields in
        ' place.
        On Error Resume Next
        Exponent = Convert.ToInt16(udnExponent.Value)
        ' The entered start reading counts in units of 10^Exponent; for example 500 with exponent
        ' -2 gives 5 m3.
        startVolume = CDbl(udnStartVolume.Value) * 10 ^ Exponent
        EncoderVolume = startVolume
        MaxVolume = CDbl(udMaxVolume.Value)
        On Error GoTo 0
        If OpenPort() Then
            SetTimer()
            cmdStart.Visible = False
            cmdStop.Visible = True
            cmdPause.Enabled = True
            ' Status bar item 8 shows the running state; cmdStop_Click swaps in the stopped image
            ' again.
            MymdiVC.StatusBar1.Items(8).Image = MymdiVC.Picture1.Image
            Dim txt As String = cboInterface.SelectedItem.ToString
            MymdiVC.StatusBar1.Items(8).Text = "EncTel (" & txt & ")"
            fraSettings.Enabled = False
        End If

    End Sub

    Private Sub makeEncTel()
        ' The volume is advanced before formatting, so the first telegram already includes one
        ' interval of flow.
        addFlow()

        lblEncoderVolume.Text = EncoderVolume.ToString(New String("#", EncWidth) & ".000")

        ' Scales the volume back to counter digits and drops the fraction; at exponent -1, 1234.5
        ' m3 becomes 12345, padded to "012345" for width 6.
        Dim Zaehlerstand As String = DotRight(Fix(EncoderVolume * 10 ^ -Exponent).ToString(New String("0", Convert.ToInt32(udnWidth.Value))), EncWidth)
        lblSendVal.Text = Zaehlerstand

        Dim hzExp As String = Exponent.ToString(0)

        ' Fields in order: "a", counter, exponent, unit and status, each separated by US and
        ' closed by FS.
        Telegramm = "a" & US & Zaehlerstand & US & hzExp & US & Einheit & US & status & FS
        ' The check character covers everything up to and including FS; CR LF follow it unchecked.
        Telegramm = Telegramm & BCC(Telegramm) & vbCrLf
        lblHexTel.Text = ""

        Dim i As Short
        For i = 1 To Len(Telegramm)
            lblHexTel.Text = lblHexTel.Text & Hex(Asc(Mid(Telegramm, i, 1))) & " "
        Next i

        setLblTel(Telegramm)

    End Sub

    ''' <summary>
    ''' Derives the volume added per tick from m3/h and the send interval; 3600 m3/h at 1 second
    ''' adds 1 m3.
    ''' </summary>
    Private Sub addFlow()

        If Not IsNumeric(udnFlowRate.Value) Then
            Beep()
            udnFlowRate.Value = 0
        End If
        Dim inc As Double = CDbl(udnFlowRate.Value) / 3600 * CDbl(cboSendRate.SelectedItem.ToString)
        If inc > 0 Then
            ' With the limit active, forward flow is clamped to exactly start plus limit and
            ' transmission stops.
            If chkMaxVolume.CheckState = CheckState.Checked And EncoderVolume + inc > startVolume + MaxVolume Then
                EncoderVolume = startVolume + MaxVolume
                cmdStop_Click(cmdStop, New System.EventArgs())
            Else
                EncoderVolume = EncoderVolume + inc
            End If

            ' Rolls over by 10^(EncWidth + Exponent) like a counter with EncWidth digits.
            If EncoderVolume > 10 ^ (EncWidth + Exponent) Then EncoderVolume = EncoderVolume - 10 ^ (EncWidth + Exponent)
        Else
            ' Zero or reverse flow skips the limit check and may wrap below zero.
            EncoderVolume = EncoderVolume + inc
            ' A negative flow below zero wraps to the top. Example: at width 9 and exponent 0, -0.5
            ' becomes 10^9 - 0.5.
            If EncoderVolume < 0 Then EncoderVolume = 10 ^ (EncWidth + Exponent) + EncoderVolume
        End If
    End Sub
    ''' <summary>
    ''' XORs every character code into a start value of 127; for the single character "a" (97) the
    ''' result is 30.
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
        ' Write errors are ignored so a failing port does not interrupt the timer loop.
        On Error Resume Next
        FComm1.WriteData(Telegramm)
    End Sub
    Private Function OpenPort() As Boolean
        Dim ret As Boolean
        Try
            Dim txt As String = cboInterface.SelectedItem.ToString
            ' Takes the digits after the first three characters of the interface name, so "COM3"
            ' opens port 3.
            ret = FComm1.OpenPort(CInt(Mid(txt, 4, Len(txt) - 3)))
        Catch ex As Exception
            ret = False
        End Try
        If Not ret Then MsgBox(FLanguageUtils.GetItem(3959, "Schnittstelle konnte nicht geöffnet werden! Bitte überprüfen Sie die Einstellungen.", ""))
        Return ret
    End Function
    Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
        ' Also called from addFlow and showResults, so every step runs even if the port is already
        ' closed.
        On Error Resume Next
        Timer1.Stop()
        FComm1.ClosePort()
        cmdStart.Visible = True
        cmdStop.Visible = False
        MymdiVC.StatusBar1.Items(8).Image = MymdiVC.Picture2.Image
        fraSettings.Enabled = True
        ' Puts the full stop volume back into the field that showResults counted down during the
        ' run.
        udMaxVolume.Value = CDec(MaxVolume)
    End Sub

    Private Sub SetTimer()
        Dim i As Object
        ' The interval list is in seconds; "0.5" gives 500 ms and anything that rounds to zero or
        ' below becomes 1000 ms.
        i = CInt(CSng(cboSendRate.SelectedItem.ToString) * 1000)
        If i <= 0 Then i = 1000
        Timer1.Interval = CInt(i)
        Timer1.Start()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        Me.Hide()

        ' While the port is open the form only hides, so the timer keeps sending in the
        ' background.
        If FComm1.PortIsOpen = False Then Me.Close()

    End Sub

    ''' <summary>
    ''' Builds a readable form of the telegram: named control characters, other codes below 31 or
    ''' above 120 as their decimal value, such as "&lt; 30&gt;" for a check character of 30.
    ''' </summary>
    Private Sub setLblTel(ByRef Tel As String)
        Dim i As Short
        Dim hzTel As String

        hzTel = ""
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

        lblTel.Text = hzTel

    End Sub

    ''' <summary>
    ''' The remaining volume uses the whole m3 passed since Start; with limit 100, start 50 and
    ''' reading 80.7 it shows 70.
    ''' </summary>
    Private Sub showResults()

        If chkMaxVolume.CheckState = CheckState.Checked Then
            udMaxVolume.Value = CDec(MaxVolume - (Fix(EncoderVolume) - startVolume))
            ' Matches the exact value that addFlow clamps to when the limit is reached.
            If EncoderVolume = startVolume + MaxVolume Then
                cmdStop_Click(cmdStop, New System.EventArgs())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Order matters: the telegram is built and the volume advanced before sending, and the
    ''' remaining volume is updated last.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick

        makeEncTel()

        sendTel()

        showResults()


    End Sub

    Private Sub txtFlowRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles udnFlowRate.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If Not Zahl(KeyAscii) Then Beep()
        eventArgs.KeyChar = Chr(KeyAscii)
        ' The key is dropped only if KeyAscii is 0 after the Zahl check.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtMaxVolume_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles udMaxVolume.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Only digits and backspace pass; any other key beeps and is suppressed.
        If (KeyAscii < 48 Or KeyAscii > 57) And (KeyAscii <> 8) Then
            Beep()
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtStartVolume_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles udnStartVolume.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If (KeyAscii < 48 Or KeyAscii > 57) And (KeyAscii <> 8) Then
            Beep()
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtWidth_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles udnWidth.ValueChanged
        ' Keeps the start reading within the new width; a width of 4 limits it to 9999.
        udnStartVolume.Text = DotLeft(udnStartVolume.Text, Convert.ToInt32(udnWidth.Value))
        Dim j As Short = 1, mvol As Integer = 1

        For j = 1 To Convert.ToInt16(udnWidth.Value)
            mvol = mvol * 10
        Next
        udnStartVolume.Maximum = CDec(mvol - 1)
    End Sub

    Dim cmdFlowSet() As Button
    Dim lblFlowSet() As Label

    Private Sub InitControls()
        DoubleBuffered = MyHelper.InitThisForm(Me, False)
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False

        ' Position 0 holds an unplaced button so the three designer buttons sit at positions 1 to
        ' 3, the values the click handler tests.
        cmdFlowSet = New Button() {New Button, _cmdFlowSet_1, _cmdFlowSet_2, _cmdFlowSet_3}
        For Each btn As Button In cmdFlowSet
            AddHandler btn.Click, AddressOf cmdFlowSet_Click
        Next
        lblFlowSet = New Label() {_lblFlowset_0, _lblFlowset_1, _lblFlowset_2}
        UpdateLanguage()
    End Sub

    Public Sub UpdateLanguage()
        Frame1.Text = FLanguageUtils.GetItem(2501, "Übertragung", "")
        Label6.Text = "Gesendeter Zählerstand:"
        lblSendVal.Text = "..."
        cmdDetails.Text = "&Details >>"
        cmdProceed.Text = "&" & FLanguageUtils.GetItem(8333, "Fortsetzen", "")
        cmdPause.Text = "&" & FLanguageUtils.GetItem(8339, "Pause", "")
        fraVorgaben.Text = FLanguageUtils.GetItem(8340, "Durchfluss", "")
        chkMaxVolume.Text = FLanguageUtils.GetItem(8337, "Stoppe nach", "")
        _cmdFlowSet_3.Text = "<"
        _cmdFlowSet_2.Text = "0"
        _cmdFlowSet_1.Text = ">"
        Label1.Text = Einheit
        _lblFlowset_2.Text = FLanguageUtils.GetItem(8342, "Rückwärtslauf", "")
        _lblFlowset_1.Text = FLanguageUtils.GetItem(8343, "Auf 0 setzen", "")
        _lblFlowset_0.Text = FLanguageUtils.GetItem(8344, "Vorwärtslauf", "")
        Label2.Text = "m3/h"
        fraSettings.Text = FLanguageUtils.GetItem(3220, "Einstellungen", "")
        Label7.Text = FLanguageUtils.GetItem(7959, "Sekunden", "")
        lblSendRate.Text = FLanguageUtils.GetItem(7962, "Sende-Intervall", "") & ":"
        Label5.Text = Einheit
        Label4.Text = "Stellenzahl des Zählwerks:"
        Label3.Text = "x10^"
        lblHonVal.Text = FLanguageUtils.GetItem(8353, "Anfangszählerstand", "") & ":"
        lblCOMPort.Text = FLanguageUtils.GetItem(1880, "Schnittstelle", "") & ":"
        cmdStop.Text = FLanguageUtils.GetItem(7952, "S&top", "")
        cmdCancel.Text = FLanguageUtils.GetItem(7956, "S&chließen", "")
        Me.Text = FLanguageUtils.GetItem(8325, "Encoder-Telegramm senden", "")

    End Sub
End Class
