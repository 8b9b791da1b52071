' Stand-in for a volume corrector (VC): start of VCSim. Loads the firmware table and the initial
' values, answers over TCP on 127.0.0.1 and/or over a pseudo terminal (socat pair or a given end), and
' takes control lines on stdin ("set <function> <value>", "get <function>", "meld <nr>", "quit").
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Module SimMain

    Private ReadOnly _dev As New SimDevice
    Private _pSocat As Process
    Private _encoding As Encoding

    Private Const Usage As String =
        "VCSim - Stand-in für einen Mengenumwerter (VC)" & vbLf &
        "  mono VCSim.exe [--tcp <port>] [--pty <path> | --pty-end <path>] [--modem]" & vbLf &
        "                 [--firmware <FirmwareDB.sql|.mdb>] [--table FIRMnnn] [--data <VCSim.dat>] [-v]" & vbLf &
        "  --tcp <port>      listen on 127.0.0.1:<port>" & vbLf &
        "  --pty <path>      start socat with a pseudo terminal linked as <path>, the program's serial port" & vbLf &
        "  --pty-end <path>  talk on an existing pty end (the other end is the program's)" & vbLf &
        "  --modem           the pty is a modem line (AT commands, ATD -> CONNECT, +++, ATH)" & vbLf &
        "  stdin: set <function> <value> | get <function> | meld <nr>|clear | dump | quit"

    Public Function Main(ByVal args As String()) As Integer
        Dim iTcpPort As Integer = 0
        Dim sPty As String = "", sPtyEnd As String = "", sFirmware As String = "", sTable As String = "", sData As String = ""
        Dim bModem As Boolean = False
        Try
            Dim i As Integer = 0
            While i < args.Length
                Select Case args(i)
                    Case "--tcp" : i += 1 : iTcpPort = CInt(args(i))
                    Case "--pty" : i += 1 : sPty = args(i)
                    Case "--pty-end" : i += 1 : sPtyEnd = args(i)
                    Case "--modem" : bModem = True
                    Case "--firmware" : i += 1 : sFirmware = args(i)
                    Case "--table" : i += 1 : sTable = args(i)
                    Case "--data" : i += 1 : sData = args(i)
                    Case "-v", "--verbose" : SimSession.Verbose = True
                    Case Else : Throw New ArgumentException(args(i))
                End Select
                i += 1
            End While
        Catch ex As Exception
            Console.Error.WriteLine(Usage)
            Return 2
        End Try
        If iTcpPort = 0 AndAlso sPty = "" AndAlso sPtyEnd = "" Then
            Console.Error.WriteLine(Usage)
            Return 2
        End If

        Try
            _encoding = Encoding.GetEncoding(1252)
        Catch ex As Exception
            _encoding = Encoding.GetEncoding(28591)
        End Try
        Dim sHere As String = AppDomain.CurrentDomain.BaseDirectory
        If sFirmware = "" Then sFirmware = FindUp(sHere, Path.Combine("004_VCModul", "db", "FirmwareDB.sql"))
        If sData = "" Then sData = Path.Combine(sHere, "VCSim.dat")
        Try
            _dev.LoadFirmware(sFirmware, sTable)
            _dev.LoadData(sData)
        Catch ex As Exception
            Console.Error.WriteLine("VCSim: " & ex.Message)
            Return 1
        End Try
        Console.WriteLine("VCSim: " & _dev.sTableName & " (" & _dev.Rows.Count & " Funktionen) aus " & sFirmware & ", Firmware " & _dev.GetValue("FIRMWARE") & ", Fabriknummer " & _dev.GetValue("FACTORYNUMBER"))

        AddHandler Console.CancelKeyPress, Sub(s, e) Quit(0)
        Try
            If iTcpPort > 0 Then StartTcp(iTcpPort)
            If sPty <> "" Then StartSocat(sPty, bModem)
            If sPtyEnd <> "" Then StartPty(sPtyEnd, bModem)
        Catch ex As Exception
            Console.Error.WriteLine("VCSim: " & ex.Message)
            Quit(1)
        End Try

        Dim thTick As New Thread(AddressOf TickLoop) With {.IsBackground = True}
        thTick.Start()
        Console.WriteLine("READY")
        Console.Out.Flush()

        Do
            Dim sLine As String = Console.In.ReadLine()
            If sLine Is Nothing Then Exit Do
            Control(sLine.Trim())
        Loop
        ' stdin closed: keep answering until killed
        Thread.Sleep(Timeout.Infinite)
        Return 0
    End Function

    Private Function FindUp(ByVal sDir As String, ByVal sRelative As String) As String
        Dim d As DirectoryInfo = New DirectoryInfo(sDir)
        While d IsNot Nothing
            If File.Exists(Path.Combine(d.FullName, sRelative)) Then Return Path.Combine(d.FullName, sRelative)
            d = d.Parent
        End While
        Return sRelative
    End Function

    Private Sub TickLoop()
        Do
            Thread.Sleep(1000)
            SyncLock _dev.SyncRoot
                _dev.Tick()
            End SyncLock
        Loop
    End Sub

    Private Sub Quit(ByVal iCode As Integer)
        ' socat ends on EOF of its stdin and removes its link; killed only if it does not
        Try
            If _pSocat IsNot Nothing AndAlso Not _pSocat.HasExited Then
                _pSocat.StandardInput.Close()
                If Not _pSocat.WaitForExit(2000) Then _pSocat.Kill()
            End If
        Catch ex As Exception
        End Try
        Environment.Exit(iCode)
    End Sub

    ''' <summary>Control lines from stdin: a test or a person changes the device while it runs.</summary>
    Private Sub Control(ByVal sLine As String)
        If sLine = "" Then Exit Sub
        Dim aParts As String() = sLine.Split(New Char() {" "c}, 3, StringSplitOptions.RemoveEmptyEntries)
        Dim sCmd As String = LCase(aParts(0))
        SyncLock _dev.SyncRoot
            Select Case sCmd
                Case "set"
                    If aParts.Length < 2 Then
                        Console.WriteLine("ERR set <function> <value>")
                    ElseIf _dev.SetValue(aParts(1), If(aParts.Length > 2, aParts(2), "")) Then
                        Console.WriteLine("OK " & UCase(aParts(1)) & "=" & _dev.GetValue(aParts(1)))
                    Else
                        Console.WriteLine("ERR unknown " & aParts(1))
                    End If
                Case "get"
                    Dim s As String = If(aParts.Length > 1, _dev.GetValue(aParts(1)), Nothing)
                    Console.WriteLine(If(s Is Nothing, "ERR unknown", "OK " & UCase(aParts(1)) & "=" & s))
                Case "meld"
                    If aParts.Length > 1 AndAlso LCase(aParts(1)) = "clear" Then
                        For Each m As TMeld In _dev.Meld
                            If m.dtUntil = Date.MinValue Then m.dtUntil = _dev.DeviceNow()
                        Next
                        Console.WriteLine("OK")
                    ElseIf aParts.Length > 1 AndAlso IsNumeric(aParts(1)) Then
                        _dev.RaiseMeld(CInt(aParts(1)))
                        Console.WriteLine("OK MELD " & aParts(1))
                    Else
                        Console.WriteLine("ERR meld <nr>|clear")
                    End If
                Case "dump"
                    For Each r As TParamRow In _dev.Rows
                        Console.WriteLine(r.sBlocNr & " " & r.sFunction & "=" & _dev.GetValue(r.sFunction))
                    Next
                    Console.WriteLine("OK")
                Case "quit", "exit"
                    Console.WriteLine("OK")
                    Console.Out.Flush()
                    Quit(0)
                Case Else
                    Console.WriteLine("ERR " & sCmd)
            End Select
        End SyncLock
        Console.Out.Flush()
    End Sub

#Region " TCP "

    Private Sub StartTcp(ByVal iPort As Integer)
        Dim listener As New TcpListener(IPAddress.Loopback, iPort)
        listener.Start()
        Console.WriteLine("VCSim: TCP 127.0.0.1:" & iPort)
        Dim th As New Thread(Sub()
                                 Do
                                     Dim client As TcpClient = listener.AcceptTcpClient()
                                     Dim thClient As New Thread(Sub() RunTcpClient(client)) With {.IsBackground = True}
                                     thClient.Start()
                                 Loop
                             End Sub) With {.IsBackground = True}
        th.Start()
    End Sub

    Private Sub RunTcpClient(ByVal client As TcpClient)
        Dim ns As NetworkStream = client.GetStream()
        Dim sName As String = "tcp" & CType(client.Client.RemoteEndPoint, IPEndPoint).Port
        Dim session As New SimSession(_dev, Sub(s)
                                                Dim a As Byte() = _encoding.GetBytes(s)
                                                ns.Write(a, 0, a.Length)
                                            End Sub, sName, False)
        Dim aBuf(4095) As Byte
        Try
            Do
                Dim n As Integer = ns.Read(aBuf, 0, aBuf.Length)
                If n <= 0 Then Exit Do
                ' The program's TCP path sets bit 7 as even parity for IEC telegrams (basVCTCP.AddParity).
                For i As Integer = 0 To n - 1
                    aBuf(i) = CByte(aBuf(i) And &H7F)
                Next
                session.Feed(_encoding.GetString(aBuf, 0, n))
            Loop
        Catch ex As Exception
        End Try
        client.Close()
    End Sub

#End Region

#Region " Pseudo-Terminal "

    ''' <summary>
    ''' socat joins a new pseudo terminal (link sLink, the program's port) to VCSim's stdin/stdout pipes.
    ''' socat keeps the pty when the program closes its port and ends when VCSim ends (its stdin closes).
    ''' </summary>
    Private Sub StartSocat(ByVal sLink As String, ByVal bModem As Boolean)
        Dim psi As New ProcessStartInfo("socat", "-d -d pty,raw,echo=0,link=" & sLink & " STDIO")
        psi.UseShellExecute = False
        psi.RedirectStandardInput = True
        psi.RedirectStandardOutput = True
        _pSocat = Process.Start(psi)
        For i As Integer = 1 To 100
            If File.Exists(sLink) Then Exit For
            If _pSocat.HasExited Then Throw New IOException("socat beendet (Code " & _pSocat.ExitCode & ")")
            Thread.Sleep(50)
        Next
        If Not File.Exists(sLink) Then Throw New IOException("socat: " & sLink & " fehlt")
        Console.WriteLine("VCSim: pty " & sLink & " (socat pid " & _pSocat.Id & ")")
        Dim sIn As Stream = _pSocat.StandardInput.BaseStream
        RunLink(_pSocat.StandardOutput.BaseStream, sIn, "pty", bModem)
    End Sub

    ''' <summary>Talks on a given pty end (the other end, e.g. of a socat pty pair, is the program's port).</summary>
    Private Sub StartPty(ByVal sPath As String, ByVal bModem As Boolean)
        Dim fsIn As New FileStream(sPath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
        Dim fsOut As New FileStream(sPath, FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
        Console.WriteLine("VCSim: pty " & sPath)
        RunLink(fsIn, fsOut, "pty", bModem)
    End Sub

    Private Sub RunLink(ByVal sIn As Stream, ByVal sOut As Stream, ByVal sName As String, ByVal bModem As Boolean)
        Dim session As New SimSession(_dev, Sub(s)
                                                Dim a As Byte() = _encoding.GetBytes(s)
                                                sOut.Write(a, 0, a.Length)
                                                sOut.Flush()
                                            End Sub, sName, bModem)
        Dim th As New Thread(Sub()
                                 Dim aBuf(4095) As Byte
                                 Do
                                     Dim n As Integer
                                     Try
                                         n = sIn.Read(aBuf, 0, aBuf.Length)
                                     Catch ex As IOException
                                         n = 0
                                     End Try
                                     If n <= 0 Then
                                         If _pSocat IsNot Nothing AndAlso _pSocat.HasExited Then
                                             Console.Error.WriteLine("VCSim: socat beendet")
                                             Exit Do
                                         End If
                                         Thread.Sleep(200)
                                         Continue Do
                                     End If
                                     session.Feed(_encoding.GetString(aBuf, 0, n))
                                 Loop
                             End Sub) With {.IsBackground = True}
        th.Start()
    End Sub

#End Region

End Module
