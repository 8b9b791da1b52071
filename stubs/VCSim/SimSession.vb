' Stand-in for a volume corrector (VC): one link of VCSim (a TCP connection or the pseudo terminal).
' It splits what VCModul sends into VC block frames, IEC telegrams and modem commands and answers
' each from the device memory, byte for byte as frmSend/basCommProt, frmIECCom/frmIECComExt,
' frmLogs, frmMWSSave and frmModemControl expect it.
Imports System.Globalization
Imports System.Text
Imports System.Threading

Public Class SimSession

    Public Shared Verbose As Boolean

    Private Const STX As Char = ChrW(2)
    Private Const ETX As Char = ChrW(3)
    Private Const SOH As Char = ChrW(1)
    Private Const ACK As String = ChrW(6)
    Private Const NAK As String = ChrW(21)

    ''' <summary>IEC data addresses (DEA) of CIECKomm and frmJustage and the functions behind them.</summary>
    Private Shared ReadOnly DEAMap As String(,) = {
        {"abc", "FACTORYNUMBER"}, {"abd", "FACTORYYEAR"}, {"abe", "FIRMWARE"}, {"zaa", "CUSTOMERCODE"},
        {"ada", "MEASUREPLACE"}, {"zada", "MEASUREPLACE"}, {"adf", "EICHSCHALTER"},
        {"zjbb", "PSENSID"}, {"zjbc", "PMAX"}, {"zjbd", "PMIN"}, {"zjcb", "TSENSID"}, {"zjcc", "TMAX"}, {"zjcd", "TMIN"},
        {"zfbb", "VB"}, {"zfba", "VN"}, {"zfca", "PRESSURE"}, {"zfcb", "TEMPERATURE"}, {"zfcc", "ZVALUE"},
        {"zjha", "HON"}, {"zjhb", "RHON"}, {"zjhc", "CO2"}, {"zjhd", "H2"}, {"zjce", "TSENSORADJUST"}, {"zjcf", "TGAIN"},
        {"zjbga", "PSENSB00"}, {"zjbgb", "PSENSB01"}, {"zjbgc", "PSENSB02"}, {"zjbgd", "PSENSB03"},
        {"zjbge", "PSENSB10"}, {"zjbgf", "PSENSB11"}, {"zjbgg", "PSENSB12"}, {"zjbgh", "PSENSB13"},
        {"zjbgi", "PSENSB20"}, {"zjbgj", "PSENSB21"}, {"zjbgk", "PSENSB22"}, {"zjbgl", "PSENSB23"},
        {"zjbgm", "PSENSB30"}, {"zjbgn", "PSENSB31"}, {"zjbgo", "PSENSB32"}, {"zjbgp", "PSENSB33"}}

    ''' <summary>Writes whose answer is 800 (frmSend.FillCommand); MELDLISTDELETE/MELDSTATISTICDELETE get their block number, RIGHTS 820, all others 809.</summary>
    Private Shared ReadOnly Answer800 As String() = {"PUTDATETIME", "PUTDATETIMEOVERMONTH", "GETDATE", "GETTIME", "DATELASTPARAM",
        "VBDIFF=0", "VB", "VN", "VNST", "VBST", "VREF", "VBDIFF", "ENERGY", "ENERGYST", "RAMTEST", "EEPROMTEST", "ACKELOG", "ACKNELOG",
        "DELELOG", "DELNELOG", "DELZST", "PULSEIA1", "PULSEIA2", "PULSEIA3", "PULSEIA4", "MWSBUILDIN", "MWSBUILDOUT", "MWSSTART",
        "MWSSTOP", "MWSPRESET", "MWSCALIBRATIONTURNOFF", "MWSCALIBRATIONTURNON", "GERG", "GERGBUILDIN", "GERGBUILDOUT", "GERGTURNON",
        "GERGTURNOFF", "SETIECMODE", "CLOSELEGMET", "CLOCKFAST", "DEVICETYPE", "COUNTERREPLACEVB", "COUNTERREPLACEVREF"}

    Private ReadOnly _dev As SimDevice
    Private ReadOnly _send As Action(Of String)
    Private ReadOnly _sName As String
    Private ReadOnly _bModem As Boolean
    Private ReadOnly _sb As New StringBuilder
    Private _bOnline As Boolean
    Private _bIecSession As Boolean

    ''' <param name="bModem">The link is a modem line: AT commands until CONNECT, "+++" back to command mode.</param>
    Public Sub New(ByVal dev As SimDevice, ByVal send As Action(Of String), ByVal sName As String, ByVal bModem As Boolean)
        _dev = dev
        _send = send
        _sName = sName
        _bModem = bModem
        _bOnline = Not bModem
    End Sub

    ''' <summary>Takes received characters and answers every complete request among them.</summary>
    Public Sub Feed(ByVal sData As String)
        Trace("<< ", sData)
        SyncLock _dev.SyncRoot
            _sb.Append(sData)
            Do While _sb.Length > 0
                Dim s As String = _sb.ToString()
                Dim p As Integer
                If _bModem AndAlso Not _bOnline Then
                    p = s.IndexOf(vbCr)
                    If p < 0 Then Exit Do
                    _sb.Remove(0, p + 1)
                    ModemCommand(s.Substring(0, p).Trim(vbCr(0), vbLf(0), " "c))
                    Continue Do
                End If
                If _bModem AndAlso s.StartsWith("+") Then
                    If s.Length < 3 AndAlso "+++".StartsWith(s) Then Exit Do
                    ' The escape to command mode takes effect as soon as the three plus signs
                    ' arrive. A Hayes-style modem needs a guard time of silence before and after
                    ' "+++", and without it passes the characters on as data.
                    If s.StartsWith("+++") Then
                        _sb.Remove(0, 3)
                        _bOnline = False
                        _bIecSession = False
                        Send(vbCrLf & "OK" & vbCrLf)
                        Continue Do
                    End If
                End If
                Select Case s(0)
                    Case "/"c
                        p = s.IndexOf("!"c)
                        If p < 0 OrElse s.IndexOf(vbLf, p) < 0 Then Exit Do
                        _sb.Remove(0, s.IndexOf(vbLf, p) + 1)
                        IecRequest(s.Substring(2, Math.Max(0, p - 2)))
                    Case SOH
                        p = s.IndexOf(ETX)
                        If p < 0 OrElse s.Length < p + 2 Then Exit Do
                        _sb.Remove(0, p + 2)
                        IecCommand(s.Substring(0, p + 1), s(p + 1))
                    Case "0"c To "9"c
                        p = s.IndexOf(vbCr)
                        If p < 0 Then Exit Do
                        _sb.Remove(0, p + 1)
                        VCFrame(s.Substring(0, p))
                    Case Else
                        ' LF after CR, the LF the program's TCP parity emulation appends, line noise
                        _sb.Remove(0, 1)
                End Select
            Loop
        End SyncLock
    End Sub

    Private Sub Send(ByVal s As String)
        Trace(">> ", s)
        _send(s)
    End Sub

    Private Sub Trace(ByVal sDir As String, ByVal s As String)
        If Not Verbose Then Exit Sub
        Dim sb As New StringBuilder
        For Each c As Char In s
            If AscW(c) < 32 Then sb.Append("<" & AscW(c) & ">") Else sb.Append(c)
        Next
        Console.Error.WriteLine(Date.Now.ToString("HH:mm:ss.fff") & " " & _sName & " " & sDir & sb.ToString())
    End Sub

