Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' A device error code reaches the user: the stand-in answers a block it does not know with 801,
''' and frmError shows the block-state text of that code from the shipped FirmwareDB.
''' </summary>
Public Class BlockStateTests

    ''' <summary>
    ''' Hilfe > Expert-Mode, write to block 250 (in no firmware table, so sent as DUMMYCOMMAND): the
    ''' device answers 801, frmError shows "Unbekannte Blocknummer" (Blocstate 801, BSMsgDeutsch).
    ''' </summary>
    <Fact>
    Public Sub ExpertWrite_UnknownBlock_ShowsBlockStateText()
        TestData.NewDataDir()
        Dim ciBefore As Globalization.CultureInfo = Thread.CurrentThread.CurrentCulture
        Using vc As New VCSimProcess(""), dlg As New VCFunctionDialogs()
            Dim sIni As String = basMain.GetVCIniFile()
            SerTestJobTests.WriteIni(sIni, "CommunicationVC2Modul", "Devices", vc.Link)
            SerTestJobTests.WriteIni(sIni, "CommunicationVC2Modul", "Interface", "Interface1")
            SerTestJobTests.StartProgram()
            Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
            Try
                basMain.MymdiVC.mnuExpert_Click(Nothing, Nothing)
                Dim fx As frmExpert = VCModul.My.MyProject.Forms.frmExpert
                fx.txtCommand.Text = "250"
                fx.txtValue.Text = "Halle 9"
                fx.cmdWrite.PerformClick()
                Dim dtEnd As Date = Now.AddSeconds(10)
                While Not dlg.Shown.Any(Function(s) s.StartsWith("frmError")) AndAlso Now < dtEnd
                    Application.DoEvents()
                    Thread.Sleep(20)
                End While
                Assert.Contains("frmError: Unbekannte Blocknummer (801", dlg.ToString())
            Finally
                Thread.CurrentThread.CurrentCulture = ciBefore
                SerTestJobTests.StopProgram()
            End Try
        End Using
    End Sub

End Class
