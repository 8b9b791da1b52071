Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms

''' <summary>
''' Datensicherung > VC-Daten lesen (mdivc.mnuDataSourceReadDataVC_Click, frmAllData) through
''' frmSend's state machine against the volume corrector stand-in stubs/VCSim: on the serial line
''' (a pseudo terminal as COM1), over TCP as Fern-Übertragung > Internet connects it
''' (frmModemControl, behind the licence check, called as its Verbinden button does), and against a
''' device that never answers.
''' </summary>
Public Class ReadJobTests

    ''' <summary>
    ''' The readout lands in Auslesungen with the device's values and its messages in Meldungen; a
    ''' value changed in the device afterwards is read back changed by the next readout.
    ''' </summary>
    <Fact>
    Public Sub ReadVCData_SerialLine_StoresReadoutWithMessages_ChangedValueReadBack()
        TestData.NewDataDir()
        Using vc As New SerialStandIn("VCSim", ""), guard As New MsgBoxGuard()
            SerTestJobTests.WriteIni(basMain.GetVCIniFile(), "CommunicationVC2Modul", "Devices", vc.Link)
            SerTestJobTests.WriteIni(basMain.GetVCIniFile(), "CommunicationVC2Modul", "Interface", "Interface1")
            vc.Send("meld 3")
            StartProgram()
            Try
                basMain.MymdiVC.mnuDataSourceReadDataVC_Click(Nothing, EventArgs.Empty)
                Assert.True(basConstants.VCCommOK, basConstants.gVCPCState.sCommunication & " " & basMain.MymdiVC.FCOMVC.Tag & ": " & String.Join(" | ", guard.Shown))
                vc.Send("set MEASUREPLACE Messort Sued")
                vc.Send("set PRESSURE 1.2345")
                basMain.MymdiVC.mnuDataSourceReadDataVC_Click(Nothing, EventArgs.Empty)

                Dim rows = TestData.Query(SerTestJobTests.DataFile(), "SELECT UID, FACTORYNUMBER, MEASUREPLACE, PRESSURE, FIRMWARE FROM Auslesungen ORDER BY rowid")
                Assert.True(rows.Count = 2, String.Join(" | ", guard.Shown))
                Assert.Equal("26081501", CStr(rows(0)(1)))
                Assert.Equal("Rheinau Nord", CStr(rows(0)(2)))
                Assert.Equal(1.01325, CDbl(rows(0)(3)), 5)
                Assert.StartsWith("VC3 V 01.00", CStr(rows(0)(4)))
                Assert.Equal("Messort Sued", CStr(rows(1)(2)))
                Assert.Equal(1.2345, CDbl(rows(1)(3)), 5)
                Dim meld = TestData.Query(SerTestJobTests.DataFile(), "SELECT Code FROM Meldungen WHERE UID = '" & CStr(rows(0)(0)) & "'")
                Assert.Equal(1, meld.Count)
                Assert.StartsWith("03", CStr(meld(0)(0)))
                Assert.Equal(CStr(rows(1)(0)), basAktDaten.AktAuslesung.UID)
                Assert.Empty(guard.Shown)
            Finally
                SerTestJobTests.StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Over TCP the answers come through basVCTCP's poller to frmSend.HandleInput.
    ''' </summary>
    <Fact>
    Public Sub ReadVCData_OverInternetConnection_StoresReadout()
        TestData.NewDataDir()
        Dim iPort As Integer = FreePort()
        Using vc As New SerialStandIn("VCSim", "--tcp " & iPort), guard As New MsgBoxGuard()
            StartProgram()
            Dim f As frmModemControl = ConnectInternet(iPort)
            Try
                vc.Send("set CUSTOMERCODE K-0042")
                basMain.MymdiVC.mnuDataSourceReadDataVC_Click(Nothing, EventArgs.Empty)

                Dim rows = TestData.Query(SerTestJobTests.DataFile(), "SELECT FACTORYNUMBER, CUSTOMERCODE FROM Auslesungen")
                Assert.True(rows.Count = 1, String.Join(" | ", guard.Shown))
                Assert.Equal("26081501", CStr(rows(0)(0)))
                Assert.Equal("K-0042", CStr(rows(0)(1)))
                Assert.Empty(guard.Shown)
            Finally
                f.cmdHangup_Click(Nothing, EventArgs.Empty)
                SerTestJobTests.StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' An Internet connect that finds no station leaves the program on the serial line: the next
    ''' readout reaches the device on COM1.
    ''' </summary>
    <Fact>
    Public Sub ReadVCData_AfterFailedInternetConnect_UsesSerialLine()
        TestData.NewDataDir()
        Using vc As New SerialStandIn("VCSim", ""), guard As New MsgBoxGuard()
            StartOnSerialLine(vc)
            Try
                Dim f As frmModemControl = DialInternet(FreePort())
                Assert.False(f.Connected)
                f.Close()
                ReadOnSerialLine(guard)
                Assert.Equal(1, TestData.Query(SerTestJobTests.DataFile(), "SELECT UID FROM Auslesungen").Count)
            Finally
                SerTestJobTests.StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Started as Main starts it with CONNECT 127.0.0.1:&lt;port&gt; SSU 2, to a station that takes the
    ''' connection and closes it: the multiplexer does not switch, and the next readout reaches the
    ''' device on COM1.
    ''' </summary>
    <Fact>
    Public Sub StartWithConnect_StationCloses_MultiplexerFails_ReadoutUsesSerialLine()
        TestData.NewDataDir()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim station As New Threading.Thread(Sub()
                                                Try
                                                    Do
                                                        listener.AcceptTcpClient().Close()
                                                    Loop
                                                Catch ex As SocketException
                                                End Try
                                            End Sub) With {.IsBackground = True}
        station.Start()
        Using vc As New SerialStandIn("VCSim", ""), guard As New MsgBoxGuard()
            StartOnSerialLine(vc)
            Try
                basConstants.LastIP = "127.0.0.1"
                basConstants.LastPort = CStr(CType(listener.LocalEndpoint, IPEndPoint).Port)
                basConstants.LastMux = "SSU"
                basConstants.LastMuxChannel = 2
                Dim mdlg As New frmModemControl()
                mdlg.IPMode = True
                mdlg.Show()
                mdlg.Connect()
                Assert.Contains(guard.Shown, Function(s) s.Contains("Der Multiplexer schaltet nicht durch!"))
                mdlg.Close()
                ReadOnSerialLine(guard)
            Finally
                basConstants.LastMux = ""
                basConstants.LastMuxChannel = 0
                SerTestJobTests.StopProgram()
                listener.Stop()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' VC-Funktionen > Meldungen/Logbücher over TCP: the IEC read (frmIECCom's TCP branch, fed by
    ''' basVCTCP's poller) ends with the device's entries, and a second read after it still ends.
    ''' </summary>
    <Fact>
    Public Sub LogbookRead_OverInternetConnection_EndsWithEntries()
        TestData.NewDataDir()
        Dim iPort As Integer = FreePort()
        Using vc As New SerialStandIn("VCSim", "--tcp " & iPort), guard As New MsgBoxGuard()
            StartProgram()
            Dim f As frmModemControl = ConnectInternet(iPort)
            Try
                basMain.MymdiVC.mnuMeld_Click(Nothing, EventArgs.Empty)
                Dim fLogs As frmLogs = Application.OpenForms.OfType(Of frmLogs)().Single()
                fLogs.Tab1.SelectedIndex = 1
                For i As Integer = 1 To 2
                    fLogs.GetType().GetMethod("cmdReadLog_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(fLogs, {Nothing, EventArgs.Empty})
                    Assert.True(fLogs._lvLog_1.Items.Count > 0, String.Join(" | ", guard.Shown))
                Next
                Assert.Contains("Neustart", fLogs._lvLog_1.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(x) x.Text))
            Finally
                f.cmdHangup_Click(Nothing, EventArgs.Empty)
                SerTestJobTests.StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' A device that takes the connection and never answers: after PowerUp's tries and the baud
    ''' search the run ends in the program's message, and no readout is stored.
    ''' </summary>
    <Fact>
    Public Sub ReadVCData_DeviceSilent_EndsInProgramsMessage()
        TestData.NewDataDir()
        ' a short answer time for POWERUP keeps the 12 tries and the baud search brief
        Using con As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Path.Combine(basMain.DataDir, "FirmwareDB.mdb") & ";Version=3;")
            con.Open()
            Using cmd = con.CreateCommand()
                cmd.CommandText = "UPDATE FIRM100 SET lTimeoutMs4800 = 200 WHERE sFunction = 'POWERUP'"
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim iPort As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        Using guard As New MsgBoxGuard()
            StartProgram()
            Dim f As frmModemControl = ConnectInternet(iPort)
            Try
                Dim frmData As New frmAllData
                frmData.Work()

                Assert.False(frmData.OK)
                Assert.False(basConstants.VCCommOK)
                Assert.Contains(guard.Shown, Function(s) s.Contains(FLanguageUtils.GetItem(2156, "Umwerter kann nicht kontaktiert werden, schliesse Verbindung", "")))
                Assert.Empty(TestData.Query(SerTestJobTests.DataFile(), "SELECT UID FROM Auslesungen"))
            Finally
                f.cmdHangup_Click(Nothing, EventArgs.Empty)
                SerTestJobTests.StopProgram()
                listener.Stop()
            End Try
        End Using
    End Sub

    ' ---------------------------------------------------------------------------------------------

    ''' <summary>
    ''' The program as Main leaves it in base mode: main window, globals, firmware and data database,
    ''' user, place and the report folder.
    ''' </summary>
    Private Shared Sub StartProgram()
        basMain.MymdiVC = New mdivc()
        basConstants.gCInit()
        basConstants.gVCPCState.sCommunication = ""     ' as a fresh start has it: the serial line
        basConstants.User = "Prüfer"
        basConstants.City = "Rheinau"
        Assert.True(basDatabase.InitFirmwareDB())
        basMain.SetProtDir()
        Directory.CreateDirectory(basConstants.ProtDir.Replace("\"c, Path.DirectorySeparatorChar))
        basMain.ADODatenDB = New clsADOData("")
    End Sub

    ''' <summary>StartProgram with the stand-in's line as COM1, the direct interface.</summary>
    Private Shared Sub StartOnSerialLine(ByVal vc As SerialStandIn)
        SerTestJobTests.WriteIni(basMain.GetVCIniFile(), "CommunicationVC2Modul", "Devices", vc.Link)
        SerTestJobTests.WriteIni(basMain.GetVCIniFile(), "CommunicationVC2Modul", "Interface", "Interface1")
        StartProgram()
    End Sub

    ''' <summary>VC-Daten lesen, which reaches the device on COM1.</summary>
    Private Shared Sub ReadOnSerialLine(ByVal guard As MsgBoxGuard)
        basMain.MymdiVC.mnuDataSourceReadDataVC_Click(Nothing, EventArgs.Empty)
        Assert.True(basConstants.VCCommOK, basConstants.gVCPCState.sCommunication & ": " & String.Join(" | ", guard.Shown))
    End Sub

    ''' <summary>
    ''' Fern-Übertragung > Internet (mdivc.mnuInternet_Click) and its Verbinden button.
    ''' </summary>
    Private Shared Function DialInternet(ByVal iPort As Integer) As frmModemControl
        basMain.MymdiVC.mnuInternet_Click(Nothing, EventArgs.Empty)
        Dim f As frmModemControl = Application.OpenForms.OfType(Of frmModemControl)().Last()
        f.remote = True     ' its messages go to Message instead of a message box
        f.txtIP.Text = "127.0.0.1"
        f.txtPort.Text = CStr(iPort)
        f.cmdDial.PerformClick()
        Return f
    End Function

    ''' <summary>The same, to a station that answers.</summary>
    Private Shared Function ConnectInternet(ByVal iPort As Integer) As frmModemControl
        Dim f As frmModemControl = DialInternet(iPort)
        Assert.True(f.Connected, f.Message)
        Assert.Equal("TCP", basConstants.gVCPCState.sCommunication)
        Return f
    End Function

    Private Shared Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim iPort As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return iPort
    End Function

End Class
