Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' VC-Funktionen and Passwörter: each job from its menu handler in mdivc, through the form's own
''' buttons and frmSend, against the volume corrector stand-in stubs/VCSim on a pseudo terminal as
''' COM1. A read shows the stand-in's values; a write is seen in the stand-in's memory.
''' </summary>
Public Class VCFunctionJobTests

    ''' <summary>
    ''' Passwörter > Passwort eingeben: the FTL code gives the FTL right and shows the open
    ''' calibration switch in the status bar; Eichebene schließen reaches the device.
    ''' </summary>
    <Fact>
    Public Sub PasswordLogin_ShowsRightsAndSwitch_CloseLevelReachesDevice()
        Using vc As VCFunctionSim = StartProgram(""), guard As New VCFunctionDialogs()
            Try
                basMain.MymdiVC.mnuPasswordLogin_Click(Nothing, EventArgs.Empty)
                Dim f As frmPasswordLogin = Application.OpenForms.OfType(Of frmPasswordLogin)().Single()
                Assert.False(basConstants.gVCPCState.Rights.fFTL)
                f.txtFTL.Text = "4711"
                Click(f, "cmdPasswordLoginOK_Click")
                Assert.True(basConstants.gVCPCState.Rights.fFTL, guard.ToString())
                Assert.True(basConstants.gVCPCState.Rights.fEichschalter)
                Assert.Equal(Drawing.Color.FromArgb(255, 0, 192, 0), LightOf(3))      ' MIROZO (FTL) green
                Assert.Equal(Drawing.Color.FromArgb(255, 0, 192, 0), LightOf(2))      ' calibration switch open
                Assert.Equal(Drawing.Color.FromArgb(255, 224, 0, 0), LightOf(5))      ' no customer code: red
                Assert.True(basMain.MymdiVC.mnuCloseLegmet.Enabled)

                Dim iZst As Integer = CInt(vc.Get("ORDNRZSTNEW"))
                basMain.MymdiVC.mnuCloseLegmet_Click(Nothing, EventArgs.Empty)
                Assert.Equal(iZst + 1, CInt(vc.Get("ORDNRZSTNEW")))     ' Eichschloss ZU
                Assert.Empty(guard.Shown)
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Passwörter > Passwort ändern: old and new customer code given, the device holds the new one.
    ''' </summary>
    <Fact>
    Public Sub PasswordChange_WritesNewCustomerCode()
        Using vc As VCFunctionSim = StartProgram(""), guard As New VCFunctionDialogs()
            Try
                basMain.MymdiVC.mnuPasswordChange_Click(Nothing, EventArgs.Empty)
                Dim f As frmPasswordChange = VCModul.My.MyProject.Forms.frmPasswordChange
                f.txtCustomerOldPassword.Text = "2222"
                f.txtCustomerNewPassword.Text = "3333"
                f.txtCustomerRepeatNewPassword.Text = "3333"
                Click(f, "cmdPasswordChangeOK_Click")
                Assert.True(basConstants.VCCommOK, guard.ToString())
                Assert.Equal("3333", vc.Get("PASSWORDCHANGECUSTOMER"))
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' VC-Funktionen > VC-Einstellungen: shows the device's settings, writes a changed board
    ''' number, and initialises the pressure sensor from its file in the Sensor folder.
    ''' </summary>
    <Fact>
    Public Sub Settings_ShowsDevice_WritesBoardNumber_InitialisesPSensorFromFile()
        Using vc As VCFunctionSim = StartProgram("4711"), guard As New VCFunctionDialogs()
            Try
                basMain.MymdiVC.mnuAdjustmentsVC_Click(Nothing, EventArgs.Empty)
                Dim f As frmSettings = Application.OpenForms.OfType(Of frmSettings)().Single()
                Assert.Equal("PL-260815-07", f.txtBoardNumber.Text)
                Assert.Equal("P2608150", f.txtPID.Text)
                Assert.Equal(New Date(2026, 8, 1), f.dtpFactoryYear.Value.Date)

                f.txtBoardNumber.Text = "PL-990001"
                Click(f, "cmdOK_Click")
                Assert.True(basConstants.VCCommOK, guard.ToString())
                Assert.Equal("PL-990001", vc.Get("BOARDNUMBER"))

                File.WriteAllLines(Path.Combine(basMain.GetSensorDir().Replace("\"c, "/"c), "SP2608150.DAT"),
                                   {"Drucksensor P2608150", "Typ A", "Datum 01.12.2026", "6", "Kennlinie", "B00=1.25", "B01=0.5", "B10=-0.125"})
                f.ckbPID.Checked = True
                Click(f, "cmdInit_Click")
                Assert.True(basConstants.VCCommOK, guard.ToString())
                Assert.Equal(1.25, CDbl(Val(vc.Get("PSENSB00"))), 6)
                Assert.Equal(-0.125, CDbl(Val(vc.Get("PSENSB10"))), 6)
                Assert.Equal(6.0, CDbl(Val(vc.Get("PMAX"))), 6)
                Assert.Contains(guard.Shown, Function(s) s.Contains(FLanguageUtils.GetItem(2391, "Sensor-Parameter geschrieben", "")))
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' VC-Funktionen > Aktuelle Werte: the counters as the device holds them; a counter set in the
    ''' form is written, and Vb-Diff is set to 0.
    ''' </summary>
    <Fact>
    Public Sub LatestValues_ShowsCounters_SetsCounter()
        Using vc As VCFunctionSim = StartProgram("4711"), guard As New VCFunctionDialogs()
            Try
                basMain.MymdiVC.mnuVCFunctionsLatestValues_Click(Nothing, EventArgs.Empty)
                Dim f As frmLatestValues = VCModul.My.MyProject.Forms.frmLatestValues
                Assert.Equal(12345.678, CDbl(f.txtVb.Text), 3)
                Assert.Equal(1.01325, CDbl(f.txtPressure.Text), 4)

                f.txtVb.Text = CStr(20000.5)
                Click(f, "cmdOK_Click")
                Assert.True(basConstants.VCCommOK, guard.ToString())
                Assert.Equal(20000.5, CDbl(Val(vc.Get("VB"))), 3)
                Assert.Equal(20000.5, CDbl(f.txtVb.Text), 3)

                Click(f, "cmdvbDiff0_Click")
                Assert.Equal(0.0, CDbl(Val(vc.Get("VBDIFF"))), 3)
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' VC-Funktionen > Datum/Uhrzeit: the device's clock is shown, in summer mode one hour later and so
    ''' on the next day when that passes midnight; Sync sets it to the PC clock.
    ''' </summary>
    <Fact>
    Public Sub DateTime_ShowsDeviceClock_SyncSetsPcTime()
        Using vc As VCFunctionSim = StartProgram("4711"), guard As New VCFunctionDialogs()
            Try
                vc.Ask("set GETDATE 01.03.2025")
                basMain.MymdiVC.mnuVCFunctionsDateTime_Click(Nothing, EventArgs.Empty)
                Dim f As frmDateTime = Application.OpenForms.OfType(Of frmDateTime)().Single()
                Assert.Equal(New Date(2025, 3, 1), f.dtpDateVC.Value.Date)

                Click(f, "cmdSync_Click")
                Assert.True(basConstants.VCCommOK, guard.ToString())
                Assert.Equal(Today, CDate(vc.Get("GETDATE")).Date)
                Assert.Equal(Today, f.dtpDateVC.Value.Date)
                f.Close()

                ' Summer mode at 23:30 device time: shown one hour later, so on the next day.
                vc.Ask("set ACTIVETIMEZONE 1")
                vc.Ask("set PUTDATETIME 01.03.2025 23:30:00")
                basMain.MymdiVC.mnuVCFunctionsDateTime_Click(Nothing, EventArgs.Empty)
                f = Application.OpenForms.OfType(Of frmDateTime)().Single()
                Assert.Equal(New Date(2025, 3, 2, 0, 30, 0), f.dtpDateVC.Value.Date + f.dtpTimeVC.Value.TimeOfDay, TimeSpan.FromMinutes(5))
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' VC-Funktionen > Stromversorgung: capacity as in the device; Batteriewechsel writes today as
    ''' the insert date and clears the running time.
    ''' </summary>
    <Fact>
    Public Sub Battery_ShowsCapacity_ChangeWritesInsertDate()
        Using vc As VCFunctionSim = StartProgram("4711"), guard As New VCFunctionDialogs()
            Try
                basMain.MymdiVC.mnuVCFunctionsBatteryStatus_Click(Nothing, EventArgs.Empty)
                Dim f As frmBattery = Application.OpenForms.OfType(Of frmBattery)().Single()
                Assert.Equal(13000.0, CDbl(f.txtInitCapacity.Text), 3)

                Click(f, "cmdChange_Click")
                Assert.True(basConstants.VCCommOK, guard.ToString())
                Assert.Equal(Today, CDate(vc.Get("BATTERYINSERTDATE")).Date)
                Assert.Equal("0", vc.Get("KERNELTIMERUNNING"))
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' VC-Funktionen > Messwertspeicher MWS: the storage period as in the device; a changed one and
    ''' a changed IEC password (block 111) are written, and Vorbelegen presets the memory.
    ''' </summary>
    <Fact>
    Public Sub MWS_ShowsAndWritesPeriod_Preset()
        Using vc As VCFunctionSim = StartProgram("4711"), guard As New VCFunctionDialogs()
            Try
                basMain.MymdiVC.mnuVCFunctionsMWS_Click(Nothing, EventArgs.Empty)
                Dim f As frmMWS = Application.OpenForms.OfType(Of frmMWS)().Single()
                Assert.Equal(CInt(vc.Get("MP1")) - 1, f.cboMP1.SelectedIndex)

                f.cboMP1.SelectedIndex = If(f.cboMP1.SelectedIndex = 1, 2, 1)
                Dim iNew As Integer = f.cboMP1.SelectedIndex
                f.txtIECPassWord.Text = "135790"
                Click(f, "cmdOK_Click")
                Assert.True(basConstants.VCCommOK, guard.ToString())
                Assert.Equal(CStr(iNew + 1), vc.Get("MP1"))
                Assert.Equal("135790", vc.Get("IECPASSWORD"))

                Click(f, "cmdMWSPreset_Click")
                Assert.Contains(guard.Shown, Function(s) s.Contains(FLanguageUtils.GetItem(1982, "Messwertspeicher erfolgreich vorbesetzt", "")))
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' VC-Funktionen > K-Korrektur: the calorific value is shown; a changed one is written.
    ''' </summary>
    <Fact>
    Public Sub KCorrecter_ShowsAndWritesCalorificValue()
        Using vc As VCFunctionSim = StartProgram("4711"), guard As New VCFunctionDialogs()
            Try
                basMain.MymdiVC.mnuVCFunctionsKCorrecter_Click(Nothing, EventArgs.Empty)
                Dim f As frmKCorrecter = Application.OpenForms.OfType(Of frmKCorrecter)().Single()
                Assert.True(Math.Abs(CDbl(Val(vc.Get("HON"))) - CDbl(f.txtHON.Text)) < 0.001, "txtHON=" & f.txtHON.Text)

                f.txtHON.Text = CStr(11.5)
                Click(f, "cmdKCorrectorOK_Click")
                Assert.True(basConstants.VCCommOK, guard.ToString())
                Assert.Equal(11.5, CDbl(Val(vc.Get("HON"))), 4)
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' VC-Funktionen > Ein-/Ausgänge: Qmax of the Vb input as in the device; a changed one is written.
    ''' </summary>
    <Fact>
    Public Sub ChannelSettings_ShowsAndWritesQmax()
        Using vc As VCFunctionSim = StartProgram("4711"), guard As New VCFunctionDialogs()
            Try
                basMain.MymdiVC.mnuVCFunctionsImpulsionValues_Click(Nothing, EventArgs.Empty)
                Dim f As frmChannelSettings = Application.OpenForms.OfType(Of frmChannelSettings)().Single()
                Assert.Equal(vc.Get("QMAXVB"), f.txtQMaxVb.Text.Trim())

                f.txtQMaxVb.Text = "650"
                Click(f, "cmdChannelSettingsOK_Click")
                Assert.True(basConstants.VCCommOK, guard.ToString())
                Assert.Equal("650", vc.Get("QMAXVB"))
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' VC-Funktionen > Identitäts-Parameter: customer code and place as in the device; changed ones
    ''' are written.
    ''' </summary>
    <Fact>
    Public Sub Ident_ShowsAndWritesCustomerCode()
        Using vc As VCFunctionSim = StartProgram("4711"), guard As New VCFunctionDialogs()
            Try
                basMain.MymdiVC.mnuIdent_Click(Nothing, EventArgs.Empty)
                Dim f As frmIdent = Application.OpenForms.OfType(Of frmIdent)().Single()
                Assert.Equal("4711-0815", f.txtCustomerCode.Text.Trim())
                Assert.Equal("Rheinau Nord", f.txtMesurePlace.Text.Trim())

                f.txtCustomerCode.Text = "K-2027"
                Click(f, "cmdOK_Click")
                Assert.True(basConstants.VCCommOK, guard.ToString())
                Assert.Equal("K-2027", vc.Get("CUSTOMERCODE"))
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' VC-Funktionen > Schnittstellen: the optical interface's baud rate as in the device; a changed
    ''' one is written, and the IEC mode "fest" is written and read back.
    ''' </summary>
    <Fact>
    Public Sub Interfaces_ShowsAndWritesBaudrate()
        Using vc As VCFunctionSim = StartProgram("4711"), guard As New VCFunctionDialogs()
            Try
                basMain.MymdiVC.mnuInterfaces_Click(Nothing, EventArgs.Empty)
                Dim f As frmInterfaces = Application.OpenForms.OfType(Of frmInterfaces)().Single()
                Dim cbo As ComboBox = f._cboVCBaudrate_0
                Assert.Equal(CInt(vc.Get("BAUDRATE")) - 1, cbo.SelectedIndex)

                cbo.SelectedIndex = If(cbo.SelectedIndex = 1, 2, 1)
                Dim iNew As Integer = cbo.SelectedIndex
                f._optTransfer_1.Checked = True     ' IEC fest
                Click(f, "cmdOK_Click")
                Assert.True(basConstants.VCCommOK, guard.ToString())
                Assert.Equal(CStr(iNew + 1), vc.Get("BAUDRATE"))
                Assert.True(f._optTransfer_1.Checked)   ' read back from the device's code
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' VC-Funktionen > Meldungen/Logbücher/ZST: a VC3 gets frmLogs; the other logbook read over
    ''' IEC lists the device's restart entry, is saved as CSV in MWSSave, acknowledged and deleted.
    ''' </summary>
    <Fact>
    Public Sub Logs_ReadAcknowledgeSaveDelete()
        Using vc As VCFunctionSim = StartProgram("4711"), guard As New VCFunctionDialogs()
            Try
                basMain.MymdiVC.mnuMeld_Click(Nothing, EventArgs.Empty)
                Dim f As frmLogs = Application.OpenForms.OfType(Of frmLogs)().Single()
                Assert.True(basConstants.VCCommOK, guard.ToString())

                f.Tab1.SelectedIndex = 1
                Click(f, "cmdReadLog_Click")
                Assert.NotEqual(0, f._lvLog_1.Items.Count)

                Click(f, "cmdSave_Click")
                Dim aCsv As String() = Directory.GetFiles(Path.Combine(basMain.DataDir, "MWSSave"), "*.CSV")
                Assert.True(aCsv.Length = 1, guard.ToString())
                Dim sCsv As String = aCsv(0)
                Assert.Contains(f._lvLog_1.Items(0).Text, File.ReadAllText(sCsv))
                ' each row: the entry's text, then its shown columns
                Assert.StartsWith(f._lvLog_1.Items(0).Text & "," & f._lvLog_1.Items(0).SubItems(1).Text, File.ReadAllLines(sCsv)(0))

                Click(f, "cmdAck_Click")
                Assert.True(basConstants.VCCommOK, guard.ToString())
                Click(f, "cmdDel_Click")
                Assert.True(basConstants.VCCommOK, guard.ToString())
                Click(f, "cmdReadLog_Click")
                Assert.Equal(0, f._lvLog_1.Items.Count)
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' VC-Funktionen > Übersicht (behind the licence check, opened as its handler does): the first
    ''' IEC read shows the device's pressure and date.
    ''' </summary>
    <Fact>
    Public Sub Dashboard_ShowsIecValues()
        Using vc As VCFunctionSim = StartProgram(""), guard As New VCFunctionDialogs()
            Try
                vc.Ask("set PRESSURE 1.4321")
                basMain.MymdiVC.mnuDashboard_Click(Nothing, EventArgs.Empty)
                Dim f As frmAktuell = Application.OpenForms.OfType(Of frmAktuell)().Single()
                Dim lbl As Control = FindTagged(f, "PRESSURE")
                Assert.True(WaitFor(Function() lbl.Text.Contains("1.432") OrElse lbl.Text.Contains("1,432")), lbl.Text & " " & guard.ToString())
                Dim sDate As String = vc.Get("GETDATE")
                Assert.True(WaitFor(Function() FindTagged(f, "GETDATE").Text = sDate), FindTagged(f, "GETDATE").Text)
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ' ---------------------------------------------------------------------------------------------

    ''' <summary>
    ''' Fresh data folder, the stand-in on a pseudo terminal as COM1, and the program as Main leaves
    ''' it; sFTL is the FTL code as Passwort eingeben leaves it (none: "").
    ''' </summary>
    Private Shared _ciBefore As Globalization.CultureInfo

    Private Shared Function StartProgram(ByVal sFTL As String) As VCFunctionSim
        TestData.NewDataDir()
        ' The regional settings the program is written for (dates dd.MM.yyyy, decimal comma).
        _ciBefore = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Dim vc As New VCFunctionSim()
        Kernel32.WritePrivateProfileString("CommunicationVC2Modul", "Devices", vc.Link, basMain.GetVCIniFile())
        Kernel32.WritePrivateProfileString("CommunicationVC2Modul", "Interface", "Interface1", basMain.GetVCIniFile())
        Try
            basMain.MymdiVC = New mdivc()
        Catch
            vc.Dispose()
            Throw
        End Try
        basConstants.gCInit()
        basConstants.User = "Prüfer"
        basConstants.City = "Rheinau"
        Assert.True(basDatabase.InitFirmwareDB())
        basMain.SetProtDir()
        basMain.SetSaveDir()
        Directory.CreateDirectory(basConstants.SaveDir.Replace("\"c, Path.DirectorySeparatorChar))
        basConstants.FTLPW = sFTL
        basConstants.SupplierPW = ""
        basConstants.CustomerPW = ""
        basMain.MymdiVC.Show()
        Return vc
    End Function

    Private Shared Sub StopProgram()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f IsNot basMain.MymdiVC AndAlso Not f.IsDisposed Then f.Close()
        Next
        basMain.MymdiVC.ClosePort()
        basMain.MymdiVC.Close()
        basMain.MymdiVC.Dispose()
        basMain.MymdiVC = Nothing
        basConstants.FTLPW = ""
        Threading.Thread.CurrentThread.CurrentCulture = _ciBefore
    End Sub

    ''' <summary>Colour in the middle of a status bar panel's light.</summary>
    Private Shared Function LightOf(ByVal iPanel As Integer) As Drawing.Color
        Return CType(basMain.MymdiVC.StatusBar1.Items(iPanel).Image, Drawing.Bitmap).GetPixel(8, 8)
    End Function

    ''' <summary>A button of the form as the user clicks it.</summary>
    Private Shared Sub Click(ByVal f As Form, ByVal sHandler As String)
        f.GetType().GetMethod(sHandler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(f, {Nothing, EventArgs.Empty})
    End Sub

    Private Shared Function FindTagged(ByVal parent As Control, ByVal sTag As String) As Control
        For Each c As Control In parent.Controls
            If CStr(c.Tag) = sTag Then Return c
            Dim found As Control = FindTagged(c, sTag)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Private Shared Function WaitFor(ByVal cond As Func(Of Boolean), Optional ByVal iSeconds As Integer = 20) As Boolean
        Dim dtEnd As Date = Now.AddSeconds(iSeconds)
        While Not cond() AndAlso Now < dtEnd
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return cond()
    End Function

End Class

''' <summary>
''' Answers the program's message boxes as a user who agrees (Yes, else OK), closes its error
''' dialog (frmError), keeping each text for the asserts, and cancels a transfer stuck for a minute.
''' </summary>
Friend NotInheritable Class VCFunctionDialogs
    Implements IDisposable

    Public ReadOnly Shown As New List(Of String)
    Private ReadOnly _timer As New Timer With {.Interval = 500}
    Private _dtSend As Date?

    Public Sub New()
        AddHandler _timer.Tick, AddressOf OnTick
        _timer.Start()
    End Sub

    Private Sub OnTick(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Not f.Modal Then Continue For
            If TypeOf f Is frmSend Then
                ' A run that stops answering would hold the test forever: cancel it after a minute.
                If Not _dtSend.HasValue Then _dtSend = Now
                If Now > _dtSend.Value.AddSeconds(60) Then
                    Shown.Add("frmSend hung")
                    _dtSend = Nothing
                    CType(f, frmSend).cmdStatusCancel_Click(Nothing, EventArgs.Empty)
                End If
                Continue For
            End If
            If TypeOf f Is frmError Then
                Dim fe As frmError = CType(f, frmError)
                Shown.Add("frmError: " & fe.txtErrorMessage.Text & " (" & fe.txtBlocReceived.Text & ")")
                f.Close()
            ElseIf f.GetType().Assembly Is GetType(Form).Assembly Then
                Shown.Add(String.Join(" ", f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).
                    Where(Function(fi) fi.FieldType Is GetType(String)).Select(Function(fi) CStr(fi.GetValue(f)))).Trim())
                Dim fiButtons As FieldInfo = f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).
                    FirstOrDefault(Function(fi) fi.FieldType Is GetType(MessageBoxButtons))
                Dim eButtons As MessageBoxButtons = If(fiButtons Is Nothing, MessageBoxButtons.OK, CType(fiButtons.GetValue(f), MessageBoxButtons))
                f.DialogResult = If(eButtons = MessageBoxButtons.YesNo OrElse eButtons = MessageBoxButtons.YesNoCancel, DialogResult.Yes, DialogResult.OK)
            End If
        Next
        If Not Application.OpenForms.OfType(Of frmSend)().Any(Function(x) x.Visible) Then _dtSend = Nothing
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
''' stubs/VCSim on a new pseudo terminal (Link, the program's COM1); Ask passes a control line and
''' returns its answer, Get a value of the device memory; Dispose ends it and its socat.
''' </summary>
Friend NotInheritable Class VCFunctionSim
    Implements IDisposable

    Public ReadOnly Link As String
    Private ReadOnly _p As Process
    Private ReadOnly _lines As New BlockingCollection(Of String)
    Private _iSocat As Integer

    Public Sub New()
        Link = Path.Combine(Path.GetTempPath(), "vcf-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Dim sExe As String = ""
        While d IsNot Nothing AndAlso Not File.Exists(sExe)
            sExe = Path.Combine(d.FullName, "stubs", "VCSim", "bin", "Debug", "net48", "VCSim.exe")
            d = d.Parent
        End While
        Dim psi As New ProcessStartInfo("mono", """" & sExe & """ --pty " & Link)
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
        Assert.StartsWith("OK", sAnswer)
        Return sAnswer
    End Function

    Public Function [Get](ByVal sFunction As String) As String
        Dim s As String = Ask("get " & sFunction)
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