#Region " Modem "

    ''' <summary>Hayes commands of frmModemControl: init strings, AT+ICF, ATD (CONNECT), ATH, ATO.</summary>
    Private Sub ModemCommand(ByVal sLine As String)
        ' Lines that do not start with AT are dropped silently, and accepted commands are never
        ' echoed back. A Hayes-style modem echoes command characters by default (E1) and answers
        ' an unrecognised AT command with ERROR instead of the OK this stub always gives.
        If Not sLine.StartsWith("AT", StringComparison.OrdinalIgnoreCase) Then Exit Sub
        Dim sCmd As String = UCase(sLine.Replace(" ", ""))
        ' Any ATD or ATO switches to online and answers CONNECT 9600 after half a second, whatever
        ' number is dialled. A Hayes-style modem that dials can instead answer NO CARRIER, BUSY or
        ' NO DIALTONE, and ATO without a call in progress gives NO CARRIER.
        If sCmd.StartsWith("ATD") OrElse sCmd.StartsWith("ATO") Then
            Thread.Sleep(500)
            _bOnline = True
            Send(vbCrLf & "CONNECT 9600" & vbCrLf)
        Else
            Send(vbCrLf & "OK" & vbCrLf)
        End If
    End Sub

#End Region

#Region " VC-Blockprotokoll "

    ''' <summary>Checksum of the VC block protocol: sum of the character codes plus 13 (basCommProt.iCalculateCRC).</summary>
    Public Shared Function Checksum(ByVal s As String) As Integer
        Dim i As Integer = 13
        For Each c As Char In s
            i += AscW(c)
        Next
        Return i
    End Function

    Private Sub Answer(ByVal sText As String)
        Send(sText & Checksum(sText).ToString("00000") & vbCr)
    End Sub

    ''' <summary>
    ''' One frame &lt;BBB&gt;&lt;payload&gt;&lt;CCCCC&gt; (CR already cut off). A read ends its payload
    ''' with "NL" and is answered &lt;BBB&gt;&lt;value&gt;NL; a write ends with "NS" and is answered with
    ''' the code frmSend expects (800, 809, 820 or the block number). 801-806 are the device's errors.
    ''' </summary>
    Private Sub VCFrame(ByVal sFrame As String)
        If sFrame.Length < 8 OrElse Not IsNumeric(Right(sFrame, 5)) OrElse CInt(Right(sFrame, 5)) <> Checksum(Left(sFrame, sFrame.Length - 5)) Then
            Answer("802")
            Exit Sub
        End If
        Dim sBloc As String = Left(sFrame, 3)
        Dim sPayload As String = Mid(sFrame, 4, sFrame.Length - 8)
        Dim r As TParamRow = _dev.RowByBloc(sBloc)
        If r Is Nothing Then
            Answer("801")
            Exit Sub
        End If
        Dim bRead As Boolean = sPayload.EndsWith("NL")
        Dim bWrite As Boolean = sPayload.EndsWith("NS")
        Dim sData As String = If(bRead OrElse bWrite, Left(sPayload, sPayload.Length - 2), sPayload)
        Select Case r.sFunction
            Case "POWERUP"
                Answer("800")
                Exit Sub
            Case "POWERDOWN"
                _dev.iRights = 0
                ' not "<BBB>NL": frmSend takes an answer equal to its request for an echo and cuts it
                Answer(sBloc & "0NL")
                Exit Sub
            Case "DISPLAY"
                _dev.PressKey(CInt(Val(Left(sData, 3))))
                Answer(sBloc & _dev.GetValue("DISPLAY") & "NL")
                Exit Sub
            Case "RIGHTS"
                Dim s12 As String = sData.PadRight(12)
                Answer("820" & _dev.CheckPasswords(Mid(s12, 1, 4), Mid(s12, 5, 4), Mid(s12, 9, 4)) & "NL")
                Exit Sub
            Case "MELDLIST"
                If _dev.Meld.Count = 0 Then
                    Answer("800NL")
                Else
                    Dim i As Integer = If(sData = "099" OrElse sData = "", _dev.Meld.Count - 1, CInt(Val(sData)))
                    If i < 0 OrElse i >= _dev.Meld.Count Then Answer("821") Else Answer(sBloc & _dev.MeldEntry(i) & "NL")
                End If
                Exit Sub
        End Select
        If bRead Then
            Select Case r.sFunction
                Case "RAMTEST", "EEPROMTEST", "DAYCHANGE"
                    Answer("800" & _dev.EncodeVC(r, _dev.GetValue(r.sFunction)) & "NL")
                Case Else
                    If Not r.fReadable Then
                        Answer("805")
                    Else
                        Answer(sBloc & _dev.EncodeVC(r, _dev.GetValue(r.sFunction)) & "NL")
                    End If
            End Select
        ElseIf bWrite Then
            If Not _dev.WriteAllowed(r) Then
                Answer(If(r.fEich AndAlso Not _dev.bCalSwitchOpen, "806", "805"))
                Exit Sub
            End If
            Dim sErr As String = VCWrite(r, sData)
            If sErr <> "" Then
                Answer(sErr)
            ElseIf r.sFunction = "RAMTEST" OrElse r.sFunction = "EEPROMTEST" Then
                Answer("800" & _dev.GetValue(r.sFunction) & "NL")     ' the test's result, shown by frmRAMTest
            ElseIf Array.IndexOf(Answer800, r.sFunction) >= 0 Then
                Answer("800")
            ElseIf r.sFunction = "MELDLISTDELETE" OrElse r.sFunction = "MELDSTATISTICDELETE" Then
                Answer(sBloc)
            Else
                Answer("809NS")     ' frmSend takes a value up to the last N even here (VC2CODE, FACTORYNUMBER)
            End If
        Else
            Answer("803")
        End If
    End Sub

    ''' <summary>Carries out a write: stores the value or runs the command; "" or an error code.</summary>
    Private Function VCWrite(ByVal r As TParamRow, ByVal sData As String) As String
        Dim bLog As Boolean = True
        Select Case r.sFunction
            Case "PUTDATETIME", "PUTDATETIMEOVERMONTH", "GETDATE", "GETTIME"
                If sData.Length >= 10 AndAlso IsNumeric(sData) Then
                    Dim l As Long = CLng(sData)
                    _dev.SetValue("PUTDATETIME", SimDevice.UnpackDate(l >> 16) & " " & SimDevice.UnpackTime(l And 65535))
                Else
                    _dev.SetValue(r.sFunction, _dev.DecodeVC(r, sData))
                End If
            Case "VBDIFF=0"
                _dev.SetValue("VBDIFF", "0")
            Case "CLOSELEGMET"
                _dev.AddZst(13)     ' Eichschloss ZU: the level closes; the calibration switch is the technician's
            Case "CLOCKFAST" : _dev.SetVC2CodeBits(192, Val(sData) <> 0)
            Case "SETIECMODE" : _dev.SetVC2CodeBits(32, Val(sData) <> 0)     ' VC2CODE bit 5: IEC fest
            Case "MWSSTART" : _dev.SetVC2CodeBits(8, True)
            Case "MWSSTOP" : _dev.SetVC2CodeBits(8, False)
            Case "MWSBUILDIN" : _dev.SetVC2CodeBits(16, True)
            Case "MWSBUILDOUT" : _dev.SetVC2CodeBits(16, False)
            Case "MWSCALIBRATIONTURNON" : _dev.SetVC2CodeBits(4096, True)
            Case "MWSCALIBRATIONTURNOFF" : _dev.SetVC2CodeBits(4096, False)
            Case "MWSPRESET"
                _dev.ClearMws()
                _dev.AddZst(39)
            Case "GERGBUILDIN" : _dev.SetVC2CodeBits(4, True)
            Case "GERGBUILDOUT" : _dev.SetVC2CodeBits(4, False)
            Case "GERGTURNON" : _dev.SetVC2CodeBits(2, True)
            Case "GERGTURNOFF" : _dev.SetVC2CodeBits(2, False)
            Case "DELELOG"
                _dev.ELog.Clear() : _dev.AddZst(27) : bLog = False
            Case "DELNELOG"
                _dev.NELog.Clear() : _dev.AddZst(27) : bLog = False
            Case "DELZST"
                _dev.Zst.Clear() : _dev.AddZst(38) : bLog = False
            Case "ACKELOG", "ACKNELOG"
                For Each e As TLogEntry In If(r.sFunction = "ACKELOG", _dev.ELog, _dev.NELog)
                    e.bAck = True
                Next
                _dev.AddZst(26) : bLog = False
            Case "MELDLISTDELETE"
                _dev.Meld.Clear() : bLog = False
            Case "MELDSTATISTICDELETE"
                Array.Clear(_dev.MeldStat, 0, _dev.MeldStat.Length) : bLog = False
            Case "PULSEIA1", "PULSEIA2", "PULSEIA3", "PULSEIA4"
                _dev.SetValue(r.sFunction, sData) : bLog = False     ' number of test pulses given out
            Case "RAMTEST", "EEPROMTEST", "GERG"
                bLog = False
            Case "SOFTBOOT"
                _dev.iRights = 0
                _dev.AddZst(83)
            Case Else
                Dim sValue As String = _dev.DecodeVC(r, sData)
                If sValue Is Nothing Then Return "804"
                If SimDevice.IsCounter(r.sFunction) Then _dev.AddZst(10)
                _dev.SetValue(r.sFunction, sValue)
                If SimDevice.IsCounter(r.sFunction) Then _dev.AddZst(11)
        End Select
        If bLog Then
            _dev.AddLog(r.fEich, If(SimDevice.IsCounter(r.sFunction), 11, 18), "0", "Parameter " & r.sFunction)
            If r.sFunction <> "DATELASTPARAM" Then _dev.SetValue("DATELASTPARAM", _dev.DeviceNow().ToString("dd.MM.yyyy HH:mm:ss"))
        End If
        Return ""
    End Function

