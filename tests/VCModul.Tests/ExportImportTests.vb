Imports System.Windows.Forms

''' <summary>
''' Datei > Export and Datei > Import from the main window's menu: readouts chosen in the manager move to
''' Export.mdb and from there back into the data database.
''' </summary>
Public Class ExportImportTests

    Private Shared Function Readouts(ByVal sFile As String) As String()
        Return TestData.Query(sFile, "SELECT FACTORYNUMBER FROM Auslesungen ORDER BY FACTORYNUMBER").Select(Function(r) CStr(r(0))).ToArray()
    End Function

    ''' <summary>
    ''' Export copies only the chosen readout into a new Export.mdb; after it was deleted from the data
    ''' database, Import brings it back from that file, and the other readout stays once.
    ''' </summary>
    <Fact>
    Public Sub ExportThenImport_MovesTheChosenReadout()
        DocumentTests.StartProgram()
        Dim sDaten As String = Path.Combine(basMain.DataDir, "Daten.mdb")
        Dim sExport As String = Path.Combine(basMain.DataDir, "Export.mdb")
        Using guard As New DialogGuard()
            Try
                Dim sChosen As String = DocumentTests.StoreReadout("12121212", "2026-05-05 10:00:00", "Ost")
                DocumentTests.StoreReadout("34343434", "2026-05-06 11:00:00", "West")
                basMain.MymdiVC.Show()

                ' Datei > Export: the manager in export mode
                basMain.MymdiVC.mnuFileExport.PerformClick()
                Dim mgr As frmManager = Application.OpenForms.OfType(Of frmManager)().Single()
                Assert.True(mgr.cmdExport.Visible)
                mgr.lsvDevice.Items.Cast(Of ListViewItem)().Single(Function(x) x.Name = sChosen).Selected = True
                mgr.cmdExport.PerformClick()
                Dim prog As frmProgress = Application.OpenForms.OfType(Of frmProgress)().Single()
                Assert.StartsWith("1 / 1 ", prog.lbl1.Text)
                prog.Close()
                mgr.Close()
                Assert.Equal({"12121212"}, Readouts(sExport))

                ' the readout is deleted in the manager
                basMain.MymdiVC.mnuFileManager.PerformClick()
                mgr = Application.OpenForms.OfType(Of frmManager)().Single()
                mgr.lsvDevice.Items.Cast(Of ListViewItem)().Single(Function(x) x.Name = sChosen).Selected = True
                mgr.cmdManagerDelete.PerformClick()
                mgr.Close()
                Assert.Equal({"34343434"}, Readouts(sDaten))

                ' Datei > Import: the file dialog proposes Export.mdb; the manager lists its readouts
                Using answer As New FileDialogAnswer()
                    basMain.MymdiVC.mnuFileImport.PerformClick()
                    Assert.Equal(1, answer.Count)
                End Using
                mgr = Application.OpenForms.OfType(Of frmManager)().Single()
                Assert.Equal({sChosen}, mgr.lsvDevice.Items.Cast(Of ListViewItem)().Select(Function(x) x.Name).ToArray())
                mgr.lsvDevice.Items(0).Selected = True
                mgr.cmdExport.PerformClick()
                prog = Application.OpenForms.OfType(Of frmProgress)().Single()
                Assert.StartsWith("1 / 1 ", prog.lbl1.Text)
                prog.Close()
                mgr.Close()
                Assert.Equal({"12121212", "34343434"}, Readouts(sDaten))
            Finally
                DocumentTests.StopProgram()
            End Try
            ' the delete question of the manager, answered with OK
            Assert.Single(guard.Shown)
        End Using
    End Sub

End Class
