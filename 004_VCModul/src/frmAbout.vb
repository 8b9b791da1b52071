Friend Class frmAbout
    Inherits System.Windows.Forms.Form
    '================================================================================================
    ' Description : Form with program informations
    ' Class       : frmAbout
    '
    ' Created     : 11.09.02
    '======================================================================================

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        InitControls()
        ' The form is hosted as a child of MymdiVC, which is shown here so the child has a visible
        ' parent window.
        Me.MdiParent = MymdiVC
        MymdiVC.Show()
    End Sub

    Private Sub cmdAboutOK_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdAboutOK.Click
        Me.Close()
    End Sub

    Private Sub frmAbout_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub FillData()
        Dim FLData As New clsData

        Try

            ' The translated label comes first and the version follows it, so the field reads as
            ' the label, three spaces, then "v" and the version.
            IVersion.Text = String.Format("{1}   v{0}", My.Application.Info.Version.ToString(), FLanguageUtils.GetItem(615, "Version", ""))
            lblCopyright.Text = My.Application.Info.Copyright
            txtLicense.Text = FTLLizenz
            ' When the stored end date equals this fixed marker, the translated "unlimited" text
            ' is shown instead of a date.
            If LizenzEnde = "99.99.9999" Then
                txtValidDate.Text = FLanguageUtils.GetItem(5, "unbegrenzt", "")
            Else
                txtValidDate.Text = LizenzEnde
            End If
            txtLizNehmer.Text = LizNehmer
            txtFirmwareDBVersion.Text = FirmwareDBVersion
            txtFWDate.Text = FirmwareDate
            txtDatenDBVersion.Text = FLData.DBSoftwareVersion
            lblMaxFW.Text = DBFirmwareVersion

        Finally
            ' Finally closes the data object's database even if reading one of the values throws.
            FLData.CloseDB()
            FLData = Nothing
        End Try
    End Sub

    Private Sub cmdLicence_Click(sender As Object, e As EventArgs) Handles cmdLicence.Click
        Dim Lizenzdat As String
        Dim FInputSN As String = ""
        Dim saveFTLLizenz As String
        ' The current license value is saved so it can be put back if the chosen file fails the
        ' check.
        saveFTLLizenz = FTLLizenz
        CMDialogOpen.InitialDirectory = My.Application.Info.DirectoryPath
        CMDialogOpen.Title = "VCModul lizenzieren"
        CMDialogOpen.Filter = "Lizenzdatei (*.liz)|*.liz"
        CMDialogOpen.ShowReadOnly = False
        CMDialogOpen.CheckFileExists = True
        CMDialogOpen.CheckPathExists = True
        CMDialogOpen.ReadOnlyChecked = True
        CMDialogOpen.AutoUpgradeEnabled = False
        CMDialogOpen.ValidateNames = True
        CMDialogOpen.SupportMultiDottedExtensions = False

        Try
            Dim mResult As DialogResult = CMDialogOpen.ShowDialog
            If mResult = DialogResult.OK Then
                Lizenzdat = CMDialogOpen.FileName
                ' The whole file is read one character at a time into FInputSN, so its content is
                ' passed to CheckLizenz unchanged.
                FileOpen(1, Lizenzdat, OpenMode.Input)
                Do Until EOF(1)
                    FInputSN = FInputSN & InputString(1, 1)
                Loop
                FileClose(1)
                ' LizNoShow is reset to FALSE as soon as the file is read, whether or not the
                ' check below succeeds.
                Kernel32.WritePrivateProfileString("VCModul", "LizNoShow", "FALSE", GetVCIniFile())
                If CheckLizenz(FInputSN) = True Then
                    Kernel32.WritePrivateProfileString("VCModul", "SN", FInputSN, GetVCIniFile())
                    MsgBox(FLanguageUtils.GetItem("LIZSUCCESS", "Die Lizenzdatei wurde erfolgreich installiert!", ""), MsgBoxStyle.Information)
                    ' After a valid license, the status bar, menu rights and this form's fields
                    ' are refreshed, and the file path is logged.
                    SetStatusBar()
                    SetMenuRights()
                    FillData()
                    LogPrint("LIZENZ: " & CMDialogOpen.FileName, False)
                Else
                    FTLLizenz = saveFTLLizenz
                End If
            Else
                ' Cancelling the dialog leaves the license and the ini file untouched.
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(FLanguageUtils.GetItem("FILEINVALID", "Die Datei ist ungültig!", ""), MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub InitControls()
        llblEMail.Text = "software@vendor.example"
        ' Each link label passes its own displayed text to the helper, so changing a label's text
        ' also changes the target it opens.
        AddHandler llblEMail.LinkClicked, Sub(sender As Object, e As LinkLabelLinkClickedEventArgs)
                                              MyHelper.OpenMail(llblEMail.Text)
                                          End Sub
        llblHomepage.Text = "http://www.vendor.example/"
        AddHandler llblHomepage.LinkClicked, Sub(sender As Object, e As LinkLabelLinkClickedEventArgs)
                                                 MyHelper.VisitHomepage(llblHomepage.Text)
                                             End Sub

        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        UpdateLanguage()
    End Sub

    Public Sub UpdateLanguage()
        Me.Text = FLanguageUtils.GetItem(2628, "Über VC-Modul", "")
        Me.gbProgInfo.Text = FLanguageUtils.GetItem(2628, "Über VC-Modul", "")
        Me.Frame1.Text = FLanguageUtils.GetItem(597, "Datenbank", "")
        Me.Label6.Text = "Max FW:"
        Me.Label4.Text = FLanguageUtils.GetItem(601, "Firmware:", "")
        Me.Label2.Text = FLanguageUtils.GetItem(603, "Daten:", "")
        Me.lValidate.Text = FLanguageUtils.GetItem(611, "Gültig bis:", "")
        Me.lLizNehmer.Text = FLanguageUtils.GetItem(613, "Lizenznehmer:", "")
        Me.lblLicense.Text = FLanguageUtils.GetItem(617, "Lizenztyp:", "")
        Me.gbLicInfo.Text = FLanguageUtils.GetItem(2582, "Lizenz:", "")
        Me.cmdLicence.Text = "&" & FLanguageUtils.GetItem(2581, "Lizensieren", "")
        Me.cmdAboutOK.Text = FLanguageUtils.GetItem(7956, "Schließen", "")

        ' Reloading the data here also re-translates the version label, which FillData builds from
        ' a translated item.
        FillData()
    End Sub
End Class
