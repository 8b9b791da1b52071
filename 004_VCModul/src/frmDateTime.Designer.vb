<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDateTime
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        InitControls()
        'This form is an MDI child.
        'This code simulates the VB6 behavior of automatically
        'loading and showing an MDI child's parent.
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
    Public WithEvents _dtpSwitchDate_0 As System.Windows.Forms.DateTimePicker
    Public WithEvents _dtpSwitchDate_1 As System.Windows.Forms.DateTimePicker
    Public WithEvents _chkSwitch_1 As System.Windows.Forms.CheckBox
    Public WithEvents _chkSwitch_0 As System.Windows.Forms.CheckBox
    Public WithEvents _optSwitchType_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optSwitchType_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optSwitchType_1 As System.Windows.Forms.RadioButton
    Public WithEvents _lblType_1 As System.Windows.Forms.Label
    Public WithEvents _lblType_0 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblClockTrimUnit As System.Windows.Forms.Label
    Public WithEvents cntClockTrim As System.Windows.Forms.GroupBox
    Public WithEvents dtpTimeVC As System.Windows.Forms.DateTimePicker
    Public WithEvents dtpDateVC As System.Windows.Forms.DateTimePicker
    Public WithEvents lblVCTimezone As System.Windows.Forms.Label
    Public WithEvents lblDateVC2 As System.Windows.Forms.Label
    Public WithEvents lblTimeVC2 As System.Windows.Forms.Label
    Public WithEvents cntTimeVC2 As System.Windows.Forms.GroupBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdSync As System.Windows.Forms.Button
    Public WithEvents txtTimePC As System.Windows.Forms.TextBox
    Public WithEvents txtDatePC As System.Windows.Forms.TextBox
    Public WithEvents lblPCTimezone As System.Windows.Forms.Label
    Public WithEvents lblTimePC As System.Windows.Forms.Label
    Public WithEvents lblDatePC As System.Windows.Forms.Label
    Public WithEvents cntTimePC As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDateTime))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me._dtpSwitchDate_0 = New System.Windows.Forms.DateTimePicker()
        Me._dtpSwitchDate_1 = New System.Windows.Forms.DateTimePicker()
        Me._chkSwitch_1 = New System.Windows.Forms.CheckBox()
        Me._chkSwitch_0 = New System.Windows.Forms.CheckBox()
        Me._optSwitchType_0 = New System.Windows.Forms.RadioButton()
        Me._optSwitchType_2 = New System.Windows.Forms.RadioButton()
        Me._optSwitchType_1 = New System.Windows.Forms.RadioButton()
        Me._lblType_1 = New System.Windows.Forms.Label()
        Me._lblType_0 = New System.Windows.Forms.Label()
        Me.cntClockTrim = New System.Windows.Forms.GroupBox()
        Me.udnDaylightOffset = New System.Windows.Forms.NumericUpDown()
        Me.udnClockTrim = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblClockTrimUnit = New System.Windows.Forms.Label()
        Me.cntTimeVC2 = New System.Windows.Forms.GroupBox()
        Me.dtpTimeVC = New System.Windows.Forms.DateTimePicker()
        Me.dtpDateVC = New System.Windows.Forms.DateTimePicker()
        Me.lblVCTimezone = New System.Windows.Forms.Label()
        Me.lblDateVC2 = New System.Windows.Forms.Label()
        Me.lblTimeVC2 = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSync = New System.Windows.Forms.Button()
        Me.cntTimePC = New System.Windows.Forms.GroupBox()
        Me.txtTimePC = New System.Windows.Forms.TextBox()
        Me.txtDatePC = New System.Windows.Forms.TextBox()
        Me.lblPCTimezone = New System.Windows.Forms.Label()
        Me.lblTimePC = New System.Windows.Forms.Label()
        Me.lblDatePC = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.cntClockTrim.SuspendLayout()
        CType(Me.udnDaylightOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udnClockTrim, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cntTimeVC2.SuspendLayout()
        Me.cntTimePC.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me._dtpSwitchDate_0)
        Me.Frame1.Controls.Add(Me._dtpSwitchDate_1)
        Me.Frame1.Controls.Add(Me._chkSwitch_1)
        Me.Frame1.Controls.Add(Me._chkSwitch_0)
        Me.Frame1.Controls.Add(Me._optSwitchType_0)
        Me.Frame1.Controls.Add(Me._optSwitchType_2)
        Me.Frame1.Controls.Add(Me._optSwitchType_1)
        Me.Frame1.Controls.Add(Me._lblType_1)
        Me.Frame1.Controls.Add(Me._lblType_0)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(16, 144)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(383, 201)
        Me.Frame1.TabIndex = 11
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Zeitzonen"
        '
        '_dtpSwitchDate_0
        '
        Me._dtpSwitchDate_0.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtpSwitchDate_0.Location = New System.Drawing.Point(137, 122)
        Me._dtpSwitchDate_0.Name = "_dtpSwitchDate_0"
        Me._dtpSwitchDate_0.Size = New System.Drawing.Size(137, 24)
        Me._dtpSwitchDate_0.TabIndex = 9
        '
        '_dtpSwitchDate_1
        '
        Me._dtpSwitchDate_1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtpSwitchDate_1.Location = New System.Drawing.Point(137, 162)
        Me._dtpSwitchDate_1.Name = "_dtpSwitchDate_1"
        Me._dtpSwitchDate_1.Size = New System.Drawing.Size(137, 24)
        Me._dtpSwitchDate_1.TabIndex = 11
        '
        '_chkSwitch_1
        '
        Me._chkSwitch_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkSwitch_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkSwitch_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkSwitch_1.Location = New System.Drawing.Point(16, 159)
        Me._chkSwitch_1.Name = "_chkSwitch_1"
        Me._chkSwitch_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkSwitch_1.Size = New System.Drawing.Size(128, 33)
        Me._chkSwitch_1.TabIndex = 10
        Me._chkSwitch_1.Text = "Schaltpunkt 2"
        Me._chkSwitch_1.UseVisualStyleBackColor = False
        '
        '_chkSwitch_0
        '
        Me._chkSwitch_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkSwitch_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkSwitch_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkSwitch_0.Location = New System.Drawing.Point(16, 119)
        Me._chkSwitch_0.Name = "_chkSwitch_0"
        Me._chkSwitch_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkSwitch_0.Size = New System.Drawing.Size(128, 33)
        Me._chkSwitch_0.TabIndex = 8
        Me._chkSwitch_0.Text = "Schaltpunkt 1"
        Me._chkSwitch_0.UseVisualStyleBackColor = False
        '
        '_optSwitchType_0
        '
        Me._optSwitchType_0.BackColor = System.Drawing.SystemColors.Control
        Me._optSwitchType_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSwitchType_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optSwitchType_0.Location = New System.Drawing.Point(16, 24)
        Me._optSwitchType_0.Name = "_optSwitchType_0"
        Me._optSwitchType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSwitchType_0.Size = New System.Drawing.Size(363, 33)
        Me._optSwitchType_0.TabIndex = 4
        Me._optSwitchType_0.TabStop = True
        Me._optSwitchType_0.Text = "Umschaltung MEZ/MESZ deaktiviert"
        Me._optSwitchType_0.UseVisualStyleBackColor = False
        '
        '_optSwitchType_2
        '
        Me._optSwitchType_2.BackColor = System.Drawing.SystemColors.Control
        Me._optSwitchType_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSwitchType_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optSwitchType_2.Location = New System.Drawing.Point(16, 96)
        Me._optSwitchType_2.Name = "_optSwitchType_2"
        Me._optSwitchType_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSwitchType_2.Size = New System.Drawing.Size(441, 25)
        Me._optSwitchType_2.TabIndex = 6
        Me._optSwitchType_2.TabStop = True
        Me._optSwitchType_2.Text = "Anderer Zeitpunkt für Umschaltung"
        Me._optSwitchType_2.UseVisualStyleBackColor = False
        '
        '_optSwitchType_1
        '
        Me._optSwitchType_1.BackColor = System.Drawing.SystemColors.Control
        Me._optSwitchType_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSwitchType_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optSwitchType_1.Location = New System.Drawing.Point(16, 64)
        Me._optSwitchType_1.Name = "_optSwitchType_1"
        Me._optSwitchType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSwitchType_1.Size = New System.Drawing.Size(344, 25)
        Me._optSwitchType_1.TabIndex = 5
        Me._optSwitchType_1.TabStop = True
        Me._optSwitchType_1.Text = "Umschaltung MEZ/MESZ aktiv (gesetzlich)"
        Me._optSwitchType_1.UseVisualStyleBackColor = False
        '
        '_lblType_1
        '
        Me._lblType_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblType_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblType_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblType_1.Location = New System.Drawing.Point(281, 163)
        Me._lblType_1.Name = "_lblType_1"
        Me._lblType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblType_1.Size = New System.Drawing.Size(102, 25)
        Me._lblType_1.TabIndex = 25
        Me._lblType_1.Text = "MESZ->MEZ"
        '
        '_lblType_0
        '
        Me._lblType_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblType_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblType_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblType_0.Location = New System.Drawing.Point(281, 123)
        Me._lblType_0.Name = "_lblType_0"
        Me._lblType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblType_0.Size = New System.Drawing.Size(102, 25)
        Me._lblType_0.TabIndex = 24
        Me._lblType_0.Text = "MEZ->MESZ"
        '
        'cntClockTrim
        '
        Me.cntClockTrim.BackColor = System.Drawing.SystemColors.Control
        Me.cntClockTrim.Controls.Add(Me.udnDaylightOffset)
        Me.cntClockTrim.Controls.Add(Me.udnClockTrim)
        Me.cntClockTrim.Controls.Add(Me.Label2)
        Me.cntClockTrim.Controls.Add(Me.Label1)
        Me.cntClockTrim.Controls.Add(Me.lblClockTrimUnit)
        Me.cntClockTrim.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntClockTrim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntClockTrim.Location = New System.Drawing.Point(405, 145)
        Me.cntClockTrim.Name = "cntClockTrim"
        Me.cntClockTrim.Padding = New System.Windows.Forms.Padding(0)
        Me.cntClockTrim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntClockTrim.Size = New System.Drawing.Size(305, 201)
        Me.cntClockTrim.TabIndex = 17
        Me.cntClockTrim.TabStop = False
        Me.cntClockTrim.Tag = "CLR"
        Me.cntClockTrim.Text = "Uhr-Trimmung"
        '
        'udnDaylightOffset
        '
        Me.udnDaylightOffset.Location = New System.Drawing.Point(12, 97)
        Me.udnDaylightOffset.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.udnDaylightOffset.Minimum = New Decimal(New Integer() {13, 0, 0, -2147483648})
        Me.udnDaylightOffset.Name = "udnDaylightOffset"
        Me.udnDaylightOffset.Size = New System.Drawing.Size(77, 24)
        Me.udnDaylightOffset.TabIndex = 12
        Me.udnDaylightOffset.Tag = "C"
        Me.udnDaylightOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'udnClockTrim
        '
        Me.udnClockTrim.Location = New System.Drawing.Point(11, 29)
        Me.udnClockTrim.Maximum = New Decimal(New Integer() {210, 0, 0, 0})
        Me.udnClockTrim.Minimum = New Decimal(New Integer() {45, 0, 0, -2147483648})
        Me.udnClockTrim.Name = "udnClockTrim"
        Me.udnClockTrim.Size = New System.Drawing.Size(77, 24)
        Me.udnClockTrim.TabIndex = 7
        Me.udnClockTrim.Tag = "C"
        Me.udnClockTrim.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(95, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(81, 25)
        Me.Label2.TabIndex = 31
        Me.Label2.Tag = "CLR"
        Me.Label2.Text = "Stunden"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(185, 25)
        Me.Label1.TabIndex = 30
        Me.Label1.Tag = "CLR"
        Me.Label1.Text = "Sommerzeit-Offset"
        '
        'lblClockTrimUnit
        '
        Me.lblClockTrimUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblClockTrimUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblClockTrimUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblClockTrimUnit.Location = New System.Drawing.Point(99, 31)
        Me.lblClockTrimUnit.Name = "lblClockTrimUnit"
        Me.lblClockTrimUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblClockTrimUnit.Size = New System.Drawing.Size(49, 25)
        Me.lblClockTrimUnit.TabIndex = 14
        Me.lblClockTrimUnit.Tag = "CLR"
        Me.lblClockTrimUnit.Text = "ppm"
        '
        'cntTimeVC2
        '
        Me.cntTimeVC2.BackColor = System.Drawing.SystemColors.Control
        Me.cntTimeVC2.Controls.Add(Me.dtpTimeVC)
        Me.cntTimeVC2.Controls.Add(Me.dtpDateVC)
        Me.cntTimeVC2.Controls.Add(Me.lblVCTimezone)
        Me.cntTimeVC2.Controls.Add(Me.lblDateVC2)
        Me.cntTimeVC2.Controls.Add(Me.lblTimeVC2)
        Me.cntTimeVC2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntTimeVC2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntTimeVC2.Location = New System.Drawing.Point(405, 16)
        Me.cntTimeVC2.Name = "cntTimeVC2"
        Me.cntTimeVC2.Padding = New System.Windows.Forms.Padding(0)
        Me.cntTimeVC2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntTimeVC2.Size = New System.Drawing.Size(305, 121)
        Me.cntTimeVC2.TabIndex = 6
        Me.cntTimeVC2.TabStop = False
        Me.cntTimeVC2.Tag = "CLR"
        Me.cntTimeVC2.Text = "aktuelle Zeit VC"
        '
        'dtpTimeVC
        '
        Me.dtpTimeVC.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpTimeVC.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpTimeVC.Location = New System.Drawing.Point(167, 75)
        Me.dtpTimeVC.Name = "dtpTimeVC"
        Me.dtpTimeVC.Size = New System.Drawing.Size(129, 24)
        Me.dtpTimeVC.TabIndex = 3
        '
        'dtpDateVC
        '
        Me.dtpDateVC.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDateVC.Location = New System.Drawing.Point(167, 35)
        Me.dtpDateVC.Name = "dtpDateVC"
        Me.dtpDateVC.Size = New System.Drawing.Size(129, 24)
        Me.dtpDateVC.TabIndex = 1
        '
        'lblVCTimezone
        '
        Me.lblVCTimezone.BackColor = System.Drawing.SystemColors.Control
        Me.lblVCTimezone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVCTimezone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVCTimezone.Location = New System.Drawing.Point(115, 80)
        Me.lblVCTimezone.Name = "lblVCTimezone"
        Me.lblVCTimezone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVCTimezone.Size = New System.Drawing.Size(81, 25)
        Me.lblVCTimezone.TabIndex = 23
        Me.lblVCTimezone.Text = "MEZ"
        '
        'lblDateVC2
        '
        Me.lblDateVC2.BackColor = System.Drawing.SystemColors.Control
        Me.lblDateVC2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDateVC2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDateVC2.Location = New System.Drawing.Point(16, 40)
        Me.lblDateVC2.Name = "lblDateVC2"
        Me.lblDateVC2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDateVC2.Size = New System.Drawing.Size(145, 25)
        Me.lblDateVC2.TabIndex = 10
        Me.lblDateVC2.Tag = "CLR"
        Me.lblDateVC2.Text = "Datum im VC:"
        '
        'lblTimeVC2
        '
        Me.lblTimeVC2.BackColor = System.Drawing.SystemColors.Control
        Me.lblTimeVC2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTimeVC2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTimeVC2.Location = New System.Drawing.Point(16, 80)
        Me.lblTimeVC2.Name = "lblTimeVC2"
        Me.lblTimeVC2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTimeVC2.Size = New System.Drawing.Size(105, 25)
        Me.lblTimeVC2.TabIndex = 8
        Me.lblTimeVC2.Tag = "CLR"
        Me.lblTimeVC2.Text = "Zeit im VC:"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(215, 352)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(161, 33)
        Me.cmdOK.TabIndex = 55
        Me.cmdOK.Tag = "CLR"
        Me.cmdOK.Text = "&Übertragen"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(549, 352)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(161, 33)
        Me.cmdCancel.TabIndex = 57
        Me.cmdCancel.Tag = "CLR"
        Me.cmdCancel.Text = "&Abbrechen"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdSync
        '
        Me.cmdSync.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSync.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSync.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSync.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSync.Location = New System.Drawing.Point(382, 352)
        Me.cmdSync.Name = "cmdSync"
        Me.cmdSync.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSync.Size = New System.Drawing.Size(161, 33)
        Me.cmdSync.TabIndex = 56
        Me.cmdSync.Tag = "CLR"
        Me.cmdSync.Text = "Auto&Sync"
        Me.cmdSync.UseVisualStyleBackColor = False
        '
        'cntTimePC
        '
        Me.cntTimePC.BackColor = System.Drawing.SystemColors.Control
        Me.cntTimePC.Controls.Add(Me.txtTimePC)
        Me.cntTimePC.Controls.Add(Me.txtDatePC)
        Me.cntTimePC.Controls.Add(Me.lblPCTimezone)
        Me.cntTimePC.Controls.Add(Me.lblTimePC)
        Me.cntTimePC.Controls.Add(Me.lblDatePC)
        Me.cntTimePC.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntTimePC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntTimePC.Location = New System.Drawing.Point(16, 16)
        Me.cntTimePC.Name = "cntTimePC"
        Me.cntTimePC.Padding = New System.Windows.Forms.Padding(0)
        Me.cntTimePC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntTimePC.Size = New System.Drawing.Size(383, 121)
        Me.cntTimePC.TabIndex = 0
        Me.cntTimePC.TabStop = False
        Me.cntTimePC.Tag = "CLR"
        Me.cntTimePC.Text = "aktuelle Zeit PC"
        '
        'txtTimePC
        '
        Me.txtTimePC.AcceptsReturn = True
        Me.txtTimePC.BackColor = System.Drawing.SystemColors.Window
        Me.txtTimePC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTimePC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTimePC.Location = New System.Drawing.Point(192, 72)
        Me.txtTimePC.MaxLength = 0
        Me.txtTimePC.Name = "txtTimePC"
        Me.txtTimePC.ReadOnly = True
        Me.txtTimePC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTimePC.Size = New System.Drawing.Size(129, 24)
        Me.txtTimePC.TabIndex = 2
        '
        'txtDatePC
        '
        Me.txtDatePC.AcceptsReturn = True
        Me.txtDatePC.BackColor = System.Drawing.SystemColors.Window
        Me.txtDatePC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDatePC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDatePC.Location = New System.Drawing.Point(192, 32)
        Me.txtDatePC.MaxLength = 0
        Me.txtDatePC.Name = "txtDatePC"
        Me.txtDatePC.ReadOnly = True
        Me.txtDatePC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDatePC.Size = New System.Drawing.Size(129, 24)
        Me.txtDatePC.TabIndex = 0
        '
        'lblPCTimezone
        '
        Me.lblPCTimezone.BackColor = System.Drawing.SystemColors.Control
        Me.lblPCTimezone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPCTimezone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPCTimezone.Location = New System.Drawing.Point(120, 80)
        Me.lblPCTimezone.Name = "lblPCTimezone"
        Me.lblPCTimezone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPCTimezone.Size = New System.Drawing.Size(57, 25)
        Me.lblPCTimezone.TabIndex = 33
        Me.lblPCTimezone.Text = "MEZ"
        '
        'lblTimePC
        '
        Me.lblTimePC.BackColor = System.Drawing.SystemColors.Control
        Me.lblTimePC.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTimePC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTimePC.Location = New System.Drawing.Point(16, 80)
        Me.lblTimePC.Name = "lblTimePC"
        Me.lblTimePC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTimePC.Size = New System.Drawing.Size(153, 25)
        Me.lblTimePC.TabIndex = 5
        Me.lblTimePC.Tag = "CLR"
        Me.lblTimePC.Text = "Zeit im PC:"
        '
        'lblDatePC
        '
        Me.lblDatePC.BackColor = System.Drawing.SystemColors.Control
        Me.lblDatePC.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDatePC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDatePC.Location = New System.Drawing.Point(16, 40)
        Me.lblDatePC.Name = "lblDatePC"
        Me.lblDatePC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDatePC.Size = New System.Drawing.Size(153, 25)
        Me.lblDatePC.TabIndex = 1
        Me.lblDatePC.Tag = "CLR"
        Me.lblDatePC.Text = "Datum im PC:"
        '
        'frmDateTime
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(718, 393)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cntClockTrim)
        Me.Controls.Add(Me.cntTimeVC2)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSync)
        Me.Controls.Add(Me.cntTimePC)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(192, 240)
        Me.Name = "frmDateTime"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Datum / Uhrzeiteinstellung VC"
        Me.Frame1.ResumeLayout(False)
        Me.cntClockTrim.ResumeLayout(False)
        CType(Me.udnDaylightOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udnClockTrim, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cntTimeVC2.ResumeLayout(False)
        Me.cntTimePC.ResumeLayout(False)
        Me.cntTimePC.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents udnDaylightOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents udnClockTrim As System.Windows.Forms.NumericUpDown
#End Region
End Class
