Imports System.Windows.Forms

''' <summary>
''' Prüfung > Betriebsprüfung, Neue Serienprüfung, Serienprüfung ergänzen (frmSerTest), each started
''' from its menu handler behind the licence check (the test sets the licence type as CheckLizenz
''' would for a lab licence; no key is made), against the volume corrector stand-in stubs/VCSim and
''' the reference stand-ins of stubs/SerialNormale; the stored test is looked for in the database and
''' in frmManager.
''' </summary>
Public Class SerTestJobTests

    ''' <summary>
    ''' Betriebsprüfung with a VC: Start, Messen and Ende each read the device (CFTLKomm over the VC
    ''' block protocol) and the three references (dpi620G air pressure, a VC over IEC for the
    ''' pressure, MC5 temperature); the points in Messpunkte carry the stand-ins' values and the
    ''' errors against them, the counters go into the test's header, and frmManager lists the test
    ''' and opens its test record.
    ''' </summary>
    <Fact>
    Public Sub Betriebspruefung_ReadsDeviceAndReferences_StoresPointsShownInManager()
        TestData.NewDataDir()
        Using vc As New SerialStandIn("VCSim", ""), mc5 As New SerialStandIn("SerialNormale", "--type mc5"),
              dpi As New SerialStandIn("SerialNormale", "--type dpi620"), vcRef As New SerialStandIn("VCSim", ""),
              guard As New MsgBoxGuard()
            AssignReferences(vc, mc5, dpi, vcRef)
            StartProgram()
            Try
                vc.Send("set PRESSURE 1.5")
                vc.Send("set TEMPERATURE 293.15")
                dpi.Send("set baro 1000")
                vcRef.Send("set PRESSURE 1.4985")
                mc5.Send("set temp 20.2 C")

                basMain.MymdiVC.mnuTestBetrieb_Click(Nothing, EventArgs.Empty)
                Dim f As frmSerTest = Application.OpenForms.OfType(Of frmSerTest)().Single()
                Assert.Equal("Betriebsprüfung", f.Text)
                Assert.Equal("26081501", f.FactoryNumber.Text)
                f.txtVBSollStart.Text = "100"
                f.cmdCounterStart.PerformClick()
                f.cmdReadData.PerformClick()
                Assert.Equal("1.5000", f.Pressure.Text)
                Assert.Equal("1.4985", f.PSoll.Text)
                Assert.Equal("20.200", f.TSoll.Text)
                vc.Send("set VB 12346.678")
                ' the end count as a German user enters it (regional settings de-DE)
                Dim ci As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
                Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                f.txtVBSollEnd.Text = "101,000"
                f.cmdCounterEnd.PerformClick()
                Threading.Thread.CurrentThread.CurrentCulture = ci
                Assert.Equal("1,000", f.txtVBIstDiff.Text)

                Dim rows = TestData.Query(DataFile(), "SELECT p.PRESSURE, p.TEMPERATURE, p.PSoll, p.TSoll, p.PErr, p.CounterMeasure, m.FACTORYNUMBER, m.Art, m.VbStart, m.VbStop, m.VbDiff, m.VkDiff, m.UID, m.NORMALID FROM Messpunkte p JOIN Messungen m ON m.UID = p.UID ORDER BY p.ID")
                Assert.True(rows.Count = 3, String.Join(" | ", guard.Shown))
                Dim r As Object() = rows(1)
                Assert.Equal(1.5, CDbl(r(0)), 4)
                Assert.Equal(20.0, CDbl(r(1)), 3)
                Assert.Equal(1.4985, CDbl(r(2)), 4)
                Assert.Equal(20.2, CDbl(r(3)), 3)
                Assert.Equal((1.5 - 1.4985) * 100 / 1.4985, CDbl(r(4)), 4)
                Assert.Equal({True, False, True}, rows.Select(Function(x) CBool(x(5))).ToArray())
                Assert.Equal("26081501", CStr(r(6)))
                Assert.Equal(0, CInt(r(7)))
                Assert.Equal(12345.678, CDbl(r(8)), 3)
                Assert.Equal(12346.678, CDbl(r(9)), 3)
                Assert.Equal(1.0, CDbl(r(10)), 3)
                Assert.Equal(1.0, CDbl(r(11)), 3)
                Assert.Equal("device2 device3 device1", CStr(r(13)))   ' [Zuordnung] Normal1..3
                f.cmdEnd.PerformClick()

                ' the shipped approval texts, placed as scripts/start.sh places them
                Dim sIni As String = Path.Combine(Directory.CreateDirectory(Path.Combine(PathUtils.GetGlobalDataDir(), "Global")).FullName, "Zulassung.ini")
                If Not File.Exists(sIni) Then File.Copy(ReportTests.ShippedFile("Zulassung.ini"), sIni)
                ShowInManager(CStr(r(12)), "26081501", "Betriebsprüfung", guard)
                Assert.Empty(guard.Shown)
                Assert.Contains("Zulassung: Bauartzulassung VC3, Firmware 01.00", File.ReadAllText(Directory.GetFiles(basConstants.ProtDir.Replace("\"c, "/"c), "*.htm")(0)))
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Zyklische Betriebsprüfung (after Start, Intervall 1 s, one repeat): the countdown runs out during
    ''' a manual Messung; the timed read waits for it, so each read stores one point and no error box shows.
    ''' </summary>
    <Fact>
    Public Sub Betriebspruefung_CountdownEndsDuringManualRead_TimedReadWaits()
        TestData.NewDataDir()
        Using vc As New SerialStandIn("VCSim", ""), mc5 As New SerialStandIn("SerialNormale", "--type mc5"),
              dpi As New SerialStandIn("SerialNormale", "--type dpi620"), vcRef As New SerialStandIn("VCSim", ""),
              guard As New MsgBoxGuard()
            AssignReferences(vc, mc5, dpi, vcRef)
            StartProgram()
            Try
                basMain.MymdiVC.mnuTestBetrieb_Click(Nothing, EventArgs.Empty)
                Dim f As frmSerTest = Application.OpenForms.OfType(Of frmSerTest)().Single()
                f.txtVBSollStart.Text = "100"
                f.cmdCounterStart.PerformClick()
                f.txtRepeats.Text = "1"
                f.txtInterval.Text = "1"
                GetType(frmSerTest).GetMethod("txtInterval_Validating", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
                    Invoke(f, {f.txtInterval, New System.ComponentModel.CancelEventArgs()})
                f.cmdReadData.PerformClick()
                Dim tEnd As Date = Now.AddSeconds(30)
                While f.txtRepeats.Text <> "0" And Now < tEnd
                    Application.DoEvents()
                End While
                Assert.Equal(3, TestData.Query(DataFile(), "SELECT ID FROM Messpunkte").Count)   ' Start, Messung, timed
                Assert.Empty(guard.Shown)
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Neue Serienprüfung: each Messen stores a point under one new series test (Art 1) with the
    ''' device's and the references' values at that moment; marking a point for the pressure
    ''' adjustment stores PVerw; frmManager lists it as Serienprüfung and opens its test record.
    ''' </summary>
    <Fact>
    Public Sub NeueSerienpruefung_StoresPointsUnderOneNewTest_MarksPointForJustage()
        TestData.NewDataDir()
        Using vc As New SerialStandIn("VCSim", ""), mc5 As New SerialStandIn("SerialNormale", "--type mc5"),
              dpi As New SerialStandIn("SerialNormale", "--type dpi620"), vcRef As New SerialStandIn("VCSim", ""),
              guard As New MsgBoxGuard()
            AssignReferences(vc, mc5, dpi, vcRef)
            ' temperature from the MC6 calibrator on USB (stubs/MC6Sim) instead of the MC5
            Dim sValues As String = Path.Combine(basMain.DataDir, "mc6.txt")
            File.WriteAllText(sValues, "pressure=101.325" & vbLf & "temperature=21.5" & vbLf)
            Environment.SetEnvironmentVariable("MIRAREN_USB_STANDIN", FindUp(Path.Combine("stubs", "MC6Sim", "bin", "Debug", "net48", "MC6Sim.dll")))
            Environment.SetEnvironmentVariable("MC6SIM_VALUES", sValues)
            WriteDevice(4, "MC6 (100001)", 7, "0", "0", "1", "", "")
            WriteIni(basMain.GetVCIniFile(), "Zuordnung", "Normal3", "device4")
            StartProgram()
            basPrfConst.SearchBeamexMC6Devices(True)
            Try
                basMain.MymdiVC.mnuTestNewSerial_Click(Nothing, EventArgs.Empty)
                Dim f As frmSerTest = Application.OpenForms.OfType(Of frmSerTest)().Single()
                For Each d As Double In {2.0, 4.0}
                    vc.Send("set PRESSURE " & d.ToString(Globalization.CultureInfo.InvariantCulture))
                    vcRef.Send("set PRESSURE " & (d - 0.002).ToString(Globalization.CultureInfo.InvariantCulture))
                    f.cmdReadData.PerformClick()
                Next
                Assert.Equal("2", f.txtRecCount.Text)
                Assert.True(f.ckbPVerw.Visible)
                f.ckbPVerw.CheckState = CheckState.Checked

                Dim rows = TestData.Query(DataFile(), "SELECT m.UID, m.Art, p.PRESSURE, p.PSoll, p.PVerw, p.TSoll FROM Messpunkte p JOIN Messungen m ON m.UID = p.UID ORDER BY p.ID")
                Assert.True(rows.Count = 2, String.Join(" | ", guard.Shown))
                Assert.Equal(CStr(rows(0)(0)), CStr(rows(1)(0)))
                Assert.Equal(1, CInt(rows(0)(1)))
                Assert.Equal({2.0, 4.0}, rows.Select(Function(x) Math.Round(CDbl(x(2)), 4)).ToArray())
                Assert.Equal({1.998, 3.998}, rows.Select(Function(x) Math.Round(CDbl(x(3)), 4)).ToArray())
                Assert.Equal({21.5, 21.5}, rows.Select(Function(x) Math.Round(CDbl(x(5)), 3)).ToArray())
                Assert.Equal({False, True}, rows.Select(Function(x) CBool(x(4))).ToArray())
                f.cmdEnd.PerformClick()

                ShowInManager(CStr(rows(0)(0)), "26081501", "Serienprüfung", guard)
                ' where no approval file (..\Global\Zulassung.ini) is installed, the record is built without it
                Assert.All(guard.Shown, Sub(m) Assert.Contains("Zulassung.ini", m))
            Finally
                StopProgram()
                If basPrfConst.FMC6Devices IsNot Nothing Then
                    For Each pDevice As ZenriTec.BeamexDevice In basPrfConst.FMC6Devices
                        pDevice.Disconnect()
                    Next
                End If
                basPrfConst.FMC6Devices = Nothing
                Environment.SetEnvironmentVariable("MIRAREN_USB_STANDIN", Nothing)
                Environment.SetEnvironmentVariable("MC6SIM_VALUES", Nothing)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Serienprüfung ergänzen: the newest series test of the device is opened with its stored point
    ''' shown, and Messen adds the next point to that test, not to a new one.
    ''' </summary>
    <Fact>
    Public Sub SerienpruefungErgaenzen_ShowsStoredTestAndAddsPointToIt()
        TestData.NewDataDir()
        Using vc As New SerialStandIn("VCSim", ""), mc5 As New SerialStandIn("SerialNormale", "--type mc5"),
              dpi As New SerialStandIn("SerialNormale", "--type dpi620"), vcRef As New SerialStandIn("VCSim", ""),
              guard As New MsgBoxGuard()
            AssignReferences(vc, mc5, dpi, vcRef)
            StartProgram()
            Try
                Dim sUID As String = StoreSeriesTest("26081501", {New Double() {1.2, 1.2012, 20, 20.1}})
                basMain.MymdiVC.mnuTestAppendSerial_Click(Nothing, EventArgs.Empty)
                Dim f As frmSerTest = Application.OpenForms.OfType(Of frmSerTest)().Single()
                Assert.Equal("1", f.txtRecCount.Text)
                Assert.Equal("1.2000", f.PSoll.Text)

                vc.Send("set PRESSURE 3.0")
                vcRef.Send("set PRESSURE 2.997")
                f.cmdReadData.PerformClick()
                Assert.Equal("2", f.txtRecCount.Text)

                Dim rows = TestData.Query(DataFile(), "SELECT p.UID, p.PRESSURE, p.PSoll FROM Messpunkte p ORDER BY p.ID")
                Assert.True(rows.Count = 2, String.Join(" | ", guard.Shown))
                Assert.Equal({sUID, sUID}, rows.Select(Function(x) CStr(x(0))).ToArray())
                Assert.Equal(3.0, CDbl(rows(1)(1)), 4)
                Assert.Equal(2.997, CDbl(rows(1)(2)), 4)
                Assert.Single(TestData.Query(DataFile(), "SELECT UID FROM Messungen"))
                Assert.Empty(guard.Shown)
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Serienprüfung with manual entry ([CommunicationVC2Modul] Manuell): the device data come from
    ''' frmHeaderData (CManuell), each Messen takes the values typed into frmMPEnter and the set
    ''' values typed into the form, and stores them as a point of a new series test.
    ''' </summary>
    <Fact>
    Public Sub SerienpruefungManuell_StoresEnteredValuesAsPoint()
        TestData.NewDataDir()
        Using guard As New MsgBoxGuard(),
              header As New DialogAnswer(Of frmHeaderData)(Sub(d)
                                                                 d.cboTyp.SelectedIndex = 0
                                                                 d.txtVersion.Text = "1.00"
                                                                 d.txtFactoryNumber.Text = "98765432"
                                                                 d.txtHON.Text = "11.2"
                                                                 d.txtRhon.Text = "0.61"
                                                                 d.txtCO2.Text = "1.2"
                                                                 d.txtH2.Text = "0"
                                                                 d.cmdOK.PerformClick()
                                                             End Sub),
              values As New DialogAnswer(Of frmMPEnter)(Sub(d)
                                                              d.txtPAbs.Text = "2.003"
                                                              d.txtTGas.Text = "20.1"
                                                              d.txtKZahl.Text = "0.99"
                                                              d.txtZZahl.Text = "1.95"
                                                              d.txtVB.Text = "100"
                                                              d.txtVN.Text = "190"
                                                              d.txtEnergy.Text = "0"
                                                              d.cmdOK.PerformClick()
                                                          End Sub)
            WriteIni(basMain.GetVCIniFile(), "CommunicationVC2Modul", "Manuell", "True")
            StartProgram()
            Try
                Assert.Equal("gcManual", basConstants.gVCPCState.sCommunication)
                basMain.MymdiVC.mnuTestNewSerial_Click(Nothing, EventArgs.Empty)
                Assert.True(header.Done)
                Dim f As frmSerTest = Application.OpenForms.OfType(Of frmSerTest)().Single()
                Assert.Equal("98765432", f.FactoryNumber.Text)
                f.PLUFT.Text = "1000"
                f.PUeber.Text = "1"
                f.TSoll.Text = "20"
                f.cmdReadData.PerformClick()
                Assert.True(values.Done)

                Dim rows = TestData.Query(DataFile(), "SELECT m.FACTORYNUMBER, m.Art, p.PRESSURE, p.TEMPERATURE, p.PSoll, p.TSoll, p.PErr FROM Messpunkte p JOIN Messungen m ON m.UID = p.UID")
                Assert.True(rows.Count = 1, String.Join(" | ", guard.Shown))
                Assert.Equal("98765432", CStr(rows(0)(0)))
                Assert.Equal(1, CInt(rows(0)(1)))
                Assert.Equal({2.003, 20.1, 2.0, 20.0}, {CDbl(rows(0)(2)), CDbl(rows(0)(3)), CDbl(rows(0)(4)), CDbl(rows(0)(5))})
                Assert.Equal(0.15, CDbl(rows(0)(6)), 6)
                Assert.Empty(guard.Shown)
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' A reference instrument assigned in Normale zuordnen without its definition (device&lt;n&gt;.ini) is
    ''' reported as the series test takes up its instruments.
    ''' </summary>
    <Fact>
    Public Sub Serienpruefung_AssignedInstrumentWithoutDefinition_IsReported()
        TestData.NewDataDir()
        Using guard As New MsgBoxGuard(),
              header As New DialogAnswer(Of frmHeaderData)(Sub(d)
                                                                 d.cboTyp.SelectedIndex = 0
                                                                 d.txtVersion.Text = "1.00"
                                                                 d.txtFactoryNumber.Text = "98765432"
                                                                 d.cmdOK.PerformClick()
                                                             End Sub)
            WriteIni(basMain.GetVCIniFile(), "CommunicationVC2Modul", "Manuell", "True")
            WriteIni(basMain.GetVCIniFile(), "Zuordnung", "Normal1", "device7")
            StartProgram()
            Try
                basMain.MymdiVC.mnuTestNewSerial_Click(Nothing, EventArgs.Empty)
                Assert.Contains(guard.Shown, Function(m) m.Contains("device7.ini nicht gefunden!"))
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Serienprüfung of a device read over IEC only (identification KMU-C, stubs/VCSim with
    ''' DEVICETYPE 3): frmSerTest keeps CIECKomm, takes the header from telegram 05 and the values
    ''' of Messen from telegrams 05/07 (temperature in °C), shows the energy counters of a COR
    ''' device and stores the point against the set values typed in.
    ''' </summary>
    <Fact>
    Public Sub SerienpruefungIec_ReadsDeviceByTelegrams_StoresPoint()
        TestData.NewDataDir()
        Using vc As New SerialStandIn("VCSim", ""), guard As New MsgBoxGuard()
            WriteIni(basMain.GetVCIniFile(), "CommunicationVC2Modul", "Devices", vc.Link)
            WriteIni(basMain.GetVCIniFile(), "CommunicationVC2Modul", "Interface", "Interface1")
            vc.Send("set DEVICETYPE 3")
            vc.Send("set PRESSURE 2.004")
            vc.Send("set TEMPERATURE 293.45")
            StartProgram()
            Try
                basMain.MymdiVC.mnuTestNewSerial_Click(Nothing, EventArgs.Empty)
                Dim f As frmSerTest = Application.OpenForms.OfType(Of frmSerTest)().Single()
                Assert.Equal("26081501", f.FactoryNumber.Text)
                Assert.True(f.txtEnergyStart.Visible)
                f.PLUFT.Text = "1000"
                f.PUeber.Text = "1"
                f.TSoll.Text = "20"
                f.cmdReadData.PerformClick()

                Dim rows = TestData.Query(DataFile(), "SELECT m.FIRMWARE, m.CUSTOMERCODE, p.PRESSURE, p.TEMPERATURE, p.PSoll, p.PErr FROM Messpunkte p JOIN Messungen m ON m.UID = p.UID")
                Assert.True(rows.Count = 1, String.Join(" | ", guard.Shown))
                Assert.StartsWith("KMU-C", CStr(rows(0)(0)))
                Assert.Equal("4711-0815", CStr(rows(0)(1)))
                Assert.Equal(2.004, CDbl(rows(0)(2)), 6)
                Assert.Equal(20.3, CDbl(rows(0)(3)), 6)
                Assert.Equal(2.0, CDbl(rows(0)(4)), 6)
                Assert.Equal(0.2, CDbl(rows(0)(5)), 6)
                Assert.Empty(guard.Shown)
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ' ---------------------------------------------------------------------------------------------

    ''' <summary>
    ''' Datei > Manager lists the stored test under its kind; Auswählen builds its test record
    ''' (frmDocument.Eichprotokoll), stores it in the Protokoll folder and shows it.
    ''' </summary>
    Friend Shared Sub ShowInManager(ByVal sUID As String, ByVal sFNr As String, ByVal sKind As String, ByVal guard As MsgBoxGuard)
        basMain.MymdiVC.mnuFileManager_Click(Nothing, EventArgs.Empty)
        Dim mgr As frmManager = Application.OpenForms.OfType(Of frmManager)().Single()
        Dim li As ListViewItem = mgr.lsvDevice.Items.Cast(Of ListViewItem)().Single(Function(x) x.Name = sUID)
        Assert.Equal(sFNr, li.Text)
        Assert.Equal(sKind, li.SubItems(2).Text)
        li.Selected = True
        mgr.cmdSelect.PerformClick()
        Application.DoEvents()
        Assert.True(Application.OpenForms.OfType(Of frmDocument)().Count() = 1, String.Join(" | ", guard.Shown))
        Dim doc As frmDocument = Application.OpenForms.OfType(Of frmDocument)().Single()
        Assert.True(doc.Visible)
        Assert.Contains(sFNr, DocumentTests.ShownText(doc))
        Dim sFiles As String() = Directory.GetFiles(basConstants.ProtDir.Replace("\"c, Path.DirectorySeparatorChar), "*.htm")
        Assert.Single(sFiles)
        Assert.Contains(sFNr, File.ReadAllText(sFiles(0)))
        doc.Close()
        mgr.Close()
    End Sub

    ''' <summary>
    ''' A series test (Art 1) as frmSerTest stores it, with one point per entry
    ''' {PSoll, PRESSURE, TSoll, TEMPERATURE} (P in bar, T in °C); returns its UID.
    ''' </summary>
    Friend Shared Function StoreSeriesTest(ByVal sFNr As String, ByVal points As Double()(), Optional ByVal bMark As Boolean = False) As String
        Dim db As clsADOData = basMain.ADODatenDB
        Dim sUID As String = db.NewRecord("Messungen")
        Dim rs As New ADODB.Recordset
        Assert.True(db.SeekRecSet("Messungen", sUID, rs, Nothing, True))
        rs.Fields("PCTIME").Value = Now.AddHours(-1).ToString(basConstants.C_DTFormat_PCTime)
        rs.Fields("FACTORYNUMBER").Value = sFNr
        rs.Fields("Art").Value = 1
        rs.Update()
        Dim mp As New ADODB.Recordset
        mp.Open("Messpunkte", db.gdbdata, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
        Dim i As Integer = 0
        For Each p As Double() In points
            mp.AddNew()
            mp.Fields("UID").Value = sUID
            mp.Fields("PCTIME").Value = Now.AddMinutes(-50 + i)
            mp.Fields("PSoll").Value = p(0)
            mp.Fields("PRESSURE").Value = p(1)
            mp.Fields("TSoll").Value = p(2)
            mp.Fields("TEMPERATURE").Value = p(3)
            mp.Fields("CounterMeasure").Value = False
            mp.Fields("PVerw").Value = bMark
            mp.Fields("TVerw").Value = bMark
            mp.Fields("Exclude").Value = False
            mp.Update()
            i += 1
        Next
        mp.Close()
        Return sUID
    End Function

    ''' <summary>
    ''' Ports and references: COM1 the device, COM2 an MC5 (temperature), COM3 a dpi620G (air
    ''' pressure), COM4 a VC as pressure reference; [Zuordnung] Normal1..3 as frmNormale stores it.
    ''' </summary>
    Friend Shared Sub AssignReferences(ByVal vc As SerialStandIn, ByVal mc5 As SerialStandIn, ByVal dpi As SerialStandIn, ByVal vcRef As SerialStandIn)
        Dim sIni As String = basMain.GetVCIniFile()
        WriteIni(sIni, "CommunicationVC2Modul", "Devices", vc.Link & ";" & mc5.Link & ";" & dpi.Link & ";" & vcRef.Link)
        WriteIni(sIni, "CommunicationVC2Modul", "Interface", "Interface1")
        WriteDevice(1, "MC5 Prüfstand", 3, "0", "0", "1", "COM2", "9600")
        WriteDevice(2, "dpi620G Prüfstand", 5, "1", "0", "0", "COM3", "19200")
        WriteDevice(3, "VC Referenz", 6, "0", "1", "0", "COM4", "4800")
        WriteIni(sIni, "Zuordnung", "Normal1", "device2")
        WriteIni(sIni, "Zuordnung", "Normal2", "device3")
        WriteIni(sIni, "Zuordnung", "Normal3", "device1")
    End Sub

    ''' <summary>
    ''' The program as Main leaves it with a lab licence (FTLLizenz as CheckLizenz sets it for one):
    ''' main window, globals, firmware and data database, user and place, folders.
    ''' </summary>
    Friend Shared Sub StartProgram()
        basMain.MymdiVC = New mdivc()
        basConstants.gCInit()
        basConstants.FTLLizenz = basMain.LabVersion()
        basConstants.User = "Prüfer"
        basConstants.City = "Rheinau"
        Assert.True(basDatabase.InitFirmwareDB())
        Assert.True(basMain.checkDir(basSystem.ReadPrivateProfileString(basMain.GetVCIniFile(), "Directories", "Sensor", "Sensor", True)))
        basMain.SetProtDir()
        Directory.CreateDirectory(basConstants.ProtDir.Replace("\"c, Path.DirectorySeparatorChar))
        basMain.ADODatenDB = New clsADOData("")
    End Sub

    Friend Shared Sub StopProgram()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f IsNot basMain.MymdiVC Then f.Close()
        Next
        basMain.ADODatenDB.CloseThis()
        basMain.MymdiVC.Close()
        basMain.MymdiVC.Dispose()
        basMain.MymdiVC = Nothing
        basConstants.FTLLizenz = ""
        basConstants.gVCPCState.sCommunication = Nothing   ' as at start; [CommunicationVC2Modul] Manuell only sets it
        frmManager.iDocCount = 0   ' frmSerTest's own (never shown) frmDocument counts down as it closes with the main window
    End Sub

    Private Shared Function FindUp(ByVal sRel As String) As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While d IsNot Nothing AndAlso Not File.Exists(Path.Combine(d.FullName, sRel))
            d = d.Parent
        End While
        Assert.True(d IsNot Nothing, sRel & " is not built")
        Return Path.Combine(d.FullName, sRel)
    End Function

    Friend Shared Function DataFile() As String
        Return Path.Combine(basMain.DataDir, "Daten.mdb")
    End Function

    Private Shared Sub WriteDevice(ByVal iNo As Integer, ByVal sName As String, ByVal iType As Integer,
                                   ByVal sNormal1 As String, ByVal sNormal2 As String, ByVal sNormal3 As String,
                                   ByVal sInterface As String, ByVal sBaud As String)
        File.WriteAllLines(Path.Combine(basMain.DataDir, "device" & iNo & ".ini"), {"[General]", "Name=" & sName, "DeviceType=" & iType,
            "Normal1=" & sNormal1, "Normal2=" & sNormal2, "Normal3=" & sNormal3, "PressureType=1", "KorrTab=0",
            "Interface=" & sInterface, "Baud=" & sBaud}, Text.Encoding.GetEncoding(1252))
    End Sub

    Friend Shared Sub WriteIni(ByVal sFile As String, ByVal sSection As String, ByVal sKey As String, ByVal sValue As String)
        Kernel32.WritePrivateProfileString(sSection, sKey, sValue, sFile)
    End Sub

End Class
