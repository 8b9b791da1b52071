<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPasswordChange
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        InitControls()
        'Add any initialization after the InitializeComponent() call.
        Me.MdiParent = VCModul.basMain.MymdiVC
		VCModul.basMain.MymdiVC.Show()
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
	Public WithEvents txtFTLNewPassword As System.Windows.Forms.TextBox
    Public WithEvents txtFTLOldPassword As System.Windows.Forms.TextBox
    Public WithEvents txtFTLRepeatNewPassword As System.Windows.Forms.TextBox
    Public WithEvents lblFTLOldPassword As System.Windows.Forms.Label
    Public WithEvents lblFTLNewPassword As System.Windows.Forms.Label
    Public WithEvents lblFTLRepeatNewPassword As System.Windows.Forms.Label
    Public WithEvents cntPasswordChangeFTL As System.Windows.Forms.GroupBox
    Public WithEvents txtCustomerRepeatNewPassword As System.Windows.Forms.TextBox
    Public WithEvents txtCustomerOldPassword As System.Windows.Forms.TextBox
    Public WithEvents txtCustomerNewPassword As System.Windows.Forms.TextBox
    Public WithEvents lblCustomerRepeatNewPassword As System.Windows.Forms.Label
    Public WithEvents lblCustomerNewPassword As System.Windows.Forms.Label
    Public WithEvents lblCustomerOldPassword As System.Windows.Forms.Label
    Public WithEvents cntPasswordChangeCustomer As System.Windows.Forms.GroupBox
    Public WithEvents cmdPasswordChangeOK As System.Windows.Forms.Button
    Public WithEvents cmdPasswordChangeCancel As System.Windows.Forms.Button
    Public WithEvents txtSupplierNewPassword As System.Windows.Forms.TextBox
    Public WithEvents txtSupplierOldPassword As System.Windows.Forms.TextBox
    Public WithEvents txtSupplierRepeatNewPassword As System.Windows.Forms.TextBox
    Public WithEvents lblDistributorOldPassword As System.Windows.Forms.Label
    Public WithEvents lblDistributorNewPassword As System.Windows.Forms.Label
    Public WithEvents lblDistributorRepeatNewPassword As System.Windows.Forms.Label
    Public WithEvents cntPasswordChangeDistributor As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cntPasswordChangeFTL = New System.Windows.Forms.GroupBox()
        Me.txtFTLNewPassword = New System.Windows.Forms.TextBox()
        Me.txtFTLOldPassword = New System.Windows.Forms.TextBox()
        Me.txtFTLRepeatNewPassword = New System.Windows.Forms.TextBox()
        Me.lblFTLOldPassword = New System.Windows.Forms.Label()
        Me.lblFTLNewPassword = New System.Windows.Forms.Label()
        Me.lblFTLRepeatNewPassword = New System.Windows.Forms.Label()
        Me.cntPasswordChangeCustomer = New System.Windows.Forms.GroupBox()
        Me.txtCustomerRepeatNewPassword = New System.Windows.Forms.TextBox()
        Me.txtCustomerOldPassword = New System.Windows.Forms.TextBox()
        Me.txtCustomerNewPassword = New System.Windows.Forms.TextBox()
        Me.lblCustomerRepeatNewPassword = New System.Windows.Forms.Label()
        Me.lblCustomerNewPassword = New System.Windows.Forms.Label()
        Me.lblCustomerOldPassword = New System.Windows.Forms.Label()
        Me.cmdPasswordChangeOK = New System.Windows.Forms.Button()
        Me.cmdPasswordChangeCancel = New System.Windows.Forms.Button()
        Me.cntPasswordChangeDistributor = New System.Windows.Forms.GroupBox()
        Me.txtSupplierNewPassword = New System.Windows.Forms.TextBox()
        Me.txtSupplierOldPassword = New System.Windows.Forms.TextBox()
        Me.txtSupplierRepeatNewPassword = New System.Windows.Forms.TextBox()
        Me.lblDistributorOldPassword = New System.Windows.Forms.Label()
        Me.lblDistributorNewPassword = New System.Windows.Forms.Label()
        Me.lblDistributorRepeatNewPassword = New System.Windows.Forms.Label()
        Me.cntPasswordChangeFTL.SuspendLayout()
        Me.cntPasswordChangeCustomer.SuspendLayout()
        Me.cntPasswordChangeDistributor.SuspendLayout()
        Me.SuspendLayout()
        '
        'cntPasswordChangeFTL
        '
        Me.cntPasswordChangeFTL.BackColor = System.Drawing.Color.Transparent
        Me.cntPasswordChangeFTL.Controls.Add(Me.txtFTLNewPassword)
        Me.cntPasswordChangeFTL.Controls.Add(Me.txtFTLOldPassword)
        Me.cntPasswordChangeFTL.Controls.Add(Me.txtFTLRepeatNewPassword)
        Me.cntPasswordChangeFTL.Controls.Add(Me.lblFTLOldPassword)
        Me.cntPasswordChangeFTL.Controls.Add(Me.lblFTLNewPassword)
        Me.cntPasswordChangeFTL.Controls.Add(Me.lblFTLRepeatNewPassword)
        Me.cntPasswordChangeFTL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntPasswordChangeFTL.Location = New System.Drawing.Point(16, 328)
        Me.cntPasswordChangeFTL.Name = "cntPasswordChangeFTL"
        Me.cntPasswordChangeFTL.Padding = New System.Windows.Forms.Padding(0)
        Me.cntPasswordChangeFTL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntPasswordChangeFTL.Size = New System.Drawing.Size(401, 145)
        Me.cntPasswordChangeFTL.TabIndex = 8
        Me.cntPasswordChangeFTL.TabStop = False
        Me.cntPasswordChangeFTL.Tag = "CLR"
        Me.cntPasswordChangeFTL.Text = "&RMA"
        '
        'txtFTLNewPassword
        '
        Me.txtFTLNewPassword.AcceptsReturn = True
        Me.txtFTLNewPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtFTLNewPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFTLNewPassword.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFTLNewPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFTLNewPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtFTLNewPassword.Location = New System.Drawing.Point(320, 64)
        Me.txtFTLNewPassword.MaxLength = 4
        Me.txtFTLNewPassword.Name = "txtFTLNewPassword"
        Me.txtFTLNewPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtFTLNewPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFTLNewPassword.Size = New System.Drawing.Size(65, 29)
        Me.txtFTLNewPassword.TabIndex = 10
        Me.txtFTLNewPassword.Tag = "CLR"
        Me.txtFTLNewPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFTLOldPassword
        '
        Me.txtFTLOldPassword.AcceptsReturn = True
        Me.txtFTLOldPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtFTLOldPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFTLOldPassword.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFTLOldPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFTLOldPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtFTLOldPassword.Location = New System.Drawing.Point(320, 24)
        Me.txtFTLOldPassword.MaxLength = 4
        Me.txtFTLOldPassword.Name = "txtFTLOldPassword"
        Me.txtFTLOldPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtFTLOldPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFTLOldPassword.Size = New System.Drawing.Size(65, 29)
        Me.txtFTLOldPassword.TabIndex = 9
        Me.txtFTLOldPassword.Tag = "CLR"
        Me.txtFTLOldPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFTLRepeatNewPassword
        '
        Me.txtFTLRepeatNewPassword.AcceptsReturn = True
        Me.txtFTLRepeatNewPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtFTLRepeatNewPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFTLRepeatNewPassword.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFTLRepeatNewPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFTLRepeatNewPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtFTLRepeatNewPassword.Location = New System.Drawing.Point(320, 104)
        Me.txtFTLRepeatNewPassword.MaxLength = 4
        Me.txtFTLRepeatNewPassword.Name = "txtFTLRepeatNewPassword"
        Me.txtFTLRepeatNewPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtFTLRepeatNewPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFTLRepeatNewPassword.Size = New System.Drawing.Size(65, 29)
        Me.txtFTLRepeatNewPassword.TabIndex = 11
        Me.txtFTLRepeatNewPassword.Tag = "CLR"
        Me.txtFTLRepeatNewPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFTLOldPassword
        '
        Me.lblFTLOldPassword.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFTLOldPassword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFTLOldPassword.Location = New System.Drawing.Point(16, 32)
        Me.lblFTLOldPassword.Name = "lblFTLOldPassword"
        Me.lblFTLOldPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFTLOldPassword.Size = New System.Drawing.Size(305, 25)
        Me.lblFTLOldPassword.TabIndex = 22
        Me.lblFTLOldPassword.Tag = "CLR"
        Me.lblFTLOldPassword.Text = "altes Passwort:"
        '
        'lblFTLNewPassword
        '
        Me.lblFTLNewPassword.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFTLNewPassword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFTLNewPassword.Location = New System.Drawing.Point(16, 64)
        Me.lblFTLNewPassword.Name = "lblFTLNewPassword"
        Me.lblFTLNewPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFTLNewPassword.Size = New System.Drawing.Size(305, 25)
        Me.lblFTLNewPassword.TabIndex = 21
        Me.lblFTLNewPassword.Tag = "CLR"
        Me.lblFTLNewPassword.Text = "neues Passwort:"
        '
        'lblFTLRepeatNewPassword
        '
        Me.lblFTLRepeatNewPassword.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFTLRepeatNewPassword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFTLRepeatNewPassword.Location = New System.Drawing.Point(16, 104)
        Me.lblFTLRepeatNewPassword.Name = "lblFTLRepeatNewPassword"
        Me.lblFTLRepeatNewPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFTLRepeatNewPassword.Size = New System.Drawing.Size(297, 25)
        Me.lblFTLRepeatNewPassword.TabIndex = 20
        Me.lblFTLRepeatNewPassword.Tag = "CLR"
        Me.lblFTLRepeatNewPassword.Text = "Wiederholung neues Passwort:"
        '
        'cntPasswordChangeCustomer
        '
        Me.cntPasswordChangeCustomer.BackColor = System.Drawing.Color.Transparent
        Me.cntPasswordChangeCustomer.Controls.Add(Me.txtCustomerRepeatNewPassword)
        Me.cntPasswordChangeCustomer.Controls.Add(Me.txtCustomerOldPassword)
        Me.cntPasswordChangeCustomer.Controls.Add(Me.txtCustomerNewPassword)
        Me.cntPasswordChangeCustomer.Controls.Add(Me.lblCustomerRepeatNewPassword)
        Me.cntPasswordChangeCustomer.Controls.Add(Me.lblCustomerNewPassword)
        Me.cntPasswordChangeCustomer.Controls.Add(Me.lblCustomerOldPassword)
        Me.cntPasswordChangeCustomer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntPasswordChangeCustomer.Location = New System.Drawing.Point(16, 168)
        Me.cntPasswordChangeCustomer.Name = "cntPasswordChangeCustomer"
        Me.cntPasswordChangeCustomer.Padding = New System.Windows.Forms.Padding(0)
        Me.cntPasswordChangeCustomer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntPasswordChangeCustomer.Size = New System.Drawing.Size(401, 145)
        Me.cntPasswordChangeCustomer.TabIndex = 4
        Me.cntPasswordChangeCustomer.TabStop = False
        Me.cntPasswordChangeCustomer.Tag = "CLR"
        Me.cntPasswordChangeCustomer.Text = "&Kunde "
        '
        'txtCustomerRepeatNewPassword
        '
        Me.txtCustomerRepeatNewPassword.AcceptsReturn = True
        Me.txtCustomerRepeatNewPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtCustomerRepeatNewPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCustomerRepeatNewPassword.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCustomerRepeatNewPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCustomerRepeatNewPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtCustomerRepeatNewPassword.Location = New System.Drawing.Point(320, 104)
        Me.txtCustomerRepeatNewPassword.MaxLength = 4
        Me.txtCustomerRepeatNewPassword.Name = "txtCustomerRepeatNewPassword"
        Me.txtCustomerRepeatNewPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtCustomerRepeatNewPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCustomerRepeatNewPassword.Size = New System.Drawing.Size(65, 29)
        Me.txtCustomerRepeatNewPassword.TabIndex = 7
        Me.txtCustomerRepeatNewPassword.Tag = "CLR"
        Me.txtCustomerRepeatNewPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCustomerOldPassword
        '
        Me.txtCustomerOldPassword.AcceptsReturn = True
        Me.txtCustomerOldPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtCustomerOldPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCustomerOldPassword.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCustomerOldPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCustomerOldPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtCustomerOldPassword.Location = New System.Drawing.Point(320, 24)
        Me.txtCustomerOldPassword.MaxLength = 4
        Me.txtCustomerOldPassword.Name = "txtCustomerOldPassword"
        Me.txtCustomerOldPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtCustomerOldPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCustomerOldPassword.Size = New System.Drawing.Size(65, 29)
        Me.txtCustomerOldPassword.TabIndex = 5
        Me.txtCustomerOldPassword.Tag = "CLR"
        Me.txtCustomerOldPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCustomerNewPassword
        '
        Me.txtCustomerNewPassword.AcceptsReturn = True
        Me.txtCustomerNewPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtCustomerNewPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCustomerNewPassword.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCustomerNewPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCustomerNewPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtCustomerNewPassword.Location = New System.Drawing.Point(320, 64)
        Me.txtCustomerNewPassword.MaxLength = 4
        Me.txtCustomerNewPassword.Name = "txtCustomerNewPassword"
        Me.txtCustomerNewPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtCustomerNewPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCustomerNewPassword.Size = New System.Drawing.Size(65, 29)
        Me.txtCustomerNewPassword.TabIndex = 6
        Me.txtCustomerNewPassword.Tag = "CLR"
        Me.txtCustomerNewPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCustomerRepeatNewPassword
        '
        Me.lblCustomerRepeatNewPassword.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustomerRepeatNewPassword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCustomerRepeatNewPassword.Location = New System.Drawing.Point(16, 104)
        Me.lblCustomerRepeatNewPassword.Name = "lblCustomerRepeatNewPassword"
        Me.lblCustomerRepeatNewPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustomerRepeatNewPassword.Size = New System.Drawing.Size(305, 25)
        Me.lblCustomerRepeatNewPassword.TabIndex = 19
        Me.lblCustomerRepeatNewPassword.Tag = "CLR"
        Me.lblCustomerRepeatNewPassword.Text = "Wiederholung neues Passwort:"
        '
        'lblCustomerNewPassword
        '
        Me.lblCustomerNewPassword.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustomerNewPassword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCustomerNewPassword.Location = New System.Drawing.Point(16, 67)
        Me.lblCustomerNewPassword.Name = "lblCustomerNewPassword"
        Me.lblCustomerNewPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustomerNewPassword.Size = New System.Drawing.Size(305, 25)
        Me.lblCustomerNewPassword.TabIndex = 18
        Me.lblCustomerNewPassword.Tag = "CLR"
        Me.lblCustomerNewPassword.Text = "neues Passwort:"
        '
        'lblCustomerOldPassword
        '
        Me.lblCustomerOldPassword.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustomerOldPassword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCustomerOldPassword.Location = New System.Drawing.Point(16, 32)
        Me.lblCustomerOldPassword.Name = "lblCustomerOldPassword"
        Me.lblCustomerOldPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustomerOldPassword.Size = New System.Drawing.Size(305, 25)
        Me.lblCustomerOldPassword.TabIndex = 17
        Me.lblCustomerOldPassword.Tag = "CLR"
        Me.lblCustomerOldPassword.Text = "altes Passwort:"
        '
        'cmdPasswordChangeOK
        '
        Me.cmdPasswordChangeOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPasswordChangeOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPasswordChangeOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPasswordChangeOK.Location = New System.Drawing.Point(16, 488)
        Me.cmdPasswordChangeOK.Name = "cmdPasswordChangeOK"
        Me.cmdPasswordChangeOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPasswordChangeOK.Size = New System.Drawing.Size(193, 33)
        Me.cmdPasswordChangeOK.TabIndex = 12
        Me.cmdPasswordChangeOK.Tag = "CLR"
        Me.cmdPasswordChangeOK.Text = "&Übertragen"
        Me.cmdPasswordChangeOK.UseVisualStyleBackColor = False
        '
        'cmdPasswordChangeCancel
        '
        Me.cmdPasswordChangeCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPasswordChangeCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPasswordChangeCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdPasswordChangeCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPasswordChangeCancel.Location = New System.Drawing.Point(224, 488)
        Me.cmdPasswordChangeCancel.Name = "cmdPasswordChangeCancel"
        Me.cmdPasswordChangeCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPasswordChangeCancel.Size = New System.Drawing.Size(193, 33)
        Me.cmdPasswordChangeCancel.TabIndex = 13
        Me.cmdPasswordChangeCancel.Tag = "CLR"
        Me.cmdPasswordChangeCancel.Text = "&Abbrechen"
        Me.cmdPasswordChangeCancel.UseVisualStyleBackColor = False
        '
        'cntPasswordChangeDistributor
        '
        Me.cntPasswordChangeDistributor.BackColor = System.Drawing.Color.Transparent
        Me.cntPasswordChangeDistributor.Controls.Add(Me.txtSupplierNewPassword)
        Me.cntPasswordChangeDistributor.Controls.Add(Me.txtSupplierOldPassword)
        Me.cntPasswordChangeDistributor.Controls.Add(Me.txtSupplierRepeatNewPassword)
        Me.cntPasswordChangeDistributor.Controls.Add(Me.lblDistributorOldPassword)
        Me.cntPasswordChangeDistributor.Controls.Add(Me.lblDistributorNewPassword)
        Me.cntPasswordChangeDistributor.Controls.Add(Me.lblDistributorRepeatNewPassword)
        Me.cntPasswordChangeDistributor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntPasswordChangeDistributor.Location = New System.Drawing.Point(16, 8)
        Me.cntPasswordChangeDistributor.Name = "cntPasswordChangeDistributor"
        Me.cntPasswordChangeDistributor.Padding = New System.Windows.Forms.Padding(0)
        Me.cntPasswordChangeDistributor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntPasswordChangeDistributor.Size = New System.Drawing.Size(401, 145)
        Me.cntPasswordChangeDistributor.TabIndex = 0
        Me.cntPasswordChangeDistributor.TabStop = False
        Me.cntPasswordChangeDistributor.Tag = "CLR"
        Me.cntPasswordChangeDistributor.Text = "&Lieferant "
        '
        'txtSupplierNewPassword
        '
        Me.txtSupplierNewPassword.AcceptsReturn = True
        Me.txtSupplierNewPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtSupplierNewPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSupplierNewPassword.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSupplierNewPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSupplierNewPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSupplierNewPassword.Location = New System.Drawing.Point(320, 64)
        Me.txtSupplierNewPassword.MaxLength = 4
        Me.txtSupplierNewPassword.Name = "txtSupplierNewPassword"
        Me.txtSupplierNewPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSupplierNewPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSupplierNewPassword.Size = New System.Drawing.Size(65, 29)
        Me.txtSupplierNewPassword.TabIndex = 2
        Me.txtSupplierNewPassword.Tag = "CLR"
        Me.txtSupplierNewPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSupplierOldPassword
        '
        Me.txtSupplierOldPassword.AcceptsReturn = True
        Me.txtSupplierOldPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtSupplierOldPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSupplierOldPassword.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSupplierOldPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSupplierOldPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSupplierOldPassword.Location = New System.Drawing.Point(320, 24)
        Me.txtSupplierOldPassword.MaxLength = 4
        Me.txtSupplierOldPassword.Name = "txtSupplierOldPassword"
        Me.txtSupplierOldPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSupplierOldPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSupplierOldPassword.Size = New System.Drawing.Size(65, 29)
        Me.txtSupplierOldPassword.TabIndex = 1
        Me.txtSupplierOldPassword.Tag = "CLR"
        Me.txtSupplierOldPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSupplierRepeatNewPassword
        '
        Me.txtSupplierRepeatNewPassword.AcceptsReturn = True
        Me.txtSupplierRepeatNewPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtSupplierRepeatNewPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSupplierRepeatNewPassword.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSupplierRepeatNewPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSupplierRepeatNewPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSupplierRepeatNewPassword.Location = New System.Drawing.Point(320, 104)
        Me.txtSupplierRepeatNewPassword.MaxLength = 4
        Me.txtSupplierRepeatNewPassword.Name = "txtSupplierRepeatNewPassword"
        Me.txtSupplierRepeatNewPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSupplierRepeatNewPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSupplierRepeatNewPassword.Size = New System.Drawing.Size(65, 29)
        Me.txtSupplierRepeatNewPassword.TabIndex = 3
        Me.txtSupplierRepeatNewPassword.Tag = "CLR"
        Me.txtSupplierRepeatNewPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDistributorOldPassword
        '
        Me.lblDistributorOldPassword.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDistributorOldPassword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDistributorOldPassword.Location = New System.Drawing.Point(16, 32)
        Me.lblDistributorOldPassword.Name = "lblDistributorOldPassword"
        Me.lblDistributorOldPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDistributorOldPassword.Size = New System.Drawing.Size(305, 25)
        Me.lblDistributorOldPassword.TabIndex = 16
        Me.lblDistributorOldPassword.Tag = "CLR"
        Me.lblDistributorOldPassword.Text = "altes Passwort:"
        '
        'lblDistributorNewPassword
        '
        Me.lblDistributorNewPassword.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDistributorNewPassword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDistributorNewPassword.Location = New System.Drawing.Point(16, 67)
        Me.lblDistributorNewPassword.Name = "lblDistributorNewPassword"
        Me.lblDistributorNewPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDistributorNewPassword.Size = New System.Drawing.Size(305, 25)
        Me.lblDistributorNewPassword.TabIndex = 15
        Me.lblDistributorNewPassword.Tag = "CLR"
        Me.lblDistributorNewPassword.Text = "neues Passwort:"
        '
        'lblDistributorRepeatNewPassword
        '
        Me.lblDistributorRepeatNewPassword.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDistributorRepeatNewPassword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDistributorRepeatNewPassword.Location = New System.Drawing.Point(16, 104)
        Me.lblDistributorRepeatNewPassword.Name = "lblDistributorRepeatNewPassword"
        Me.lblDistributorRepeatNewPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDistributorRepeatNewPassword.Size = New System.Drawing.Size(305, 25)
        Me.lblDistributorRepeatNewPassword.TabIndex = 14
        Me.lblDistributorRepeatNewPassword.Tag = "CLR"
        Me.lblDistributorRepeatNewPassword.Text = "Wiederholung neues Passwort:"
        '
        'frmPasswordChange
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmdPasswordChangeCancel
        Me.ClientSize = New System.Drawing.Size(431, 539)
        Me.Controls.Add(Me.cntPasswordChangeFTL)
        Me.Controls.Add(Me.cntPasswordChangeCustomer)
        Me.Controls.Add(Me.cmdPasswordChangeOK)
        Me.Controls.Add(Me.cmdPasswordChangeCancel)
        Me.Controls.Add(Me.cntPasswordChangeDistributor)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(400, 109)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPasswordChange"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Passwörter ändern"
        Me.cntPasswordChangeFTL.ResumeLayout(False)
        Me.cntPasswordChangeFTL.PerformLayout()
        Me.cntPasswordChangeCustomer.ResumeLayout(False)
        Me.cntPasswordChangeCustomer.PerformLayout()
        Me.cntPasswordChangeDistributor.ResumeLayout(False)
        Me.cntPasswordChangeDistributor.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
