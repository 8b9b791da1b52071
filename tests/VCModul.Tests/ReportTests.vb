Imports System.Diagnostics
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' The PDF data sheet (htmlExport.CreatePDFReport / _Preview through 003's Utilities.PDFReport) from the
''' shipped template and MWS-Eich data file (004_VCModul/src/Vorlagen).
''' </summary>
Public Class ReportTests

    Private Const C_Template As String = "Betriebsdatenblatt.xml"
    Private Const C_Data As String = "210444_KMU-C_20221117_Eich.xml"

    ''' <summary>
    ''' The shipped Vorlagen folder of the repository, from the test assembly's folder.
    ''' </summary>
    Friend Shared Function ShippedFile(ByVal sName As String) As String
        Return Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "004_VCModul", "src", "Vorlagen", sName))
    End Function

    ''' <summary>
    ''' Utilities.PDFReport names the entry assembly in its program info; Mono gives the test domain none.
    ''' Running an empty program in the domain sets one, as starting VCModul.exe does.
    ''' </summary>
    Friend Shared Sub SetEntryAssembly()
        If Assembly.GetEntryAssembly() IsNot Nothing Then Return
        ' My.Application.Info keeps the assembly that first reads it (without an entry assembly): the program's log does.
        MyLogging.WriteLog("Report test", "INFO")
        Assert.Equal("VCModul", VCModul.My.MyProject.Application.Info.AssemblyName)
        Dim sDir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "vcmodul-host-" & Guid.NewGuid().ToString("N"))).FullName
        Dim ab As Emit.AssemblyBuilder = AppDomain.CurrentDomain.DefineDynamicAssembly(New AssemblyName("VCModulTestHost"), Emit.AssemblyBuilderAccess.Save, sDir)
        Dim tb As Emit.TypeBuilder = ab.DefineDynamicModule("VCModulTestHost", "VCModulTestHost.exe").DefineType("Host", TypeAttributes.Public)
        Dim mb As Emit.MethodBuilder = tb.DefineMethod("Main", MethodAttributes.Public Or MethodAttributes.Static, GetType(System.Void), Type.EmptyTypes)
        mb.GetILGenerator().Emit(Emit.OpCodes.Ret)
        tb.CreateType()
        ab.SetEntryPoint(mb)
        ab.Save("VCModulTestHost.exe")
        AppDomain.CurrentDomain.ExecuteAssembly(Path.Combine(sDir, "VCModulTestHost.exe"))
    End Sub

    ''' <summary>
    ''' Text of a PDF file (poppler's pdftotext), pages separated by form feeds.
    ''' </summary>
    Friend Shared Function PdfText(ByVal sPdf As String) As String
        Dim psi As New ProcessStartInfo("pdftotext", """" & sPdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(psi)
            Dim s As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return s
        End Using
    End Function

    ''' <summary>
    ''' CreatePDFReport writes the data sheet under the template's file name into the export folder; its
    ''' page shows the template's texts with the data file's values, made readable (date, device type).
    ''' </summary>
    <Fact>
    Public Sub CreatePDFReport_WritesDataSheetWithTemplateTextsAndData()
        SetEntryAssembly()
        Dim sDir As String = TestData.NewDataDir()
        Dim sOut As String = Directory.CreateDirectory(Path.Combine(sDir, "Export_Protokolle")).FullName
        Using guard As New DialogGuard()
            Dim exp As New htmlExport
            Try
                Assert.True(exp.CreatePDFReport(sOut, ShippedFile(C_Template), "G989-KMU-MWS", ShippedFile(C_Data), "KMU-C", False), guard.ToString())
            Finally
                exp.Dispose()
            End Try
            Dim sPdf As String = Assert.Single(Directory.GetFiles(sOut, "*.pdf"))
            Assert.StartsWith("210444_Betriebsdatenblatt_", Path.GetFileName(sPdf))
            Dim sText As String = PdfText(sPdf)
            Assert.Contains("Betriebsdatenblatt", sText)
            Assert.Contains("Zustands-Mengenumwerter G989/KMU-C", sText)
            Assert.Contains("Fabriknummer", sText)
            Assert.Contains("210444", sText)
            Assert.Contains("17.11.2022", sText)
            Assert.Contains("GERG MKV H-Gas", sText)
            Assert.Contains("4F2A", sText)
            Assert.DoesNotContain("@#", sText)
            Assert.Empty(guard.Shown)
        End Using
    End Sub

    ''' <summary>
    ''' Double-click on the main window's menu bar: the data sheet preview of the data file under
    ''' CommonAppData\MIROZO (the folder above the data folder) opens with its rendered page.
    ''' </summary>
    <Fact>
    Public Sub MenuBarDoubleClick_ShowsDataSheetPreviewFromDataFolder()
        SetEntryAssembly()
        Dim sRoot As String = Path.Combine(Path.GetTempPath(), "vcmodul-mirozo-" & Guid.NewGuid().ToString("N"))
        Dim sDataDir As String = TestData.NewDataDir()
        ' The data folder as CommonAppData\MIROZO\VCModul, with the installed template and data file beside it.
        Directory.CreateDirectory(sRoot)
        Directory.Move(sDataDir, Path.Combine(sRoot, "VCModul"))
        basMain.DataDir = Path.Combine(sRoot, "VCModul")
        File.Copy(ShippedFile(C_Template), Path.Combine(Directory.CreateDirectory(Path.Combine(sRoot, "Global", "Vorlagen")).FullName, C_Template))
        File.Copy(ShippedFile(C_Data), Path.Combine(Directory.CreateDirectory(Path.Combine(sRoot, "PDF-Ausdrucke", "MWSEich_Protokolle", "XML")).FullName, C_Data))

        Using guard As New DialogGuard()
            basMain.MymdiVC = New mdivc()
            Dim iPages As Integer = -1
            Dim sTitle As String = Nothing
            Dim sErrors As String = ""
            Dim t As New Timer With {.Interval = 300}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If TypeOf f Is DocumentViewer.DocPreview Then
                                           t.Stop()
                                           sTitle = f.Text
                                           Dim all = f.Controls.Cast(Of Control)().SelectMany(Function(c) c.Controls.Cast(Of Control)())
                                           iPages = all.OfType(Of PictureBox)().Count(Function(pb) pb.Image IsNot Nothing AndAlso pb.Image.Height > 500)
                                           sErrors = String.Join(" ", all.OfType(Of Label)().Select(Function(l) l.Text))
                                           f.Close()
                                       End If
                                   Next
                               End Sub
            t.Start()
            Try
                Dim mi As MethodInfo = GetType(Control).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic)
                mi.Invoke(basMain.MymdiVC.MainMenu1, {EventArgs.Empty})
            Finally
                t.Stop()
                basMain.MymdiVC.Dispose()
                basMain.MymdiVC = Nothing
            End Try
            Assert.Equal("Betriebsdatenblatt", sTitle)
            Assert.Equal("", sErrors)
            Assert.Equal(1, iPages)
            Assert.Empty(guard.Shown)
        End Using
    End Sub

End Class
