Option Compare Text
Option Explicit On
Module basVCTCP
    ''' <summary>
    ''' Lookup table with 256 entries, indexed in AddParity by the code of each character. The entry
    ''' replaces that character. A code outside 0 to 255 makes the lookup throw.
    ''' </summary>
    Dim aParity() As Integer = {&H0, &H81, &H82, &H3, &H84, &H5, &H6, &H87, &H88, _
        &H9, &HA, &H8B, &HC, &H8D, &H8E, &HF, &H90, &H11, &H12, &H93, &H14, &H95, &H96, &H17, _
        &H18, &H99, &H9A, &H1B, &H9C, &H1D, &H1E, &H9F, &HA0, &H21, &H22, &HA3, &H24, &HA5, &HA6, _
        &H27, &H28, &HA9, &HAA, &H2B, &HAC, &H2D, &H2E, &HAF, &H30, &HB1, &HB2, &H33, &HB4, &H35, _
        &H36, &HB7, &HB8, &H39, &H3A, &HBB, &H3C, &HBD, &HBE, &H3F, &HC0, &H41, &H42, &HC3, &H44, &HC5, &HC6, _
        &H47, &H48, &HC9, &HCA, &H4B, &HCC, &H4D, &H4E, &HCF, &H50, &HD1, &HD2, &H53, &HD4, &H55, _
        &H56, &HD7, &HD8, &H59, &H5A, &HDB, &H5C, &HDD, &HDE, &H5F, &H60, &HE1, &HE2, &H63, &HE4, &H65, &H66, _
        &HE7, &HE8, &H69, &H6A, &HEB, &H6C, &HED, &HEE, &H6F, &HF0, &H71, &H72, &HF3, &H74, &HF5, _
        &HF6, &H77, &H78, &HF9, &HFA, &H7B, &HFC, &H7D, &H7E, &HFF, &H0, &H81, &H82, &H3, &H84, &H5, &H6, _
        &H87, &H88, &H9, &HA, &H8B, &HC, &H8D, &H8E, &HF, &H90, &H11, &H12, &H93, &H14, &H95, &H96, &H17, _
        &H18, &H99, &H9A, &H1B, &H9C, &H1D, &H1E, &H9F, &HA0, &H21, &H22, &HA3, &H24, &HA5, &HA6, _
        &H27, &H28, &HA9, &HAA, &H2B, &HAC, &H2D, &H2E, &HAF, &H30, &HB1, &HB2, &H33, &HB4, &H35, _
        &H36, &HB7, &HB8, &H39, &H3A, &HBB, &H3C, &HBD, &HBE, &H3F, &HC0, &H41, &H42, &HC3, &H44, &HC5, &HC6, _
        &H47, &H48, &HC9, &HCA, &H4B, &HCC, &H4D, &H4E, &HCF, &H50, &HD1, &HD2, &H53, &HD4, &H55, _
        &H56, &HD7, &HD8, &H59, &H5A, &HDB, &H5C, &HDD, &HDE, &H5F, &H60, &HE1, &HE2, &H63, &HE4, &H65, &H66, _
        &HE7, &HE8, &H69, &H6A, &HEB, &H6C, &HED, &HEE, &H6F, &HF0, &H71, &H72, &HF3, &H74, &HF5, _
        &HF6, &H77, &H78, &HF9, &HFA, &H7B, &HFC, &H7D, &H7E, &HFF}
    ''' <summary>
    ''' Created on first read of FTCPClient. CheckForData reads this field directly, so it stays
    ''' Nothing until that property has been used.
    ''' </summary>
    Dim _myTcpClient As MyTCPSocket = Nothing
    Dim _bStopTimer As Boolean = False
        ''' <summary>
        ''' When True, getTCPData strips bit 7 from received text through DelParity before logging
        ''' and returning it.
        ''' </summary>
        Public bParity As Boolean
        Dim _timerGetData As Timer
    Public Delegate Sub Receive(ByVal sData As String)
        ''' <summary>
        ''' Called by tcpClient_DataArrival with each batch of text read while polling.
        ''' </summary>
        Public _HandleMethod As Receive
        Public Function IsValidIPAddress(ByVal strIPAddress As String) As Boolean
            Dim Address As Object
            Dim Octet As Short
            Dim noOfOctets As Short
            Try
                Address = Split(strIPAddress, ".")
                If IsArray(Address) Then
                    For Octet = LBound(Address) To UBound(Address)
                        noOfOctets = noOfOctets + 1
                        ' The converted value is written back only as a side effect. The
                        ' conversion is there to raise an exception on a bad part.
                        Address(Octet) = CByte(Address(Octet))
                    Next Octet
                    ' Four parts are required. "1.2.3" passes every CByte but still returns False.
                    IsValidIPAddress = noOfOctets = 4
                Else
                    IsValidIPAddress = False
                End If
            Catch ex As Exception
                IsValidIPAddress = False
            End Try
        End Function
    Public Function AddParity(ByVal sText As String) As String
        Dim i As Integer
        Dim ii As Short
        ' The line feed is appended before the loop, so the terminator is also converted through
        ' aParity.
        sText = sText & vbLf
        For i = 1 To Len(sText)
            ii = Asc(Mid(sText, i, 1))
            ' The Mid statement overwrites the character in place, and only when the table gives a
            ' different code.
            If ii <> aParity(ii) Then Mid(sText, i, 1) = Chr(aParity(ii))
        Next i
        AddParity = sText
    End Function
    Public Function DelParity(ByVal sText As String) As String
        Dim i As Integer
        Dim ii As Short
        For i = 1 To Len(sText)
            ii = Asc(Mid(sText, i, 1))
            ' Only bit 7 is cleared. For example, &HC1 becomes &H41.
            If (ii And &H80) <> 0 Then Mid(sText, i, 1) = Chr(ii And &H7F)
        Next i
        DelParity = sText
    End Function
        Public ReadOnly Property FTCPClient() As MyTCPSocket
            Get
                If _myTcpClient Is Nothing Then
                    _myTcpClient = New MyTCPSocket
                End If
                Return _myTcpClient
            End Get
        End Property

        ''' <summary>
        ''' True creates a fresh 100 ms timer wired to CheckForData and starts it. False only stops
        ''' the current timer; it does not dispose it or detach its handler.
        ''' </summary>
        Public Sub InitDataTimer(ByVal bState As Boolean)
            If bState Then
                _bStopTimer = False
                _timerGetData = New Timer
                _timerGetData.Interval = 100
                AddHandler _timerGetData.Tick, AddressOf CheckForData
                _timerGetData.Start()
            Else
                ' The flag is set before Stop. A tick still running, for example inside DoEvents,
                ' then sees it in its Finally and does not restart the timer.
                _bStopTimer = True
                If Not IsNothing(_timerGetData) Then
                    _timerGetData.Stop()
                End If
            End If
        End Sub


        ''' <summary>
        ''' The timer is stopped while one tick is handled, so ticks cannot overlap while the
        ''' handler and DoEvents run. It is restarted in Finally unless InitDataTimer(False) has set
        ''' _bStopTimer.
        ''' </summary>
        Private Sub CheckForData(ByVal sender As Object, ByVal e As System.EventArgs)
            _timerGetData.Stop()
            Try
                ' Polling does nothing until FTCPClient has been read once, because only that
                ' property creates _myTcpClient.
                If _myTcpClient IsNot Nothing AndAlso _myTcpClient._socket IsNot Nothing Then
                    ' Available reports bytes already waiting without blocking. Data is read only
                    ' when some have arrived, so a tick never waits on the socket.
                    If _myTcpClient._socket.Available > 0 Then
                        tcpClient_DataArrival()
                    End If
                End If
            Catch ex As Exception

            Finally
                If Not _bStopTimer Then
                    _timerGetData.Start()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Reads the waiting data, passes it to _HandleMethod, then lets the UI process pending
        ''' messages before CheckForData restarts the timer.
        ''' </summary>
        Private Sub tcpClient_DataArrival()
            Dim sData As String = getTCPData()
            ' _HandleMethod must be set first. Otherwise Invoke throws, the exception is swallowed
            ' in CheckForData, and the data already read is lost.
            _HandleMethod.Invoke(sData)
            System.Windows.Forms.Application.DoEvents()
        End Sub

        Public Function getTCPData() As String
            Dim sTmp As String
            Dim sAll As String = ""
            Dim ii As Short

            ' Going through FTCPClient creates the client if needed. Calling getTCPData directly
            ' therefore works even before polling has started.
            sTmp = FTCPClient.GetData
            If bParity Then sTmp = DelParity(sTmp)
            For ii = 1 To Len(sTmp)
                ' Codes 32 and below and 128 and above are written as their number. Str adds a
                ' leading space, so a carriage return becomes "< 13>".
                If Asc(Mid(sTmp, ii, 1)) <= 32 Or Asc(Mid(sTmp, ii, 1)) >= 128 Then
                    sAll = sAll & "<" & Str(Asc(Mid(sTmp, ii, 1))) & ">"
                Else
                    sAll = sAll & Mid(sTmp, ii, 1)
                End If
            Next ii
            ' The log line and the return value are sTmp, after parity removal but without the
            ' angle-bracket encoding.
            LogPrint("<---" & sTmp, False)
            Return sTmp
        End Function

        ''' <summary>
        ''' Splits s at the first colon: "host:80" gives IP "host" and Port "80", while "a:b:c"
        ''' gives IP "a" and Port "b:c". Neither part is checked. Without a colon it returns False
        ''' and leaves IP and Port unchanged.
        ''' </summary>
        Public Function isIP(ByRef s As String, ByRef IP As String, ByRef Port As String) As Boolean
            If InStr(s, ":", CompareMethod.Binary) > 0 Then
                IP = Mid(s, 1, InStr(s, ":", CompareMethod.Binary) - 1)
                Port = Mid(s, InStr(s, ":", CompareMethod.Binary) + 1)
                isIP = True
            Else
                Return False
            End If
        End Function


    End Module
