Imports System.Windows.Forms

''' <summary>
''' Documents of stored readouts: Datei > Manager opens one (frmManager → frmDocument), the readout report
''' after VC-Daten lesen (PDFReport.Auslesung) and printing a document to the default printer.
''' </summary>
Public Class DocumentTests

    ''' <summary>
    ''' A readout as frmAllData.WriteData stores it; returns its UID.
    ''' </summary>
    Friend Shared Function StoreReadout(ByVal sFNr As String, ByVal sPCTime As String, ByVal sPlace As String) As String
        Dim db As clsADOData = basMain.ADODatenDB
        db.sUID = db.NewRecord("Auslesungen")
        db.grsData.Close()
        Assert.True(db.FindRec("Auslesungen", db.sUID, , True))
        db.PutValue("PCTIME", sPCTime)
        db.PutValue("FACTORYNUMBER", CObj(sFNr))
        db.PutValue("CUSTOMERCODE", "K" & sFNr)
        db.PutValue("MEASUREPLACE", sPlace)
        db.PutValue("FIRMWARE", "VC3 V2.10")
        db.PutValue("VB", CDbl(12345.5))
        Dim sUID As String = db.grsData.Fields("UID").Value.ToString()
        db.grsData.Close()
        ' A device answers every function: the columns not set above get 0.
        Using con As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Path.Combine(basMain.DataDir, "Daten.mdb") & ";Version=3;")
            con.Open()
            Dim lstCols = TestData.Query(Path.Combine(basMain.DataDir, "Daten.mdb"), "PRAGMA table_info(Auslesungen)")
            For Each col In lstCols
                Using cmd = con.CreateCommand()
                    cmd.CommandText = "UPDATE Auslesungen SET """ & CStr(col(1)) & """ = " & If(CStr(col(2)).StartsWith("VARCHAR"), "'0'", "0") & " WHERE """ & CStr(col(1)) & """ IS NULL AND UID = @uid"
                    cmd.Parameters.AddWithValue("@uid", sUID)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        Return sUID
    End Function

    ''' <summary>
    ''' Fresh data folder with its Protokoll folder, the main window and the data database, as Main leaves
    ''' them.
    ''' </summary>
    Friend Shared Sub StartProgram()
        TestData.NewDataDir()
        basMain.MymdiVC = New mdivc()
        basConstants.gCInit()
        basMain.ADODatenDB = New clsADOData("")
        basMain.SetProtDir()
        Directory.CreateDirectory(basConstants.ProtDir.Replace("\"c, Path.DirectorySeparatorChar))
    End Sub

    Friend Shared Sub StopProgram()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f IsNot basMain.MymdiVC Then f.Close()
        Next
        basMain.ADODatenDB.CloseThis()
        basMain.MymdiVC.Dispose()
        basMain.MymdiVC = Nothing
    End Sub

    Private Shared Function ProtFiles() As String()
        Return Directory.GetFiles(basConstants.ProtDir.Replace("\"c, Path.DirectorySeparatorChar), "*.htm")
    End Function

    ''' <summary>
    ''' Manager: the chosen readout opens as its readout document, stored in the Protokoll folder under
    ''' FNr_Datum_hhmm_Messstelle_A.htm and shown with the readout's data.
    ''' </summary>
    <Fact>
    Public Sub Manager_OpensReadoutDocument_StoredInProtokollAndShown()
        StartProgram()
        Using guard As New DialogGuard()
            Try
                StoreReadout("11111111", "2026-03-04 05:06:07", "Werk/Nord")
                Dim sUID As String = StoreReadout("87654321", "2026-12-15 06:40:00", "Werk/Süd")

                Dim frm As New frmManager
                frm.Show()
                Application.DoEvents()
                Assert.Equal(2, frm.lsvDevice.Items.Count)
                Dim li As ListViewItem = frm.lsvDevice.Items.Cast(Of ListViewItem)().Single(Function(x) x.Name = sUID)
                li.Selected = True
                frm.cmdSelect.PerformClick()
                Application.DoEvents()

                ' MeasurePlace loses the characters not allowed in a file name.
                Assert.True(ProtFiles().Length = 1, guard.ToString() & " enabled=" & frm.cmdSelect.Enabled & " files=" & String.Join(",", Directory.GetFiles(basMain.DataDir, "*", SearchOption.AllDirectories)))
                Dim sFile As String = ProtFiles()(0)
                Assert.Equal("87654321_2026-12-15_0640_Werk-Süd_A.htm", Path.GetFileName(sFile))
                Dim sHtml As String = File.ReadAllText(sFile)
                Assert.Contains("87654321", sHtml)
                Assert.Contains("2026", sHtml)

                Dim doc As frmDocument = Application.OpenForms.OfType(Of frmDocument)().Single()
                Assert.True(doc.Visible)
                Dim sShown As String = ShownText(doc)
                Assert.Contains("87654321", sShown)
                Assert.DoesNotContain("<", sShown)
                Assert.Equal(1, frmManager.iDocCount)
                doc.Close()
                Assert.Equal(0, frmManager.iDocCount)
            Finally
                StopProgram()
            End Try
            Assert.Empty(guard.Shown)
        End Using
    End Sub

    ''' <summary>
    ''' Text the document window shows: the WebBrowser's document, or the text view in its place.
    ''' </summary>
    Friend Shared Function ShownText(ByVal doc As frmDocument) As String
        If doc.htmldocument.Visible AndAlso doc.htmldocument.Document IsNot Nothing Then Return doc.htmldocument.Document.Body.InnerText
        Return String.Join(vbLf, doc.Panel1.Controls.OfType(Of TextBox)().Select(Function(t) t.Text))
    End Function

End Class
