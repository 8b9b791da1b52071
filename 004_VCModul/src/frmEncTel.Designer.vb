<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEncTel
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        InitControls()
        Me.MdiParent = MymdiVC
        MymdiVC.Show()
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
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents lblSendVal As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdDetails As System.Windows.Forms.Button
    Public WithEvents cmdProceed As System.Windows.Forms.Button
    Public WithEvents cmdPause As System.Windows.Forms.Button
    Public WithEvents chkMaxVolume As System.Windows.Forms.CheckBox
    Public WithEvents _cmdFlowSet_3 As System.Windows.Forms.Button
    Public WithEvents _cmdFlowSet_2 As System.Windows.Forms.Button
    Public WithEvents _cmdFlowSet_1 As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents _lblFlowset_2 As System.Windows.Forms.Label
    Public WithEvents _lblFlowset_1 As System.Windows.Forms.Label
    Public WithEvents _lblFlowset_0 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents fraVorgaben As System.Windows.Forms.GroupBox
    Public WithEvents cboSendRate As System.Windows.Forms.ComboBox
    Public WithEvents cboInterface As System.Windows.Forms.ComboBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents lblSendRate As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lblHonVal As System.Windows.Forms.Label
    Public WithEvents lblCOMPort As System.Windows.Forms.Label
    Public WithEvents fraSettings As System.Windows.Forms.GroupBox
    Public WithEvents cmdStart As System.Windows.Forms.Button
    Public WithEvents cmdStop As System.Windows.Forms.Button
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents lblHexTel As System.Windows.Forms.Label
    Public WithEvents lblTel As System.Windows.Forms.Label
    Public WithEvents lblSendExp As System.Windows.Forms.Label
    Public WithEvents lblEncoderVolume As System.Windows.Forms.Label
    Friend WithEvents udnStartVolume As System.Windows.Forms.NumericUpDown
    Friend WithEvents udnExponent As System.Windows.Forms.NumericUpDown
    Friend WithEvents udnWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents udnFlowRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents udMaxVolume As System.Windows.Forms.NumericUpDown
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblSendVal = New System.Windows.Forms.Label()
        Me.cmdDetails = New System.Windows.Forms.Button()
        Me.cmdProceed = New System.Windows.Forms.Button()
        Me.cmdPause = New System.Windows.Forms.Button()
        Me.fraVorgaben = New System.Windows.Forms.GroupBox()
        Me.chkMaxVolume = New System.Windows.Forms.CheckBox()
        Me.udMaxVolume = New System.Windows.Forms.NumericUpDown()
        Me.udnFlowRate = New System.Windows.Forms.NumericUpDown()
        Me._cmdFlowSet_3 = New System.Windows.Forms.Button()
        Me._cmdFlowSet_2 = New System.Windows.Forms.Button()
        Me._cmdFlowSet_1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._lblFlowset_2 = New System.Windows.Forms.Label()
        Me._lblFlowset_1 = New System.Windows.Forms.Label()
        Me._lblFlowset_0 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.fraSettings = New System.Windows.Forms.GroupBox()
        Me.udnWidth = New System.Windows.Forms.NumericUpDown()
        Me.udnExponent = New System.Windows.Forms.NumericUpDown()
        Me.udnStartVolume = New System.Windows.Forms.NumericUpDown()
        Me.cboSendRate = New System.Windows.Forms.ComboBox()
        Me.cboInterface = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblSendRate = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblHonVal = New System.Windows.Forms.Label()
        Me.lblCOMPort = New System.Windows.Forms.Label()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblHexTel = New System.Windows.Forms.Label()
        Me.lblTel = New System.Windows.Forms.Label()
        Me.lblSendExp = New System.Windows.Forms.Label()
        Me.lblEncoderVolume = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.fraVorgaben.SuspendLayout()
        CType(Me.udMaxVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udnFlowRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraSettings.SuspendLayout()
        CType(Me.udnWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udnExponent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udnStartVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.lblSendVal)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 328)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(369, 57)
        Me.Frame1.TabIndex = 39
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Übertragung"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(167, 17)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "Gesendeter Zählerstand:"
        '
        'lblSendVal
        '
        Me.lblSendVal.AutoSize = True
        Me.lblSendVal.BackColor = System.Drawing.SystemColors.Control
        Me.lblSendVal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSendVal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSendVal.Location = New System.Drawing.Point(204, 24)
        Me.lblSendVal.Name = "lblSendVal"
        Me.lblSendVal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSendVal.Size = New System.Drawing.Size(20, 17)
        Me.lblSendVal.TabIndex = 40
        Me.lblSendVal.Text = "..."
        Me.lblSendVal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdDetails
        '
        Me.cmdDetails.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDetails.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDetails.Location = New System.Drawing.Point(24, 480)
        Me.cmdDetails.Name = "cmdDetails"
        Me.cmdDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDetails.Size = New System.Drawing.Size(83, 33)
        Me.cmdDetails.TabIndex = 38
        Me.cmdDetails.Tag = "CLR"
        Me.cmdDetails.Text = "&Details >>"
        Me.cmdDetails.UseVisualStyleBackColor = False
        '
        'cmdProceed
        '
        Me.cmdProceed.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProceed.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdProceed.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProceed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdProceed.Location = New System.Drawing.Point(8, 392)
        Me.cmdProceed.Name = "cmdProceed"
        Me.cmdProceed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdProceed.Size = New System.Drawing.Size(114, 33)
        Me.cmdProceed.TabIndex = 15
        Me.cmdProceed.Tag = "CLR"
        Me.cmdProceed.Text = "&Fortsetzen"
        Me.cmdProceed.UseVisualStyleBackColor = False
        Me.cmdProceed.Visible = False
        '
        'cmdPause
        '
        Me.cmdPause.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPause.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPause.Enabled = False
        Me.cmdPause.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPause.Location = New System.Drawing.Point(8, 392)
        Me.cmdPause.Name = "cmdPause"
        Me.cmdPause.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPause.Size = New System.Drawing.Size(114, 33)
        Me.cmdPause.TabIndex = 17
        Me.cmdPause.Tag = "CLR"
        Me.cmdPause.Text = "&Pause"
        Me.cmdPause.UseVisualStyleBackColor = False
        '
        'fraVorgaben
        '
        Me.fraVorgaben.BackColor = System.Drawing.SystemColors.Control
        Me.fraVorgaben.Controls.Add(Me.chkMaxVolume)
        Me.fraVorgaben.Controls.Add(Me.udMaxVolume)
        Me.fraVorgaben.Controls.Add(Me.udnFlowRate)
        Me.fraVorgaben.Controls.Add(Me._cmdFlowSet_3)
        Me.fraVorgaben.Controls.Add(Me._cmdFlowSet_2)
        Me.fraVorgaben.Controls.Add(Me._cmdFlowSet_1)
        Me.fraVorgaben.Controls.Add(Me.Label1)
        Me.fraVorgaben.Controls.Add(Me._lblFlowset_2)
        Me.fraVorgaben.Controls.Add(Me._lblFlowset_1)
        Me.fraVorgaben.Controls.Add(Me._lblFlowset_0)
        Me.fraVorgaben.Controls.Add(Me.Label2)
        Me.fraVorgaben.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraVorgaben.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraVorgaben.Location = New System.Drawing.Point(8, 176)
        Me.fraVorgaben.Name = "fraVorgaben"
        Me.fraVorgaben.Padding = New System.Windows.Forms.Padding(0)
        Me.fraVorgaben.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraVorgaben.Size = New System.Drawing.Size(369, 145)
        Me.fraVorgaben.TabIndex = 13
        Me.fraVorgaben.TabStop = False
        Me.fraVorgaben.Text = "Durchfluss"
        '
        'chkMaxVolume
        '
        Me.chkMaxVolume.AutoSize = True
        Me.chkMaxVolume.BackColor = System.Drawing.SystemColors.Control
        Me.chkMaxVolume.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMaxVolume.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMaxVolume.Location = New System.Drawing.Point(16, 104)
        Me.chkMaxVolume.Name = "chkMaxVolume"
        Me.chkMaxVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMaxVolume.Size = New System.Drawing.Size(107, 21)
        Me.chkMaxVolume.TabIndex = 13
        Me.chkMaxVolume.Text = "Stoppe nach"
        Me.chkMaxVolume.UseVisualStyleBackColor = False
        '
        'udMaxVolume
        '
        Me.udMaxVolume.Location = New System.Drawing.Point(127, 102)
        Me.udMaxVolume.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.udMaxVolume.Name = "udMaxVolume"
        Me.udMaxVolume.Size = New System.Drawing.Size(113, 23)
        Me.udMaxVolume.TabIndex = 14
        Me.udMaxVolume.Tag = "C"
        Me.udMaxVolume.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'udnFlowRate
        '
        Me.udnFlowRate.Location = New System.Drawing.Point(24, 40)
        Me.udnFlowRate.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.udnFlowRate.Minimum = New Decimal(New Integer() {999999, 0, 0, -2147483648})
        Me.udnFlowRate.Name = "udnFlowRate"
        Me.udnFlowRate.Size = New System.Drawing.Size(88, 23)
        Me.udnFlowRate.TabIndex = 9
        Me.udnFlowRate.Tag = "C"
        Me.udnFlowRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udnFlowRate.Value = New Decimal(New Integer() {3600, 0, 0, 0})
        '
        '_cmdFlowSet_3
        '
        Me._cmdFlowSet_3.BackColor = System.Drawing.SystemColors.Control
        Me._cmdFlowSet_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdFlowSet_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdFlowSet_3.Location = New System.Drawing.Point(207, 64)
        Me._cmdFlowSet_3.Name = "_cmdFlowSet_3"
        Me._cmdFlowSet_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdFlowSet_3.Size = New System.Drawing.Size(33, 25)
        Me._cmdFlowSet_3.TabIndex = 12
        Me._cmdFlowSet_3.Text = "<"
        Me._cmdFlowSet_3.UseVisualStyleBackColor = False
        '
        '_cmdFlowSet_2
        '
        Me._cmdFlowSet_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdFlowSet_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdFlowSet_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdFlowSet_2.Location = New System.Drawing.Point(207, 40)
        Me._cmdFlowSet_2.Name = "_cmdFlowSet_2"
        Me._cmdFlowSet_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdFlowSet_2.Size = New System.Drawing.Size(33, 25)
        Me._cmdFlowSet_2.TabIndex = 11
        Me._cmdFlowSet_2.Text = "0"
        Me._cmdFlowSet_2.UseVisualStyleBackColor = False
        '
        '_cmdFlowSet_1
        '
        Me._cmdFlowSet_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdFlowSet_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdFlowSet_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdFlowSet_1.Location = New System.Drawing.Point(207, 16)
        Me._cmdFlowSet_1.Name = "_cmdFlowSet_1"
        Me._cmdFlowSet_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdFlowSet_1.Size = New System.Drawing.Size(33, 25)
        Me._cmdFlowSet_1.TabIndex = 10
        Me._cmdFlowSet_1.Text = ">"
        Me._cmdFlowSet_1.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(247, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(33, 17)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = Einheit
        '
        '_lblFlowset_2
        '
        Me._lblFlowset_2.AutoSize = True
        Me._lblFlowset_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblFlowset_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFlowset_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFlowset_2.Location = New System.Drawing.Point(248, 68)
        Me._lblFlowset_2.Name = "_lblFlowset_2"
        Me._lblFlowset_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFlowset_2.Size = New System.Drawing.Size(96, 17)
        Me._lblFlowset_2.TabIndex = 26
        Me._lblFlowset_2.Text = "Rückwärtslauf"
        '
        '_lblFlowset_1
        '
        Me._lblFlowset_1.AutoSize = True
        Me._lblFlowset_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFlowset_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFlowset_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFlowset_1.Location = New System.Drawing.Point(248, 44)
        Me._lblFlowset_1.Name = "_lblFlowset_1"
        Me._lblFlowset_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFlowset_1.Size = New System.Drawing.Size(87, 17)
        Me._lblFlowset_1.TabIndex = 25
        Me._lblFlowset_1.Text = "Auf 0 setzen"
        '
        '_lblFlowset_0
        '
        Me._lblFlowset_0.AutoSize = True
        Me._lblFlowset_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFlowset_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFlowset_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFlowset_0.Location = New System.Drawing.Point(248, 20)
        Me._lblFlowset_0.Name = "_lblFlowset_0"
        Me._lblFlowset_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFlowset_0.Size = New System.Drawing.Size(86, 17)
        Me._lblFlowset_0.TabIndex = 24
        Me._lblFlowset_0.Text = "Vorwärtslauf"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(118, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(39, 17)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "m3/h"
        '
        'fraSettings
        '
        Me.fraSettings.BackColor = System.Drawing.SystemColors.Control
        Me.fraSettings.Controls.Add(Me.udnWidth)
        Me.fraSettings.Controls.Add(Me.udnExponent)
        Me.fraSettings.Controls.Add(Me.udnStartVolume)
        Me.fraSettings.Controls.Add(Me.cboSendRate)
        Me.fraSettings.Controls.Add(Me.cboInterface)
        Me.fraSettings.Controls.Add(Me.Label7)
        Me.fraSettings.Controls.Add(Me.lblSendRate)
        Me.fraSettings.Controls.Add(Me.Label5)
        Me.fraSettings.Controls.Add(Me.Label4)
        Me.fraSettings.Controls.Add(Me.Label3)
        Me.fraSettings.Controls.Add(Me.lblHonVal)
        Me.fraSettings.Controls.Add(Me.lblCOMPort)
        Me.fraSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSettings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSettings.Location = New System.Drawing.Point(8, 8)
        Me.fraSettings.Name = "fraSettings"
        Me.fraSettings.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSettings.Size = New System.Drawing.Size(369, 161)
        Me.fraSettings.TabIndex = 3
        Me.fraSettings.TabStop = False
        Me.fraSettings.Text = "Einstellungen"
        '
        'udnWidth
        '
        Me.udnWidth.Location = New System.Drawing.Point(190, 89)
        Me.udnWidth.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.udnWidth.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.udnWidth.Name = "udnWidth"
        Me.udnWidth.Size = New System.Drawing.Size(50, 23)
        Me.udnWidth.TabIndex = 7
        Me.udnWidth.Tag = "C"
        Me.udnWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udnWidth.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'udnExponent
        '
        Me.udnExponent.Location = New System.Drawing.Point(289, 57)
        Me.udnExponent.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.udnExponent.Minimum = New Decimal(New Integer() {9, 0, 0, -2147483648})
        Me.udnExponent.Name = "udnExponent"
        Me.udnExponent.Size = New System.Drawing.Size(40, 23)
        Me.udnExponent.TabIndex = 6
        Me.udnExponent.Tag = "C"
        Me.udnExponent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udnExponent.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'udnStartVolume
        '
        Me.udnStartVolume.Location = New System.Drawing.Point(152, 57)
        Me.udnStartVolume.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.udnStartVolume.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.udnStartVolume.Name = "udnStartVolume"
        Me.udnStartVolume.Size = New System.Drawing.Size(88, 23)
        Me.udnStartVolume.TabIndex = 5
        Me.udnStartVolume.Tag = "C"
        Me.udnStartVolume.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udnStartVolume.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cboSendRate
        '
        Me.cboSendRate.BackColor = System.Drawing.SystemColors.Window
        Me.cboSendRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSendRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSendRate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSendRate.Items.AddRange(New Object() {"0,5", "1"})
        Me.cboSendRate.Location = New System.Drawing.Point(191, 120)
        Me.cboSendRate.Name = "cboSendRate"
        Me.cboSendRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSendRate.Size = New System.Drawing.Size(49, 24)
        Me.cboSendRate.TabIndex = 8
        Me.cboSendRate.Tag = "CLRH"
        '
        'cboInterface
        '
        Me.cboInterface.BackColor = System.Drawing.SystemColors.Window
        Me.cboInterface.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboInterface.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInterface.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboInterface.Location = New System.Drawing.Point(151, 24)
        Me.cboInterface.Name = "cboInterface"
        Me.cboInterface.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboInterface.Size = New System.Drawing.Size(89, 24)
        Me.cboInterface.TabIndex = 4
        Me.cboInterface.Tag = "CLRH"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(246, 123)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(72, 17)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "Sekunden"
        '
        'lblSendRate
        '
        Me.lblSendRate.AutoSize = True
        Me.lblSendRate.BackColor = System.Drawing.SystemColors.Control
        Me.lblSendRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSendRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSendRate.Location = New System.Drawing.Point(8, 123)
        Me.lblSendRate.Name = "lblSendRate"
        Me.lblSendRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSendRate.Size = New System.Drawing.Size(107, 17)
        Me.lblSendRate.TabIndex = 31
        Me.lblSendRate.Text = "Sende-Intervall:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(335, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(27, 17)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = Einheit
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 91)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(176, 17)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Stellenzahl des Zählwerks:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(246, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(37, 17)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "x10^"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHonVal
        '
        Me.lblHonVal.AutoSize = True
        Me.lblHonVal.BackColor = System.Drawing.SystemColors.Control
        Me.lblHonVal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHonVal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHonVal.Location = New System.Drawing.Point(8, 60)
        Me.lblHonVal.Name = "lblHonVal"
        Me.lblHonVal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHonVal.Size = New System.Drawing.Size(138, 17)
        Me.lblHonVal.TabIndex = 7
        Me.lblHonVal.Text = "Anfangszählerstand:"
        '
        'lblCOMPort
        '
        Me.lblCOMPort.AutoSize = True
        Me.lblCOMPort.BackColor = System.Drawing.SystemColors.Control
        Me.lblCOMPort.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCOMPort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCOMPort.Location = New System.Drawing.Point(8, 27)
        Me.lblCOMPort.Name = "lblCOMPort"
        Me.lblCOMPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCOMPort.Size = New System.Drawing.Size(88, 17)
        Me.lblCOMPort.TabIndex = 5
        Me.lblCOMPort.Text = "Schnittstelle:"
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStart.Location = New System.Drawing.Point(136, 392)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStart.Size = New System.Drawing.Size(114, 33)
        Me.cmdStart.TabIndex = 16
        Me.cmdStart.Tag = "CLR"
        Me.cmdStart.Text = "&Start"
        Me.cmdStart.UseVisualStyleBackColor = False
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStop.Location = New System.Drawing.Point(136, 392)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStop.Size = New System.Drawing.Size(114, 33)
        Me.cmdStop.TabIndex = 2
        Me.cmdStop.Tag = "CLR"
        Me.cmdStop.Text = "S&top"
        Me.cmdStop.UseVisualStyleBackColor = False
        Me.cmdStop.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(264, 392)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(114, 33)
        Me.cmdCancel.TabIndex = 17
        Me.cmdCancel.Tag = "CLR"
        Me.cmdCancel.Text = "S&chließen"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'lblHexTel
        '
        Me.lblHexTel.BackColor = System.Drawing.SystemColors.Control
        Me.lblHexTel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHexTel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHexTel.Location = New System.Drawing.Point(16, 512)
        Me.lblHexTel.Name = "lblHexTel"
        Me.lblHexTel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHexTel.Size = New System.Drawing.Size(377, 25)
        Me.lblHexTel.TabIndex = 33
        '
        'lblTel
        '
        Me.lblTel.BackColor = System.Drawing.SystemColors.Control
        Me.lblTel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTel.Location = New System.Drawing.Point(16, 480)
        Me.lblTel.Name = "lblTel"
        Me.lblTel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTel.Size = New System.Drawing.Size(377, 25)
        Me.lblTel.TabIndex = 32
        '
        'lblSendExp
        '
        Me.lblSendExp.BackColor = System.Drawing.SystemColors.Control
        Me.lblSendExp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSendExp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSendExp.Location = New System.Drawing.Point(256, 448)
        Me.lblSendExp.Name = "lblSendExp"
        Me.lblSendExp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSendExp.Size = New System.Drawing.Size(81, 17)
        Me.lblSendExp.TabIndex = 29
        '
        'lblEncoderVolume
        '
        Me.lblEncoderVolume.BackColor = System.Drawing.SystemColors.Control
        Me.lblEncoderVolume.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEncoderVolume.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEncoderVolume.Location = New System.Drawing.Point(8, 464)
        Me.lblEncoderVolume.Name = "lblEncoderVolume"
        Me.lblEncoderVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEncoderVolume.Size = New System.Drawing.Size(121, 17)
        Me.lblEncoderVolume.TabIndex = 20
        '
        'frmEncTel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(384, 434)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdDetails)
        Me.Controls.Add(Me.cmdProceed)
        Me.Controls.Add(Me.cmdPause)
        Me.Controls.Add(Me.fraVorgaben)
        Me.Controls.Add(Me.fraSettings)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.lblHexTel)
        Me.Controls.Add(Me.lblTel)
        Me.Controls.Add(Me.lblSendExp)
        Me.Controls.Add(Me.lblEncoderVolume)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(2, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEncTel"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Encoder-Telegramm senden"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.fraVorgaben.ResumeLayout(False)
        Me.fraVorgaben.PerformLayout()
        CType(Me.udMaxVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udnFlowRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraSettings.ResumeLayout(False)
        Me.fraSettings.PerformLayout()
        CType(Me.udnWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udnExponent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udnStartVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
