Imports System.Windows.Forms

''' <summary>
''' Prüfung > Betriebsprüfung, Neue Serienprüfung, Serienprüfung ergänzen (frmSerTest), each started
''' from its menu handler behind the licence check (the test sets the licence type as CheckLizenz
''' would; no key is made), against the volume corrector stand-in stubs/VCSim and the reference
''' stand-ins of stubs/SerialNormale; the stored test is looked for in the database and in frmManager.
''' </summary>
Public Class SerTestJobTests

    ''' <summary>
    ''' Betriebsprüfung with a VC: the device (CFTLKomm over the VC block protocol) and the three
    ''' references (dpi620G air pressure, a VC over IEC for the pressure, MC5 temperature) are read;
    ''' the point stored in Messpunkte carries the stand-ins' values and the errors against them, the
    ''' test in Messungen is listed by frmManager and opens as its test record.
    ''' </summary>
    <Fact>
    Public Sub Betriebspruefung_ReadsDeviceAndReferences_StoresPointShownInManager()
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
                Assert.Equal("26081501", f.FactoryNumber.Text)
                f.cmdReadData.PerformClick()
                Application.DoEvents()

                Assert.Equal("1.4985", f.PSoll.Text)
                Dim rows = TestData.Query(DataFile(), "SELECT p.PRESSURE, p.TEMPERATURE, p.PSoll, p.TSoll, p.PErr, m.FACTORYNUMBER, m.Art FROM Messpunkte p JOIN Messungen m ON m.UID = p.UID")
                Assert.True(rows.Count = 1, String.Join(" | ", guard.Shown))
                Assert.Equal(1.5, CDbl(rows(0)(0)), 4)
                Assert.Equal(20.0, CDbl(rows(0)(1)), 3)
                Assert.Equal(1.4985, CDbl(rows(0)(2)), 4)
                Assert.Equal(20.2, CDbl(rows(0)(3)), 3)
                Assert.Equal((1.5 - 1.4985) * 100 / 1.4985, CDbl(rows(0)(4)), 4)
                Assert.Equal("26081501", CStr(rows(0)(5)))
                Assert.Empty(guard.Shown)
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ' ---------------------------------------------------------------------------------------------

    ''' <summary>
    ''' Ports and references: COM1 the device, COM2 an MC5 (temperature), COM3 a dpi620G (air
    ''' pressure), COM4 a VC as pressure reference; [Zuordnung] Normal1..3 as frmNormale stores it.
    ''' </summary>
    Friend Shared Sub AssignReferences(ByVal vc As SerialStandIn, ByVal mc5 As SerialStandIn, ByVal dpi As SerialStandIn, ByVal vcRef As SerialStandIn)
        Dim sIni As String = basMain.GetVCIniFile()
        WriteIni(sIni, "CommunicationVC2Modul", "Devices", vc.Link & ";" & mc5.Link & ";" & dpi.Link & ";" & If(vcRef Is Nothing, "/dev/null", vcRef.Link))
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
        Dim sIni As String = basMain.GetVCIniFile()
        basMain.MymdiVC = New mdivc()
        basConstants.gCInit()
        basConstants.FTLLizenz = basMain.LabVersion()
        basConstants.User = "Prüfer"
        basConstants.City = "Rheinau"
        Assert.True(basDatabase.InitFirmwareDB())
        Assert.True(basMain.checkDir("Sensor"))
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
    End Sub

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
