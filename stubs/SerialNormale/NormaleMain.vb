' Stand-in for the reference instruments ("Normale") VCModul reads over a serial line, which can't be
' had here: a Beamex MC5 calibrator as frmBeamex asks it, or a DRUCK dpi620G as frmdpi620 asks it.
' It holds an air pressure, a pressure and a temperature, answers them over a pseudo terminal (socat)
' and takes control lines on stdin ("set baro|pres|temp <value> [<unit>]", "set range <min> <max> <type>",
' "get", "quit"), so a read shows the value the stand-in holds at that moment.
Imports System.Diagnostics
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Threading

Public Module NormaleMain

    ''' <summary>A measured quantity as the instrument holds it.</summary>
    Private Class TValue
        Public dValue As Double
        Public sUnit As String
        Public Sub New(ByVal d As Double, ByVal s As String)
            dValue = d
            sUnit = s
        End Sub
        Public Function Text() As String
            Return dValue.ToString("0.#####", CultureInfo.InvariantCulture)
        End Function
    End Class

    Private ReadOnly _sync As New Object
    Private ReadOnly _values As New Dictionary(Of String, TValue) From {
        {"baro", New TValue(1013.25, "mbar")},
        {"pres", New TValue(1.5, "bar")},
        {"temp", New TValue(20.0, "C")}}
    ' dpi620G: measuring range, type of the pressure module (answer to IS), identification
    Private _sRange As String = "0,20,1"
    Private _sId As String = "DPI620G"
    Private _sSerNo As String = "4711"
    ' dpi620G: function area per channel as set by #SFn=area,x (15 air pressure, 16 pressure module, 8 temperature)
    Private ReadOnly _area As New Dictionary(Of String, String)

    Private _sType As String = ""
    Private _bVerbose As Boolean = False
    Private _pSocat As Process
    Private ReadOnly _encoding As Encoding = Encoding.GetEncoding(28591)

    Private Const Usage As String =
        "SerialNormale - Stand-in für ein Normal an der seriellen Schnittstelle" & vbLf &
        "  mono SerialNormale.exe --type mc5|dpi620 (--pty <path> | --pty-end <path>)" & vbLf &
        "                         [--baro <mbar>] [--pres <bar>] [--temp <°C>] [-v]" & vbLf &
        "  --pty <path>      start socat with a pseudo terminal linked as <path>, the program's port" & vbLf &
        "  --pty-end <path>  talk on an existing pty end (the other end is the program's port)" & vbLf &
        "  stdin: set baro|pres|temp <value> [<unit>] | set range <min> <max> <type> | get | quit"

    Public Function Main(ByVal args As String()) As Integer
        Dim sPty As String = "", sPtyEnd As String = ""
        Try
            Dim i As Integer = 0
            While i < args.Length
                Select Case args(i)
                    Case "--type" : i += 1 : _sType = LCase(args(i))
                    Case "--pty" : i += 1 : sPty = args(i)
                    Case "--pty-end" : i += 1 : sPtyEnd = args(i)
                    Case "--baro", "--pres", "--temp"
                        _values(args(i).Substring(2)).dValue = Double.Parse(args(i + 1), CultureInfo.InvariantCulture)
                        i += 1
                    Case "-v", "--verbose" : _bVerbose = True
                    Case Else : Throw New ArgumentException(args(i))
                End Select
                i += 1
            End While
            If _sType <> "mc5" AndAlso _sType <> "dpi620" Then Throw New ArgumentException("--type")
            If (sPty = "") = (sPtyEnd = "") Then Throw New ArgumentException("--pty")
        Catch ex As Exception
            Console.Error.WriteLine(Usage)
            Return 2
        End Try

        Try
            If sPty <> "" Then
                StartSocat(sPty)
            Else
                Dim fsIn As New FileStream(sPtyEnd, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
                Dim fsOut As New FileStream(sPtyEnd, FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
                RunLink(fsIn, fsOut)
            End If
        Catch ex As Exception
            Console.Error.WriteLine("SerialNormale: " & ex.Message)
            Quit(1)
        End Try
        Console.WriteLine("READY " & _sType)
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

    ''' <summary>Control lines from stdin: a test or a person changes the held values while it runs.</summary>
    Private Sub Control(ByVal sLine As String)
        If sLine = "" Then Exit Sub
        Dim aParts As String() = sLine.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        SyncLock _sync
            Select Case LCase(aParts(0))
                Case "set"
                    Dim d As Double
                    If aParts.Length >= 3 AndAlso _values.ContainsKey(LCase(aParts(1))) AndAlso
                       Double.TryParse(aParts(2), NumberStyles.Float, CultureInfo.InvariantCulture, d) Then
                        Dim v As TValue = _values(LCase(aParts(1)))
                        v.dValue = d
                        If aParts.Length >= 4 Then v.sUnit = aParts(3)
                        Console.WriteLine("OK " & LCase(aParts(1)) & "=" & v.Text() & " " & v.sUnit)
                    ElseIf aParts.Length = 5 AndAlso LCase(aParts(1)) = "range" Then
                        _sRange = aParts(2) & "," & aParts(3) & "," & aParts(4)
                        Console.WriteLine("OK range=" & _sRange)
                    Else
                        Console.WriteLine("ERR set baro|pres|temp <value> [<unit>] | set range <min> <max> <type>")
                    End If
                Case "get"
                    For Each kv As KeyValuePair(Of String, TValue) In _values
                        Console.WriteLine(kv.Key & "=" & kv.Value.Text() & " " & kv.Value.sUnit)
                    Next
                    Console.WriteLine("OK")
                Case "quit", "exit"
                    Console.WriteLine("OK")
                    Console.Out.Flush()
                    Quit(0)
                Case Else
                    Console.WriteLine("ERR " & aParts(0))
            End Select
        End SyncLock
        Console.Out.Flush()
    End Sub

    ''' <summary>
    ''' socat joins a new pseudo terminal (link sLink, the program's port) to this program's stdin/stdout
    ''' pipes; it keeps the pty when the program closes its port and ends when this program ends.
    ''' </summary>
    Private Sub StartSocat(ByVal sLink As String)
        Dim psi As New ProcessStartInfo("socat", "-d pty,raw,echo=0,link=" & sLink & " STDIO")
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
        Console.WriteLine("SerialNormale: pty " & sLink & " (socat pid " & _pSocat.Id & ")")
        RunLink(_pSocat.StandardOutput.BaseStream, _pSocat.StandardInput.BaseStream)
    End Sub

    ''' <summary>Reads requests on the line and answers each complete one.</summary>
    Private Sub RunLink(ByVal sIn As Stream, ByVal sOut As Stream)
        Dim th As New Thread(Sub()
                                 Dim aBuf(1023) As Byte
                                 Dim sPending As String = ""
                                 Do
                                     Dim n As Integer
                                     Try
                                         n = sIn.Read(aBuf, 0, aBuf.Length)
                                     Catch ex As IOException
                                         n = 0
                                     End Try
                                     If n <= 0 Then
                                         Thread.Sleep(50)
                                         Continue Do
                                     End If
                                     ' 7-bit lines (even/space parity bits dropped)
                                     For i As Integer = 0 To n - 1
                                         aBuf(i) = CByte(aBuf(i) And &H7F)
                                     Next
                                     sPending &= _encoding.GetString(aBuf, 0, n)
                                     ' MC5: a request ends with CR; dpi620G: with CR LF
                                     Dim iEnd As Integer = sPending.IndexOf(vbCr)
                                     While iEnd >= 0
                                         Dim sRequest As String = sPending.Substring(0, iEnd).Replace(vbLf, "").Trim()
                                         sPending = sPending.Substring(iEnd + 1)
                                         If sRequest <> "" Then
                                             Dim sAnswer As String
                                             SyncLock _sync
                                                 sAnswer = If(_sType = "mc5", AnswerMC5(sRequest), AnswerDpi620(sRequest))
                                             End SyncLock
                                             If _bVerbose Then Console.WriteLine("RX " & sRequest & " TX " & If(sAnswer, "-"))
                                             If sAnswer IsNot Nothing Then
                                                 Dim a As Byte() = _encoding.GetBytes(sAnswer & vbCrLf)
                                                 sOut.Write(a, 0, a.Length)
                                                 sOut.Flush()
                                             End If
                                         End If
                                         iEnd = sPending.IndexOf(vbCr)
                                     End While
                                 Loop
                             End Sub) With {.IsBackground = True}
        th.Start()
    End Sub

    ''' <summary>
    ''' MC5: "MEAS:BARO?", "MEAS:PRES?", "MEAS:TEMP?" give "&lt;value&gt; &lt;unit&gt;"; anything else
    ''' gets no answer.
    ''' </summary>
    Private Function AnswerMC5(ByVal sRequest As String) As String
        Select Case UCase(sRequest)
            Case "MEAS:BARO?" : Return _values("baro").Text() & " " & _values("baro").sUnit
            Case "MEAS:PRES?" : Return _values("pres").Text() & " " & _values("pres").sUnit
            Case "MEAS:TEMP?" : Return _values("temp").Text() & " " & _values("temp").sUnit
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' dpi620G: "#&lt;command&gt;" lines. Settings (KM, SF, SU, SR) get no answer; a query "XX?" gets
    ''' "XX=&lt;value&gt;": RI identification, SN serial number, SG0 ready (1), RE error code (0),
    ''' PIn whether a sensor serves channel n ("1,area" or "0,area"), ISn range and type of the pressure
    ''' module, IVn (IV0,0 too) the value of the function area set on channel n.
    ''' </summary>
    Private Function AnswerDpi620(ByVal sRequest As String) As String
        Dim sCmd As String = UCase(sRequest.TrimStart("#"c))
        If sCmd.StartsWith("SF") AndAlso sCmd.Contains("=") Then
            ' SFn=area,x
            Dim sCh As String = sCmd.Substring(2, sCmd.IndexOf("="c) - 2)
            _area(sCh) = Split(sCmd.Substring(sCmd.IndexOf("="c) + 1), ",")(0)
            Return Nothing
        End If
        If Not sCmd.EndsWith("?") Then Return Nothing

        Dim sKey As String = sCmd.Substring(0, sCmd.Length - 1)
        Dim sChannel As String = ""
        If sKey.Length > 2 Then sChannel = Split(sKey.Substring(2), ",")(0)
        Dim sArea As String = ""
        _area.TryGetValue(sChannel, sArea)
        Select Case sKey.Substring(0, Math.Min(2, sKey.Length))
            Case "RI" : Return sKey & "=" & _sId
            Case "SN" : Return sKey & "=" & _sSerNo
            Case "SG" : Return sKey & "=1"
            Case "RE" : Return sKey & "=0"
            Case "PI" : Return sKey & "=" & If(sArea = "15" OrElse sArea = "16" OrElse sArea = "8", "1", "0") & "," & sArea
            Case "IS" : Return sKey & "=" & _sRange
            Case "IV"
                Select Case sArea
                    Case "15" : Return sKey & "=" & _values("baro").Text()
                    Case "16" : Return sKey & "=" & _values("pres").Text()
                    Case "8" : Return sKey & "=" & _values("temp").Text()
                End Select
        End Select
        Return Nothing
    End Function

End Module
