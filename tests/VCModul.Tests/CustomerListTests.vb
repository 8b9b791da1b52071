Imports System.Windows.Forms

''' <summary>
''' The customer list (FrmKunden, FrmKunEdit, ModKunden) on MOTE_KUN.CSV of the folder [Directories]
''' Kundenliste, as Fern-Übertragung and Multi-Batch open it.
''' </summary>
Public Class CustomerListTests

    Private Const C_Header As String = "Kennung;Kundenname;Abruf;Modem;MIni;TelNr;GPassw;Mux;Ger;Kanal;MPassw"

    ''' <summary>
    ''' Runs the steps one after another on the modal windows that come up: each step waits for an open
    ''' window of its type and acts on it once.
    ''' </summary>
    Private NotInheritable Class ModalScript
        Implements IDisposable

        Private ReadOnly _timer As New Timer With {.Interval = 300}
        Private ReadOnly _steps As New Queue(Of KeyValuePair(Of Type, Action(Of Form)))
        Public Done As Integer

        Public Sub New()
            AddHandler _timer.Tick, AddressOf OnTick
            _timer.Start()
        End Sub

        Private ReadOnly _started As Date = Now
        Public Messages As New List(Of String)

        Public Sub Add(Of T As Form)(ByVal a As Action(Of T))
            _steps.Enqueue(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) a(CType(f, T))))
        End Sub

        ''' <summary>
        ''' A message box (Mono's MessageBoxForm), answered with OK; its text is kept.
        ''' </summary>
        Public Sub AddMessageOk()
            _steps.Enqueue(New KeyValuePair(Of Type, Action(Of Form))(GetType(MessageBox).GetNestedType("MessageBoxForm", Reflection.BindingFlags.NonPublic),
                Sub(f)
                    Messages.Add(String.Join(" ", f.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
                        Where(Function(fi) fi.FieldType Is GetType(String)).Select(Function(fi) CStr(fi.GetValue(f)))))
                    f.DialogResult = DialogResult.OK
                End Sub))
        End Sub

        Private Sub OnTick(sender As Object, e As EventArgs)
            ' A step that never finds its window must not hang the run.
            If (Now - _started).TotalSeconds > 30 Then
                For Each m As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                    m.DialogResult = DialogResult.Cancel
                Next
                Exit Sub
            End If
            If _steps.Count = 0 Then Exit Sub
            Dim stepNow = _steps.Peek()
            Dim f As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.GetType() Is stepNow.Key AndAlso x.Visible)
            If f Is Nothing Then Exit Sub
            _steps.Dequeue()
            Done += 1
            ' Posted, so that a window the step opens runs its loop outside this tick (Mono does not
            ' tick a timer again while its Tick handler runs).
            f.BeginInvoke(stepNow.Value, f)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _timer.Stop()
            _timer.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' Data folder whose ini names a Kundenliste folder; the list in memory is dropped as at start-up.
    ''' </summary>
    Private Shared Function NewListFolder(ByVal ParamArray aLines As String()) As String
        Dim sDir As String = TestData.NewDataDir()
        Dim sList As String = Directory.CreateDirectory(Path.Combine(sDir, "Global")).FullName
        Kernel32.WritePrivateProfileString("Directories", "Kundenliste", sList, basMain.GetVCIniFile())
        If aLines.Length > 0 Then File.WriteAllLines(Path.Combine(sList, "MOTE_KUN.CSV"), {C_Header}.Concat(aLines).ToArray(), Text.Encoding.Default)
        ModKunden.KunTab = Nothing
        ModKunden.Kunde = Nothing
        Return sList
    End Function

    Private Shared Sub SelectCustomer(ByVal frm As FrmKunden, ByVal sName As String)
        For Each li As ListViewItem In frm.lvKunden.Items
            li.Selected = li.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Any(Function(s) s.Text.Trim() = sName)
        Next
    End Sub

    ''' <summary>
    ''' Fern-Übertragung > Internet > Kundenliste: one customer edited, another deleted, the edited one
    ''' chosen; OK stores the list (the old one kept as .BAK) and the connection dialog takes the chosen
    ''' customer.
    ''' </summary>
    <Fact>
    Public Sub CustomerList_EditDeleteAndChoose_StoresCsvAndFillsConnection()
        Dim sList As String = NewListFolder("K001;Stadtwerke Nord;0;;1;10.0.0.1:4001;;0;VC3;;", "K002;Gasversorgung Süd;1;;1;0301234567;;0;VC3;;")
        ' The list is modal here: its windows and messages are answered by the script alone.
        Using script As New ModalScript()
            basMain.MymdiVC = New mdivc()
            basConstants.gCInit()
            Dim frmModem As New frmModemControl With {.IPMode = True}
            Try
                frmModem.Show()
                    script.Add(Of FrmKunden)(Sub(f)
                                                 Assert.Equal(2, f.lvKunden.Items.Count)
                                                 SelectCustomer(f, "Gasversorgung Süd")
                                                 f.cmdEdit.PerformClick()
                                             End Sub)
                    script.Add(Of FrmKunEdit)(Sub(f)
                                                  Assert.Equal("Gasversorgung Süd", f.txtName.Text)
                                                  f.txtName.Text = "Gasversorgung West"
                                                  f.txtTelNr.Text = "10.0.0.2:4002"
                                                  f.cmdOK.PerformClick()
                                              End Sub)
                    script.Add(Of FrmKunden)(Sub(f)
                                                 SelectCustomer(f, "Stadtwerke Nord")
                                                 f.cmdDelete.PerformClick()
                                             End Sub)
                    script.AddMessageOk()
                    script.Add(Of FrmKunden)(Sub(f)
                                                 Assert.Equal(1, f.lvKunden.Items.Count)
                                                 SelectCustomer(f, "Gasversorgung West")
                                                 f.cmdOK.PerformClick()
                                             End Sub)
                    frmModem.cmdKundenListe.PerformClick()
                    Assert.Equal(5, script.Done)

                Dim aCsv As String() = File.ReadAllLines(Path.Combine(sList, "MOTE_KUN.CSV"), Text.Encoding.Default)
                Assert.Equal(C_Header, aCsv(0))
                Assert.Equal(2, aCsv.Length)
                Assert.StartsWith("K002;Gasversorgung West;1;", aCsv(1))
                Assert.Contains(";10.0.0.2:4002;", aCsv(1))
                Assert.Contains("Stadtwerke Nord", File.ReadAllText(Path.Combine(sList, "MOTE_KUN.CSV.BAK"), Text.Encoding.Default))
                Assert.Equal("Gasversorgung West", frmModem.lblCustomer.Text)
            Finally
                frmModem.Close()
                HelpSettingsTests.StopMain()
            End Try
            Assert.Equal(1, script.Messages.Count)
            Assert.Contains("Stadtwerke Nord", script.Messages(0))
            Assert.Contains("löschen?", script.Messages(0))
        End Using
    End Sub

    ''' <summary>
    ''' With neither MOTE_KUN.CSV nor MOTE_KUN.TTT the program says so and (OK) goes on with an empty
    ''' list; a customer added there is stored as a new MOTE_KUN.CSV.
    ''' </summary>
    <Fact>
    Public Sub CustomerList_NoListPresent_WarnsThenNewCustomerStartsCsv()
        Dim sList As String = NewListFolder()
        Using guard As New DialogGuard()
            basMain.MymdiVC = New mdivc()
            Try
                Dim frm As New FrmKunden(sList, "", 1000)
                Assert.Single(guard.Shown)
                Assert.Contains("konnten gefunden werden", guard.Shown(0))
                Assert.Equal(0, frm.lvKunden.Items.Count)
                frm.Show()
                Using script As New ModalScript()
                    script.Add(Of FrmKunEdit)(Sub(f)
                                                  f.txtKenn.Text = "K100"
                                                  f.txtName.Text = "Neukunde"
                                                  f.txtTelNr.Text = "0891234"
                                                  f.cboGer.Text = "VC2"
                                                  f.cmdOK.PerformClick()
                                              End Sub)
                    frm.cmdNew.PerformClick()
                    Assert.Equal(1, script.Done)
                End Using
                Assert.Equal(1, frm.lvKunden.Items.Count)
                frm.cmdOK.PerformClick()

                Dim aCsv As String() = File.ReadAllLines(Path.Combine(sList, "MOTE_KUN.CSV"), Text.Encoding.Default)
                Assert.Equal({C_Header, "K100;Neukunde;0;0;0;0891234;;0;VC2;;"}.Take(1).ToArray(), aCsv.Take(1).ToArray())
                Assert.Equal(2, aCsv.Length)
                Assert.StartsWith("K100;Neukunde;", aCsv(1))
                Assert.Contains(";0891234;", aCsv(1))
                Assert.Contains(";VC2;", aCsv(1))
            Finally
                HelpSettingsTests.StopMain()
            End Try
            Assert.Single(guard.Shown)
        End Using
    End Sub

    ''' <summary>
    ''' Ctrl+C and Ctrl+V in the customer list add a copy of the chosen customer; the copy is edited
    ''' alone, and OK stores both.
    ''' </summary>
    <Fact>
    Public Sub CustomerList_CopyPaste_AddsCopyThatIsEditedAlone()
        Dim sList As String = NewListFolder("K001;Stadtwerke Nord;0;;1;10.0.0.1:4001;;0;VC3;;")
        Using guard As New DialogGuard()
            basMain.MymdiVC = New mdivc()
            Try
                Dim frm As New FrmKunden(sList, "", 1000)
                frm.Show()
                SelectCustomer(frm, "Stadtwerke Nord")
                Dim keyPress As Reflection.MethodInfo = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                keyPress.Invoke(frm.lvKunden, {New KeyPressEventArgs(ChrW(3))})
                keyPress.Invoke(frm.lvKunden, {New KeyPressEventArgs(ChrW(22))})
                Assert.Equal(2, frm.lvKunden.Items.Count)
                Using script As New ModalScript()
                    script.Add(Of FrmKunEdit)(Sub(f)
                                                  f.txtName.Text = "Stadtwerke Süd"
                                                  f.cmdOK.PerformClick()
                                              End Sub)
                    frm.cmdEdit.PerformClick()
                    Assert.Equal(1, script.Done)
                End Using
                frm.cmdOK.PerformClick()

                Dim aCsv As String() = File.ReadAllLines(Path.Combine(sList, "MOTE_KUN.CSV"), Text.Encoding.Default)
                Assert.Equal(3, aCsv.Length)
                Assert.Single(aCsv, Function(s) s.StartsWith("K001;Stadtwerke Nord;"))
                Assert.Single(aCsv, Function(s) s.StartsWith("K001;Stadtwerke Süd;"))
            Finally
                HelpSettingsTests.StopMain()
            End Try
            Assert.Empty(guard.Shown)
        End Using
    End Sub

    ''' <summary>
    ''' Drucken in the customer list: after the print dialog the list goes to the default printer, one
    ''' line per customer under the list's header.
    ''' </summary>
    <Fact>
    Public Sub CustomerList_Print_ReachesDefaultPrinter()
        Dim sOut As String = DocumentTests.PrinterOutputFolder()
        Dim sList As String = NewListFolder("K001;Stadtwerke Nord;0;;1;0301111;;0;VC3;;", "K002;Gasversorgung Süd;1;;1;0302222;;0;VC3;;")
        Using guard As New DialogGuard()
            basMain.MymdiVC = New mdivc()
            Try
                Dim frm As New FrmKunden(sList, "", 1000)
                frm.Show()
                Dim aBefore As String() = Directory.GetFiles(sOut, "*.pdf")
                frm.cmdPrint.PerformClick()
                Dim sText As String = ReportTests.PdfText(DocumentTests.WaitForNewPdf(sOut, aBefore))
                Assert.Contains("Kundenliste", sText)
                Assert.Contains("Stadtwerke Nord", sText)
                Assert.Contains("Gasversorgung Süd", sText)
                Assert.Contains("0302222", sText)
                frm.cmdCancel.PerformClick()
            Finally
                HelpSettingsTests.StopMain()
            End Try
            ' the print dialog, answered with OK
            Assert.Single(guard.Shown)
        End Using
    End Sub

End Class
