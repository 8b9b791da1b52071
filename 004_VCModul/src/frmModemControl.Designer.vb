<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmModemControl
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        InitControls()
        '#################################################
        ' Set Mdi = MDI-Form
        ' Needed from Mainform:
        Me.MdiParent = mymdiVC
        mymdiVC.Show()
        '#################################################
    End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents lblStatusIP As System.Windows.Forms.Label
    Public WithEvents fraIPStatus As System.Windows.Forms.GroupBox
    Public WithEvents cmdKundenListe As System.Windows.Forms.Button
    Public WithEvents _optDevice_3 As System.Windows.Forms.RadioButton
    Public WithEvents _optDevice_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optDevice_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optDevice_0 As System.Windows.Forms.RadioButton
    Public WithEvents Frame4 As System.Windows.Forms.Panel
    Public WithEvents cboChannelNr As System.Windows.Forms.ComboBox
    Public WithEvents optChannel As System.Windows.Forms.RadioButton
    Public WithEvents optPassword As System.Windows.Forms.RadioButton
    Public WithEvents txtPassword As System.Windows.Forms.TextBox
    Public WithEvents fraChannel As System.Windows.Forms.Panel
    Public WithEvents fraMuxData As System.Windows.Forms.Panel
    Public WithEvents ckbMUX As System.Windows.Forms.CheckBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents _lblStatus_1 As System.Windows.Forms.Label
    Public WithEvents _lblStatus_2 As System.Windows.Forms.Label
    Public WithEvents _lblStatus_3 As System.Windows.Forms.Label
    Public WithEvents lblOut As System.Windows.Forms.Label
    Public WithEvents lblIn As System.Windows.Forms.Label
    Public WithEvents fraModemStatus As System.Windows.Forms.GroupBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdHangup As System.Windows.Forms.Button
    Public WithEvents cmdDial As System.Windows.Forms.Button
    Public WithEvents txtPort As System.Windows.Forms.TextBox
    Public WithEvents txtIP As System.Windows.Forms.TextBox
    Public WithEvents txtPhoneNumber As System.Windows.Forms.TextBox
    Public WithEvents txtAreaCode As System.Windows.Forms.TextBox
    Public WithEvents lblPort As System.Windows.Forms.Label
    Public WithEvents lblIP As System.Windows.Forms.Label
    Public WithEvents lblColon As System.Windows.Forms.Label
    Public WithEvents lblCustomer As System.Windows.Forms.Label
    Public WithEvents lblConnection As System.Windows.Forms.Label
    Public WithEvents lblPhoneNumber As System.Windows.Forms.Label
    Public WithEvents lblAreaCode As System.Windows.Forms.Label
    Public WithEvents cntTelefonNumber As System.Windows.Forms.GroupBox
    Private WithEvents shpIPConnect As PowerPacks.OvalShape
    Private WithEvents shpStatus As PowerPacks.OvalShape
    Private WithEvents ShapeContainer2 As PowerPacks.ShapeContainer
    Private WithEvents ShapeContainer1 As PowerPacks.ShapeContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ShapeContainer2 = New PowerPacks.ShapeContainer()
        Me.shpStatus = New PowerPacks.OvalShape()
        Me.ShapeContainer1 = New PowerPacks.ShapeContainer()
        Me.shpIPConnect = New PowerPacks.OvalShape()
        Me.fraIPStatus = New System.Windows.Forms.GroupBox()
        Me.lblStatusIP = New System.Windows.Forms.Label()
        Me.cmdKundenListe = New System.Windows.Forms.Button()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.fraMuxData = New System.Windows.Forms.Panel()
        Me.Frame4 = New System.Windows.Forms.Panel()
        Me._optDevice_3 = New System.Windows.Forms.RadioButton()
        Me._optDevice_2 = New System.Windows.Forms.RadioButton()
        Me._optDevice_1 = New System.Windows.Forms.RadioButton()
        Me._optDevice_0 = New System.Windows.Forms.RadioButton()
        Me.fraChannel = New System.Windows.Forms.Panel()
        Me.cboChannelNr = New System.Windows.Forms.ComboBox()
        Me.optChannel = New System.Windows.Forms.RadioButton()
        Me.optPassword = New System.Windows.Forms.RadioButton()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.ckbMUX = New System.Windows.Forms.CheckBox()
        Me.fraModemStatus = New System.Windows.Forms.GroupBox()
        Me._lblStatus_1 = New System.Windows.Forms.Label()
        Me._lblStatus_2 = New System.Windows.Forms.Label()
        Me._lblStatus_3 = New System.Windows.Forms.Label()
        Me.lblOut = New System.Windows.Forms.Label()
        Me.lblIn = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdHangup = New System.Windows.Forms.Button()
        Me.cmdDial = New System.Windows.Forms.Button()
        Me.cntTelefonNumber = New System.Windows.Forms.GroupBox()
        Me.txtPort = New System.Windows.Forms.TextBox()
        Me.txtIP = New System.Windows.Forms.TextBox()
        Me.txtPhoneNumber = New System.Windows.Forms.TextBox()
        Me.txtAreaCode = New System.Windows.Forms.TextBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.lblIP = New System.Windows.Forms.Label()
        Me.lblColon = New System.Windows.Forms.Label()
        Me.lblCustomer = New System.Windows.Forms.Label()
        Me.lblConnection = New System.Windows.Forms.Label()
        Me.lblPhoneNumber = New System.Windows.Forms.Label()
        Me.lblAreaCode = New System.Windows.Forms.Label()
        Me.fraIPStatus.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.fraMuxData.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.fraChannel.SuspendLayout()
        Me.fraModemStatus.SuspendLayout()
        Me.cntTelefonNumber.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 17)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New PowerPacks.Shape() {Me.shpStatus})
        Me.ShapeContainer2.Size = New System.Drawing.Size(449, 112)
        Me.ShapeContainer2.TabIndex = 16
        Me.ShapeContainer2.TabStop = False
        '
        'shpStatus
        '
        Me.shpStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.shpStatus.BackStyle = PowerPacks.BackStyle.Opaque
        Me.shpStatus.BorderColor = System.Drawing.SystemColors.WindowText
        Me.shpStatus.BorderWidth = 2
        Me.shpStatus.FillColor = System.Drawing.Color.Black
        Me.shpStatus.Location = New System.Drawing.Point(16, 19)
        Me.shpStatus.Name = "shpStatus"
        Me.shpStatus.Size = New System.Drawing.Size(17, 17)
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 17)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New PowerPacks.Shape() {Me.shpIPConnect})
        Me.ShapeContainer1.Size = New System.Drawing.Size(449, 80)
        Me.ShapeContainer1.TabIndex = 37
        Me.ShapeContainer1.TabStop = False
        '
        'shpIPConnect
        '
        Me.shpIPConnect.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.shpIPConnect.BackStyle = PowerPacks.BackStyle.Opaque
        Me.shpIPConnect.BorderColor = System.Drawing.SystemColors.WindowText
        Me.shpIPConnect.BorderWidth = 2
        Me.shpIPConnect.FillColor = System.Drawing.Color.Black
        Me.shpIPConnect.Location = New System.Drawing.Point(16, 29)
        Me.shpIPConnect.Name = "shpIPConnect"
        Me.shpIPConnect.Size = New System.Drawing.Size(17, 17)
        '
        'fraIPStatus
        '
        Me.fraIPStatus.BackColor = System.Drawing.SystemColors.Control
        Me.fraIPStatus.Controls.Add(Me.lblStatusIP)
        Me.fraIPStatus.Controls.Add(Me.ShapeContainer1)
        Me.fraIPStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraIPStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraIPStatus.Location = New System.Drawing.Point(8, 392)
        Me.fraIPStatus.Name = "fraIPStatus"
        Me.fraIPStatus.Padding = New System.Windows.Forms.Padding(0)
        Me.fraIPStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraIPStatus.Size = New System.Drawing.Size(449, 97)
        Me.fraIPStatus.TabIndex = 35
        Me.fraIPStatus.TabStop = False
        Me.fraIPStatus.Text = "Verbindungs-Status"
        '
        'lblStatusIP
        '
        Me.lblStatusIP.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatusIP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatusIP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStatusIP.Location = New System.Drawing.Point(56, 43)
        Me.lblStatusIP.Name = "lblStatusIP"
        Me.lblStatusIP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatusIP.Size = New System.Drawing.Size(368, 25)
        Me.lblStatusIP.TabIndex = 36
        Me.lblStatusIP.Text = "Nicht verbunden"
        Me.lblStatusIP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdKundenListe
        '
        Me.cmdKundenListe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKundenListe.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKundenListe.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKundenListe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKundenListe.Location = New System.Drawing.Point(288, 304)
        Me.cmdKundenListe.Name = "cmdKundenListe"
        Me.cmdKundenListe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKundenListe.Size = New System.Drawing.Size(169, 33)
        Me.cmdKundenListe.TabIndex = 31
        Me.cmdKundenListe.Text = "&Kundenliste"
        Me.cmdKundenListe.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.fraMuxData)
        Me.Frame2.Controls.Add(Me.ckbMUX)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 136)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(449, 161)
        Me.Frame2.TabIndex = 17
        Me.Frame2.TabStop = False
        '
        'fraMuxData
        '
        Me.fraMuxData.BackColor = System.Drawing.SystemColors.Control
        Me.fraMuxData.Controls.Add(Me.Frame4)
        Me.fraMuxData.Controls.Add(Me.fraChannel)
        Me.fraMuxData.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraMuxData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMuxData.Location = New System.Drawing.Point(8, 40)
        Me.fraMuxData.Name = "fraMuxData"
        Me.fraMuxData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMuxData.Size = New System.Drawing.Size(433, 113)
        Me.fraMuxData.TabIndex = 20
        Me.fraMuxData.Visible = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me._optDevice_3)
        Me.Frame4.Controls.Add(Me._optDevice_2)
        Me.Frame4.Controls.Add(Me._optDevice_1)
        Me.Frame4.Controls.Add(Me._optDevice_0)
        Me.Frame4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 8)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(193, 105)
        Me.Frame4.TabIndex = 26
        '
        '_optDevice_3
        '
        Me._optDevice_3.BackColor = System.Drawing.SystemColors.Control
        Me._optDevice_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optDevice_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optDevice_3.Location = New System.Drawing.Point(0, 80)
        Me._optDevice_3.Name = "_optDevice_3"
        Me._optDevice_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optDevice_3.Size = New System.Drawing.Size(193, 17)
        Me._optDevice_3.TabIndex = 30
        Me._optDevice_3.TabStop = True
        Me._optDevice_3.Text = "Stationsrechner"
        Me._optDevice_3.UseVisualStyleBackColor = False
        '
        '_optDevice_2
        '
        Me._optDevice_2.BackColor = System.Drawing.SystemColors.Control
        Me._optDevice_2.Checked = True
        Me._optDevice_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optDevice_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optDevice_2.Location = New System.Drawing.Point(0, 56)
        Me._optDevice_2.Name = "_optDevice_2"
        Me._optDevice_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optDevice_2.Size = New System.Drawing.Size(137, 17)
        Me._optDevice_2.TabIndex = 29
        Me._optDevice_2.TabStop = True
        Me._optDevice_2.Text = "KM2"
        Me._optDevice_2.UseVisualStyleBackColor = False
        '
        '_optDevice_1
        '
        Me._optDevice_1.BackColor = System.Drawing.SystemColors.Control
        Me._optDevice_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optDevice_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optDevice_1.Location = New System.Drawing.Point(0, 32)
        Me._optDevice_1.Name = "_optDevice_1"
        Me._optDevice_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optDevice_1.Size = New System.Drawing.Size(137, 17)
        Me._optDevice_1.TabIndex = 28
        Me._optDevice_1.TabStop = True
        Me._optDevice_1.Text = "SU2"
        Me._optDevice_1.UseVisualStyleBackColor = False
        '
        '_optDevice_0
        '
        Me._optDevice_0.BackColor = System.Drawing.SystemColors.Control
        Me._optDevice_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optDevice_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optDevice_0.Location = New System.Drawing.Point(0, 8)
        Me._optDevice_0.Name = "_optDevice_0"
        Me._optDevice_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optDevice_0.Size = New System.Drawing.Size(137, 17)
        Me._optDevice_0.TabIndex = 27
        Me._optDevice_0.TabStop = True
        Me._optDevice_0.Text = "SSU"
        Me._optDevice_0.UseVisualStyleBackColor = False
        '
        'fraChannel
        '
        Me.fraChannel.BackColor = System.Drawing.SystemColors.Control
        Me.fraChannel.Controls.Add(Me.cboChannelNr)
        Me.fraChannel.Controls.Add(Me.optChannel)
        Me.fraChannel.Controls.Add(Me.optPassword)
        Me.fraChannel.Controls.Add(Me.txtPassword)
        Me.fraChannel.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraChannel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraChannel.Location = New System.Drawing.Point(208, 32)
        Me.fraChannel.Name = "fraChannel"
        Me.fraChannel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraChannel.Size = New System.Drawing.Size(209, 81)
        Me.fraChannel.TabIndex = 21
        '
        'cboChannelNr
        '
        Me.cboChannelNr.BackColor = System.Drawing.SystemColors.Window
        Me.cboChannelNr.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboChannelNr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboChannelNr.Items.AddRange(New Object() {"1", "2"})
        Me.cboChannelNr.Location = New System.Drawing.Point(152, 0)
        Me.cboChannelNr.Name = "cboChannelNr"
        Me.cboChannelNr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboChannelNr.Size = New System.Drawing.Size(57, 26)
        Me.cboChannelNr.TabIndex = 25
        '
        'optChannel
        '
        Me.optChannel.BackColor = System.Drawing.SystemColors.Control
        Me.optChannel.Checked = True
        Me.optChannel.Cursor = System.Windows.Forms.Cursors.Default
        Me.optChannel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optChannel.Location = New System.Drawing.Point(0, 8)
        Me.optChannel.Name = "optChannel"
        Me.optChannel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optChannel.Size = New System.Drawing.Size(137, 17)
        Me.optChannel.TabIndex = 24
        Me.optChannel.TabStop = True
        Me.optChannel.Text = "Kanal"
        Me.optChannel.UseVisualStyleBackColor = False
        '
        'optPassword
        '
        Me.optPassword.BackColor = System.Drawing.SystemColors.Control
        Me.optPassword.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPassword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPassword.Location = New System.Drawing.Point(0, 40)
        Me.optPassword.Name = "optPassword"
        Me.optPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPassword.Size = New System.Drawing.Size(105, 17)
        Me.optPassword.TabIndex = 23
        Me.optPassword.TabStop = True
        Me.optPassword.Text = "Passwort"
        Me.optPassword.UseVisualStyleBackColor = False
        '
        'txtPassword
        '
        Me.txtPassword.AcceptsReturn = True
        Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPassword.Location = New System.Drawing.Point(112, 40)
        Me.txtPassword.MaxLength = 0
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPassword.Size = New System.Drawing.Size(97, 24)
        Me.txtPassword.TabIndex = 22
        Me.txtPassword.Text = "000000"
        Me.txtPassword.Visible = False
        '
        'ckbMUX
        '
        Me.ckbMUX.BackColor = System.Drawing.SystemColors.Control
        Me.ckbMUX.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckbMUX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckbMUX.Location = New System.Drawing.Point(16, 16)
        Me.ckbMUX.Name = "ckbMUX"
        Me.ckbMUX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckbMUX.Size = New System.Drawing.Size(345, 25)
        Me.ckbMUX.TabIndex = 18
        Me.ckbMUX.Text = "Multiplexer"
        Me.ckbMUX.UseVisualStyleBackColor = False
        '
        'fraModemStatus
        '
        Me.fraModemStatus.BackColor = System.Drawing.SystemColors.Control
        Me.fraModemStatus.Controls.Add(Me._lblStatus_1)
        Me.fraModemStatus.Controls.Add(Me._lblStatus_2)
        Me.fraModemStatus.Controls.Add(Me._lblStatus_3)
        Me.fraModemStatus.Controls.Add(Me.lblOut)
        Me.fraModemStatus.Controls.Add(Me.lblIn)
        Me.fraModemStatus.Controls.Add(Me.ShapeContainer2)
        Me.fraModemStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraModemStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraModemStatus.Location = New System.Drawing.Point(8, 384)
        Me.fraModemStatus.Name = "fraModemStatus"
        Me.fraModemStatus.Padding = New System.Windows.Forms.Padding(0)
        Me.fraModemStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraModemStatus.Size = New System.Drawing.Size(449, 129)
        Me.fraModemStatus.TabIndex = 10
        Me.fraModemStatus.TabStop = False
        Me.fraModemStatus.Text = "Verbindungs-Status"
        '
        '_lblStatus_1
        '
        Me._lblStatus_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblStatus_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblStatus_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblStatus_1.Location = New System.Drawing.Point(64, 32)
        Me._lblStatus_1.Name = "_lblStatus_1"
        Me._lblStatus_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblStatus_1.Size = New System.Drawing.Size(392, 25)
        Me._lblStatus_1.TabIndex = 15
        Me._lblStatus_1.Text = "Modem-Initialisierung"
        '
        '_lblStatus_2
        '
        Me._lblStatus_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblStatus_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblStatus_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblStatus_2.Location = New System.Drawing.Point(64, 64)
        Me._lblStatus_2.Name = "_lblStatus_2"
        Me._lblStatus_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblStatus_2.Size = New System.Drawing.Size(376, 25)
        Me._lblStatus_2.TabIndex = 14
        '
        '_lblStatus_3
        '
        Me._lblStatus_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblStatus_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblStatus_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblStatus_3.Location = New System.Drawing.Point(64, 96)
        Me._lblStatus_3.Name = "_lblStatus_3"
        Me._lblStatus_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblStatus_3.Size = New System.Drawing.Size(376, 25)
        Me._lblStatus_3.TabIndex = 13
        '
        'lblOut
        '
        Me.lblOut.BackColor = System.Drawing.SystemColors.Control
        Me.lblOut.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOut.Location = New System.Drawing.Point(8, 64)
        Me.lblOut.Name = "lblOut"
        Me.lblOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOut.Size = New System.Drawing.Size(41, 25)
        Me.lblOut.TabIndex = 12
        Me.lblOut.Tag = "CLR"
        Me.lblOut.Text = "Txd:"
        '
        'lblIn
        '
        Me.lblIn.BackColor = System.Drawing.SystemColors.Control
        Me.lblIn.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIn.Location = New System.Drawing.Point(8, 96)
        Me.lblIn.Name = "lblIn"
        Me.lblIn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIn.Size = New System.Drawing.Size(49, 25)
        Me.lblIn.TabIndex = 11
        Me.lblIn.Tag = "CLR"
        Me.lblIn.Text = "Rxd:"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(288, 344)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(169, 33)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "&Abbruch"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdHangup
        '
        Me.cmdHangup.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHangup.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHangup.Enabled = False
        Me.cmdHangup.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHangup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHangup.Location = New System.Drawing.Point(96, 344)
        Me.cmdHangup.Name = "cmdHangup"
        Me.cmdHangup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHangup.Size = New System.Drawing.Size(169, 33)
        Me.cmdHangup.TabIndex = 8
        Me.cmdHangup.Text = "&Trennen"
        Me.cmdHangup.UseVisualStyleBackColor = False
        '
        'cmdDial
        '
        Me.cmdDial.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDial.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDial.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDial.Location = New System.Drawing.Point(96, 304)
        Me.cmdDial.Name = "cmdDial"
        Me.cmdDial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDial.Size = New System.Drawing.Size(169, 33)
        Me.cmdDial.TabIndex = 5
        Me.cmdDial.Text = "&Verbinden"
        Me.cmdDial.UseVisualStyleBackColor = False
        '
        'cntTelefonNumber
        '
        Me.cntTelefonNumber.BackColor = System.Drawing.SystemColors.Control
        Me.cntTelefonNumber.Controls.Add(Me.txtPort)
        Me.cntTelefonNumber.Controls.Add(Me.txtIP)
        Me.cntTelefonNumber.Controls.Add(Me.txtPhoneNumber)
        Me.cntTelefonNumber.Controls.Add(Me.txtAreaCode)
        Me.cntTelefonNumber.Controls.Add(Me.lblPort)
        Me.cntTelefonNumber.Controls.Add(Me.lblIP)
        Me.cntTelefonNumber.Controls.Add(Me.lblColon)
        Me.cntTelefonNumber.Controls.Add(Me.lblCustomer)
        Me.cntTelefonNumber.Controls.Add(Me.lblConnection)
        Me.cntTelefonNumber.Controls.Add(Me.lblPhoneNumber)
        Me.cntTelefonNumber.Controls.Add(Me.lblAreaCode)
        Me.cntTelefonNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntTelefonNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntTelefonNumber.Location = New System.Drawing.Point(8, 0)
        Me.cntTelefonNumber.Name = "cntTelefonNumber"
        Me.cntTelefonNumber.Padding = New System.Windows.Forms.Padding(0)
        Me.cntTelefonNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntTelefonNumber.Size = New System.Drawing.Size(449, 129)
        Me.cntTelefonNumber.TabIndex = 0
        Me.cntTelefonNumber.TabStop = False
        Me.cntTelefonNumber.Tag = "CLR"
        Me.cntTelefonNumber.Text = "Ziel"
        '
        'txtPort
        '
        Me.txtPort.AcceptsReturn = True
        Me.txtPort.BackColor = System.Drawing.SystemColors.Window
        Me.txtPort.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPort.Location = New System.Drawing.Point(344, 80)
        Me.txtPort.MaxLength = 0
        Me.txtPort.Name = "txtPort"
        Me.txtPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPort.Size = New System.Drawing.Size(89, 24)
        Me.txtPort.TabIndex = 4
        Me.txtPort.Tag = "C"
        '
        'txtIP
        '
        Me.txtIP.AcceptsReturn = True
        Me.txtIP.BackColor = System.Drawing.SystemColors.Window
        Me.txtIP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIP.Location = New System.Drawing.Point(120, 80)
        Me.txtIP.MaxLength = 0
        Me.txtIP.Name = "txtIP"
        Me.txtIP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIP.Size = New System.Drawing.Size(193, 24)
        Me.txtIP.TabIndex = 2
        Me.txtIP.Tag = "C"
        '
        'txtPhoneNumber
        '
        Me.txtPhoneNumber.AcceptsReturn = True
        Me.txtPhoneNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtPhoneNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPhoneNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhoneNumber.Location = New System.Drawing.Point(120, 88)
        Me.txtPhoneNumber.MaxLength = 0
        Me.txtPhoneNumber.Name = "txtPhoneNumber"
        Me.txtPhoneNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPhoneNumber.Size = New System.Drawing.Size(313, 24)
        Me.txtPhoneNumber.TabIndex = 1
        Me.txtPhoneNumber.Tag = "C"
        '
        'txtAreaCode
        '
        Me.txtAreaCode.AcceptsReturn = True
        Me.txtAreaCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtAreaCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAreaCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAreaCode.Location = New System.Drawing.Point(120, 52)
        Me.txtAreaCode.MaxLength = 0
        Me.txtAreaCode.Name = "txtAreaCode"
        Me.txtAreaCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAreaCode.Size = New System.Drawing.Size(57, 24)
        Me.txtAreaCode.TabIndex = 3
        Me.txtAreaCode.Tag = "C"
        '
        'lblPort
        '
        Me.lblPort.BackColor = System.Drawing.SystemColors.Control
        Me.lblPort.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPort.Location = New System.Drawing.Point(344, 48)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPort.Size = New System.Drawing.Size(89, 25)
        Me.lblPort.TabIndex = 34
        Me.lblPort.Tag = "CLR"
        Me.lblPort.Text = "Port"
        Me.lblPort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIP
        '
        Me.lblIP.BackColor = System.Drawing.SystemColors.Control
        Me.lblIP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIP.Location = New System.Drawing.Point(120, 48)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIP.Size = New System.Drawing.Size(193, 25)
        Me.lblIP.TabIndex = 33
        Me.lblIP.Tag = "CLR"
        Me.lblIP.Text = "IP-Nummer"
        Me.lblIP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblColon
        '
        Me.lblColon.BackColor = System.Drawing.SystemColors.Control
        Me.lblColon.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColon.Location = New System.Drawing.Point(320, 88)
        Me.lblColon.Name = "lblColon"
        Me.lblColon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColon.Size = New System.Drawing.Size(17, 33)
        Me.lblColon.TabIndex = 32
        Me.lblColon.Tag = "CLR"
        Me.lblColon.Text = ":"
        '
        'lblCustomer
        '
        Me.lblCustomer.BackColor = System.Drawing.SystemColors.Control
        Me.lblCustomer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustomer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCustomer.Location = New System.Drawing.Point(16, 24)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustomer.Size = New System.Drawing.Size(225, 25)
        Me.lblCustomer.TabIndex = 19
        Me.lblCustomer.Tag = "CLR"
        '
        'lblConnection
        '
        Me.lblConnection.BackColor = System.Drawing.SystemColors.Control
        Me.lblConnection.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblConnection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConnection.Location = New System.Drawing.Point(248, 24)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblConnection.Size = New System.Drawing.Size(105, 25)
        Me.lblConnection.TabIndex = 16
        Me.lblConnection.Tag = "CLR"
        '
        'lblPhoneNumber
        '
        Me.lblPhoneNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPhoneNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPhoneNumber.Location = New System.Drawing.Point(16, 88)
        Me.lblPhoneNumber.Name = "lblPhoneNumber"
        Me.lblPhoneNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPhoneNumber.Size = New System.Drawing.Size(105, 25)
        Me.lblPhoneNumber.TabIndex = 7
        Me.lblPhoneNumber.Tag = "CLR"
        Me.lblPhoneNumber.Text = "Nr.:"
        Me.lblPhoneNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAreaCode
        '
        Me.lblAreaCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblAreaCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAreaCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAreaCode.Location = New System.Drawing.Point(16, 52)
        Me.lblAreaCode.Name = "lblAreaCode"
        Me.lblAreaCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAreaCode.Size = New System.Drawing.Size(105, 25)
        Me.lblAreaCode.TabIndex = 6
        Me.lblAreaCode.Tag = "CLR"
        Me.lblAreaCode.Text = "Amt:"
        Me.lblAreaCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmModemControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(467, 517)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdKundenListe)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.fraModemStatus)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdHangup)
        Me.Controls.Add(Me.cmdDial)
        Me.Controls.Add(Me.cntTelefonNumber)
        Me.Controls.Add(Me.fraIPStatus)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmModemControl"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Fern-Übertragung"
        Me.fraIPStatus.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.fraMuxData.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.fraChannel.ResumeLayout(False)
        Me.fraChannel.PerformLayout()
        Me.fraModemStatus.ResumeLayout(False)
        Me.cntTelefonNumber.ResumeLayout(False)
        Me.cntTelefonNumber.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
