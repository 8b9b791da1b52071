Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms

''' <summary>
''' Hilfe (Hilfe/F1, Kommunikation, Über) and Einstellungen (Verzeichnisse, Modem, PC-Schnittstelle) from
''' the main window's menu, each on a fresh data folder.
''' </summary>
Public Class HelpSettingsTests

    ''' <summary>
    ''' The desktop opener stand-in of stubs/DesktopOpen first on PATH, as scripts/start.sh puts it.
    ''' </summary>
    Friend Shared Sub UseDesktopOpener()
        Dim sBin As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "stubs", "DesktopOpen"))
        Environment.SetEnvironmentVariable("PATH", sBin & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    ''' <summary>
    ''' How many of the screen's windows (xwininfo) have the title sTitle, once iCount do or after 10 s.
    ''' </summary>
    Friend Shared Function WaitForWindows(ByVal sTitle As String, ByVal iCount As Integer) As Integer
        Dim iFound As Integer = 0
        For i As Integer = 1 To 50
            Dim psi As New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True}
            Using p As Process = Process.Start(psi)
                iFound = p.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.None).Count(Function(s) s.Contains("""" & sTitle & """"))
                p.WaitForExit()
            End Using
            If iFound >= iCount Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Return iFound
    End Function

    Friend Shared Sub CloseViewers()
        For Each p As Process In Process.GetProcessesByName("dillo")
            p.Kill()
        Next
    End Sub

    Friend Shared Sub StopMain()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f IsNot basMain.MymdiVC Then f.Close()
        Next
        basMain.MymdiVC.Dispose()
        basMain.MymdiVC = Nothing
    End Sub

    ''' <summary>
    ''' Hilfe > Hilfe (F1) opens the shipped help's start page; a form's topic opens its own page, an
    ''' unknown topic the start page.
    ''' </summary>
    <Fact>
    Public Sub Help_OpensShippedPagesByTopic()
        Dim sDir As String = TestData.NewDataDir()
        Dim sPath As String = Environment.GetEnvironmentVariable("PATH")
        UseDesktopOpener()
        Using guard As New DialogGuard()
            basMain.MymdiVC = New mdivc()
            Try
                Assert.Equal(Keys.F1, basMain.MymdiVC.mnuHelpHelp.ShortcutKeys)
                basMain.MymdiVC.mnuHelpHelp.PerformClick()
                Assert.Equal(1, WaitForWindows("Dillo: VCModul - Hilfe", 1))
                MyHelpProvider.ShowVCHelp(basMain.MymdiVC, "_topic_Einstellungen")
                Assert.Equal(1, WaitForWindows("Dillo: VCModul - VC-Einstellungen", 1))
                MyHelpProvider.ShowVCHelp(basMain.MymdiVC, "NoSuchTopic")
                Assert.Equal(2, WaitForWindows("Dillo: VCModul - Hilfe", 2))
            Finally
                Environment.SetEnvironmentVariable("PATH", sPath)
                CloseViewers()
                StopMain()
            End Try
            Assert.Empty(guard.Shown)
        End Using
    End Sub

    ''' <summary>
    ''' Hilfe > Kommunikation shows the live trace of a TCP connection (connect, sent and received
    ''' data); Speichern writes every line to LOG_&lt;time&gt;.TXT in the data folder and opens it;
    ''' Löschen empties the list.
    ''' </summary>
    <Fact>
    Public Sub CommLog_ShowsLiveTraceAndSavesLogFile()
        Dim sDir As String = TestData.NewDataDir()
        Dim sPath As String = Environment.GetEnvironmentVariable("PATH")
        UseDesktopOpener()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Using guard As New DialogGuard()
            basMain.MymdiVC = New mdivc()
            Try
                basMain.MymdiVC.Show()
                basMain.MymdiVC.tsmiCommLog.PerformClick()
                Dim log As frmCommLog = Application.OpenForms.OfType(Of frmCommLog)().Single()
                Assert.True(log.Visible)

                Dim tcp As MyTCPSocket = basVCTCP.FTCPClient
                tcp.Connect("127.0.0.1", CType(listener.LocalEndpoint, IPEndPoint).Port, 3000)
                Using peer As TcpClient = listener.AcceptTcpClient()
                    For i As Integer = 1 To 50
                        If tcp.IsConnected() Then Exit For
                        Threading.Thread.Sleep(50)
                    Next
                    tcp.SendData("/?!" & vbCrLf)
                    peer.GetStream().Write({65, 66, 13}, 0, 3)
                    Dim sGot As String = ""
                    For i As Integer = 1 To 50
                        sGot &= tcp.GetData()
                        If sGot.Length >= 3 Then Exit For
                        Threading.Thread.Sleep(50)
                    Next
                    Assert.Equal("AB" & vbCr, sGot)
                End Using
                Application.DoEvents()
                Dim sShown As String = String.Join(vbLf, log.lbTraceLog.Items.Cast(Of Object)().Select(Function(o) o.ToString()))
                Assert.Contains("INFO: Verbindung hergestellt 127.0.0.1", sShown)
                Assert.Contains("TX: /?!<13><10>", sShown)
                Assert.Contains("RX: AB<13>", sShown)

                Using answer As New FileDialogAnswer()
                    log.btnSave.PerformClick()
                    Assert.Equal(1, answer.Count)
                End Using
                Dim sLog As String = Assert.Single(Directory.GetFiles(sDir, "LOG_*.TXT"))
                Assert.Matches("^LOG_\d{14}\.TXT$", Path.GetFileName(sLog))
                Assert.Equal(1, WaitForWindows("Dillo: " & Path.GetFileName(sLog), 1))
                Dim sText As String = File.ReadAllText(sLog)
                Assert.Contains("TX: /?!<13><10>", sText)
                Assert.Contains("RX: AB<13>", sText)
                ' deleted lines stay gone when a filter is chosen
                log.btnDel.PerformClick()
                log.btnFilterRxTx.PerformClick()
                Assert.Empty(log.lbTraceLog.Items)
                tcp.Close()
            Finally
                listener.Stop()
                Environment.SetEnvironmentVariable("PATH", sPath)
                CloseViewers()
                StopMain()
            End Try
            Assert.Empty(guard.Shown)
        End Using
    End Sub

    Private Shared Function Ini(ByVal sSection As String, ByVal sKey As String) As String
        Return basSystem.ReadPrivateProfileString(basMain.GetVCIniFile(), sSection, sKey, "<none>", False)
    End Function

    ''' <summary>
    ''' Hilfe > Über shows the program and database versions; a file that is no licence is refused with
    ''' the program's message, and the licence stays as it was.
    ''' </summary>
    <Fact>
    Public Sub About_ShowsVersionsAndRefusesFileThatIsNoLicence()
        Dim sDir As String = TestData.NewDataDir()
        Dim sBogus As String = Path.Combine(sDir, "bogus.liz")
        File.WriteAllText(sBogus, "KEINE-LIZENZ-12345")
        Using guard As New DialogGuard()
            basMain.MymdiVC = New mdivc()
            basConstants.gCInit()
            basMain.CheckLizenz()
            Assert.True(basDatabase.InitFirmwareDB(), guard.ToString())
            Try
                basMain.MymdiVC.mnuHelpInfoVCPC.PerformClick()
                Dim about As frmAbout = Application.OpenForms.OfType(Of frmAbout)().Single()
                Assert.Equal(basConstants.FirmwareDBVersion, about.txtFirmwareDBVersion.Text)
                Assert.Equal(basConstants.FirmwareDate, about.txtFWDate.Text)
                Assert.Equal(basConstants.DBFirmwareVersion, about.lblMaxFW.Text)
                Assert.Equal("10.0.0", about.txtDatenDBVersion.Text)
                Assert.Equal("Version   v" & GetType(frmAbout).Assembly.GetName().Version.ToString(), about.IVersion.Text)
                Assert.Equal("Basis", about.txtLicense.Text)

                Dim sSN As String = Ini("VCModul", "SN")
                about.CMDialogOpen.FileName = sBogus
                Using answer As New FileDialogAnswer()
                    about.cmdLicence.PerformClick()
                    Assert.Equal(1, answer.Count)
                End Using
                Assert.Contains(guard.Shown, Function(x) x.Contains("Die Datei ist ungültig!"))
                Assert.Equal("Basis", basConstants.FTLLizenz)
                Assert.Equal(sSN, Ini("VCModul", "SN"))
                Assert.DoesNotContain(guard.Shown, Function(x) x.Contains("erfolgreich"))
            Finally
                StopMain()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Einstellungen > Verzeichnisse: OK stores the databases and folders in the ini file and the
    ''' program works with the new Protokoll folder and the reopened data database.
    ''' </summary>
    <Fact>
    Public Sub Directories_OkStoresFoldersAndDatabases()
        Dim sDir As String = TestData.NewDataDir()
        Dim sKunden As String = Directory.CreateDirectory(Path.Combine(sDir, "Kunden")).FullName
        ' The folders must exist: the boxes refuse one that does not.
        For Each sSub As String In {"Berichte", "Sensor", "MWSSave", "Protokoll"}
            Directory.CreateDirectory(Path.Combine(sDir, sSub))
        Next
        Using guard As New DialogGuard()
            basMain.MymdiVC = New mdivc()
            basConstants.gCInit()
            basMain.ADODatenDB = New clsADOData("")
            Try
                basMain.MymdiVC.Directories.PerformClick()
                Dim dirs As frmDirectories = Application.OpenForms.OfType(Of frmDirectories)().Single()
                Assert.Equal("Daten.mdb", dirs.txtDBData.Text)
                Assert.Equal("Protokoll", dirs.txtProtPath.Text)
                dirs.txtProtPath.Text = "Berichte"
                dirs.txtDBExp.Text = "Archiv.mdb"
                dirs.txtKundenliste.Text = sKunden
                dirs.cmdOK.PerformClick()
                Assert.False(dirs.Visible, guard.ToString() & " prot=" & Ini("Directories", "Protokoll"))
                Assert.Equal("Berichte", Ini("Directories", "Protokoll"))
                Assert.Equal("Archiv.mdb", Ini("Database", "Export"))
                Assert.Equal(sKunden, Ini("Directories", "Kundenliste"))
                Assert.Equal("Daten.mdb", Ini("Database", "Data"))
                Assert.Equal(sDir & "\Berichte", basConstants.ProtDir)
                Assert.Equal(CInt(ADODB.ObjectStateEnum.adStateOpen), CInt(basMain.ADODatenDB.gdbdata.State))
            Finally
                basMain.ADODatenDB.CloseThis()
                StopMain()
            End Try
            Assert.Empty(guard.Shown)
        End Using
    End Sub

    ''' <summary>
    ''' Einstellungen > Modem: the chosen baud rate, init string, dial mode and line prefix are stored
    ''' and shown again the next time.
    ''' </summary>
    <Fact>
    Public Sub ModemSettings_SaveStoresChoicesAndShowsThemAgain()
        TestData.NewDataDir()
        Using guard As New DialogGuard()
            basMain.MymdiVC = New mdivc()
            basConstants.gCInit()
            Try
                Dim frm As New frmModemSettings
                frm.Show()
                Assert.Equal(3, frm.cboModemBaudrate.SelectedIndex)
                frm.cboModemBaudrate.SelectedIndex = 4
                frm.txtIni1.Text = "AT&F E0 V1"
                frm.optIniString2.Checked = True
                frm.optPulsedial.Checked = True
                frm.txtAmt.Text = "0"
                frm.cmdSave.PerformClick()
                Assert.Equal("Baud5", Ini("CommunicationVC2Modul", "ModemBaud"))
                Assert.Equal("AT&F E0 V1", Ini("CommunicationVC2Modul", "ModemIni1"))
                Assert.Equal("2", Ini("CommunicationVC2Modul", "IniString"))
                Assert.Equal("Pulse", Ini("CommunicationVC2Modul", "DialMode"))
                Assert.Equal("0", Ini("CommunicationVC2Modul", "LinePrefix"))

                Dim again As New frmModemSettings
                again.Show()
                Assert.Equal(4, again.cboModemBaudrate.SelectedIndex)
                Assert.Equal("AT&F E0 V1", again.txtIni1.Text)
                Assert.True(again.optIniString2.Checked)
                Assert.True(again.optPulsedial.Checked)
                again.Close()
            Finally
                StopMain()
            End Try
            Assert.True(guard.Shown.All(Function(x) x.Contains("Keine Schnittstelle")), guard.ToString())
        End Using
    End Sub

    ''' <summary>
    ''' Einstellungen > Benutzer/Messort shows its empty-field box and is closed; the dialog, which the
    ''' program drops without disposing it, is collected and the program goes on (Passwort ändern opens).
    ''' </summary>
    <Fact>
    Public Sub UserDialog_DroppedAfterMessageBox_ProgramSurvivesCollection()
        TestData.NewDataDir()
        basMain.MymdiVC = New mdivc()
        basConstants.gCInit()
        Try
            ShowUserDialogWithEmptyField()
            For i As Integer = 1 To 3
                GC.Collect()
                GC.WaitForPendingFinalizers()
                Application.DoEvents()
            Next
            Assert.False(_userDialog.IsAlive)
            basMain.MymdiVC.mnuPasswordChange_Click(Nothing, EventArgs.Empty)
            Assert.Contains(Application.OpenForms.Cast(Of Form)(), Function(f) TypeOf f Is frmPasswordChange)
        Finally
            StopMain()
        End Try
    End Sub

    Private Shared _userDialog As WeakReference

    Private Shared Sub ShowUserDialogWithEmptyField()
        Using dlg As New ModalDriver()
            ' the clicks run after the driver's tick, which answers the box
            dlg.On(Of frmUser)(Sub(f) f.BeginInvoke(Sub()
                                                         _userDialog = New WeakReference(f)
                                                         f.txtName.Text = ""
                                                         f.cmdUserOK.PerformClick()
                                                         f.cmd_Cancel.PerformClick()
                                                     End Sub))
            basMain.MymdiVC.mnuBenutzer_Click(Nothing, EventArgs.Empty)
            Assert.Contains(dlg.Shown, Function(s) s.Contains("Bitte füllen Sie alle Felder aus!"))
        End Using
    End Sub

    ''' <summary>
    ''' Einstellungen > PC-Schnittstelle: the baud rate and the manual mode are stored; manual mode
    ''' becomes the way of communication.
    ''' </summary>
    <Fact>
    Public Sub Transfer_SaveStoresBaudAndManualMode()
        TestData.NewDataDir()
        Using guard As New DialogGuard()
            basMain.MymdiVC = New mdivc()
            basConstants.gCInit()
            Try
                basMain.MymdiVC.mnuAdjustmentsTransfer.PerformClick()
                Dim frm As frmTransfer = Application.OpenForms.OfType(Of frmTransfer)().Single()
                Assert.Equal("600", CStr(frm.cboBaudrate.Items(0)))
                frm.cboBaudrate.SelectedIndex = 4
                frm.chkManuell.Checked = True
                frm.cmdSave.PerformClick()
                Assert.Equal("Baud5", Ini("CommunicationVC2Modul", "Baud"))
                Assert.Equal("True", Ini("CommunicationVC2Modul", "Manuell"))
                Assert.Equal(4S, basConstants.gVCPCState.iIndexBaudrate)
                Assert.Equal("gcManual", basConstants.gVCPCState.sCommunication)
                Assert.Equal("9600", basConstants.ComSettings.sBaudrate(basConstants.gVCPCState.iIndexBaudrate + 1))
            Finally
                StopMain()
                basConstants.gVCPCState.sCommunication = Nothing   ' manual mode must not reach the tests after this one
            End Try
            Assert.True(guard.Shown.All(Function(x) x.Contains("Keine Schnittstelle")), guard.ToString())
        End Using
    End Sub

End Class

''' <summary>
''' Clicks Save or Open in each file dialog that comes up (Mono's dialog takes its file name only from
''' that button), so the dialog returns OK with the name the program proposed or set.
''' </summary>
Friend NotInheritable Class FileDialogAnswer
    Implements IDisposable

    Private ReadOnly _timer As New Timer With {.Interval = 500}
    Public Count As Integer

    Public Sub New()
        AddHandler _timer.Tick, AddressOf OnTick
        _timer.Start()
    End Sub

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    Private Sub OnTick(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal AndAlso f.GetType().FullName.Contains("CommonDialog") Then
                Dim btn As Button = AllControls(f).OfType(Of Button)().FirstOrDefault(Function(b) {"Save", "Open"}.Contains(b.Text.Replace("&", "")))
                If btn IsNot Nothing Then
                    Count += 1
                    btn.PerformClick()
                End If
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Stop()
        _timer.Dispose()
    End Sub

End Class
