Imports System.IO
Imports System.IO.Ports
Imports System.Text
Imports System.Threading

''' <summary>
''' Serielle Schnittstelle für VC, Modem, Normale und Encoder. Wraps a SerialPort with the
''' MSComm-like calls the forms use: settings as "9600,n,8,1", OpenPort by port number, ReadData
''' returning everything received so far, and a DataReceived event on FSerialCOM.
''' Port numbers: "COMn" is port n. On Windows that is the system port COMn. Elsewhere the
''' system names device paths (/dev/ttyS0, /dev/ttyUSB0 ...), so "COMn" stands for the n-th
''' device of GetDeviceNames, which GetPortNames lists as COM1..COMk.
''' </summary>
Public Class MySerialCom

    ''' <summary>
    ''' SerialPort whose DataReceived is raised by MySerialCom once received bytes are buffered.
    ''' Mono never raises the SerialPort event and does not implement ParityReplace, so both are
    ''' held here.
    ''' </summary>
    Public Class MySerialPort
        Inherits SerialPort

        Public Shadows Event DataReceived As EventHandler

        Private _bParityReplace As Byte = 63

        Public Shadows Property ParityReplace As Byte
            Get
                Return _bParityReplace
            End Get
            Set(value As Byte)
                _bParityReplace = value
                Try
                    MyBase.ParityReplace = value
                Catch ex As NotImplementedException
                    ' Mono: der Treiber ersetzt nichts
                End Try
            End Set
        End Property

        Friend Sub OnDataArrived()
            RaiseEvent DataReceived(Me, EventArgs.Empty)
        End Sub
    End Class

    ' Zeichen 0..255 werden 1:1 als Bytes übertragen, wie Chr/Asc sie abbilden.
    Private Shared ReadOnly _encoding As Encoding = Encoding.GetEncoding(1252)

    Public FSerialCOM As MySerialPort
    Public FCBTrace As VBCallBacks.CB_String = Nothing
    Public Tag As String = ""

    Private FRThreshold As Integer = 1
    Private FTransmissionType As TransmissionType = TransmissionType.Text
    Private ReadOnly _sbInput As New StringBuilder
    Private _pty As FileStream = Nothing

    Public Sub New()
        Me.New(9600, Parity.None, StopBits.One, 8, "COM1")
    End Sub

    Public Sub New(ByVal iBaudRate As Integer, ByVal pParity As Parity, ByVal pStopBits As StopBits, ByVal iDataBits As Integer, ByVal sPortName As String)
        FSerialCOM = New MySerialPort
        FSerialCOM.BaudRate = iBaudRate
        FSerialCOM.Parity = pParity
        FSerialCOM.StopBits = pStopBits
        FSerialCOM.DataBits = iDataBits
        FSerialCOM.PortName = ResolvePortName(sPortName)
        FSerialCOM.Encoding = _encoding
    End Sub

    ' Mono's helper that SerialPort.Open uses to put a line into raw mode with these settings.
    <System.Runtime.InteropServices.DllImport("MonoPosixHelper", SetLastError:=True)>
    Private Shared Function set_attributes(ByVal fd As Integer, ByVal baudRate As Integer, ByVal parity As Parity, ByVal dataBits As Integer, ByVal stopBits As StopBits, ByVal handshake As Handshake) As Boolean
    End Function

    ' Mono's helper that waits up to timeout ms for bytes to read on a line.
    <System.Runtime.InteropServices.DllImport("MonoPosixHelper", SetLastError:=True)>
    Private Shared Function poll_serial(ByVal fd As Integer, ByRef [error] As Integer, ByVal timeout As Integer) As Boolean
    End Function

    Private Shared ReadOnly Property IsWindows As Boolean
        Get
            Return Environment.OSVersion.Platform = PlatformID.Win32NT
        End Get
    End Property

    ''' <summary>
    ''' Device paths behind COM1, COM2 ... outside Windows: the list in VCModul.INI,
    ''' [CommunicationVC2Modul] Devices=/dev/ttyUSB0;/dev/pts/3, or else the system's serial
    ''' devices in name order.
    ''' </summary>
    Public Shared Function GetDeviceNames() As String()
        Dim sDevices As String = ""
        If DataDir <> "" Then sDevices = ReadPrivateProfileString(GetVCIniFile(), "CommunicationVC2Modul", "Devices", "", False)
        If sDevices <> "" Then Return sDevices.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
        Dim aNames As String() = SerialPort.GetPortNames()
        Array.Sort(aNames, StringComparer.Ordinal)
        Return aNames
    End Function

    ''' <summary>
    ''' Port names in the "COMn" form the settings dialogs list and OpenPort takes.
    ''' </summary>
    Public Shared Function GetPortNames() As String()
        If IsWindows Then Return SerialPort.GetPortNames()
        Dim aDevices As String() = GetDeviceNames()
        Dim aNames(aDevices.Length - 1) As String
        For i As Integer = 0 To aDevices.Length - 1
            aNames(i) = "COM" & (i + 1)
        Next
        Return aNames
    End Function

    ''' <summary>
    ''' "COMn" to the name the system opens; any other name is taken as it is.
    ''' </summary>
    Public Shared Function ResolvePortName(ByVal sPortName As String) As String
        If IsWindows OrElse Not sPortName.StartsWith("COM", StringComparison.OrdinalIgnoreCase) OrElse Not IsNumeric(Mid(sPortName, 4)) Then Return sPortName
        Dim aDevices As String() = GetDeviceNames()
        Dim iPort As Integer = CInt(Mid(sPortName, 4))
        If iPort >= 1 AndAlso iPort <= aDevices.Length Then Return aDevices(iPort - 1)
        Return sPortName
    End Function

    Public Property RtsEnable As Boolean
        Get
            Return FSerialCOM.RtsEnable
        End Get
        Set(value As Boolean)
            FSerialCOM.RtsEnable = value
        End Set
    End Property

    Public Property FBaudRate As Integer
        Get
            Return FSerialCOM.BaudRate
        End Get
        Set(value As Integer)
            FSerialCOM.BaudRate = value
        End Set
    End Property

    Public ReadOnly Property PortIsOpen As Boolean
        Get
            Return FSerialCOM.IsOpen OrElse _pty IsNot Nothing
        End Get
    End Property

    ''' <summary>
    ''' Number of characters received and not yet fetched by ReadData.
    ''' </summary>
    Public ReadOnly Property DataCount As Integer
        Get
            SyncLock _sbInput
                Return _sbInput.Length
            End SyncLock
        End Get
    End Property

    ''' <summary>
    ''' Settings as MSComm writes them: "baud,parity,databits,stopbits", e.g. "9600,n,8,1".
    ''' An empty part keeps the current value, so ",e,7,1" changes only the framing. Takes effect
    ''' at once, also on an open port.
    ''' </summary>
    Public Sub SetSettings(ByVal sSettings As String)
        Dim aParts As String() = Split(sSettings, ",")
        If UBound(aParts) >= 0 AndAlso Trim(aParts(0)) <> "" Then FSerialCOM.BaudRate = CInt(Trim(aParts(0)))
        If UBound(aParts) >= 1 AndAlso Trim(aParts(1)) <> "" Then
            Select Case LCase(Trim(aParts(1)))
                Case "e" : FSerialCOM.Parity = Parity.Even
                Case "o" : FSerialCOM.Parity = Parity.Odd
                Case "m" : FSerialCOM.Parity = Parity.Mark
                Case "s" : FSerialCOM.Parity = Parity.Space
                Case Else : FSerialCOM.Parity = Parity.None
            End Select
        End If
        If UBound(aParts) >= 2 AndAlso Trim(aParts(2)) <> "" Then FSerialCOM.DataBits = CInt(Trim(aParts(2)))
        If UBound(aParts) >= 3 AndAlso Trim(aParts(3)) <> "" Then
            Select Case Trim(aParts(3))
                Case "1.5", "1,5" : FSerialCOM.StopBits = StopBits.OnePointFive
                Case "2" : FSerialCOM.StopBits = StopBits.Two
                Case Else : FSerialCOM.StopBits = StopBits.One
            End Select
        End If
    End Sub

    Public Function Settings() As String
        Dim sParity As String = "n"
        Select Case FSerialCOM.Parity
            Case Parity.Even : sParity = "e"
            Case Parity.Odd : sParity = "o"
            Case Parity.Mark : sParity = "m"
            Case Parity.Space : sParity = "s"
        End Select
        Dim sStop As String = "1"
        If FSerialCOM.StopBits = StopBits.Two Then sStop = "2"
        If FSerialCOM.StopBits = StopBits.OnePointFive Then sStop = "1.5"
        Return FSerialCOM.BaudRate & "," & sParity & "," & FSerialCOM.DataBits & "," & sStop
    End Function

    ''' <summary>
    ''' RTS, DTR and handshake of the line, the number of characters that raises DataReceived
    ''' (MSComm RThreshold) and how ReadData/WriteData convert the data.
    ''' </summary>
    Public Sub SetComPortSettings(ByVal bRtsEnable As Boolean, ByVal bDtrEnable As Boolean, ByVal pHandshake As Handshake, ByVal iRThreshold As Integer, ByVal pTransmissionType As TransmissionType)
        FSerialCOM.Handshake = pHandshake
        FSerialCOM.RtsEnable = bRtsEnable
        FSerialCOM.DtrEnable = bDtrEnable
        FRThreshold = iRThreshold
        FTransmissionType = pTransmissionType
    End Sub

    ''' <summary>
    ''' Opens port number iPort ("COM" &amp; iPort); 0 opens the port set before. A port that is
    ''' open already stays open. Returns whether the port is open; a failure to open throws.
    ''' </summary>
    Public Function OpenPort(ByVal iPort As Integer) As Boolean
        Dim sName As String = FSerialCOM.PortName
        If iPort > 0 Then sName = ResolvePortName("COM" & iPort)
        If PortIsOpen AndAlso sName <> FSerialCOM.PortName Then ClosePort()
        If Not PortIsOpen Then
            FSerialCOM.PortName = sName
            SyncLock _sbInput
                _sbInput.Length = 0
            End SyncLock
            Try
                FSerialCOM.Open()
            Catch ex As IOException When Not IsWindows
                ' Mono's SerialPort cannot open a pseudo terminal (it sets DTR/RTS, which a pty
                ' refuses); such a line is read and written as a plain device file.
                Try
                    Dim pty As New FileStream(sName, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
                    ' Rohmodus und Leitungsparameter wie bei SerialPort.Open
                    set_attributes(pty.SafeFileHandle.DangerousGetHandle().ToInt32(), FSerialCOM.BaudRate, FSerialCOM.Parity, FSerialCOM.DataBits, FSerialCOM.StopBits, FSerialCOM.Handshake)
                    _pty = pty
                Catch
                    WriteTrace("ERROR: " & sName & ": " & ex.Message)
                    Throw ex
                End Try
            Catch ex As Exception
                WriteTrace("ERROR: " & sName & ": " & ex.Message)
                Throw
            End Try
            Dim thReader As New Thread(AddressOf ReadLoop)
            thReader.IsBackground = True
            thReader.Start(_pty)
            WriteTrace("INFO: Verbindung geöffnet " & sName & " " & Settings())
        End If
        Return PortIsOpen
    End Function

    Public Function ClosePort() As Boolean
        If _pty IsNot Nothing Then
            Dim pty As FileStream = _pty
            _pty = Nothing
            pty.Close()
            WriteTrace("INFO: Verbindung geschlossen " & FSerialCOM.PortName)
        ElseIf FSerialCOM.IsOpen Then
            FSerialCOM.Close()
            WriteTrace("INFO: Verbindung geschlossen " & FSerialCOM.PortName)
        End If
        Return True
    End Function

    Public Sub WriteData(ByVal sData As String)
        Dim aBytes As Byte() = ToBytes(sData)
        If _pty IsNot Nothing Then
            _pty.Write(aBytes, 0, aBytes.Length)
            _pty.Flush()
        Else
            FSerialCOM.Write(aBytes, 0, aBytes.Length)
        End If
        WriteTrace("TX: " & Visible(_encoding.GetString(aBytes)))
    End Sub

    ''' <summary>
    ''' Everything received since the last call; "" when nothing is waiting.
    ''' </summary>
    Public Function ReadData() As String
        Dim sData As String
        SyncLock _sbInput
            sData = _sbInput.ToString()
            _sbInput.Length = 0
        End SyncLock
        If sData = "" Then Return ""
        WriteTrace("RX: " & Visible(sData))
        If FTransmissionType = TransmissionType.Hex Then
            Dim sb As New StringBuilder
            For Each c As Char In sData
                sb.Append(Right("0" & Hex(AscW(c)), 2) & " ")
            Next
            Return sb.ToString()
        End If
        Return sData
    End Function

    Private Function ToBytes(ByVal sData As String) As Byte()
        If FTransmissionType <> TransmissionType.Hex Then Return _encoding.GetBytes(sData)
        Dim aHex As String() = sData.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim aBytes(aHex.Length - 1) As Byte
        For i As Integer = 0 To aHex.Length - 1
            aBytes(i) = Convert.ToByte(aHex(i), 16)
        Next
        Return aBytes
    End Function

    ''' <summary>
    ''' Collects received bytes while the port is open and raises FSerialCOM.DataReceived (on this
    ''' worker thread, as SerialPort does) once RThreshold characters are waiting.
    ''' </summary>
    Private Sub ReadLoop(ByVal oPty As Object)
        Dim pty As FileStream = CType(oPty, FileStream)
        Dim aBuf(4095) As Byte
        Dim n As Integer
        Dim iFd As Integer = If(pty Is Nothing, -1, pty.SafeFileHandle.DangerousGetHandle().ToInt32())
        Do
            Try
                If pty IsNot Nothing Then
                    ' Reads only bytes that are waiting: a read left pending on a closed port would
                    ' take the bytes of the next open of the same line.
                    Dim bReady As Boolean = poll_serial(iFd, n, 100)
                    If pty IsNot _pty Then Exit Do
                    If Not bReady Then Thread.Sleep(20) : Continue Do
                    n = pty.Read(aBuf, 0, aBuf.Length)
                    If n <= 0 Then Exit Do
                Else
                    If Not FSerialCOM.IsOpen Then Exit Do
                    n = Math.Min(FSerialCOM.BytesToRead, aBuf.Length)
                    If n = 0 Then
                        Thread.Sleep(20)
                        Continue Do
                    End If
                    n = FSerialCOM.Read(aBuf, 0, n)
                End If
            Catch ex As Exception
                Exit Do
            End Try
            Dim iCount As Integer
            SyncLock _sbInput
                _sbInput.Append(_encoding.GetString(aBuf, 0, n))
                iCount = _sbInput.Length
            End SyncLock
            If iCount >= FRThreshold Then
                Try
                    FSerialCOM.OnDataArrived()
                Catch ex As Exception
                    WriteTrace("ERROR: " & ex.Message)
                End Try
            End If
            If pty IsNot Nothing AndAlso pty IsNot _pty Then Exit Do
        Loop
    End Sub

    Private Sub WriteTrace(ByVal sMsg As String)
        Dim cb As VBCallBacks.CB_String = FCBTrace
        If cb IsNot Nothing Then cb.Invoke(Format(Now, "HH:mm:ss.fff") & " " & FSerialCOM.PortName & " " & sMsg)
    End Sub

    ''' <summary>
    ''' Control characters as their code, e.g. CR as "&lt;13&gt;".
    ''' </summary>
    Friend Shared Function Visible(ByVal sData As String) As String
        Dim sb As New StringBuilder
        For Each c As Char In sData
            If AscW(c) < 32 Then
                sb.Append("<" & AscW(c) & ">")
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString()
    End Function

End Class
