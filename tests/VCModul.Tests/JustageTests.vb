Imports System.Windows.Forms

''' <summary>
''' Prüfung > Justage (frmJustage with frmDocSelect): the points of a stored series test marked for
''' the adjustment are fitted, the new sensor coefficients are written to the volume corrector stand-in
''' stubs/VCSim and the PMD/TMD files are written; and the fit the adjustment rests on
''' (basEichung.fit).
''' </summary>
Public Class JustageTests

    ''' <summary>
    ''' Justage of a VC: the device is identified (IEC) and read (VC protocol), the series test is
    ''' chosen in frmDocSelect; the pressure points, 2 mbar + 0.1 % too high, give the P-Korrektur
    ''' -2.00 mbar and gain 0.9990; Justage writes PSENSB00/PSENSB01 and TSENSORADJUST into the
    ''' device, appends the sensor's PMD file and writes its TMD file.
    ''' </summary>
    <Fact>
    Public Sub Justage_FitsMarkedPoints_WritesCoefficientsAndSensorFiles()
        TestData.NewDataDir()
        Using vc As New SerialStandIn("VCSim", ""), guard As New MsgBoxGuard(), docSel As DialogAnswer(Of frmDocSelect) = FirstSeriesTest()
            StartWith(vc)
            Try
                ' {PSoll, PRESSURE, TSoll, TEMPERATURE}: P 2 mbar + 0.1 % high, T 0.3 K high
                Dim sUID As String = SerTestJobTests.StoreSeriesTest("26081501", {
                    New Double() {1.0, 1.003, 0, 0.3}, New Double() {2.5, 2.5045, 30, 30.3}, New Double() {4.0, 4.006, 60, 60.3}}, True)

                ' the pressure sensor's file as production leaves it (first four lines: header)
                Dim sSensor As String = Path.Combine(basMain.DataDir, "Sensor")
                File.WriteAllLines(Path.Combine(sSensor, "SP2608150.PMD"), {"", "P2608150", "STS", "5", "B00 = 0.0"})

                basMain.MymdiVC.mnuTestVCJustage_Click(Nothing, EventArgs.Empty)
                Assert.True(docSel.Done, String.Join(" | ", guard.Shown))
                Dim f As frmJustage = Application.OpenForms.OfType(Of frmJustage)().Single()
                Application.DoEvents()
                Assert.Equal(sUID, f.key)
                Assert.Equal("26081501", f.FactoryNumber.Text)
                Assert.Equal("-2.00", f.txtOffset.Text)
                Assert.Equal("0.9990", f.txtGain.Text)
                Assert.Equal("-0.30", f.txtTOffset.Text)
                Assert.True(f.cmdJustage.Enabled)

                f.cmdJustage.PerformClick()
                Assert.Equal(-0.002, CDbl(Val(vc.Query("PSENSB00"))), 6)
                Assert.Equal(0.999, CDbl(Val(vc.Query("PSENSB01"))), 6)
                Assert.Equal(-0.3, CDbl(Val(vc.Query("TSENSORADJUST"))), 6)

                Dim sPMD As String = File.ReadAllText(Path.Combine(sSensor, "SP2608150.PMD"))
                Assert.StartsWith(vbLf & "P2608150" & vbLf & "STS" & vbLf & "5" & vbLf & "B00 = 0.0" & vbLf & vbLf & "P2608150", sPMD.Replace(vbCr, ""))
                Assert.Contains("B00 = -0.00200000000", sPMD)
                Assert.Contains("B01 = 0.99900000000", sPMD)
                Dim sTMD As String() = File.ReadAllLines(Directory.GetFiles(sSensor, "TFT2608151.TMD*").Single())
                Assert.Equal("T2608151", sTMD(0))
                Assert.Equal(-0.3, CDbl(sTMD(2)), 6)
                ' the points are released after the adjustment
                Assert.All(TestData.Query(SerTestJobTests.DataFile(), "SELECT PVerw, TVerw FROM Messpunkte"), Sub(r) Assert.False(CBool(r(0)) Or CBool(r(1))))
                Assert.Empty(guard.Shown)
            Finally
                SerTestJobTests.StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Pressure points too close together: the question is answered No and the T correction is not
    ''' shown; once the pressure points are chosen anew (one left), it is.
    ''' </summary>
    <Fact>
    Public Sub Justage_PressurePointsTooClose_TCorrectionShownOncePointsChosenAnew()
        TestData.NewDataDir()
        Using vc As New SerialStandIn("VCSim", ""), guard As New MsgBoxGuard(), docSel As DialogAnswer(Of frmDocSelect) = FirstSeriesTest()
            StartWith(vc)
            Try
                SerTestJobTests.StoreSeriesTest("26081501", {New Double() {1.0, 1.003, 0, 0.3}, New Double() {1.1, 1.1033, 60, 60.3}}, True)
                basMain.MymdiVC.mnuTestVCJustage_Click(Nothing, EventArgs.Empty)
                Dim f As frmJustage = Application.OpenForms.OfType(Of frmJustage)().Single()
                Application.DoEvents()
                Assert.Contains(guard.Shown, Function(s) s.Contains("P-Messpunkte zu nahe"))
                Assert.NotEqual("-0.30", f.txtTOffset.Text)

                Using points As New DialogAnswer(Of frmMeasurePtSel)(Sub(d)
                                                                        d.lvMPSelect.Items(1).Checked = False
                                                                        d.cmdOK.PerformClick()
                                                                    End Sub)
                    f.cmdSelectMeasurePts(0).PerformClick()
                    Assert.True(points.Done)
                End Using
                Assert.Equal("-0.30", f.txtTOffset.Text)
                Assert.Single(guard.Shown)
            Finally
                SerTestJobTests.StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' frmDocSelect answered with its first series test, as a user picks it.
    ''' </summary>
    Private Shared Function FirstSeriesTest() As DialogAnswer(Of frmDocSelect)
        Return New DialogAnswer(Of frmDocSelect)(Sub(d)
                                                     d.lsvProc.Items(0).Focused = True
                                                     d.cmdSelect.PerformClick()
                                                 End Sub)
    End Function

    ''' <summary>
    ''' The stand-in on the program's VC port, and the program started.
    ''' </summary>
    Private Shared Sub StartWith(ByVal vc As SerialStandIn)
        SerTestJobTests.WriteIni(basMain.GetVCIniFile(), "CommunicationVC2Modul", "Devices", vc.Link)
        SerTestJobTests.WriteIni(basMain.GetVCIniFile(), "CommunicationVC2Modul", "Interface", "Interface1")
        SerTestJobTests.StartProgram()
    End Sub

    ''' <summary>
    ''' basEichung.fit: points scattered evenly about the line y = 0.002 + 0.001 x give back its
    ''' offset and gain.
    ''' </summary>
    <Fact>
    Public Sub Fit_NoisyPointsAboutLine_GiveItsOffsetAndGain()
        Dim x() As Double = {0, 1, 2, 3, 4, 5, 6}
        Dim noise() As Double = {0, 0.0003, -0.0003, -0.0003, 0.0003, 0.0002, -0.0002}
        Dim y(6) As Double
        For i As Integer = 1 To 6
            y(i) = 0.002 + 0.001 * x(i) + noise(i)
            basEichung.sigvalues(i) = 1
        Next
        Dim a, b As Double
        basEichung.fit(x, y, basEichung.sigvalues, 6, a, b)
        Assert.Equal(0.002, a, 4)
        Assert.Equal(0.001, b, 4)
        ' a point far off the line with a large sigma hardly moves the fit
        ReDim Preserve x(7)
        ReDim Preserve y(7)
        x(7) = 7 : y(7) = 1.0
        basEichung.sigvalues(7) = 1000
        basEichung.fit(x, y, basEichung.sigvalues, 7, a, b)
        Assert.Equal(0.002, a, 4)
        Assert.Equal(0.001, b, 4)
    End Sub

    ''' <summary>
    ''' basEichung.fit with all points at one x (one pressure only): no gain, the offset is the mean.
    ''' </summary>
    <Fact>
    Public Sub Fit_AllPointsAtOneX_GiveNoGainAndMeanOffset()
        Dim x() As Double = {0, 2.5, 2.5, 2.5}
        Dim y() As Double = {0, 0.001, 0.002, 0.003}
        Dim sig() As Double = {0, 1, 1, 1}
        Dim a, b As Double
        basEichung.fit(x, y, sig, 3, a, b)
        Assert.Equal(0.0, b)
        Assert.Equal(0.002, a, 9)
    End Sub

End Class

''' <summary>
''' Answers one modal dialog of type T with the given action once it is shown (e.g. frmDocSelect
''' of the Justage), the way a user would; Done tells whether it came.
''' </summary>
Friend NotInheritable Class DialogAnswer(Of T As Form)
    Implements IDisposable

    Public Done As Boolean
    Private ReadOnly _action As Action(Of T)
    Private ReadOnly _timer As New Timer With {.Interval = 300}

    Public Sub New(ByVal action As Action(Of T))
        _action = action
        AddHandler _timer.Tick, AddressOf OnTick
        _timer.Start()
    End Sub

    Private Sub OnTick(sender As Object, e As EventArgs)
        Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso x.Modal)
        If f Is Nothing Then Exit Sub
        _timer.Stop()
        Done = True
        _action(f)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Stop()
        _timer.Dispose()
    End Sub

End Class

''' <summary>
''' "get &lt;function&gt;" on a running stand-in of NormaleTests' SerialStandIn: the value it holds.
''' </summary>
Friend Module StandInQuery

    <Runtime.CompilerServices.Extension>
    Public Function Query(ByVal s As SerialStandIn, ByVal sFunction As String) As String
        Const flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim p As Diagnostics.Process = CType(GetType(SerialStandIn).GetField("_p", flags).GetValue(s), Diagnostics.Process)
        Dim lines As Collections.Concurrent.BlockingCollection(Of String) = CType(GetType(SerialStandIn).GetField("_lines", flags).GetValue(s), Collections.Concurrent.BlockingCollection(Of String))
        p.StandardInput.WriteLine("get " & sFunction)
        p.StandardInput.Flush()
        Dim sLine As String = ""
        Do
            Assert.True(lines.TryTake(sLine, 5000), "no answer to get " & sFunction)
        Loop Until sLine.StartsWith("OK") OrElse sLine.StartsWith("ERR")
        Return sLine.Substring(sLine.IndexOf("="c) + 1)
    End Function

End Module
