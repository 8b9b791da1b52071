Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Text
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' Datensicherung, Prüfung, Hilfe and status-bar jobs of the main window, each run from its
''' menu handler (the lab-licence jobs as a lab licence lets them run; no key is made) against the
''' volume corrector stand-in stubs/VCSim; the device's memory is looked at through its stdin.
''' </summary>
Public Class BackupAndTestJobTests

    ''' <summary>
    ''' The program as SerTestJobTests starts it, plus the MWSSave folder as Main makes it; COM1 is the
    ''' stand-in's pty (further ports after it); the manufacturer password is given.
    ''' </summary>
    Private Shared Sub StartWith(ByVal vc As VCSimProcess, ParamArray aMorePorts As String())
        Dim sIni As String = basMain.GetVCIniFile()
        SerTestJobTests.WriteIni(sIni, "CommunicationVC2Modul", "Devices", String.Join(";", {vc.Link}.Concat(aMorePorts)))
        SerTestJobTests.WriteIni(sIni, "CommunicationVC2Modul", "Interface", "Interface1")
        SerTestJobTests.StartProgram()
        basConstants.SaveDir = "MWSSave"
        Assert.True(basMain.checkDir(basConstants.SaveDir))
        basConstants.FTLPW = "4711"
        ' the program's dates and numbers are written for a German system (dd.MM.yyyy)
        _ciBefore = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
    End Sub

    Private Shared _ciBefore As Globalization.CultureInfo

    Private Shared Sub StopProgram()
        basConstants.FTLPW = ""
        Thread.CurrentThread.CurrentCulture = _ciBefore
        SerTestJobTests.StopProgram()
    End Sub

    ''' <summary>Lets the message loop run until the condition holds (or the time is up).</summary>
    Private Shared Function WaitFor(ByVal cond As Func(Of Boolean), Optional ByVal iSeconds As Integer = 15) As Boolean
        Dim dtEnd As Date = Now.AddSeconds(iSeconds)
        While Not cond() AndAlso Now < dtEnd
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return cond()
    End Function

    Private Shared Sub Invoke(ByVal o As Object, ByVal sMethod As String, ParamArray args As Object())
        o.GetType().GetMethod(sMethod, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(o, args)
    End Sub

    ''' <summary>
    ''' Prüfung > RAM-Test, Test Parameter-Speicher (frmRAMTest shows the device's result) and
    ''' Warmstart (the device restarts: a counter-archive entry).
    ''' </summary>
    <Fact>
    Public Sub RamTest_EepromTest_Warmstart_ShowResultAndRestartDevice()
        TestData.NewDataDir()
        Using vc As New VCSimProcess(""), dlg As New ModalDriver()
            StartWith(vc)
            Try
                vc.Ask("set RAMTEST RAM 0 Fehler")
                basMain.MymdiVC.mnuTestRAMTest_Click(Nothing, Nothing)
                Dim f As frmRAMTest = VCModul.My.MyProject.Forms.frmRAMTest
                Assert.Equal("RAM 0 Fehler", f.lblRAMTestResult.Text)
                f.Close()
                vc.Ask("set EEPROMTEST EEPROM 0 Fehler")
                basMain.MymdiVC.mnuTestEEPROMTest_Click(Nothing, Nothing)
                f = VCModul.My.MyProject.Forms.frmRAMTest
                Assert.Equal("EEPROM 0 Fehler", f.lblRAMTestResult.Text)
                f.Close()
                Dim iZst As Integer = CInt(vc.Get("ORDNRZSTNEW"))
                basConstants.FTLPW = ""     ' Warmstart needs the open calibration switch (its menu tag), no manufacturer code
                basMain.MymdiVC.mnuTestWarmstart_Click(Nothing, Nothing)
                Assert.True(basConstants.VCCommOK, dlg.ToString())
                Assert.Equal(iZst + 1, CInt(vc.Get("ORDNRZSTNEW")))
                Assert.Empty(dlg.Shown)
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Prüfung > Uhr-Schnelllauf (shows the device date, switches fast mode on), Zählertausch (Vb
    ''' start) and Impulse ausgeben (pulse counts on outputs 1 and 3).
    ''' </summary>
    <Fact>
    Public Sub ClockFast_CounterReplace_Impulses_WrittenToDevice()
        TestData.NewDataDir()
        Using vc As New VCSimProcess(""), dlg As New ModalDriver()
            StartWith(vc)
            Try
                basMain.MymdiVC.mnuClockFast_Click(Nothing, Nothing)
                Dim fc As frmClockFast = Application.OpenForms.OfType(Of frmClockFast)().Single()
                Assert.Equal(vc.Get("GETDATE"), fc.lblGetdate.Text)
                fc._optClockisFast_1.Checked = True
                fc.cmdOK.PerformClick()
                Assert.Equal(192, CInt(vc.Get("VC2CODE")) And 192)
                fc.Close()

                basMain.MymdiVC.mnuCounterReplace_Click(Nothing, Nothing)
                Dim fr As frmCounterReplace = Application.OpenForms.OfType(Of frmCounterReplace)().Single()
                Dim iZst As Integer = CInt(vc.Get("ORDNRZSTNEW"))
                fr._cmdReplaceVB_1.PerformClick()
                Assert.Equal({"OK"}, dlg.Shown.ToArray())
                fr.Close()

                basMain.MymdiVC.mnuTestImpulsionOutput_Click(Nothing, Nothing)
                Dim fi As frmImpulsionOutput = VCModul.My.MyProject.Forms.frmImpulsionOutput
                fi._udnChannel_0.Value = 25
                fi._udnChannel_2.Value = 7
                fi.cmdOK.PerformClick()
                Assert.Equal("25", vc.Get("PULSEIA1"))
                Assert.Equal("7", vc.Get("PULSEIA3"))
                Assert.Equal("", vc.Get("PULSEIA2"))
                fi.Close()
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Prüfung > MWS-Prüfung vorbereiten stores the device's settings in MWSTemp and sets the test
    ''' values; MWS beenden puts the stored ones back, zeroes the counters and syncs the clock.
    ''' </summary>
    <Fact>
    Public Sub MwsTest_PrepareStoresOriginals_EndRestoresThem()
        TestData.NewDataDir()
        Using vc As New VCSimProcess(""), dlg As New ModalDriver()
            StartWith(vc)
            Try
                vc.Ask("set DAYCHANGE 7")
                vc.Ask("set MP1 5")
                vc.Ask("set MP2 2")
                basMain.MymdiVC.mnuTestPrepareMWS_Click(Nothing, Nothing)
                Dim fs As frmMWSStart = VCModul.My.MyProject.Forms.frmMWSStart
                fs.cmdOK.PerformClick()
                Dim rows = TestData.Query(SerTestJobTests.DataFile(), "SELECT FACTORYNUMBER, DAYCHANGE, MP1, MP2 FROM MWSTemp")
                Assert.Equal(1, rows.Count)
                Assert.Equal({"26081501", "7", "5", "2"}, rows(0).Select(Function(x) CStr(x)).ToArray())
                Assert.Equal({"6", "4", "4"}, {vc.Get("DAYCHANGE"), vc.Get("MP1"), vc.Get("MP2")})
                Assert.Equal(9.0, Val(vc.Get("IMPULSIONVALUEVB")))   ' pulse-value code 9: 1 m3/imp
                Assert.EndsWith("1996", vc.Get("GETDATE"))
                fs.Close()

                basMain.MymdiVC.mnuTestMWSEndWZ_Click(Nothing, Nothing)
                Dim fe As frmMWSEnd = VCModul.My.MyProject.Forms.frmMWSEnd
                fe.cmdOK.PerformClick()
                Assert.Equal({"7", "5", "2"}, {vc.Get("DAYCHANGE"), vc.Get("MP1"), vc.Get("MP2")})
                Assert.Equal(6.0, Val(vc.Get("IMPULSIONVALUEVB")))   ' code 6 (0,1 m3/imp) back
                Assert.Equal(Today.ToString("dd.MM.yyyy"), vc.Get("GETDATE"))
                Assert.Equal(0.0, Val(vc.Get("VB")))
                Assert.Empty(dlg.Shown)
                fe.Close()
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Datensicherung > MWS-Daten lesen: the device's measured-value memory read over IEC lands as a
    ''' file of the measuring place in the MWSSave folder.
    ''' </summary>
    <Fact>
    Public Sub MwsData_ReadIntoMwsSaveFolder()
        TestData.NewDataDir()
        Using vc As New VCSimProcess(""), dlg As New ModalDriver()
            StartWith(vc)
            Try
                basMain.MymdiVC.mnuReadMWS_Click(Nothing, Nothing)
                Dim fm As frmMWSSave = basMain.MymdiVC.MWSSavefrm
                Assert.Equal("Rheinau Nord", fm.lblMeasurePlace.Text)
                fm.chkDate.Checked = False
                fm.cmdOK.PerformClick()
                Dim sDir As String = basConstants.SaveDir.Replace("\"c, "/"c)
                Assert.True(WaitFor(Function() dlg.Shown.Count > 0), dlg.ToString())
                Dim aFiles As String() = Directory.GetFiles(sDir, "Rheinau NordS.*")
                Assert.True(aFiles.Length = 1, dlg.ToString())
                Dim sText As String = File.ReadAllText(aFiles(0))
                Assert.Contains("/FTLD" & vc.Get("FIRMWARE"), sText)
                Assert.Contains("99.(", sText)
                fm.Close()
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Datensicherung > VC-Daten übertragen, Klonen and P-Sensordaten exportieren pick a stored
    ''' readout in frmManager: the first writes it back into the device, cloning also finishes the
    ''' device and notes the board exchange in Fertigungsdaten, the export appends the sensor's PMD file.
    ''' </summary>
    <Fact>
    Public Sub StoredReadout_WrittenBack_Cloned_ExportedAsPmd()
        TestData.NewDataDir()
        Using vc As New VCSimProcess(""), dlg As New ModalDriver()
            StartWith(vc)
            Try
                vc.Ask("set IMPULSIONVALUEVB 3")     ' pulse-value code 3: 0,01 m3/imp
                Dim fa As New frmAllData
                fa.NoShow = True
                fa.Work()
                Assert.True(fa.OK, dlg.ToString())
                vc.Ask("set CUSTOMERCODE 9999-0000")

                basMain.MymdiVC.mnuDataSourceWriteDataVC_Click(Nothing, Nothing)
                Dim fm As frmManager = Application.OpenForms.OfType(Of frmManager)().Single()
                fm.lsvDevice.Items(0).Selected = True
                fm.cmdSelect.PerformClick()
                Assert.Equal("4711-0815", vc.Get("CUSTOMERCODE"))

                vc.Ask("set CUSTOMERCODE 9999-0000")
                vc.Ask("set BOARDNUMBER PL-NEU-01")
                vc.Ask("set PSENSB00 0.5")
                vc.Ask("set IMPULSIONVALUEVB 9")
                ' the manufacturer password the program sends for cloning
                vc.Ask("set PASSWORDCHANGEFTL FTL1")
                basMain.MymdiVC.mnuDataClone_Click(Nothing, Nothing)
                fm = Application.OpenForms.OfType(Of frmManager)().Single()
                fm.lsvDevice.Items(0).Selected = True
                fm.cmdSelect.PerformClick()
                Assert.Equal("4711-0815", vc.Get("CUSTOMERCODE"))
                Assert.Equal(3.0, Val(vc.Get("IMPULSIONVALUEVB")))
                ' the finishing list after DELZST: log deletions, Eichschloss ZU and the warm start (SOFTBOOT)
                Assert.Equal(CInt(vc.Get("ORDNRZSTOLD")) + 4, CInt(vc.Get("ORDNRZSTNEW")))
                Dim rows = TestData.Query(SerTestJobTests.DataFile(), "SELECT FACTORYNUMBER, Anmerkung FROM Fertigungsdaten")
                Assert.Equal(1, rows.Count)
                Assert.Equal("26081501", CStr(rows(0)(0)))
                Assert.EndsWith(": PL-NEU-01", CStr(rows(0)(1)))
                Assert.Equal("PL-NEU-01", vc.Get("BOARDNUMBER"))
                Assert.Equal(0.0, Val(vc.Get("PSENSB00")))

                Invoke(basMain.MymdiVC, "mnuSensorExport_Click", Nothing, EventArgs.Empty)
                fm = Application.OpenForms.OfType(Of frmManager)().Single()
                fm.lsvDevice.Items(0).Selected = True
                fm.cmdSelect.PerformClick()
                Dim sPmd As String = Path.Combine(basMain.DataDir, "Sensor", "SP2608150.PMD")
                Assert.True(File.Exists(sPmd), dlg.ToString())
                Assert.Contains("B01 = 1", File.ReadAllText(sPmd))
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Prüfung > Encoder-Telegramm and Brennwert-/GBH-Telegramm on the second port, read on the other
    ''' end of its pseudo terminal; a click on the BW-Tel status panel picks a device in frmDevSelect and
    ''' opens frmHonTel.
    ''' </summary>
    <Fact>
    Public Sub EncoderAndCalorificTelegrams_SentOnSecondPort()
        TestData.NewDataDir()
        Using vc As New VCSimProcess(""), pair As New PtyPair(), dlg As New ModalDriver()
            StartWith(vc, pair.ProgramEnd)
            SerTestJobTests.WriteIni(basMain.GetVCIniFile(), "CommunicationVC2Modul", "EncInterface", "Interface2")
            SerTestJobTests.WriteIni(basMain.GetVCIniFile(), "CommunicationVC2Modul", "HonInterface", "Interface2")
            SerTestJobTests.WriteIni(basMain.GetVCIniFile(), "CommunicationVC2Modul", "HonReceiveInterface", "Interface2")
            Try
                basMain.MymdiVC.mnuEncTel_Click(Nothing, Nothing)
                Dim fe As frmEncTel = Application.OpenForms.OfType(Of frmEncTel)().Single()
                fe.udnExponent.Value = 0
                fe.udnStartVolume.Value = 5
                fe.udnFlowRate.Value = 3600
                fe.cmdStart.PerformClick()
                Assert.True(WaitFor(Function() pair.Received.Contains(vbCrLf)), dlg.ToString())
                fe.cmdStop.PerformClick()
                Dim sTel As String = pair.Received.Split({vbCrLf}, StringSplitOptions.None)(0)
                Assert.Matches("^a\x1F00000000[67]\x1F0\x1Fm3\x1F0\x1C.$", sTel)
                Assert.Equal(fe.BCC(Left(sTel, sTel.Length - 1)), Right(sTel, 1))
                fe.Close()

                pair.Clear()
                basMain.MymdiVC.mnuHonTel_Click(Nothing, Nothing)
                Dim fh As frmHonTel = Application.OpenForms.OfType(Of frmHonTel)().Single()
                fh.udnHon.Value = 11.5D
                fh.cmdStart.PerformClick()
                Assert.True(WaitFor(Function() pair.Received.Contains(vbCrLf)), dlg.ToString())
                pair.Write("ACK" & vbCrLf)
                Assert.True(WaitFor(Function() fh.lblReceived.Text.Contains("ACK")))
                fh.cmdStop.PerformClick()
                sTel = pair.Received.Split({vbCrLf}, StringSplitOptions.None)(0)
                Assert.Equal("h" & ChrW(31) & "11.500" & ChrW(31) & "kWh/m3" & ChrW(31) & "0" & ChrW(28), Left(sTel, sTel.Length - 1))
                fh.Close()

                ' a stored readout to pick
                Dim fa As New frmAllData
                fa.NoShow = True
                fa.Work()
                dlg.On(Of frmDevSelect)(Sub(f)
                                            f.lsvDevice.Items(0).Selected = True
                                            f.lsvDevice.Items(0).Focused = True
                                            ' the user's click on the row enables OK
                                            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.lsvDevice, {EventArgs.Empty})
                                            f.cmdSelect.PerformClick()
                                        End Sub)
                basMain.MymdiVC._StatusBar1_Panel8.PerformClick()
                Assert.Contains(Application.OpenForms.Cast(Of Form)(), Function(f) TypeOf f Is frmHonTel AndAlso f.Visible)
                Assert.Empty(dlg.Shown)
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Prüfung > PMD-Datei laden: an IEC device (MEC) gets the coefficients of its sensor's PMD file, and the
    ''' program is usable after it.
    ''' </summary>
    <Fact>
    Public Sub LoadPmd_WritesSensorFileIntoIecDevice()
        TestData.NewDataDir()
        Using vc As New VCSimProcess(""), dlg As New ModalDriver()
            StartWith(vc)
            Try
                vc.Ask("set DEVICETYPE 2")
                File.WriteAllLines(Path.Combine(basMain.DataDir, "Sensor", "SP2608150.PMD"), {"", "P2608150", "", "", "B00 = 0.125", "B01 = 0.98", "B10 = -0,5"})
                Invoke(basMain.MymdiVC, "mnuLoadPMD_Click", Nothing, EventArgs.Empty)
                Dim fl As frmLoadPMD = Application.OpenForms.OfType(Of frmLoadPMD)().Single()
                Assert.Equal("26081501", fl.txtFactoryNumber.Text)
                Assert.Equal("1.0", fl.lvParams.Items(1).SubItems(1).Text)
                fl.cmdLoad.PerformClick()
                Assert.Equal(0.125, Val(vc.Get("PSENSB00")))
                Assert.Equal(0.98, Val(vc.Get("PSENSB01")))
                Assert.Equal(-0.5, Val(vc.Get("PSENSB10")))
                Assert.Equal(2, dlg.Shown.Count)
                Assert.True(fl.Enabled AndAlso basMain.MymdiVC.Enabled) ' the IEC dialog gave its owners back
                fl.Close()
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>Hilfe > Hallo VC: the device display is mirrored; a key press turns its page.</summary>
    <Fact>
    Public Sub HelloVC_MirrorsDisplayAndSendsKeys()
        TestData.NewDataDir()
        Using vc As New VCSimProcess(""), dlg As New ModalDriver()
            StartWith(vc)
            Try
                Dim aSeen As New List(Of String)
                dlg.On(Of frmHelloVC)(Sub(f)
                                          WaitFor(Function() f.txtHelloVCDisplay.Text.StartsWith("Vb"))
                                          aSeen.Add(f.txtHelloVCDisplay.Text)
                                          WaitFor(Function() f._cmdHelloVC_1.Enabled)
                                          f._cmdHelloVC_1.PerformClick()
                                          WaitFor(Function() f.txtHelloVCDisplay.Text.StartsWith("Vn"))
                                          aSeen.Add(f.txtHelloVCDisplay.Text)
                                          aSeen.Add(f.Text)
                                          f.Close()
                                      End Sub)
                basMain.MymdiVC.mnuHallo_Click(Nothing, Nothing)
                Assert.Equal(3, aSeen.Count)
                Assert.True(basMain.MymdiVC.Enabled)
                Assert.Equal("Vb" & Space(18) & vbCrLf & "        12345.678 m3", aSeen(0).Replace(vbLf, vbCrLf).Replace(vbCr & vbCr, vbCr))
                Assert.StartsWith("Vn", aSeen(1))
                Assert.Contains("13012.345 m3", aSeen(1))
                Assert.EndsWith("26081501", aSeen(2))
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>Hilfe > Hallo VC with a device that stops answering: after the message the program is usable.</summary>
    <Fact>
    Public Sub HelloVC_DeviceStopsAnswering_MainWindowUsableAfterMessage()
        TestData.NewDataDir()
        Using vc As New VCSimProcess(""), dlg As New ModalDriver()
            StartWith(vc)
            Try
                dlg.On(Of frmHelloVC)(Sub(f)
                                          WaitFor(Function() f.txtHelloVCDisplay.Text.StartsWith("Vb"))
                                          vc.Signal("STOP")
                                      End Sub)
                basMain.MymdiVC.Show()     ' a modal dialog under Mono disables the visible windows only
                basMain.MymdiVC.mnuHallo_Click(Nothing, Nothing)
                WaitFor(Function() dlg.Shown.Count > 0, 60)
                Assert.Contains("Keine Antwort vom Umwerter", dlg.ToString())
                Assert.True(WaitFor(Function() basMain.MymdiVC.Enabled), "main window stays disabled")
            Finally
                vc.Signal("CONT")
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>Hilfe > Expert-Mode: a block read by number and written by function name.</summary>
    <Fact>
    Public Sub Expert_ReadsAndWritesRawBlocks()
        TestData.NewDataDir()
        Using vc As New VCSimProcess(""), dlg As New ModalDriver()
            StartWith(vc)
            Try
                basMain.MymdiVC.mnuExpert_Click(Nothing, Nothing)
                Dim fx As frmExpert = VCModul.My.MyProject.Forms.frmExpert
                fx.txtCommand.Text = "006"
                fx.cmdRead.PerformClick()
                Assert.Equal("4711-0815", fx.txtValue.Text)
                fx.txtCommand.Text = "customercode"
                fx.txtValue.Text = "Halle 2"
                fx.cmdWrite.PerformClick()
                Assert.Equal("Halle 2", vc.Get("CUSTOMERCODE"))
                Assert.Equal("Halle 2", fx.txtValue.Text)
                Assert.Empty(dlg.Shown)
                fx.Close()
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Hilfe > Batch erstellen writes a parameter with its value (the measuring place) into a .VCB
    ''' file; Batch starten applies it to the device.
    ''' </summary>
    <Fact>
    Public Sub Batch_DefinedInVcbFile_AppliedToDevice()
        Dim sDir As String = TestData.NewDataDir()
        Dim sVcb As String = Path.Combine(sDir, "Kunde.VCB")
        Using vc As New VCSimProcess(""), dlg As New ModalDriver()
            StartWith(vc)
            Try
                Dim sTRange As String = ""
                dlg.On(Of frmParamEnter)(Sub(f)
                                             sTRange = f.cboTRange.GetItemText(f.cboTRange.Items(0))
                                             f.txtValue.Text = "Batch-7"
                                             f.cmdOK.PerformClick()
                                         End Sub)
                basMain.MymdiVC.mnubatchdef_Click(Nothing, Nothing)
                Dim fd As frmBatchDef = VCModul.My.MyProject.Forms.frmBatchDef
                fd.cboParam.SelectedItem = fd.cboParam.Items.Cast(Of Object)().First(Function(o) CInt(o.ItemData) = 199)
                fd.cmdGetParam.PerformClick()
                fd.DialogSave.FileName = sVcb
                fd.cmdSave.PerformClick()
                Assert.True(File.Exists(sVcb), dlg.ToString())
                Assert.Contains("199=Batch-7", File.ReadAllText(sVcb))
                ' the dialog's temperature ranges keep their names
                Assert.Equal("-25 -  60", sTRange)
                fd.Close()

                basMain.MymdiVC.mnubatch_Click(Nothing, Nothing)
                Dim fb As frmBatch = VCModul.My.MyProject.Forms.frmBatch
                fb.DialogOpen.FileName = sVcb
                fb.cmdFile.PerformClick()
                Assert.Equal("Batch-7", fb.lvSelParams.Items(0).SubItems(2).Text)
                fb.cmdSave.PerformClick()
                Assert.Equal("Batch-7", vc.Get("MEASUREPLACE"))
                Assert.Empty(dlg.Shown)
                fb.Close()
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Hilfe > Multi-Batch: the marked station of the customer list is reached over TCP, gets the
    ''' batch, and the log is saved in the Protokoll folder.
    ''' </summary>
    <Fact>
    Public Sub MultiBatch_AppliesBatchOverTcp_LogsInProtokoll()
        Dim sDir As String = TestData.NewDataDir()
        Dim iPort As Integer = 42000 + New Random().Next(2000)
        Dim sVcb As String = Path.Combine(sDir, "Multi.VCB")
        File.WriteAllLines(sVcb, {"[Parameter]", "006=Fern-12"})
        Dim sList As String = Path.Combine(sDir, "Global")
        Directory.CreateDirectory(sList)
        File.WriteAllLines(Path.Combine(sList, "MOTE_KUN.CSV"), {"Kennung;Kundenname;Abruf;Modem;MIni;TelNr;GPassw;Mux;Ger;Kanal;MPassw",
            "K1;Station Nord;1;0;0;127.0.0.1:" & iPort & ";000000;0;VC3;;"}, Encoding.Default)
        Using vcTcp As New VCSimProcess("", iPort), vc As New VCSimProcess(""), dlg As New ModalDriver()
            StartWith(vc)
            SerTestJobTests.WriteIni(basMain.GetVCIniFile(), "Directories", "Kundenliste", sList)
            Try
                Dim fb As New frmMultiBatch
                fb.Show()
                Assert.Equal("Station Nord", fb.lvKu.Items(0).Text)
                fb.DialogOpen.FileName = sVcb
                fb.cmdFile.PerformClick()
                fb.txtFTL.Text = "4711"
                fb.cmdRun.PerformClick()
                Assert.Equal("Fern-12", vcTcp.Get("CUSTOMERCODE"))
                Assert.Contains("Es sind keine Fehler aufgetreten", fb.txtProtokoll.Text)
                fb.cmdSaveProt.PerformClick()
                Dim aLogs As String() = Directory.GetFiles(basConstants.ProtDir.Replace("\"c, "/"c), "*Multibatch.LOG")
                Assert.True(aLogs.Length = 1, dlg.ToString())
                Assert.Contains("CUSTOMERCODE: Fern-12", File.ReadAllText(aLogs(0)))
                fb.Close()
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

End Class

''' <summary>
''' Answers the modal windows that come up while a job runs: a window type with a registered action
''' gets it (once per window); Mono's message boxes are answered OK (texts kept in Shown) and its
''' file dialogs accepted with their own default button, as a user pressing Enter would.
''' </summary>
Friend NotInheritable Class ModalDriver
    Implements IDisposable

    Public ReadOnly Shown As New List(Of String)
    Private ReadOnly _timer As New System.Windows.Forms.Timer With {.Interval = 300}
    Private ReadOnly _actions As New Dictionary(Of Type, Action(Of Form))
    Private ReadOnly _done As New HashSet(Of Form)

    Public Sub New()
        AddHandler _timer.Tick, AddressOf OnTick
        _timer.Start()
    End Sub

    Public Sub [On](Of T As Form)(ByVal a As Action(Of T))
        _actions(GetType(T)) = Sub(f) a(CType(f, T))
    End Sub

    Private Sub OnTick(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse _done.Contains(f) Then Continue For
            If _actions.ContainsKey(f.GetType()) Then
                _done.Add(f)
                _actions(f.GetType()).Invoke(f)
            ElseIf f.Modal AndAlso f.GetType().Name = "MessageBoxForm" Then
                _done.Add(f)
                Shown.Add(String.Join(" ", f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).
                    Where(Function(fi) fi.FieldType Is GetType(String)).Select(Function(fi) CStr(fi.GetValue(f)))).Trim())
                f.DialogResult = DialogResult.OK
            ElseIf f.Modal AndAlso f.GetType().Assembly Is GetType(Form).Assembly Then
                _done.Add(f)
                If f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() Else f.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    Public Overrides Function ToString() As String
        Return "dialogs: " & String.Join(" | ", Shown)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Stop()
        _timer.Dispose()
    End Sub

End Class

''' <summary>
''' Two joined pseudo terminals (socat): the program opens ProgramEnd as a COM port; what it sends is
''' collected from the other end (Received), and Write sends to it.
''' </summary>
Friend NotInheritable Class PtyPair
    Implements IDisposable

    Public ReadOnly ProgramEnd As String
    Private ReadOnly _sOther As String
    Private ReadOnly _p As Process
    Private ReadOnly _sb As New StringBuilder
    Private _fs As FileStream

    Public Sub New()
        Dim sBase As String = Path.Combine(Path.GetTempPath(), "vcp-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        ProgramEnd = sBase & "a"
        _sOther = sBase & "b"
        Dim psi As New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & ProgramEnd & " pty,raw,echo=0,link=" & _sOther)
        psi.UseShellExecute = False
        _p = Process.Start(psi)
        For i As Integer = 1 To 100
            If File.Exists(ProgramEnd) AndAlso File.Exists(_sOther) Then Exit For
            Thread.Sleep(50)
        Next
        _fs = New FileStream(_sOther, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
        Dim th As New Thread(Sub()
                                 Dim a(255) As Byte
                                 Try
                                     Do
                                         Dim n As Integer = _fs.Read(a, 0, a.Length)
                                         If n <= 0 Then Exit Do
                                         SyncLock _sb
                                             _sb.Append(Encoding.GetEncoding(28591).GetString(a, 0, n))
                                         End SyncLock
                                     Loop
                                 Catch ex As Exception
                                 End Try
                             End Sub) With {.IsBackground = True}
        th.Start()
    End Sub

    Public ReadOnly Property Received As String
        Get
            SyncLock _sb
                Return _sb.ToString()
            End SyncLock
        End Get
    End Property

    Public Sub Clear()
        SyncLock _sb
            _sb.Clear()
        End SyncLock
    End Sub

    Public Sub Write(ByVal s As String)
        Dim a As Byte() = Encoding.ASCII.GetBytes(s)
        _fs.Write(a, 0, a.Length)
        _fs.Flush()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            _p.Kill()
            _p.WaitForExit(2000)
        Catch ex As Exception
        End Try
        _p.Dispose()
    End Sub

End Class

''' <summary>
''' stubs/VCSim started on a new pseudo terminal (Link) or on a TCP port; Ask passes a control line
''' (set/get) and returns its answer; Dispose ends it (and so its socat).
''' </summary>
Friend NotInheritable Class VCSimProcess
    Implements IDisposable

    Public ReadOnly Link As String
    Private ReadOnly _p As Process
    Private ReadOnly _lines As New BlockingCollection(Of String)
    Private _iSocat As Integer

    Public Sub New(ByVal sArgs As String, Optional ByVal iTcpPort As Integer = 0)
        Link = Path.Combine(Path.GetTempPath(), "vcb-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Dim sExe As String = ""
        While d IsNot Nothing AndAlso Not File.Exists(sExe)
            sExe = Path.Combine(d.FullName, "stubs", "VCSim", "bin", "Debug", "net48", "VCSim.exe")
            d = d.Parent
        End While
        Dim psi As New ProcessStartInfo("mono", """" & sExe & """ " & sArgs & If(iTcpPort > 0, " --tcp " & iTcpPort, " --pty " & Link))
        psi.UseShellExecute = False
        psi.RedirectStandardInput = True
        psi.RedirectStandardOutput = True
        _p = Process.Start(psi)
        AddHandler _p.OutputDataReceived, Sub(o, e)
                                              If e.Data IsNot Nothing Then _lines.Add(e.Data)
                                          End Sub
        _p.BeginOutputReadLine()
        Dim sLine As String = ""
        Do
            Assert.True(_lines.TryTake(sLine, 30000), "VCSim did not start")
            If sLine.Contains("socat pid ") Then _iSocat = CInt(Val(Mid(sLine, sLine.IndexOf("socat pid ") + 11)))
        Loop Until sLine.StartsWith("READY")
    End Sub

    Public Function Ask(ByVal sLine As String) As String
        _p.StandardInput.WriteLine(sLine)
        _p.StandardInput.Flush()
        Dim sAnswer As String = ""
        Do
            Assert.True(_lines.TryTake(sAnswer, 5000), "no answer to " & sLine)
        Loop Until sAnswer.StartsWith("OK") OrElse sAnswer.StartsWith("ERR")
        Return sAnswer
    End Function

    ''' <summary>Sends a signal to the device process (STOP: it stops answering; CONT: it goes on).</summary>
    Public Sub Signal(ByVal sSignal As String)
        Process.Start("kill", "-" & sSignal & " " & _p.Id).WaitForExit()
    End Sub

    ''' <summary>A value of the device memory ("get FUNCTION").</summary>
    Public Function [Get](ByVal sFunction As String) As String
        Dim s As String = Ask("get " & sFunction)
        Assert.StartsWith("OK ", s)
        Return Mid(s, InStr(s, "=") + 1)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            _p.StandardInput.WriteLine("quit")
            _p.StandardInput.Flush()
        Catch ex As Exception
        End Try
        If Not _p.WaitForExit(5000) Then _p.Kill()
        If _iSocat > 0 Then
            Try
                Dim pSocat As Process = Process.GetProcessById(_iSocat)
                If Not pSocat.WaitForExit(2000) Then pSocat.Kill()
            Catch ex As ArgumentException
            End Try
        End If
        _p.Dispose()
    End Sub

End Class
