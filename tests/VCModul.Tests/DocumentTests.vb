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
    ''' The readout report after VC-Daten lesen (PDFReport.Auslesung, as frmAllData.ShowData calls it):
    ''' the current readout's document is stored in the Protokoll folder and shown, with the device time
    ''' of summer mode as a time of day also when it passes midnight.
    ''' </summary>
    <Fact>
    Public Sub ReadoutReport_ShowsCurrentReadoutDocument()
        StartProgram()
        Using guard As New DialogGuard()
            Try
                Dim sUID As String = StoreReadout("55555555", "2026-07-01 12:30:00", "Station 7")
                ' Device clock at 23:30 winter time in summer mode: shown one hour later, past midnight.
                Assert.True(basMain.ADODatenDB.FindRec("Auslesungen", sUID, , True))
                basMain.ADODatenDB.PutValue("GETTIME", "23:30:00")
                basMain.ADODatenDB.PutValue("ACTIVETIMEZONE", 1)
                basMain.ADODatenDB.grsData.Close()
                ' frmAllData.WriteData keeps the readout's identity in AktAuslesung.
                basAktDaten.AktAuslesung.UID = sUID
                basAktDaten.AktAuslesung.FactoryNumber = "55555555"
                basAktDaten.AktAuslesung.DateTime = "2026-07-01 12:30:00"
                basAktDaten.AktAuslesung.CustomerCode = "K55555555"
                basAktDaten.AktAuslesung.MeasurePlace = "Station 7"

                PDFReport.Auslesung(sUID)
                Application.DoEvents()

                Dim sFile As String = Assert.Single(ProtFiles())
                Assert.Equal("55555555_2026-07-01_1230_Station 7_A.htm", Path.GetFileName(sFile))
                Dim doc As frmDocument = Application.OpenForms.OfType(Of frmDocument)().Single()
                Assert.Equal("Auslesung", doc.DocumentType)
                Assert.Contains("55555555", ShownText(doc))
                Assert.Contains("K55555555", ShownText(doc))
                Assert.Contains("00:30:00", ShownText(doc))
                Assert.DoesNotContain("1899", ShownText(doc))
            Finally
                StopProgram()
            End Try
            Assert.Empty(guard.Shown)
        End Using
    End Sub

    ''' <summary>
    ''' A document's Drucken with the default PrintPrompt=1 shows the pages in the print preview, whose printer
    ''' button prints them to the default printer; the printed page holds the document's data (the printer
    ''' stand-in of scripts/printer.sh writes it as PDF).
    ''' </summary>
    <Fact>
    Public Sub DocumentPrint_FromPreviewReachesDefaultPrinter()
        Dim sOut As String = PrinterOutputFolder()
        StartProgram()
        Using dlg As New ModalDriver()
            Try
                Dim sUID As String = StoreReadout("66666666", "2026-08-02 08:15:00", "Druckort")
                Dim frm As New frmManager
                frm.Show()
                frm.lsvDevice.Items.Cast(Of ListViewItem)().Single(Function(x) x.Name = sUID).Selected = True
                frm.cmdSelect.PerformClick()
                Dim doc As frmDocument = Application.OpenForms.OfType(Of frmDocument)().Single()

                Dim aBefore As String() = Directory.GetFiles(sOut, "*.pdf")
                dlg.On(Of PrintPreviewDialog)(Sub(p)
                                                  Dim tb As ToolBar = p.Controls.OfType(Of ToolBar)().Single()
                                                  GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tb, {New ToolBarButtonClickEventArgs(tb.Buttons(0))})
                                                  p.Close()
                                              End Sub)
                doc.cmdPrint.PerformClick()
                Assert.True(dlg.Shown.Count = 0, dlg.ToString())
                Dim sPdf As String = WaitForNewPdf(sOut, aBefore)
                Dim sText As String = ReportTests.PdfText(sPdf)
                Assert.Contains("66666666", sText)
                Assert.Contains("Druckort", sText)
            Finally
                StopProgram()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Output folder of the cups-pdf printer stand-in (Debian's default: PDF in the printing user's home).
    ''' </summary>
    Friend Shared Function PrinterOutputFolder() As String
        Dim ps As New Drawing.Printing.PrinterSettings()
        Assert.True(ps.IsValid AndAlso ps.PrinterName <> "", "no default printer: start scripts/printer.sh")
        Return Directory.CreateDirectory(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")).FullName
    End Function

    ''' <summary>
    ''' The first PDF that is not in aBefore and is completely written.
    ''' </summary>
    Friend Shared Function WaitForNewPdf(ByVal sOut As String, ByVal aBefore As String()) As String
        For i As Integer = 1 To 150
            Dim sNew As String = Directory.GetFiles(sOut, "*.pdf").Except(aBefore).FirstOrDefault()
            If sNew IsNot Nothing AndAlso File.ReadAllText(sNew).Contains("%%EOF") Then Return sNew
            Threading.Thread.Sleep(200)
        Next
        Throw New TimeoutException("nothing printed to " & sOut)
    End Function

    ''' <summary>
    ''' Text the document window shows: the WebBrowser's document, or the text view in its place.
    ''' </summary>
    Friend Shared Function ShownText(ByVal doc As frmDocument) As String
        If doc.htmldocument.Visible AndAlso doc.htmldocument.Document IsNot Nothing Then Return doc.htmldocument.Document.Body.InnerText
        Return String.Join(vbLf, doc.Panel1.Controls.OfType(Of TextBox)().Select(Function(t) t.Text))
    End Function

End Class