#End Region

#Region " IEC-Telegramme "

    ''' <summary>Block check character: XOR of everything after the first SOH/STX up to and including ETX (basMain.GeneriereBCC).</summary>
    Public Shared Function BCC(ByVal s As String) As Char
        Dim p As Integer = s.IndexOfAny(New Char() {SOH, STX})
        Dim b As Integer = 0
        For i As Integer = p + 1 To s.Length - 1
            b = b Xor AscW(s(i))
        Next
        Return ChrW(b)
    End Function

    Private Sub SendBlock(ByVal sBody As String)
        Send(STX & sBody)
        Thread.Sleep(30)
        ' ETX and BCC in one piece: frmMWSSave looks for the BCC right behind the ETX of the same chunk.
        Send(ETX & BCC(STX & sBody & ETX))
    End Sub

    ''' <summary>
    ''' "/?[P&lt;password 6&gt;]&lt;TelNr&gt;&lt;ddMMyy to&gt;&lt;ddMMyy from&gt;!": identification line
    ''' "/FTL" + baud letter + firmware, then (no acknowledgement, as frmIECCom expects) the data block.
    ''' Telegram 22 opens a session for R1/W1/W2/B0; 23 and a bare "/?P000000" get the identification only.
    ''' </summary>
    Private Sub IecRequest(ByVal sBody As String)
        Dim sPassword As String = ""
        If sBody.StartsWith("P") Then
            sPassword = Mid(sBody, 2, 6)
            sBody = Mid(sBody, 8)
        End If
        Dim sTel As String = Left(sBody, 2)
        Dim sInterval As String = Mid(sBody, 3)
        Send("/FTLD" & _dev.GetValue("FIRMWARE") & vbCrLf)
        Select Case sTel
            Case "", "23"
            Case "22"
                _bIecSession = True
            Case Else
                If Val(_dev.GetValue("IECPWACTIVE")) <> 0 AndAlso sPassword <> Trim(_dev.GetValue("IECPASSWORD") & "") Then Exit Sub
                Dim sData As String = Telegram(sTel, sInterval)
                If sData Is Nothing Then Exit Sub
                Thread.Sleep(50)
                SendBlock(sData)
        End Select
    End Sub

    ''' <summary>SOH R1/W1/W2/B0 STX ... ETX of telegram 22 (CIECKomm.ReadParameter, frmIECComExt).</summary>
    Private Sub IecCommand(ByVal sCmd As String, ByVal cBCC As Char)
        Dim sId As String = Mid(sCmd, 2, 2)
        If sId = "B0" Then
            _bIecSession = False
            Exit Sub
        End If
        If Not _bIecSession Then Exit Sub
        Dim p As Integer = sCmd.IndexOf(STX)
        Dim sItem As String = If(p < 0, "", sCmd.Substring(p + 1, sCmd.Length - p - 2))
        If BCC(sCmd) <> cBCC Then
            Send(NAK)
            Exit Sub
        End If
        Dim sDEA As String = Left(sItem, Math.Max(0, InStr(sItem, "(") - 1))
        Dim sValue As String = Mid(sItem, InStr(sItem, "(") + 1)
        If sValue.EndsWith(")") Then sValue = Left(sValue, sValue.Length - 1)
        Select Case sId
            Case "R1"
                Dim s As String = DEAValue(sDEA)
                SendBlock(sDEA & "(" & If(s, "ERROR") & ")")
            Case "W1"
                Dim sFunction As String = DEAFunction(sDEA)
                If sFunction = "" OrElse sFunction = "FIRMWARE" Then
                    Send(NAK)
                    Exit Sub
                End If
                If sFunction = "TMIN" OrElse sFunction = "TMAX" Then sValue = (Dbl(sValue) + 273.15).ToString("R", SimDevice.Inv)
                _dev.SetValue(sFunction, sValue.Replace(",", "."))
                Dim r As TParamRow = _dev.Row(sFunction)
                _dev.AddLog(r IsNot Nothing AndAlso r.fEich, 18, "0", "Parameter " & sFunction)
                Send(ACK)
            Case "W2"
                Send(ACK)
            Case Else
                Send(NAK)
        End Select
    End Sub

    Private Shared Function DEAFunction(ByVal sDEA As String) As String
        For i As Integer = 0 To DEAMap.GetUpperBound(0)
            If String.Equals(DEAMap(i, 0), sDEA, StringComparison.OrdinalIgnoreCase) Then Return DEAMap(i, 1)
        Next
        Return ""
    End Function

    ''' <summary>Value under an IEC address; temperatures limits in degrees Celsius as CIECKomm reads them.</summary>
    Private Function DEAValue(ByVal sDEA As String) As String
        Dim sFunction As String = DEAFunction(sDEA)
        If sFunction = "" Then Return Nothing
        If sFunction = "TMIN" OrElse sFunction = "TMAX" Then Return Num(_dev.GetNumber(sFunction) - 273.15, "0.00")
        Return _dev.GetValue(sFunction)
    End Function

    Private Shared Function Dbl(ByVal s As String) As Double
        Dim d As Double
        Double.TryParse(Replace(s, ",", "."), NumberStyles.Float, SimDevice.Inv, d)
        Return d
    End Function

    Private Shared Function Num(ByVal d As Double, ByVal sFormat As String) As String
        Return d.ToString(sFormat, SimDevice.Inv)
    End Function

    Private Function V(ByVal sFunction As String) As String
        Return _dev.GetValue(sFunction) & ""
    End Function

    ''' <summary>A stored date (dd.MM.yyyy[ HH:mm:ss]) as IEC telegrams carry it: year first, yy-MM-dd[ HH:mm:ss].</summary>
    Private Function D(ByVal sFunction As String) As String
        Dim s As String = V(sFunction), dt As Date
        If Not Date.TryParseExact(s, {"dd.MM.yyyy", "dd.MM.yyyy HH:mm:ss"}, SimDevice.Inv, DateTimeStyles.None, dt) Then Return s
        Return dt.ToString(If(s.Length > 10, "yy-MM-dd HH:mm:ss", "yy-MM-dd"), SimDevice.Inv)
    End Function

    Private Function C(ByVal sFunction As String) As String
        Return Num(_dev.GetNumber(sFunction), "0.000")
    End Function

    ''' <summary>Data block of telegram 05/07 (values), 21 (IEC addresses), 27/28 (logbooks), 29 (counter archive) or 99 (MWS), with its end line.</summary>
    Private Function Telegram(ByVal sTel As String, ByVal sInterval As String) As String
        Dim sb As New StringBuilder
        Dim dtFrom As Date = Date.MinValue, dtTo As Date = Date.MaxValue
        If sInterval.Length >= 12 Then
            Dim d As Date
            If Date.TryParseExact(Mid(sInterval, 1, 6), "ddMMyy", SimDevice.Inv, DateTimeStyles.None, d) Then dtTo = d.AddDays(1)
            If Date.TryParseExact(Mid(sInterval, 7, 6), "ddMMyy", SimDevice.Inv, DateTimeStyles.None, d) Then dtFrom = d
        End If
        Dim dNow As Date = _dev.DeviceNow()
        Select Case sTel
            Case "05", "07"
                sb.Append(vbCrLf & "F.F(00)" & vbCrLf)
                Line(sb, "0.0.", V("MEASUREPLACE"))
                Line(sb, "0.1.", V("CUSTOMERCODE"))
                Line(sb, "0.2.", V("FACTORYNUMBER") & ";" & D("FACTORYYEAR") & ";" & Mid(V("FIRMWARE"), 7) & ";" & _dev.RightsValue())
                Line(sb, "0.4.", V("VVOSCALENUMBER"))
                Line(sb, "0.5.", V("VVOCUSTOMERNUMBER"))
                Line(sb, "0.6.1", V("PSENSID") & ";" & V("PMIN") & ";" & V("PMAX"))
                Line(sb, "0.6.2", V("TSENSID") & ";" & Num(_dev.GetNumber("TMIN") - 273.15, "0.00") & ";" & Num(_dev.GetNumber("TMAX") - 273.15, "0.00"))
                Line(sb, "7.1.", CStr(_dev.Mws.Count))
                Line(sb, "7.10.1", C("VB"))
                Line(sb, "7.10.2", C("VN"))
                Line(sb, "7.10.3", C("VBST"))
                Line(sb, "7.10.4", C("VNST"))
                Line(sb, "7.10.5", V("PRESSURE"))
                Line(sb, "7.10.6", V("TEMPERATURE"))
                Line(sb, "7.10.7", V("KVALUE") & ";" & V("H2") & ";" & V("CO2") & ";" & V("HON") & ";" & V("RHON") & ";" & V("PNORM") & ";" & V("TNORM") & ";" & V("KDEFAULTVALUE") & ";" & If((_dev.VC2Code() And 2) <> 0, "1", "0"))
                Line(sb, "7.10.8", V("ZVALUE"))
                Line(sb, "7.10.9", C("VREF"))
                Line(sb, "7.10.10", C("ENERGY"))
                Line(sb, "7.10.11", C("ENERGYST"))
                Line(sb, "7.10.12", V("HEATINGVALUE"))
                Line(sb, "7.10.13", "0")
                Line(sb, "7.10.14", C("VBORG"))
                Line(sb, "7.10.15", C("VREFORG"))
                Line(sb, "7.10.16", "0")
                Line(sb, "7.10.17", "0")
                Line(sb, "7.10.27", V("HON") & ";" & V("RHON") & ";" & V("CO2") & ";" & V("H2"))
                Line(sb, "27.", V("TIMEZONEACTIVE") & ";" & V("ACTIVETIMEZONE") & ";" & D("TIMEZONEDATE1") & ";1;" & D("TIMEZONEDATE2") & ";0;;")
                Line(sb, "28.", dNow.ToString("HH:mm:ss"))
                Line(sb, "29.", dNow.ToString("yy-MM-dd"))
                Line(sb, "34.", V("BATTERYRESTCAPACITY") & ";" & D("BATTERYCHANGEDATEFORECAST") & ";" & D("BATTERYINSERTDATE"))
                Line(sb, "94.", V("DAYCHANGE"))
                Line(sb, "98.", D("DATELASTPARAM"))
            Case "21"
                sb.Append("F.F(00)" & vbCrLf)
                For i As Integer = 0 To DEAMap.GetUpperBound(0)
                    sb.Append(DEAMap(i, 0) & "(" & DEAValue(DEAMap(i, 0)) & ")" & vbCrLf)
                Next
            Case "27", "28"
                ' frmLogs.ComFinish: header "(" CR LF, records "YYMMDDhhmmss    ONr  MnK ZST-ONr;Text", ")" CR LF
                sb.Append(sTel & ".(" & vbCrLf)
                For Each e As TLogEntry In If(sTel = "28", _dev.ELog, _dev.NELog)
                    If e.dtTime < dtFrom OrElse e.dtTime >= dtTo Then Continue For
                    sb.Append(e.dtTime.ToString("yyMMddHHmmss") & "    " & (e.lONr Mod 10000).ToString("0000") & " " & e.iMeldNr.ToString("00") & e.sKanal & " " & e.lZstONr.ToString("00000") & ";" & e.sText & vbCrLf)
                Next
                sb.Append(")" & vbCrLf)
            Case "29"
                ' frmLogs.ComFinish tab 2: header "7.71." (VC3), fixed columns
                sb.Append("7.71.(" & vbCrLf)
                For Each a As TArchiveEntry In _dev.Zst
                    If a.dtTime < dtFrom OrElse a.dtTime >= dtTo Then Continue For
                    sb.Append(a.dtTime.ToString("yyMMddHHmmss") & "   " & a.iEvent.ToString("0000") & " " & (a.lONr Mod 100000).ToString("00000") & " ")
                    For Each d As Double In New Double() {a.dVN, a.dVNST, a.dVB, a.dVBST, a.dVBORG, a.dVREF, a.dVREFORG}
                        sb.Append("0000" & Num(d, "000000000.000") & "  ")
                    Next
                    sb.Append("0000" & Left(Num(a.dP, "0.0000"), 6).PadLeft(6) & "  ")
                    sb.Append("0000" & Left(Num(a.dT, "000.00"), 6).PadLeft(6) & "  ")
                    sb.Append("0000" & Left(Num(a.dZ, "0.00000"), 7).PadLeft(7) & vbCrLf)
                Next
                sb.Append(")" & vbCrLf)
            Case Else
                ' measured-value memory (frmMWSSave: default TelNumber 99), one line per period MP1
                sb.Append(sTel & ".(" & vbCrLf)
                For Each a As TArchiveEntry In _dev.Mws
                    If a.dtTime < dtFrom OrElse a.dtTime >= dtTo Then Continue For
                    sb.Append(a.dtTime.ToString("yyMMddHHmm") & ";" & a.lONr & ";" & Num(a.dVB, "0.000") & ";" & Num(a.dVN, "0.000") & ";" & Num(a.dP, "0.0000") & ";" & Num(a.dT, "0.00") & vbCrLf)
                Next
                sb.Append(")" & vbCrLf)
        End Select
        ' IEC data blocks end with the end line "!" CR LF before ETX (frmAktuell saves telegram 05 without its last six characters).
        sb.Append("!" & vbCrLf)
        Return sb.ToString()
    End Function

    Private Shared Sub Line(ByVal sb As StringBuilder, ByVal sCode As String, ByVal sValue As String)
        sb.Append(sCode & "(" & sValue & ")" & vbCrLf)
    End Sub

#End Region

End Class
