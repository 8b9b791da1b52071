Imports System.Net
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' TCP-Verbindung zum VC (über Modem-Router oder Multiplexer). Connect starts the connection and
''' returns; callers poll IsConnected. Received data stays in _socket until basVCTCP's timer
''' sees it (_socket.Available) and fetches it with GetData.
''' </summary>
Public Class MyTCPSocket

    ' Zeichen 0..255 werden 1:1 als Bytes übertragen, wie Chr/Asc sie abbilden.
    Private Shared ReadOnly _encoding As Encoding = Encoding.GetEncoding(1252)

    Public _socket As Socket = Nothing
    Public FCBTrace As VBCallBacks.CB_String = Nothing
    Private _sRemote As String = ""

    ''' <summary>
    ''' Drops any open connection and connects to sHost:iPort. With iTimeout &gt; 0 it waits that
    ''' many milliseconds for the connection; -1 returns at once.
    ''' </summary>
    Public Sub Connect(ByVal sHost As String, ByVal iPort As Integer, Optional ByVal iTimeout As Integer = -1)
        Me.Close()
        _sRemote = sHost & ":" & iPort
        Try
            Dim pAddress As IPAddress = Nothing
            If Not IPAddress.TryParse(sHost, pAddress) Then pAddress = Dns.GetHostAddresses(sHost)(0)
            Dim pSocket As New Socket(pAddress.AddressFamily, SocketType.Stream, ProtocolType.Tcp)
            _socket = pSocket
            Dim ar As IAsyncResult = pSocket.BeginConnect(pAddress, iPort, AddressOf ConnectDone, pSocket)
            If iTimeout > 0 Then ar.AsyncWaitHandle.WaitOne(iTimeout)
        Catch ex As Exception
            WriteTrace("ERROR: Verbindung " & _sRemote & ": " & ex.Message)
        End Try
    End Sub

    Private Sub ConnectDone(ByVal ar As IAsyncResult)
        Dim pSocket As Socket = CType(ar.AsyncState, Socket)
        Try
            pSocket.EndConnect(ar)
            WriteTrace("INFO: Verbindung hergestellt " & _sRemote)
        Catch ex As Exception
            WriteTrace("ERROR: Verbindung " & _sRemote & ": " & ex.Message)
        End Try
    End Sub

    Public Function IsConnected() As Boolean
        Dim pSocket As Socket = _socket
        Return pSocket IsNot Nothing AndAlso pSocket.Connected
    End Function

    Public Sub SendData(ByVal sData As String)
        Dim aBytes As Byte() = _encoding.GetBytes(sData)
        Try
            _socket.Send(aBytes)
        Catch ex As Exception
            ' As in Connect: traced, and the connection is closed, so IsConnected tells the callers.
            WriteTrace("ERROR: Senden " & _sRemote & ": " & ex.Message)
            Me.Close()
            Exit Sub
        End Try
        WriteTrace("TX: " & MySerialCom.Visible(sData))
    End Sub

    ''' <summary>
    ''' Everything waiting on the socket; "" when nothing is there.
    ''' </summary>
    Public Function GetData() As String
        If _socket Is Nothing OrElse _socket.Available = 0 Then Return ""
        Dim aBytes(_socket.Available - 1) As Byte
        Dim n As Integer = _socket.Receive(aBytes)
        Dim sData As String = _encoding.GetString(aBytes, 0, n)
        WriteTrace("RX: " & MySerialCom.Visible(sData))
        Return sData
    End Function

    Public Sub Close()
        Dim pSocket As Socket = _socket
        _socket = Nothing
        If pSocket Is Nothing Then Exit Sub
        Try
            If pSocket.Connected Then pSocket.Shutdown(SocketShutdown.Both)
        Catch ex As SocketException
        End Try
        pSocket.Close()
        WriteTrace("INFO: Verbindung geschlossen " & _sRemote)
    End Sub

    Private Sub WriteTrace(ByVal sMsg As String)
        Dim cb As VBCallBacks.CB_String = FCBTrace
        If cb IsNot Nothing Then cb.Invoke(Format(Now, "HH:mm:ss.fff") & " TCP " & sMsg)
    End Sub

End Class
