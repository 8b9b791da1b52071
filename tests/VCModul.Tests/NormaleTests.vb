Imports System.Diagnostics
Imports System.Collections.Concurrent
Imports System.Windows.Forms

''' <summary>
''' The reference-instrument jobs (Einstellungen > Normale zuordnen, Normale bearbeiten, Prüfstelle,
''' Prüfstellen-Passwort, Hilfe > Schnittstellen), each started from its menu handler, with the serial
''' instruments answered by the stand-in stubs/SerialNormale on a pseudo terminal; and the correction
''' rules the reads rest on.
''' </summary>
Public Class NormaleTests

    ''' <summary>
    ''' frmNormale: each row's test button reads its reference - the dpi620G (frmdpi620) for the air
    ''' pressure, a VC over IEC (clsVCNormal, answered by stubs/VCSim) for the pressure, the MC5
    ''' (frmBeamex) for the temperature - and shows the value the stand-in holds at that moment; a port
    ''' of another device is refused; OK stores the assignment in VCModul.INI and the ports in the
    ''' device files.
    ''' </summary>
    <Fact>
    Public Sub Normale_TestReadShowsStandInValues_AndOkStoresAssignment()
        TestData.NewDataDir()
        Using mc5 As New SerialStandIn("SerialNormale", "--type mc5"), dpi As New SerialStandIn("SerialNormale", "--type dpi620"),
              vc As New SerialStandIn("VCSim", ""), guard As New MsgBoxGuard()
            Dim sIni As String = basMain.GetVCIniFile()
            WriteIni(sIni, "CommunicationVC2Modul", "Devices", mc5.Link & ";" & dpi.Link & ";" & vc.Link)
            WriteDevice(1, "MC5 Prüfstand", 3, "0", "0", "1", "COM1", "9600")
            WriteDevice(2, "dpi620G Prüfstand", 5, "1", "0", "0", "COM2", "19200")
            WriteDevice(3, "VC Referenz", 6, "0", "1", "0", "COM3", "4800")
            ' a device file without a number is not offered
            File.Copy(DeviceFile(1), Path.Combine(basMain.DataDir, "devicebeamexmc5_0.ini"))
            WriteIni(sIni, "Zuordnung", "Normal1", "device2")
            WriteIni(sIni, "Zuordnung", "Normal2", "device3")
            WriteIni(sIni, "Zuordnung", "Normal3", "device1")
            StartProgram()
            Try
                basMain.MymdiVC.mnuNormale_Click(Nothing, EventArgs.Empty)
                Dim f As frmNormale = Application.OpenForms.OfType(Of frmNormale)().Single()
                Assert.Equal("VC Referenz", f._cboNormal_2.Text)
                Assert.Equal(2, f._cboNormal_3.Items.Count)
                Assert.Equal({"COM2", "COM3", "COM1"}, {f._cboInterface_1.Text, f._cboInterface_2.Text, f._cboInterface_3.Text})

                dpi.Send("set baro 1009.5")
                f._cmdAuto_0.PerformClick()
                Assert.Equal("1009.500", f.txtTestResult.Text)
                Assert.Equal("mbar", f.lblEinheit.Text)

                vc.Send("set PRESSURE 1.25")
                vc.Send("set FACTORYNUMBER 12345678")
                f._cmdAuto_1.PerformClick()
                Assert.Equal("1.250", f.txtTestResult.Text)
                Assert.Equal("12345678", f.txtdeviceID.Text)
                Assert.Equal("bar", f.lblEinheit.Text)

                mc5.Send("set temp 21.5 C")
                f._cmdAuto_2.PerformClick()
                Assert.Equal("21.500", f.txtTestResult.Text)
                mc5.Send("set temp 18.25 C")
                f._cmdAuto_2.PerformClick()
                Assert.Equal("18.250", f.txtTestResult.Text)
                Assert.Equal("°C", f.lblEinheit.Text)
                Assert.Empty(guard.Shown)

                ' COM2 serves the dpi620G of the air pressure row: refused
                f._cboInterface_3.SelectedIndex = 1
                Assert.Single(guard.Shown)
                Assert.Equal(-1, f._cboInterface_3.SelectedIndex)
                f._cboInterface_3.SelectedIndex = 0
                f._cboBaudrate_3.Text = "19200"
                f.cmdOK.PerformClick()
                Assert.True(f.IsDisposed)
            Finally
                StopProgram()
            End Try
            Assert.Equal("device2", ReadIni(sIni, "Zuordnung", "Normal1"))
            Assert.Equal("device3", ReadIni(sIni, "Zuordnung", "Normal2"))
            Assert.Equal("device1", ReadIni(sIni, "Zuordnung", "Normal3"))
            Assert.Equal("COM1", ReadIni(DeviceFile(1), "General", "Interface"))
            Assert.Equal("19200", ReadIni(DeviceFile(1), "General", "Baud"))
            Assert.Contains("Port schon für ein anderes Gerät verwendet", guard.Shown(0))
        End Using
    End Sub

    ''' <summary>
    ''' Normale bearbeiten: New in frmDeviceSelect opens frmConfigNormal for the first free device
    ''' number, OK writes device1.ini; the list shows it, Bearbeiten loads it for a change, Löschen
    ''' (confirmed) deletes the file and the list is empty again.
    ''' </summary>
    <Fact>
    Public Sub DeviceSelect_CreatesEditsAndDeletesDeviceIni()
        TestData.NewDataDir()
        Using guard As New DialogGuard()
            WriteIni(basMain.GetVCIniFile(), "CommunicationVC2Modul", "Devices", "/dev/null")
            StartProgram()
            Try
                basMain.MymdiVC.mnuEditNormale_Click(Nothing, EventArgs.Empty)
                Dim sel As frmDeviceSelect = Application.OpenForms.OfType(Of frmDeviceSelect)().Single()
                Assert.Equal(0, sel.lstDeviceNames.Items.Count)
                sel.cmdNew.PerformClick()

                Dim cfg As frmConfigNormal = Application.OpenForms.OfType(Of frmConfigNormal)().Single()
                Assert.Equal("device1", cfg.FDeviceName)
                Dim ctl As UsrCtrl_Normale = cfg.pnlClient.Controls.OfType(Of UsrCtrl_Normale)().Single()
                Assert.False(cfg.cmdOK.Enabled)
                ctl.txtName.Text = "dpi620G Labor"
                ctl.cboType.SelectedIndex = 2
                ctl.chkNormal2.Checked = True
                ctl.chkKorrTab.Checked = True
                ctl.cboInterface.SelectedIndex = ctl.cboInterface.Items.IndexOf("COM1")
                ctl.cboBaud.Text = "19200"
                Assert.True(cfg.cmdOK.Enabled)
                cfg.cmdOK.PerformClick()
                Assert.True(cfg.IsDisposed)
                Assert.Equal("dpi620G Labor", ReadIni(DeviceFile(1), "General", "Name"))
                Assert.Equal("5", ReadIni(DeviceFile(1), "General", "DeviceType"))
                Assert.Equal("0", ReadIni(DeviceFile(1), "General", "Normal1"))
                Assert.Equal("1", ReadIni(DeviceFile(1), "General", "Normal2"))
                Assert.Equal("1", ReadIni(DeviceFile(1), "General", "KorrTab"))
                Assert.Equal("COM1", ReadIni(DeviceFile(1), "General", "Interface"))
                Assert.Equal("19200", ReadIni(DeviceFile(1), "General", "Baud"))

                basMain.MymdiVC.mnuEditNormale_Click(Nothing, EventArgs.Empty)
                sel = Application.OpenForms.OfType(Of frmDeviceSelect)().Single()
                Assert.Equal(1, sel.lstDeviceNames.Items.Count)
                sel.lstDeviceNames.SelectedIndex = 0
                sel.cmdSelect.PerformClick()
                cfg = Application.OpenForms.OfType(Of frmConfigNormal)().Single()
                ctl = cfg.pnlClient.Controls.OfType(Of UsrCtrl_Normale)().Single()
                Assert.Equal("dpi620G Labor", ctl.txtName.Text)
                Assert.Equal("COM1", ctl.cboInterface.Text)
                Assert.True(ctl.chkNormal2.Checked)
                ctl.txtName.Text = "dpi620G Halle 2"
                cfg.cmdOK.PerformClick()
                Assert.Equal("dpi620G Halle 2", ReadIni(DeviceFile(1), "General", "Name"))

                sel.cmdDelete.PerformClick()
                Assert.False(File.Exists(DeviceFile(1)))
                Assert.Equal(0, sel.lstDeviceNames.Items.Count)
                Assert.Single(guard.Shown)
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Hilfe > Schnittstellen lists the PC port and, per reference row, "Manuell", "n/a" for the types
    ''' without a port, or the port of the device file.
    ''' </summary>
    <Fact>
    Public Sub PCInterfaces_ShowsPortsOfAssignedReferences()
        TestData.NewDataDir()
        Using guard As New DialogGuard()
            WriteIni(basMain.GetVCIniFile(), "CommunicationVC2Modul", "Devices", "/dev/null;/dev/zero")
            WriteIni(basMain.GetVCIniFile(), "CommunicationVC2Modul", "Interface", "Interface2")
            WriteDevice(1, "MC5", 3, "0", "1", "0", "COM2", "9600")
            WriteDevice(2, "Altgerät", 2, "1", "0", "0", "", "")
            WriteIni(basMain.GetVCIniFile(), "Zuordnung", "Normal1", "device2")
            WriteIni(basMain.GetVCIniFile(), "Zuordnung", "Normal2", "device1")
            StartProgram()
            Try
                basMain.MymdiVC.mnuPCInterfaces_Click(Nothing, EventArgs.Empty)
                Dim f As frmPCInterfaces = Application.OpenForms.OfType(Of frmPCInterfaces)().Single()
                Assert.Equal("COM2", f.lblPCInterfaceValue.Text)
                Assert.Equal("COM1", f.lblModemInterfaceValue.Text)
                Assert.Equal("n/a", f._lblNormalValue_1.Text)
                Assert.Equal("COM2", f._lblNormalValue_2.Text)
                Assert.Equal("Manuell", f._lblNormalValue_3.Text)
                f.OKButton.PerformClick()
                Assert.False(f.Visible)
            Finally
                StopProgram()
            End Try
            Assert.Empty(guard.Shown)
        End Using
    End Sub

    ''' <summary>
    ''' Einstellungen > Prüfstelle shows and stores [Eichung] Eichamt and Eichbeamter.
    ''' </summary>
    <Fact>
    Public Sub ConfigCalibration_ShowsAndStoresAuthorityAndInspector()
        TestData.NewDataDir()
        Using guard As New DialogGuard()
            WriteIni(basMain.GetVCIniFile(), "Eichung", "Eichamt", "Eichamt Nord")
            StartProgram()
            Try
                basMain.MymdiVC.mnuSetEichung_Click(Nothing, EventArgs.Empty)
                Dim f As frmConfigCalibration = Application.OpenForms.OfType(Of frmConfigCalibration)().Single()
                Assert.Equal("Eichamt Nord", f.txtEichamt.Text)
                Assert.Equal("", f.txtEichbeamter.Text)
                f.txtEichamt.Text = "Prüfstelle EK 7"
                f.txtEichbeamter.Text = "H. Muster"
                f.cmdOK.PerformClick()
                Assert.True(f.IsDisposed)
            Finally
                StopProgram()
            End Try
            Assert.Equal("Prüfstelle EK 7", ReadIni(basMain.GetVCIniFile(), "Eichung", "Eichamt"))
            Assert.Equal("H. Muster", ReadIni(basMain.GetVCIniFile(), "Eichung", "Eichbeamter"))
            Assert.Empty(guard.Shown)
        End Using
    End Sub

    ''' <summary>
    ''' Prüfstellen-Passwort: a wrong old password and an unequal repetition are refused and change
    ''' nothing; with the right old password the new one is stored and only it passes PruefPWOK.
    ''' </summary>
    <Fact>
    Public Sub PWAendern_ChangesLabPasswordOnlyWithOldPassword()
        TestData.NewDataDir()
        ' stored form of "alt1" (each character raised by its position mod 5, as frmPWAendern stores it)
        WriteIni(basMain.GetVCIniFile(), "User", "PW", "bnw5")
        Using guard As New DialogGuard()
            StartProgram()
            Try
                basMain.MymdiVC.mnuPrfPasswort_Click(Nothing, EventArgs.Empty)
                Dim f As frmPWAendern = Application.OpenForms.OfType(Of frmPWAendern)().Single()
                f._txtPW_0.Text = "falsch"
                f._txtPW_1.Text = "neu22"
                f._txtPW_2.Text = "neu22"
                f.cmdOK.PerformClick()
                Assert.Equal("bnw5", ReadIni(basMain.GetVCIniFile(), "User", "PW"))
                f._txtPW_0.Text = "alt1"
                f._txtPW_2.Text = "neu23"
                f.cmdOK.PerformClick()
                Assert.Equal("bnw5", ReadIni(basMain.GetVCIniFile(), "User", "PW"))
                Assert.Equal(2, guard.Shown.Count)
                Assert.Contains("Kein gültiges Passwort", guard.Shown(0))
                Assert.Contains("stimmen nicht überein", guard.Shown(1))

                f._txtPW_2.Text = "neu22"
                f.cmdOK.PerformClick()
                Assert.True(f.IsDisposed)
            Finally
                StopProgram()
            End Try
            Assert.NotEqual("neu22", ReadIni(basMain.GetVCIniFile(), "User", "PW"))
            Assert.True(basPrfConst.PruefPWOK("neu22"))
            Assert.False(basPrfConst.PruefPWOK("alt1"))
            Assert.Equal(2, guard.Shown.Count)
        End Using
    End Sub

    ''' <summary>
    ''' The MC5 answer "&lt;value&gt; &lt;unit&gt;" is brought to mbar, bar or °C by the row asked
    ''' (frmBeamex.Init + Read), and a correction table of the device file (range in bar for the air
    ''' pressure row) corrects it by the deviation interpolated between its points.
    ''' </summary>
    <Fact>
    Public Sub Beamex_ConvertsUnitsAndAppliesCorrectionTable()
        TestData.NewDataDir()
        Using mc5 As New SerialStandIn("SerialNormale", "--type mc5"), guard As New DialogGuard()
            WriteIni(basMain.GetVCIniFile(), "CommunicationVC2Modul", "Devices", mc5.Link)
            WriteDevice(1, "MC5", 3, "1", "1", "1", "COM1", "9600")
            StartProgram()
            Try
                mc5.Send("set baro 101.2 kPa")
                mc5.Send("set pres 1500 mbar")
                mc5.Send("set temp 294.15 K")
                Assert.Equal({1012.0F, 1.5F, 21.0F}, {ReadBeamex(1), ReadBeamex(2), ReadBeamex(3)})

                ' air pressure 900..1100 mbar given in bar: deviation 1 mbar at 0.9 bar, 3 mbar at 1.1 bar
                WriteIni(DeviceFile(1), "General", "KorrTab", "1")
                WriteIni(DeviceFile(1), "General", "Bereich1", "900 1100")
                WriteIni(DeviceFile(1), "General", "Bereich1_Normal", "1")
                WriteIni(DeviceFile(1), "General", "Bereich1_Einheit", "bar")
                WriteIni(DeviceFile(1), "General", "Korr1-1", "0.9 0.001")
                WriteIni(DeviceFile(1), "General", "Korr1-2", "1.1 0.003")
                Dim sCheck As String = "900 1100" & "1" & "bar" & "0.9 0.001" & "1.1 0.003"
                WriteIni(DeviceFile(1), "General", "Check", basPrfConst.GeneriereBCC2(sCheck))
                mc5.Send("set baro 1050 mbar")
                Assert.Equal(1047.5, ReadBeamex(1), 2)
            Finally
                StopProgram()
            End Try
            Assert.Empty(guard.Shown)
        End Using
    End Sub

    ''' <summary>
    ''' dpi620G pressure: the range the pressure module reports (IS) selects the correction range of
    ''' the device file; a module whose range has no table gives the question whether to use the value,
    ''' and the answer other than Yes leaves the read failed; so does a temperature without a range.
    ''' </summary>
    <Fact>
    Public Sub Dpi620_SelectsCorrectionRangeByModuleRange()
        TestData.NewDataDir()
        Using dpi As New SerialStandIn("SerialNormale", "--type dpi620"), guard As New DialogGuard()
            WriteIni(basMain.GetVCIniFile(), "CommunicationVC2Modul", "Devices", dpi.Link)
            WriteDevice(1, "dpi620G", 5, "1", "1", "1", "COM1", "19200")
            WriteIni(DeviceFile(1), "General", "KorrTab", "1")
            WriteIni(DeviceFile(1), "General", "Bereich1", "0 10")
            WriteIni(DeviceFile(1), "General", "Bereich1_Normal", "2")
            WriteIni(DeviceFile(1), "General", "Bereich1_Einheit", "bar")
            WriteIni(DeviceFile(1), "General", "Korr1-1", "1 0.05")
            WriteIni(DeviceFile(1), "General", "Bereich2", "0 20")
            WriteIni(DeviceFile(1), "General", "Bereich2_Normal", "2")
            WriteIni(DeviceFile(1), "General", "Bereich2_Einheit", "bar")
            WriteIni(DeviceFile(1), "General", "Korr2-1", "1 0.01")
            WriteIni(DeviceFile(1), "General", "Korr2-2", "2 0.03")
            WriteIni(DeviceFile(1), "General", "Check", basPrfConst.GeneriereBCC2("0 10" & "2" & "bar" & "1 0.05" & "0 20" & "2" & "bar" & "1 0.01" & "2 0.03"))
            StartProgram()
            Try
                dpi.Send("set pres 1.5")
                dpi.Send("set range 0 20 1")
                Dim f As New frmdpi620 With {.sDevice = "device1", .Normal = 2}
                f.Show()
                f.Read()
                Assert.True(f.success, guard.ToString())
                Assert.Equal(1.48, f.Result, 4)
                Assert.Equal("DPI620G-4711", f.deviceID)
                Assert.Equal(1S, f.PressureType)

                dpi.Send("set range 0 5 1")
                f.Read()
                Assert.False(f.success)
                ' a temperature outside every correction range: asked too, and the read fails
                f.Normal = 3
                f.Read()
                Assert.False(f.success)
                f.Close()
            Finally
                StopProgram()
            End Try
            Assert.Equal(2, guard.Shown.Count)
            Assert.Contains("Keine Korrekturtabelle mit passendem Wertebereich", guard.Shown(0))
            Assert.Contains("Kein Wertebereich zur Korrektur gefunden", guard.Shown(1))
        End Using
    End Sub

    Private Shared Function ReadBeamex(ByVal iNormal As Short) As Single
        Dim f As New frmBeamex()
        Try
            f.Normal = iNormal
            f.Init("device1", 0)
            f.Show()
            f.Read()
            Assert.True(f.Success)
            Return f.Result
        Finally
            f.Close()
            f.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Main window and the program's globals (ports, baud rates) as Main leaves them.
    ''' </summary>
    Private Shared Sub StartProgram()
        basMain.MymdiVC = New mdivc()
        basConstants.gCInit()
    End Sub

    Private Shared Sub StopProgram()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f IsNot basMain.MymdiVC Then f.Close()
        Next
        basMain.MymdiVC.Close()
        basMain.MymdiVC.Dispose()
        basMain.MymdiVC = Nothing
    End Sub

    Private Shared Function DeviceFile(ByVal iNo As Integer) As String
        Return Path.Combine(basMain.DataDir, "device" & iNo & ".ini")
    End Function

    Private Shared Sub WriteDevice(ByVal iNo As Integer, ByVal sName As String, ByVal iType As Integer,
                                   ByVal sNormal1 As String, ByVal sNormal2 As String, ByVal sNormal3 As String,
                                   ByVal sInterface As String, ByVal sBaud As String)
        File.WriteAllLines(DeviceFile(iNo), {"[General]", "Name=" & sName, "DeviceType=" & iType,
            "Normal1=" & sNormal1, "Normal2=" & sNormal2, "Normal3=" & sNormal3, "PressureType=1", "KorrTab=0",
            "Interface=" & sInterface, "Baud=" & sBaud}, Text.Encoding.GetEncoding(1252))
    End Sub

    Private Shared Sub WriteIni(ByVal sFile As String, ByVal sSection As String, ByVal sKey As String, ByVal sValue As String)
        Kernel32.WritePrivateProfileString(sSection, sKey, sValue, sFile)
    End Sub

    Private Shared Function ReadIni(ByVal sFile As String, ByVal sSection As String, ByVal sKey As String) As String
        Return basSystem.ReadPrivateProfileString(sFile, sSection, sKey, "", False)
    End Function

End Class

''' <summary>
''' A stand-in program of stubs/ (SerialNormale, VCSim) started with its arguments on a new pseudo
''' terminal (Link, the program's port); Send passes a control line and waits for its OK; Dispose ends
''' it and its socat.
''' </summary>
Friend NotInheritable Class SerialStandIn
    Implements IDisposable

    Public ReadOnly Link As String
    Private ReadOnly _p As Process
    Private ReadOnly _lines As New BlockingCollection(Of String)
    Private _iSocat As Integer = 0

    Public Sub New(ByVal sStub As String, ByVal sArgs As String)
        Link = Path.Combine(Path.GetTempPath(), "vcn-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Dim sExe As String = Nothing
        Dim d As DirectoryInfo = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While d IsNot Nothing AndAlso sExe Is Nothing
            Dim s As String = Path.Combine(d.FullName, "stubs", sStub, "bin", "Debug", "net48", sStub & ".exe")
            If File.Exists(s) Then sExe = s
            d = d.Parent
        End While
        Assert.True(sExe IsNot Nothing, "stubs/" & sStub & " is not built")
        Dim psi As New ProcessStartInfo("mono", """" & sExe & """ " & sArgs & " --pty " & Link)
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
            Assert.True(_lines.TryTake(sLine, 30000), sStub & " did not start")
            Dim i As Integer = sLine.IndexOf("socat pid ")
            If i >= 0 Then _iSocat = CInt(Val(sLine.Substring(i + 10)))
        Loop Until sLine.StartsWith("READY")
    End Sub

    Public Sub Send(ByVal sLine As String)
        _p.StandardInput.WriteLine(sLine)
        _p.StandardInput.Flush()
        Dim sAnswer As String = ""
        Do
            Assert.True(_lines.TryTake(sAnswer, 5000), "no answer to " & sLine)
        Loop Until sAnswer.StartsWith("OK") OrElse sAnswer.StartsWith("ERR")
        Assert.StartsWith("OK", sAnswer)
    End Sub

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
                ' already gone
            End Try
        End If
        _p.Dispose()
    End Sub

End Class

''' <summary>
''' Answers the framework's message boxes (MsgBox of a failure path) with OK after a few seconds and
''' keeps their texts, as DialogGuard does, but leaves the program's own modal dialogs (frmIECCom of
''' an IEC read) to run to their end.
''' </summary>
Friend NotInheritable Class MsgBoxGuard
    Implements IDisposable

    Public ReadOnly Shown As New List(Of String)
    Private ReadOnly _timer As New Timer With {.Interval = 2000}

    Public Sub New()
        AddHandler _timer.Tick, AddressOf OnTick
        _timer.Start()
    End Sub

    Private Sub OnTick(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal AndAlso f.GetType().Assembly Is GetType(Form).Assembly Then
                Shown.Add(String.Join(" ", f.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
                    Where(Function(fi) fi.FieldType Is GetType(String)).Select(Function(fi) CStr(fi.GetValue(f)))))
                f.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Stop()
        _timer.Dispose()
    End Sub

End Class
