<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents lblMaxFW As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents lblLicense As System.Windows.Forms.Label
    Public WithEvents cmdAboutOK As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtDatenDBVersion = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblMaxFW = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtFWDate = New System.Windows.Forms.Label()
        Me.txtFirmwareDBVersion = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtLicense = New System.Windows.Forms.Label()
        Me.lblLicense = New System.Windows.Forms.Label()
        Me.cmdAboutOK = New System.Windows.Forms.Button()
        Me.cmdLicence = New System.Windows.Forms.Button()
        Me.pnlClient = New System.Windows.Forms.Panel()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.pnlLicInfo = New System.Windows.Forms.Panel()
        Me.gbLicInfo = New System.Windows.Forms.GroupBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtValidDate = New System.Windows.Forms.Label()
        Me.lValidate = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtLizNehmer = New System.Windows.Forms.Label()
        Me.lLizNehmer = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.pnlProgInfo = New System.Windows.Forms.Panel()
        Me.gbProgInfo = New System.Windows.Forms.GroupBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.llblHomepage = New System.Windows.Forms.LinkLabel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.llblEMail = New System.Windows.Forms.LinkLabel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me._lblFTLTelefon_2 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.lblFTLAdress = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Splitter4 = New System.Windows.Forms.Splitter()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.pnlLogo = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.IVersion = New System.Windows.Forms.Label()
        Me.pbLogo = New System.Windows.Forms.PictureBox()
        Me.CMDialogOpen = New System.Windows.Forms.OpenFileDialog()
        Me.Frame1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlClient.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.pnlLicInfo.SuspendLayout()
        Me.gbLicInfo.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.pnlProgInfo.SuspendLayout()
        Me.gbProgInfo.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.pnlLogo.SuspendLayout()
        Me.Panel13.SuspendLayout()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Panel1)
        Me.Frame1.Controls.Add(Me.Panel2)
        Me.Frame1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(5, 5)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(394, 86)
        Me.Frame1.TabIndex = 13
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Datenbank"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtDatenDBVersion)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 46)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel1.Size = New System.Drawing.Size(388, 28)
        Me.Panel1.TabIndex = 21
        '
        'txtDatenDBVersion
        '
        Me.txtDatenDBVersion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDatenDBVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDatenDBVersion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtDatenDBVersion.Location = New System.Drawing.Point(124, 5)
        Me.txtDatenDBVersion.Name = "txtDatenDBVersion"
        Me.txtDatenDBVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDatenDBVersion.Size = New System.Drawing.Size(259, 18)
        Me.txtDatenDBVersion.TabIndex = 15
        Me.txtDatenDBVersion.Tag = "CLR"
        Me.txtDatenDBVersion.Text = "---"
        Me.txtDatenDBVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(5, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(119, 18)
        Me.Label2.TabIndex = 14
        Me.Label2.Tag = "CLR"
        Me.Label2.Text = "Daten:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblMaxFW)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.txtFWDate)
        Me.Panel2.Controls.Add(Me.txtFirmwareDBVersion)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(3, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel2.Size = New System.Drawing.Size(388, 30)
        Me.Panel2.TabIndex = 22
        '
        'lblMaxFW
        '
        Me.lblMaxFW.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxFW.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMaxFW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxFW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxFW.Location = New System.Drawing.Point(337, 5)
        Me.lblMaxFW.Name = "lblMaxFW"
        Me.lblMaxFW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxFW.Size = New System.Drawing.Size(46, 20)
        Me.lblMaxFW.TabIndex = 19
        Me.lblMaxFW.Tag = "CLR"
        Me.lblMaxFW.Text = "---"
        Me.lblMaxFW.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(264, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(73, 20)
        Me.Label6.TabIndex = 9
        Me.Label6.Tag = "CLR"
        Me.Label6.Text = "Max FW:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFWDate
        '
        Me.txtFWDate.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtFWDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFWDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtFWDate.Location = New System.Drawing.Point(184, 5)
        Me.txtFWDate.Name = "txtFWDate"
        Me.txtFWDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFWDate.Size = New System.Drawing.Size(80, 20)
        Me.txtFWDate.TabIndex = 15
        Me.txtFWDate.Tag = "CLR"
        Me.txtFWDate.Text = "---"
        Me.txtFWDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFirmwareDBVersion
        '
        Me.txtFirmwareDBVersion.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtFirmwareDBVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirmwareDBVersion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtFirmwareDBVersion.Location = New System.Drawing.Point(124, 5)
        Me.txtFirmwareDBVersion.Name = "txtFirmwareDBVersion"
        Me.txtFirmwareDBVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirmwareDBVersion.Size = New System.Drawing.Size(60, 20)
        Me.txtFirmwareDBVersion.TabIndex = 15
        Me.txtFirmwareDBVersion.Tag = "CLR"
        Me.txtFirmwareDBVersion.Text = "---"
        Me.txtFirmwareDBVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(5, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(119, 20)
        Me.Label4.TabIndex = 15
        Me.Label4.Tag = "CLR"
        Me.Label4.Text = "Firmware:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLicense
        '
        Me.txtLicense.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtLicense.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLicense.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicense.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtLicense.Location = New System.Drawing.Point(129, 5)
        Me.txtLicense.Name = "txtLicense"
        Me.txtLicense.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLicense.Size = New System.Drawing.Size(270, 18)
        Me.txtLicense.TabIndex = 3
        Me.txtLicense.Tag = "CLR"
        Me.txtLicense.Text = "--"
        Me.txtLicense.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLicense
        '
        Me.lblLicense.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLicense.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblLicense.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLicense.Location = New System.Drawing.Point(5, 5)
        Me.lblLicense.Name = "lblLicense"
        Me.lblLicense.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLicense.Size = New System.Drawing.Size(124, 18)
        Me.lblLicense.TabIndex = 3
        Me.lblLicense.Tag = "CLR"
        Me.lblLicense.Text = "Lizenztyp:"
        Me.lblLicense.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdAboutOK
        '
        Me.cmdAboutOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAboutOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAboutOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAboutOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAboutOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAboutOK.Location = New System.Drawing.Point(219, 3)
        Me.cmdAboutOK.Name = "cmdAboutOK"
        Me.cmdAboutOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAboutOK.Size = New System.Drawing.Size(193, 33)
        Me.cmdAboutOK.TabIndex = 3
        Me.cmdAboutOK.Tag = "CLR"
        Me.cmdAboutOK.Text = "&Schließen"
        Me.cmdAboutOK.UseVisualStyleBackColor = False
        '
        'cmdLicence
        '
        Me.cmdLicence.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLicence.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLicence.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLicence.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdLicence.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLicence.Location = New System.Drawing.Point(5, 3)
        Me.cmdLicence.Name = "cmdLicence"
        Me.cmdLicence.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLicence.Size = New System.Drawing.Size(193, 33)
        Me.cmdLicence.TabIndex = 2
        Me.cmdLicence.Tag = "CLR"
        Me.cmdLicence.Text = "&Lizensieren"
        Me.cmdLicence.UseVisualStyleBackColor = False
        '
        'pnlClient
        '
        Me.pnlClient.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlClient.Controls.Add(Me.pnlButtons)
        Me.pnlClient.Controls.Add(Me.pnlLicInfo)
        Me.pnlClient.Controls.Add(Me.pnlProgInfo)
        Me.pnlClient.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlClient.Location = New System.Drawing.Point(5, 5)
        Me.pnlClient.Name = "pnlClient"
        Me.pnlClient.Size = New System.Drawing.Size(424, 534)
        Me.pnlClient.TabIndex = 24
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.cmdLicence)
        Me.pnlButtons.Controls.Add(Me.cmdAboutOK)
        Me.pnlButtons.Location = New System.Drawing.Point(0, 489)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(418, 39)
        Me.pnlButtons.TabIndex = 21
        '
        'pnlLicInfo
        '
        Me.pnlLicInfo.Controls.Add(Me.gbLicInfo)
        Me.pnlLicInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLicInfo.Location = New System.Drawing.Point(0, 365)
        Me.pnlLicInfo.Name = "pnlLicInfo"
        Me.pnlLicInfo.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlLicInfo.Size = New System.Drawing.Size(420, 121)
        Me.pnlLicInfo.TabIndex = 21
        '
        'gbLicInfo
        '
        Me.gbLicInfo.Controls.Add(Me.Panel7)
        Me.gbLicInfo.Controls.Add(Me.Panel5)
        Me.gbLicInfo.Controls.Add(Me.Panel6)
        Me.gbLicInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbLicInfo.Location = New System.Drawing.Point(5, 5)
        Me.gbLicInfo.Name = "gbLicInfo"
        Me.gbLicInfo.Size = New System.Drawing.Size(410, 110)
        Me.gbLicInfo.TabIndex = 7
        Me.gbLicInfo.TabStop = False
        Me.gbLicInfo.Text = "Lizenzinfo"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.txtValidDate)
        Me.Panel7.Controls.Add(Me.lValidate)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(3, 72)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel7.Size = New System.Drawing.Size(404, 28)
        Me.Panel7.TabIndex = 13
        '
        'txtValidDate
        '
        Me.txtValidDate.BackColor = System.Drawing.Color.Transparent
        Me.txtValidDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtValidDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtValidDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValidDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtValidDate.Location = New System.Drawing.Point(129, 5)
        Me.txtValidDate.Name = "txtValidDate"
        Me.txtValidDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValidDate.Size = New System.Drawing.Size(270, 18)
        Me.txtValidDate.TabIndex = 11
        Me.txtValidDate.Text = "DD.MM.YYYY"
        Me.txtValidDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lValidate
        '
        Me.lValidate.BackColor = System.Drawing.Color.Transparent
        Me.lValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lValidate.Dock = System.Windows.Forms.DockStyle.Left
        Me.lValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lValidate.Location = New System.Drawing.Point(5, 5)
        Me.lValidate.Name = "lValidate"
        Me.lValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lValidate.Size = New System.Drawing.Size(124, 18)
        Me.lValidate.TabIndex = 18
        Me.lValidate.Tag = "CLR"
        Me.lValidate.Text = "Nutzung bis:"
        Me.lValidate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.txtLizNehmer)
        Me.Panel5.Controls.Add(Me.lLizNehmer)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(3, 44)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel5.Size = New System.Drawing.Size(404, 28)
        Me.Panel5.TabIndex = 20
        '
        'txtLizNehmer
        '
        Me.txtLizNehmer.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtLizNehmer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLizNehmer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLizNehmer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtLizNehmer.Location = New System.Drawing.Point(129, 5)
        Me.txtLizNehmer.Name = "txtLizNehmer"
        Me.txtLizNehmer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLizNehmer.Size = New System.Drawing.Size(270, 18)
        Me.txtLizNehmer.TabIndex = 7
        Me.txtLizNehmer.Tag = "CLR"
        Me.txtLizNehmer.Text = "--"
        Me.txtLizNehmer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lLizNehmer
        '
        Me.lLizNehmer.BackColor = System.Drawing.Color.Transparent
        Me.lLizNehmer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lLizNehmer.Dock = System.Windows.Forms.DockStyle.Left
        Me.lLizNehmer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lLizNehmer.Location = New System.Drawing.Point(5, 5)
        Me.lLizNehmer.Name = "lLizNehmer"
        Me.lLizNehmer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lLizNehmer.Size = New System.Drawing.Size(124, 18)
        Me.lLizNehmer.TabIndex = 6
        Me.lLizNehmer.Tag = "CLR"
        Me.lLizNehmer.Text = "Lizenznehmer:"
        Me.lLizNehmer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.txtLicense)
        Me.Panel6.Controls.Add(Me.lblLicense)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(3, 16)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel6.Size = New System.Drawing.Size(404, 28)
        Me.Panel6.TabIndex = 20
        '
        'pnlProgInfo
        '
        Me.pnlProgInfo.Controls.Add(Me.gbProgInfo)
        Me.pnlProgInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlProgInfo.Location = New System.Drawing.Point(0, 0)
        Me.pnlProgInfo.Name = "pnlProgInfo"
        Me.pnlProgInfo.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlProgInfo.Size = New System.Drawing.Size(420, 365)
        Me.pnlProgInfo.TabIndex = 4
        '
        'gbProgInfo
        '
        Me.gbProgInfo.Controls.Add(Me.Panel11)
        Me.gbProgInfo.Controls.Add(Me.Panel4)
        Me.gbProgInfo.Controls.Add(Me.pnlLogo)
        Me.gbProgInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbProgInfo.Location = New System.Drawing.Point(5, 5)
        Me.gbProgInfo.Name = "gbProgInfo"
        Me.gbProgInfo.Size = New System.Drawing.Size(410, 355)
        Me.gbProgInfo.TabIndex = 0
        Me.gbProgInfo.TabStop = False
        Me.gbProgInfo.Text = "Programminfo"
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.Frame1)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(3, 256)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel11.Size = New System.Drawing.Size(404, 96)
        Me.Panel11.TabIndex = 20
        '
        'Panel4
        '
        Me.Panel4.AutoSize = True
        Me.Panel4.Controls.Add(Me.Splitter1)
        Me.Panel4.Controls.Add(Me.Panel9)
        Me.Panel4.Controls.Add(Me.Panel8)
        Me.Panel4.Controls.Add(Me.Panel10)
        Me.Panel4.Controls.Add(Me.Panel12)
        Me.Panel4.Controls.Add(Me.Splitter4)
        Me.Panel4.Controls.Add(Me.lblCopyright)
        Me.Panel4.Controls.Add(Me.Splitter2)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(3, 116)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel4.Size = New System.Drawing.Size(404, 140)
        Me.Panel4.TabIndex = 15
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.Silver
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Enabled = False
        Me.Splitter1.Location = New System.Drawing.Point(5, 134)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(394, 1)
        Me.Splitter1.TabIndex = 13
        Me.Splitter1.TabStop = False
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.llblHomepage)
        Me.Panel9.Controls.Add(Me.Label10)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(5, 110)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(394, 24)
        Me.Panel9.TabIndex = 17
        '
        'llblHomepage
        '
        Me.llblHomepage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.llblHomepage.Location = New System.Drawing.Point(110, 0)
        Me.llblHomepage.Name = "llblHomepage"
        Me.llblHomepage.Size = New System.Drawing.Size(284, 24)
        Me.llblHomepage.TabIndex = 1
        Me.llblHomepage.TabStop = True
        Me.llblHomepage.Text = "http://www.vendor.example"
        Me.llblHomepage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(110, 24)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Homepage:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.llblEMail)
        Me.Panel8.Controls.Add(Me.Label11)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(5, 86)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(394, 24)
        Me.Panel8.TabIndex = 16
        '
        'llblEMail
        '
        Me.llblEMail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.llblEMail.Location = New System.Drawing.Point(110, 0)
        Me.llblEMail.Name = "llblEMail"
        Me.llblEMail.Size = New System.Drawing.Size(284, 24)
        Me.llblEMail.TabIndex = 0
        Me.llblEMail.TabStop = True
        Me.llblEMail.Text = "software@vendor.example"
        Me.llblEMail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label11.Location = New System.Drawing.Point(0, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(110, 24)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "E-Mail:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me._lblFTLTelefon_2)
        Me.Panel10.Controls.Add(Me.Label12)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.Location = New System.Drawing.Point(5, 62)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(394, 24)
        Me.Panel10.TabIndex = 15
        '
        '_lblFTLTelefon_2
        '
        Me._lblFTLTelefon_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFTLTelefon_2.Dock = System.Windows.Forms.DockStyle.Top
        Me._lblFTLTelefon_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFTLTelefon_2.Location = New System.Drawing.Point(110, 0)
        Me._lblFTLTelefon_2.Name = "_lblFTLTelefon_2"
        Me._lblFTLTelefon_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFTLTelefon_2.Size = New System.Drawing.Size(284, 24)
        Me._lblFTLTelefon_2.TabIndex = 9
        Me._lblFTLTelefon_2.Text = "0049 / 1234 567 0"
        Me._lblFTLTelefon_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(110, 24)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Telefon:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.lblFTLAdress)
        Me.Panel12.Controls.Add(Me.Label13)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel12.Location = New System.Drawing.Point(5, 38)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(394, 24)
        Me.Panel12.TabIndex = 18
        '
        'lblFTLAdress
        '
        Me.lblFTLAdress.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFTLAdress.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblFTLAdress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFTLAdress.Location = New System.Drawing.Point(110, 0)
        Me.lblFTLAdress.Name = "lblFTLAdress"
        Me.lblFTLAdress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFTLAdress.Size = New System.Drawing.Size(284, 24)
        Me.lblFTLAdress.TabIndex = 8
        Me.lblFTLAdress.Text = "Musterweg 1, 12345 Musterstadt"
        Me.lblFTLAdress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label13.Location = New System.Drawing.Point(0, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(110, 24)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Adresse:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Splitter4
        '
        Me.Splitter4.BackColor = System.Drawing.Color.Silver
        Me.Splitter4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter4.Enabled = False
        Me.Splitter4.Location = New System.Drawing.Point(5, 37)
        Me.Splitter4.Name = "Splitter4"
        Me.Splitter4.Size = New System.Drawing.Size(394, 1)
        Me.Splitter4.TabIndex = 14
        Me.Splitter4.TabStop = False
        '
        'lblCopyright
        '
        Me.lblCopyright.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCopyright.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblCopyright.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCopyright.Location = New System.Drawing.Point(5, 6)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCopyright.Size = New System.Drawing.Size(394, 31)
        Me.lblCopyright.TabIndex = 7
        Me.lblCopyright.Text = "Copyright © Example Vendor"
        Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.Silver
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Enabled = False
        Me.Splitter2.Location = New System.Drawing.Point(5, 5)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(394, 1)
        Me.Splitter2.TabIndex = 19
        Me.Splitter2.TabStop = False
        '
        'pnlLogo
        '
        Me.pnlLogo.Controls.Add(Me.Panel13)
        Me.pnlLogo.Controls.Add(Me.pbLogo)
        Me.pnlLogo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLogo.Location = New System.Drawing.Point(3, 16)
        Me.pnlLogo.Name = "pnlLogo"
        Me.pnlLogo.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlLogo.Size = New System.Drawing.Size(404, 100)
        Me.pnlLogo.TabIndex = 18
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.lblHeader)
        Me.Panel13.Controls.Add(Me.IVersion)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel13.Location = New System.Drawing.Point(157, 5)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(242, 90)
        Me.Panel13.TabIndex = 18
        '
        'lblHeader
        '
        Me.lblHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblHeader.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeader.Location = New System.Drawing.Point(0, 0)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Padding = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.lblHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeader.Size = New System.Drawing.Size(242, 51)
        Me.lblHeader.TabIndex = 0
        Me.lblHeader.Text = "VCModul"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'IVersion
        '
        Me.IVersion.BackColor = System.Drawing.Color.Transparent
        Me.IVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.IVersion.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.IVersion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IVersion.Location = New System.Drawing.Point(0, 51)
        Me.IVersion.Name = "IVersion"
        Me.IVersion.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.IVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IVersion.Size = New System.Drawing.Size(242, 39)
        Me.IVersion.TabIndex = 3
        Me.IVersion.Text = "Version  V0.00  0/00"
        Me.IVersion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pbLogo
        '
        Me.pbLogo.Dock = System.Windows.Forms.DockStyle.Left
        Me.pbLogo.Image = My.Resources.Resources.Logo_DalvoTo
        Me.pbLogo.Location = New System.Drawing.Point(5, 5)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(152, 90)
        Me.pbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbLogo.TabIndex = 17
        Me.pbLogo.TabStop = False
        '
        'CMDialogOpen
        '
        Me.CMDialogOpen.FileName = "*.LIZ"
        '
        'frmAbout
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmdAboutOK
        Me.ClientSize = New System.Drawing.Size(434, 544)
        Me.Controls.Add(Me.pnlClient)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(107, 175)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Über VCModul"
        Me.Frame1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.pnlClient.ResumeLayout(False)
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlLicInfo.ResumeLayout(False)
        Me.gbLicInfo.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.pnlProgInfo.ResumeLayout(False)
        Me.gbProgInfo.ResumeLayout(False)
        Me.gbProgInfo.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.pnlLogo.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents txtLicense As System.Windows.Forms.Label
    Public WithEvents txtFWDate As System.Windows.Forms.Label
    Public WithEvents txtDatenDBVersion As System.Windows.Forms.Label
    Public WithEvents txtFirmwareDBVersion As System.Windows.Forms.Label
    Friend WithEvents pnlClient As System.Windows.Forms.Panel
    Friend WithEvents pnlLicInfo As System.Windows.Forms.Panel
    Friend WithEvents gbLicInfo As System.Windows.Forms.GroupBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Public WithEvents txtValidDate As System.Windows.Forms.Label
    Public WithEvents lValidate As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Public WithEvents lLizNehmer As System.Windows.Forms.Label
    Friend WithEvents pnlProgInfo As System.Windows.Forms.Panel
    Friend WithEvents gbProgInfo As System.Windows.Forms.GroupBox
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents llblHomepage As System.Windows.Forms.LinkLabel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents llblEMail As System.Windows.Forms.LinkLabel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Public WithEvents _lblFTLTelefon_2 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Public WithEvents lblFTLAdress As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Splitter4 As System.Windows.Forms.Splitter
    Public WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents pnlLogo As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Public WithEvents lblHeader As System.Windows.Forms.Label
    Public WithEvents IVersion As System.Windows.Forms.Label
    Friend WithEvents pbLogo As System.Windows.Forms.PictureBox
    Public WithEvents txtLizNehmer As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Public WithEvents cmdLicence As System.Windows.Forms.Button
    Friend WithEvents CMDialogOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents pnlButtons As Panel
End Class
