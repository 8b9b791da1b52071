<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBattery
#Region "Windows Form Designer generated code "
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
    Public WithEvents cmdNew As System.Windows.Forms.Button
    Public WithEvents txtUsys As System.Windows.Forms.TextBox
    Public WithEvents chkextern As System.Windows.Forms.CheckBox
    Public WithEvents chkintern As System.Windows.Forms.CheckBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents chkEncReset As System.Windows.Forms.CheckBox
    Public WithEvents txtEncoderOnTime As System.Windows.Forms.TextBox
    Public WithEvents txtKernelCurrent As System.Windows.Forms.TextBox
    Public WithEvents txtInitCapacity As System.Windows.Forms.TextBox
    Public WithEvents txtSelfDischarge As System.Windows.Forms.TextBox
    Public WithEvents txtStandByCurrent As System.Windows.Forms.TextBox
    Public WithEvents txtKernelTimeRunning As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents lblKernelCurrent As System.Windows.Forms.Label
    Public WithEvents lblKernelCurrentUnit As System.Windows.Forms.Label
    Public WithEvents lblKernelTimeRunningUnit As System.Windows.Forms.Label
    Public WithEvents txtStandByCurrentUnit As System.Windows.Forms.Label
    Public WithEvents lblBatterySelfDischargeUnit As System.Windows.Forms.Label
    Public WithEvents lblBatteryInitCapacityUnit As System.Windows.Forms.Label
    Public WithEvents lblStandByCurrent As System.Windows.Forms.Label
    Public WithEvents lblInitCapacity As System.Windows.Forms.Label
    Public WithEvents lblBatterySelfDischarge As System.Windows.Forms.Label
    Public WithEvents lblKernelTimeRunning As System.Windows.Forms.Label
    Public WithEvents frEnergyParameter As System.Windows.Forms.GroupBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdChange As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents fraBattCare As System.Windows.Forms.Panel
    Public WithEvents txtChangeDate As System.Windows.Forms.TextBox
    Public WithEvents txtRestCapacity As System.Windows.Forms.TextBox
    Public WithEvents imgSecondPack As System.Windows.Forms.PictureBox
    Public WithEvents imgFirstPack As System.Windows.Forms.PictureBox
    Public WithEvents lblHighConsumptionWarning As System.Windows.Forms.Label
    Public WithEvents lblBatteryNumber As System.Windows.Forms.Label
    Public WithEvents lblBatteryForecastChangeDate As System.Windows.Forms.Label
    Public WithEvents lblBatteryRestCapacity As System.Windows.Forms.Label
    Public WithEvents lblBatteryInsertDate As System.Windows.Forms.Label
    Public WithEvents lblBatteryRestCapacityUnit As System.Windows.Forms.Label
    Public WithEvents cntBatteryStatus As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBattery))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.txtUsys = New System.Windows.Forms.TextBox()
        Me.chkextern = New System.Windows.Forms.CheckBox()
        Me.chkintern = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.frEnergyParameter = New System.Windows.Forms.GroupBox()
        Me.chkEncReset = New System.Windows.Forms.CheckBox()
        Me.txtEncoderOnTime = New System.Windows.Forms.TextBox()
        Me.txtKernelCurrent = New System.Windows.Forms.TextBox()
        Me.txtInitCapacity = New System.Windows.Forms.TextBox()
        Me.txtSelfDischarge = New System.Windows.Forms.TextBox()
        Me.txtStandByCurrent = New System.Windows.Forms.TextBox()
        Me.txtKernelTimeRunning = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblKernelCurrent = New System.Windows.Forms.Label()
        Me.lblKernelCurrentUnit = New System.Windows.Forms.Label()
        Me.lblKernelTimeRunningUnit = New System.Windows.Forms.Label()
        Me.txtStandByCurrentUnit = New System.Windows.Forms.Label()
        Me.lblBatterySelfDischargeUnit = New System.Windows.Forms.Label()
        Me.lblBatteryInitCapacityUnit = New System.Windows.Forms.Label()
        Me.lblStandByCurrent = New System.Windows.Forms.Label()
        Me.lblInitCapacity = New System.Windows.Forms.Label()
        Me.lblBatterySelfDischarge = New System.Windows.Forms.Label()
        Me.lblKernelTimeRunning = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdChange = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cntBatteryStatus = New System.Windows.Forms.GroupBox()
        Me.dtpInsertDate = New System.Windows.Forms.DateTimePicker()
        Me.updNumber = New System.Windows.Forms.NumericUpDown()
        Me.imgSecondPack = New System.Windows.Forms.PictureBox()
        Me.imgFirstPack = New System.Windows.Forms.PictureBox()
        Me.fraBattCare = New System.Windows.Forms.Panel()
        Me.updBattCare = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtChangeDate = New System.Windows.Forms.TextBox()
        Me.txtRestCapacity = New System.Windows.Forms.TextBox()
        Me.lblHighConsumptionWarning = New System.Windows.Forms.Label()
        Me.lblBatteryNumber = New System.Windows.Forms.Label()
        Me.lblBatteryForecastChangeDate = New System.Windows.Forms.Label()
        Me.lblBatteryRestCapacity = New System.Windows.Forms.Label()
        Me.lblBatteryInsertDate = New System.Windows.Forms.Label()
        Me.lblBatteryRestCapacityUnit = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.frEnergyParameter.SuspendLayout()
        Me.cntBatteryStatus.SuspendLayout()
        CType(Me.updNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgSecondPack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgFirstPack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraBattCare.SuspendLayout()
        CType(Me.updBattCare, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdNew
        '
        Me.cmdNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNew.Location = New System.Drawing.Point(151, 306)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNew.Size = New System.Drawing.Size(138, 33)
        Me.cmdNew.TabIndex = 8
        Me.cmdNew.Tag = "CLR"
        Me.cmdNew.Text = "&Neu Lesen"
        Me.cmdNew.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtUsys)
        Me.Frame1.Controls.Add(Me.chkextern)
        Me.Frame1.Controls.Add(Me.chkintern)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 239)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(566, 57)
        Me.Frame1.TabIndex = 31
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Energiestatus"
        '
        'txtUsys
        '
        Me.txtUsys.AcceptsReturn = True
        Me.txtUsys.BackColor = System.Drawing.SystemColors.Window
        Me.txtUsys.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUsys.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUsys.Location = New System.Drawing.Point(307, 23)
        Me.txtUsys.MaxLength = 0
        Me.txtUsys.Name = "txtUsys"
        Me.txtUsys.ReadOnly = True
        Me.txtUsys.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUsys.Size = New System.Drawing.Size(75, 24)
        Me.txtUsys.TabIndex = 36
        Me.txtUsys.TabStop = False
        Me.txtUsys.Tag = "C VOLTAGESUPPLY"
        Me.txtUsys.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkextern
        '
        Me.chkextern.BackColor = System.Drawing.SystemColors.Control
        Me.chkextern.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkextern.Enabled = False
        Me.chkextern.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkextern.Location = New System.Drawing.Point(107, 24)
        Me.chkextern.Name = "chkextern"
        Me.chkextern.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkextern.Size = New System.Drawing.Size(98, 25)
        Me.chkextern.TabIndex = 6
        Me.chkextern.Text = "extern"
        Me.chkextern.UseVisualStyleBackColor = False
        '
        'chkintern
        '
        Me.chkintern.BackColor = System.Drawing.SystemColors.Control
        Me.chkintern.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkintern.Enabled = False
        Me.chkintern.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkintern.Location = New System.Drawing.Point(19, 24)
        Me.chkintern.Name = "chkintern"
        Me.chkintern.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkintern.Size = New System.Drawing.Size(81, 25)
        Me.chkintern.TabIndex = 5
        Me.chkintern.TabStop = False
        Me.chkintern.Text = "intern"
        Me.chkintern.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(390, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(57, 25)
        Me.Label2.TabIndex = 35
        Me.Label2.Tag = "CLR"
        Me.Label2.Text = "Volt"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(251, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(97, 25)
        Me.Label1.TabIndex = 34
        Me.Label1.Tag = "CLR"
        Me.Label1.Text = "U.sys:"
        '
        'frEnergyParameter
        '
        Me.frEnergyParameter.BackColor = System.Drawing.SystemColors.Control
        Me.frEnergyParameter.Controls.Add(Me.chkEncReset)
        Me.frEnergyParameter.Controls.Add(Me.txtEncoderOnTime)
        Me.frEnergyParameter.Controls.Add(Me.txtKernelCurrent)
        Me.frEnergyParameter.Controls.Add(Me.txtInitCapacity)
        Me.frEnergyParameter.Controls.Add(Me.txtSelfDischarge)
        Me.frEnergyParameter.Controls.Add(Me.txtStandByCurrent)
        Me.frEnergyParameter.Controls.Add(Me.txtKernelTimeRunning)
        Me.frEnergyParameter.Controls.Add(Me.Label6)
        Me.frEnergyParameter.Controls.Add(Me.Label5)
        Me.frEnergyParameter.Controls.Add(Me.lblKernelCurrent)
        Me.frEnergyParameter.Controls.Add(Me.lblKernelCurrentUnit)
        Me.frEnergyParameter.Controls.Add(Me.lblKernelTimeRunningUnit)
        Me.frEnergyParameter.Controls.Add(Me.txtStandByCurrentUnit)
        Me.frEnergyParameter.Controls.Add(Me.lblBatterySelfDischargeUnit)
        Me.frEnergyParameter.Controls.Add(Me.lblBatteryInitCapacityUnit)
        Me.frEnergyParameter.Controls.Add(Me.lblStandByCurrent)
        Me.frEnergyParameter.Controls.Add(Me.lblInitCapacity)
        Me.frEnergyParameter.Controls.Add(Me.lblBatterySelfDischarge)
        Me.frEnergyParameter.Controls.Add(Me.lblKernelTimeRunning)
        Me.frEnergyParameter.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEnergyParameter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEnergyParameter.Location = New System.Drawing.Point(8, 353)
        Me.frEnergyParameter.Name = "frEnergyParameter"
        Me.frEnergyParameter.Padding = New System.Windows.Forms.Padding(0)
        Me.frEnergyParameter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frEnergyParameter.Size = New System.Drawing.Size(566, 213)
        Me.frEnergyParameter.TabIndex = 12
        Me.frEnergyParameter.TabStop = False
        Me.frEnergyParameter.Tag = "CLR"
        Me.frEnergyParameter.Text = "Energieparameter"
        '
        'chkEncReset
        '
        Me.chkEncReset.BackColor = System.Drawing.SystemColors.Control
        Me.chkEncReset.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEncReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEncReset.Location = New System.Drawing.Point(464, 180)
        Me.chkEncReset.Name = "chkEncReset"
        Me.chkEncReset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEncReset.Size = New System.Drawing.Size(86, 25)
        Me.chkEncReset.TabIndex = 16
        Me.chkEncReset.Text = "Reset"
        Me.chkEncReset.UseVisualStyleBackColor = False
        '
        'txtEncoderOnTime
        '
        Me.txtEncoderOnTime.AcceptsReturn = True
        Me.txtEncoderOnTime.BackColor = System.Drawing.SystemColors.Window
        Me.txtEncoderOnTime.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEncoderOnTime.Enabled = False
        Me.txtEncoderOnTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEncoderOnTime.Location = New System.Drawing.Point(262, 181)
        Me.txtEncoderOnTime.MaxLength = 0
        Me.txtEncoderOnTime.Name = "txtEncoderOnTime"
        Me.txtEncoderOnTime.ReadOnly = True
        Me.txtEncoderOnTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEncoderOnTime.Size = New System.Drawing.Size(121, 24)
        Me.txtEncoderOnTime.TabIndex = 33
        Me.txtEncoderOnTime.TabStop = False
        Me.txtEncoderOnTime.Tag = "CLR ENCODERONTIME"
        Me.txtEncoderOnTime.Text = "0"
        Me.txtEncoderOnTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtKernelCurrent
        '
        Me.txtKernelCurrent.AcceptsReturn = True
        Me.txtKernelCurrent.BackColor = System.Drawing.SystemColors.Window
        Me.txtKernelCurrent.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKernelCurrent.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKernelCurrent.Location = New System.Drawing.Point(262, 149)
        Me.txtKernelCurrent.MaxLength = 0
        Me.txtKernelCurrent.Name = "txtKernelCurrent"
        Me.txtKernelCurrent.ReadOnly = True
        Me.txtKernelCurrent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKernelCurrent.Size = New System.Drawing.Size(121, 24)
        Me.txtKernelCurrent.TabIndex = 15
        Me.txtKernelCurrent.Tag = "CLR KERNELCURRENT"
        Me.txtKernelCurrent.Text = "0"
        Me.txtKernelCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtInitCapacity
        '
        Me.txtInitCapacity.AcceptsReturn = True
        Me.txtInitCapacity.BackColor = System.Drawing.SystemColors.Window
        Me.txtInitCapacity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInitCapacity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInitCapacity.Location = New System.Drawing.Point(262, 21)
        Me.txtInitCapacity.MaxLength = 0
        Me.txtInitCapacity.Name = "txtInitCapacity"
        Me.txtInitCapacity.ReadOnly = True
        Me.txtInitCapacity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInitCapacity.Size = New System.Drawing.Size(121, 24)
        Me.txtInitCapacity.TabIndex = 11
        Me.txtInitCapacity.Tag = "CLR BATTERYINITIALCAPACITY"
        Me.txtInitCapacity.Text = "0"
        Me.txtInitCapacity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSelfDischarge
        '
        Me.txtSelfDischarge.AcceptsReturn = True
        Me.txtSelfDischarge.BackColor = System.Drawing.SystemColors.Window
        Me.txtSelfDischarge.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSelfDischarge.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSelfDischarge.Location = New System.Drawing.Point(262, 53)
        Me.txtSelfDischarge.MaxLength = 0
        Me.txtSelfDischarge.Name = "txtSelfDischarge"
        Me.txtSelfDischarge.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSelfDischarge.Size = New System.Drawing.Size(121, 24)
        Me.txtSelfDischarge.TabIndex = 12
        Me.txtSelfDischarge.Tag = "CLR BATTERYSELFDISCHARGE"
        Me.txtSelfDischarge.Text = "0"
        Me.txtSelfDischarge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStandByCurrent
        '
        Me.txtStandByCurrent.AcceptsReturn = True
        Me.txtStandByCurrent.BackColor = System.Drawing.SystemColors.Window
        Me.txtStandByCurrent.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStandByCurrent.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStandByCurrent.Location = New System.Drawing.Point(262, 85)
        Me.txtStandByCurrent.MaxLength = 0
        Me.txtStandByCurrent.Name = "txtStandByCurrent"
        Me.txtStandByCurrent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStandByCurrent.Size = New System.Drawing.Size(121, 24)
        Me.txtStandByCurrent.TabIndex = 13
        Me.txtStandByCurrent.Tag = "CLR STANDBYCURRENT"
        Me.txtStandByCurrent.Text = "0"
        Me.txtStandByCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtKernelTimeRunning
        '
        Me.txtKernelTimeRunning.AcceptsReturn = True
        Me.txtKernelTimeRunning.BackColor = System.Drawing.SystemColors.Window
        Me.txtKernelTimeRunning.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKernelTimeRunning.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKernelTimeRunning.Location = New System.Drawing.Point(262, 117)
        Me.txtKernelTimeRunning.MaxLength = 0
        Me.txtKernelTimeRunning.Name = "txtKernelTimeRunning"
        Me.txtKernelTimeRunning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKernelTimeRunning.Size = New System.Drawing.Size(121, 24)
        Me.txtKernelTimeRunning.TabIndex = 14
        Me.txtKernelTimeRunning.Tag = "CLR KERNELTIMERUNNING"
        Me.txtKernelTimeRunning.Text = "0"
        Me.txtKernelTimeRunning.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 184)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(305, 25)
        Me.Label6.TabIndex = 44
        Me.Label6.Tag = "CLR"
        Me.Label6.Text = "Einschaltdauer Encoder:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(390, 181)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(153, 25)
        Me.Label5.TabIndex = 43
        Me.Label5.Tag = "CLR"
        Me.Label5.Text = "min"
        '
        'lblKernelCurrent
        '
        Me.lblKernelCurrent.BackColor = System.Drawing.SystemColors.Control
        Me.lblKernelCurrent.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKernelCurrent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKernelCurrent.Location = New System.Drawing.Point(16, 152)
        Me.lblKernelCurrent.Name = "lblKernelCurrent"
        Me.lblKernelCurrent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKernelCurrent.Size = New System.Drawing.Size(305, 25)
        Me.lblKernelCurrent.TabIndex = 29
        Me.lblKernelCurrent.Tag = "CLR"
        Me.lblKernelCurrent.Text = "Stromaufnahme Kern:"
        '
        'lblKernelCurrentUnit
        '
        Me.lblKernelCurrentUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblKernelCurrentUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKernelCurrentUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKernelCurrentUnit.Location = New System.Drawing.Point(390, 149)
        Me.lblKernelCurrentUnit.Name = "lblKernelCurrentUnit"
        Me.lblKernelCurrentUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKernelCurrentUnit.Size = New System.Drawing.Size(153, 25)
        Me.lblKernelCurrentUnit.TabIndex = 28
        Me.lblKernelCurrentUnit.Tag = "CLR"
        Me.lblKernelCurrentUnit.Text = "mA"
        '
        'lblKernelTimeRunningUnit
        '
        Me.lblKernelTimeRunningUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblKernelTimeRunningUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKernelTimeRunningUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKernelTimeRunningUnit.Location = New System.Drawing.Point(390, 117)
        Me.lblKernelTimeRunningUnit.Name = "lblKernelTimeRunningUnit"
        Me.lblKernelTimeRunningUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKernelTimeRunningUnit.Size = New System.Drawing.Size(153, 25)
        Me.lblKernelTimeRunningUnit.TabIndex = 26
        Me.lblKernelTimeRunningUnit.Tag = "CLR"
        Me.lblKernelTimeRunningUnit.Text = "min"
        '
        'txtStandByCurrentUnit
        '
        Me.txtStandByCurrentUnit.BackColor = System.Drawing.SystemColors.Control
        Me.txtStandByCurrentUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtStandByCurrentUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtStandByCurrentUnit.Location = New System.Drawing.Point(390, 85)
        Me.txtStandByCurrentUnit.Name = "txtStandByCurrentUnit"
        Me.txtStandByCurrentUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStandByCurrentUnit.Size = New System.Drawing.Size(153, 25)
        Me.txtStandByCurrentUnit.TabIndex = 25
        Me.txtStandByCurrentUnit.Tag = "CLR"
        Me.txtStandByCurrentUnit.Text = "mAh/Tag"
        '
        'lblBatterySelfDischargeUnit
        '
        Me.lblBatterySelfDischargeUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblBatterySelfDischargeUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBatterySelfDischargeUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBatterySelfDischargeUnit.Location = New System.Drawing.Point(390, 53)
        Me.lblBatterySelfDischargeUnit.Name = "lblBatterySelfDischargeUnit"
        Me.lblBatterySelfDischargeUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBatterySelfDischargeUnit.Size = New System.Drawing.Size(153, 25)
        Me.lblBatterySelfDischargeUnit.TabIndex = 24
        Me.lblBatterySelfDischargeUnit.Tag = "CLR"
        Me.lblBatterySelfDischargeUnit.Text = "mAh/Tag"
        '
        'lblBatteryInitCapacityUnit
        '
        Me.lblBatteryInitCapacityUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblBatteryInitCapacityUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBatteryInitCapacityUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBatteryInitCapacityUnit.Location = New System.Drawing.Point(390, 21)
        Me.lblBatteryInitCapacityUnit.Name = "lblBatteryInitCapacityUnit"
        Me.lblBatteryInitCapacityUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBatteryInitCapacityUnit.Size = New System.Drawing.Size(153, 25)
        Me.lblBatteryInitCapacityUnit.TabIndex = 21
        Me.lblBatteryInitCapacityUnit.Tag = "CLR"
        Me.lblBatteryInitCapacityUnit.Text = "mAh"
        '
        'lblStandByCurrent
        '
        Me.lblStandByCurrent.BackColor = System.Drawing.SystemColors.Control
        Me.lblStandByCurrent.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStandByCurrent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStandByCurrent.Location = New System.Drawing.Point(16, 88)
        Me.lblStandByCurrent.Name = "lblStandByCurrent"
        Me.lblStandByCurrent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStandByCurrent.Size = New System.Drawing.Size(305, 25)
        Me.lblStandByCurrent.TabIndex = 20
        Me.lblStandByCurrent.Tag = "CLR"
        Me.lblStandByCurrent.Text = "Ruhestromverbrauch:"
        '
        'lblInitCapacity
        '
        Me.lblInitCapacity.BackColor = System.Drawing.SystemColors.Control
        Me.lblInitCapacity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInitCapacity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInitCapacity.Location = New System.Drawing.Point(16, 24)
        Me.lblInitCapacity.Name = "lblInitCapacity"
        Me.lblInitCapacity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInitCapacity.Size = New System.Drawing.Size(305, 25)
        Me.lblInitCapacity.TabIndex = 19
        Me.lblInitCapacity.Tag = "CLR"
        Me.lblInitCapacity.Text = "Anfangskapazität:"
        '
        'lblBatterySelfDischarge
        '
        Me.lblBatterySelfDischarge.BackColor = System.Drawing.SystemColors.Control
        Me.lblBatterySelfDischarge.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBatterySelfDischarge.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBatterySelfDischarge.Location = New System.Drawing.Point(16, 56)
        Me.lblBatterySelfDischarge.Name = "lblBatterySelfDischarge"
        Me.lblBatterySelfDischarge.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBatterySelfDischarge.Size = New System.Drawing.Size(305, 25)
        Me.lblBatterySelfDischarge.TabIndex = 18
        Me.lblBatterySelfDischarge.Tag = "CLR"
        Me.lblBatterySelfDischarge.Text = "Selbstentladungsrate:"
        '
        'lblKernelTimeRunning
        '
        Me.lblKernelTimeRunning.BackColor = System.Drawing.SystemColors.Control
        Me.lblKernelTimeRunning.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKernelTimeRunning.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKernelTimeRunning.Location = New System.Drawing.Point(16, 120)
        Me.lblKernelTimeRunning.Name = "lblKernelTimeRunning"
        Me.lblKernelTimeRunning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKernelTimeRunning.Size = New System.Drawing.Size(305, 25)
        Me.lblKernelTimeRunning.TabIndex = 17
        Me.lblKernelTimeRunning.Tag = "CLR"
        Me.lblKernelTimeRunning.Text = "Einschaltdauer Kern:"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(294, 306)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(138, 33)
        Me.cmdOK.TabIndex = 9
        Me.cmdOK.Tag = "CLR"
        Me.cmdOK.Text = "&Übertragen"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdChange
        '
        Me.cmdChange.BackColor = System.Drawing.SystemColors.Control
        Me.cmdChange.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdChange.Location = New System.Drawing.Point(8, 306)
        Me.cmdChange.Name = "cmdChange"
        Me.cmdChange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdChange.Size = New System.Drawing.Size(138, 33)
        Me.cmdChange.TabIndex = 7
        Me.cmdChange.Tag = "CLR"
        Me.cmdChange.Text = "&Neue Batterie"
        Me.cmdChange.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(436, 306)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(138, 33)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Tag = "CLR"
        Me.cmdCancel.Text = "&Abbrechen"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cntBatteryStatus
        '
        Me.cntBatteryStatus.BackColor = System.Drawing.SystemColors.Control
        Me.cntBatteryStatus.Controls.Add(Me.dtpInsertDate)
        Me.cntBatteryStatus.Controls.Add(Me.updNumber)
        Me.cntBatteryStatus.Controls.Add(Me.imgSecondPack)
        Me.cntBatteryStatus.Controls.Add(Me.imgFirstPack)
        Me.cntBatteryStatus.Controls.Add(Me.fraBattCare)
        Me.cntBatteryStatus.Controls.Add(Me.txtChangeDate)
        Me.cntBatteryStatus.Controls.Add(Me.txtRestCapacity)
        Me.cntBatteryStatus.Controls.Add(Me.lblHighConsumptionWarning)
        Me.cntBatteryStatus.Controls.Add(Me.lblBatteryNumber)
        Me.cntBatteryStatus.Controls.Add(Me.lblBatteryForecastChangeDate)
        Me.cntBatteryStatus.Controls.Add(Me.lblBatteryRestCapacity)
        Me.cntBatteryStatus.Controls.Add(Me.lblBatteryInsertDate)
        Me.cntBatteryStatus.Controls.Add(Me.lblBatteryRestCapacityUnit)
        Me.cntBatteryStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntBatteryStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntBatteryStatus.Location = New System.Drawing.Point(8, 0)
        Me.cntBatteryStatus.Name = "cntBatteryStatus"
        Me.cntBatteryStatus.Padding = New System.Windows.Forms.Padding(0)
        Me.cntBatteryStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntBatteryStatus.Size = New System.Drawing.Size(566, 233)
        Me.cntBatteryStatus.TabIndex = 0
        Me.cntBatteryStatus.TabStop = False
        Me.cntBatteryStatus.Tag = "CLR"
        Me.cntBatteryStatus.Text = "Batterie "
        '
        'dtpInsertDate
        '
        Me.dtpInsertDate.Checked = False
        Me.dtpInsertDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInsertDate.Location = New System.Drawing.Point(254, 88)
        Me.dtpInsertDate.MaxDate = New Date(2108, 12, 31, 0, 0, 0, 0)
        Me.dtpInsertDate.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.dtpInsertDate.Name = "dtpInsertDate"
        Me.dtpInsertDate.Size = New System.Drawing.Size(129, 24)
        Me.dtpInsertDate.TabIndex = 2
        Me.dtpInsertDate.Tag = "CLR BATTERYINSERTDATE"
        Me.dtpInsertDate.Value = New Date(2004, 3, 9, 0, 0, 0, 0)
        '
        'updNumber
        '
        Me.updNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updNumber.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.updNumber.Location = New System.Drawing.Point(310, 121)
        Me.updNumber.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.updNumber.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.updNumber.Name = "updNumber"
        Me.updNumber.Size = New System.Drawing.Size(72, 24)
        Me.updNumber.TabIndex = 3
        Me.updNumber.Tag = "CLR"
        Me.updNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.updNumber.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'imgSecondPack
        '
        Me.imgSecondPack.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgSecondPack.Image = CType(resources.GetObject("imgSecondPack.Image"), System.Drawing.Image)
        Me.imgSecondPack.Location = New System.Drawing.Point(488, 103)
        Me.imgSecondPack.Name = "imgSecondPack"
        Me.imgSecondPack.Size = New System.Drawing.Size(72, 52)
        Me.imgSecondPack.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgSecondPack.TabIndex = 38
        Me.imgSecondPack.TabStop = False
        Me.imgSecondPack.Tag = "CLRT"
        Me.imgSecondPack.Visible = False
        '
        'imgFirstPack
        '
        Me.imgFirstPack.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgFirstPack.Image = CType(resources.GetObject("imgFirstPack.Image"), System.Drawing.Image)
        Me.imgFirstPack.Location = New System.Drawing.Point(408, 103)
        Me.imgFirstPack.Name = "imgFirstPack"
        Me.imgFirstPack.Size = New System.Drawing.Size(72, 52)
        Me.imgFirstPack.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgFirstPack.TabIndex = 39
        Me.imgFirstPack.TabStop = False
        Me.imgFirstPack.Tag = "CLRT"
        '
        'fraBattCare
        '
        Me.fraBattCare.BackColor = System.Drawing.SystemColors.Control
        Me.fraBattCare.Controls.Add(Me.updBattCare)
        Me.fraBattCare.Controls.Add(Me.Label3)
        Me.fraBattCare.Controls.Add(Me.Label4)
        Me.fraBattCare.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraBattCare.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBattCare.Location = New System.Drawing.Point(4, 151)
        Me.fraBattCare.Name = "fraBattCare"
        Me.fraBattCare.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBattCare.Size = New System.Drawing.Size(502, 41)
        Me.fraBattCare.TabIndex = 37
        '
        'updBattCare
        '
        Me.updBattCare.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updBattCare.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.updBattCare.Location = New System.Drawing.Point(306, 6)
        Me.updBattCare.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.updBattCare.Name = "updBattCare"
        Me.updBattCare.Size = New System.Drawing.Size(72, 24)
        Me.updBattCare.TabIndex = 4
        Me.updBattCare.Tag = "BATTCARE"
        Me.updBattCare.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.updBattCare.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(12, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(297, 25)
        Me.Label3.TabIndex = 41
        Me.Label3.Tag = "CLR"
        Me.Label3.Text = "Batteriepflege"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(394, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(134, 25)
        Me.Label4.TabIndex = 40
        Me.Label4.Tag = "CLR"
        Me.Label4.Text = "msek/Stunde"
        '
        'txtChangeDate
        '
        Me.txtChangeDate.AcceptsReturn = True
        Me.txtChangeDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtChangeDate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtChangeDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtChangeDate.Location = New System.Drawing.Point(254, 56)
        Me.txtChangeDate.MaxLength = 0
        Me.txtChangeDate.Name = "txtChangeDate"
        Me.txtChangeDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtChangeDate.Size = New System.Drawing.Size(129, 24)
        Me.txtChangeDate.TabIndex = 1
        Me.txtChangeDate.TabStop = False
        Me.txtChangeDate.Tag = "CLR BATTERYCHANGEDATEFORECAST"
        Me.txtChangeDate.Text = "0"
        Me.txtChangeDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRestCapacity
        '
        Me.txtRestCapacity.AcceptsReturn = True
        Me.txtRestCapacity.BackColor = System.Drawing.SystemColors.Window
        Me.txtRestCapacity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRestCapacity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRestCapacity.Location = New System.Drawing.Point(254, 24)
        Me.txtRestCapacity.MaxLength = 3
        Me.txtRestCapacity.Name = "txtRestCapacity"
        Me.txtRestCapacity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRestCapacity.Size = New System.Drawing.Size(129, 24)
        Me.txtRestCapacity.TabIndex = 0
        Me.txtRestCapacity.TabStop = False
        Me.txtRestCapacity.Tag = "C BATTERYRESTCAPACITY"
        Me.txtRestCapacity.Text = "98"
        Me.txtRestCapacity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHighConsumptionWarning
        '
        Me.lblHighConsumptionWarning.BackColor = System.Drawing.SystemColors.Control
        Me.lblHighConsumptionWarning.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHighConsumptionWarning.ForeColor = System.Drawing.Color.Red
        Me.lblHighConsumptionWarning.Location = New System.Drawing.Point(6, 203)
        Me.lblHighConsumptionWarning.Name = "lblHighConsumptionWarning"
        Me.lblHighConsumptionWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHighConsumptionWarning.Size = New System.Drawing.Size(544, 25)
        Me.lblHighConsumptionWarning.TabIndex = 11
        Me.lblHighConsumptionWarning.Tag = "CLR"
        Me.lblHighConsumptionWarning.Text = "Erhöhter Energieverbrauch wegen eingestellter Impulswertigkeiten!"
        Me.lblHighConsumptionWarning.Visible = False
        '
        'lblBatteryNumber
        '
        Me.lblBatteryNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblBatteryNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBatteryNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBatteryNumber.Location = New System.Drawing.Point(16, 119)
        Me.lblBatteryNumber.Name = "lblBatteryNumber"
        Me.lblBatteryNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBatteryNumber.Size = New System.Drawing.Size(297, 25)
        Me.lblBatteryNumber.TabIndex = 7
        Me.lblBatteryNumber.Tag = "CLR"
        Me.lblBatteryNumber.Text = "Anzahl eingesetzter Batterien:"
        '
        'lblBatteryForecastChangeDate
        '
        Me.lblBatteryForecastChangeDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblBatteryForecastChangeDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBatteryForecastChangeDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBatteryForecastChangeDate.Location = New System.Drawing.Point(16, 59)
        Me.lblBatteryForecastChangeDate.Name = "lblBatteryForecastChangeDate"
        Me.lblBatteryForecastChangeDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBatteryForecastChangeDate.Size = New System.Drawing.Size(242, 25)
        Me.lblBatteryForecastChangeDate.TabIndex = 6
        Me.lblBatteryForecastChangeDate.Tag = "CLR"
        Me.lblBatteryForecastChangeDate.Text = "Voraussichtliches Wechseldatum:"
        '
        'lblBatteryRestCapacity
        '
        Me.lblBatteryRestCapacity.BackColor = System.Drawing.SystemColors.Control
        Me.lblBatteryRestCapacity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBatteryRestCapacity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBatteryRestCapacity.Location = New System.Drawing.Point(16, 27)
        Me.lblBatteryRestCapacity.Name = "lblBatteryRestCapacity"
        Me.lblBatteryRestCapacity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBatteryRestCapacity.Size = New System.Drawing.Size(225, 25)
        Me.lblBatteryRestCapacity.TabIndex = 5
        Me.lblBatteryRestCapacity.Tag = "CLR"
        Me.lblBatteryRestCapacity.Text = "Restkapazität:"
        '
        'lblBatteryInsertDate
        '
        Me.lblBatteryInsertDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblBatteryInsertDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBatteryInsertDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBatteryInsertDate.Location = New System.Drawing.Point(16, 93)
        Me.lblBatteryInsertDate.Name = "lblBatteryInsertDate"
        Me.lblBatteryInsertDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBatteryInsertDate.Size = New System.Drawing.Size(239, 25)
        Me.lblBatteryInsertDate.TabIndex = 4
        Me.lblBatteryInsertDate.Tag = "CLR"
        Me.lblBatteryInsertDate.Text = "Einsetzdatum:"
        '
        'lblBatteryRestCapacityUnit
        '
        Me.lblBatteryRestCapacityUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblBatteryRestCapacityUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBatteryRestCapacityUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBatteryRestCapacityUnit.Location = New System.Drawing.Point(400, 24)
        Me.lblBatteryRestCapacityUnit.Name = "lblBatteryRestCapacityUnit"
        Me.lblBatteryRestCapacityUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBatteryRestCapacityUnit.Size = New System.Drawing.Size(17, 25)
        Me.lblBatteryRestCapacityUnit.TabIndex = 3
        Me.lblBatteryRestCapacityUnit.Tag = "CLR"
        Me.lblBatteryRestCapacityUnit.Text = "%"
        '
        'frmBattery
        '
        Me.AcceptButton = Me.cmdCancel
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(581, 569)
        Me.Controls.Add(Me.cmdNew)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.frEnergyParameter)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdChange)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cntBatteryStatus)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(6, 25)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBattery"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Me.Text = "Stromversorgung"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.frEnergyParameter.ResumeLayout(False)
        Me.frEnergyParameter.PerformLayout()
        Me.cntBatteryStatus.ResumeLayout(False)
        Me.cntBatteryStatus.PerformLayout()
        CType(Me.updNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgSecondPack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgFirstPack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraBattCare.ResumeLayout(False)
        CType(Me.updBattCare, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents updNumber As System.Windows.Forms.NumericUpDown
    Friend WithEvents updBattCare As System.Windows.Forms.NumericUpDown
    Friend WithEvents dtpInsertDate As System.Windows.Forms.DateTimePicker
#End Region
End Class
