Partial Class frmSerTest
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSerTest))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.txtVNIstEnd = New VCModul.numTextBox()
		Me.txtVNErr = New VCModul.numTextBox()
		Me.txtVNSollDiff = New VCModul.numTextBox()
		Me.txtVNSollVNIstDiff = New VCModul.numTextBox()
		Me.txtVNIstDiff = New VCModul.numTextBox()
		Me.txtVNIstStart = New VCModul.numTextBox()
		Me.txtVBIstDiff = New VCModul.numTextBox()
		Me.txtVBIstEnd = New VCModul.numTextBox()
		Me.txtVBIstStart = New VCModul.numTextBox()
		Me.txtVBSollDiff = New VCModul.numTextBox()
		Me.HeatingValue = New VCModul.numTextBox()
		Me.txtEnergyDiff = New VCModul.numTextBox()
		Me.txtEnergyStop = New VCModul.numTextBox()
		Me.txtEnergyStart = New VCModul.numTextBox()
		Me.txtVBSollEnd = New VCModul.numTextBox()
		Me.txtVBSollStart = New VCModul.numTextBox()
		Me.lblBrennwert = New System.Windows.Forms.Label()
		Me.lblEnergyCounter = New System.Windows.Forms.Label()
		Me.lblZResult = New System.Windows.Forms.Label()
		Me.lblZNResult = New System.Windows.Forms.Label()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Frame1 = New System.Windows.Forms.Panel()
		Me.cmdCounterEnd = New System.Windows.Forms.Button()
		Me.cmdCounterStart = New System.Windows.Forms.Button()
		Me.cmdEnd = New System.Windows.Forms.Button()
		Me.cmdDel = New System.Windows.Forms.Button()
		Me._Command1_0 = New System.Windows.Forms.Button()
		Me.txtRecNr = New System.Windows.Forms.TextBox()
		Me.txtRecCount = New System.Windows.Forms.TextBox()
		Me._Command1_1 = New System.Windows.Forms.Button()
		Me._Command1_2 = New System.Windows.Forms.Button()
		Me._Command1_3 = New System.Windows.Forms.Button()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Timer2 = New System.Windows.Forms.Timer(components)
		Me.Timer1 = New System.Windows.Forms.Timer(components)
		Me.cntTestContext = New System.Windows.Forms.GroupBox()
		Me.txtTLuft = New VCModul.numTextBox()
		Me.txtTime = New System.Windows.Forms.TextBox()
		Me.txtDate = New System.Windows.Forms.TextBox()
		Me.CustomerCode = New System.Windows.Forms.TextBox()
		Me.MeasurePlace = New System.Windows.Forms.TextBox()
		Me.FactoryNumber = New System.Windows.Forms.TextBox()
		Me.lblTestDate = New System.Windows.Forms.Label()
		Me.lblTestTime = New System.Windows.Forms.Label()
		Me.lblTestSurroundTemperature = New System.Windows.Forms.Label()
		Me.lblTestFactoryNumber = New System.Windows.Forms.Label()
		Me.lblTestMessurePlace = New System.Windows.Forms.Label()
		Me.lblTestCustomerNumber = New System.Windows.Forms.Label()
		Me.lblTestSurroundTemperatureUnit = New System.Windows.Forms.Label()
		Me.cntTestLatestValues = New System.Windows.Forms.GroupBox()
		Me.fraJustage = New System.Windows.Forms.GroupBox()
		Me.ckbPVerw = New System.Windows.Forms.CheckBox()
		Me.ckbTVerw = New System.Windows.Forms.CheckBox()
		Me.fraZykl = New System.Windows.Forms.GroupBox()
		Me.lblcountdownSek = New System.Windows.Forms.Label()
		Me.cmdStopZykl = New System.Windows.Forms.Button()
		Me.txtRepeats = New System.Windows.Forms.TextBox()
		Me.txtInterval = New System.Windows.Forms.TextBox()
		Me.lblCountDown = New System.Windows.Forms.Label()
		Me.lblsek = New System.Windows.Forms.Label()
		Me.lblZyklInterval = New System.Windows.Forms.Label()
		Me.lblZyklRepeats = New System.Windows.Forms.Label()
		Me.lblZyklAkt = New System.Windows.Forms.Label()
		Me.ZErr = New VCModul.numTextBox()
		Me.KErr = New VCModul.numTextBox()
		Me.TErr = New VCModul.numTextBox()
		Me.ZIstAVG = New VCModul.numTextBox()
		Me.KIstAVG = New VCModul.numTextBox()
		Me.TIstAVG = New VCModul.numTextBox()
		Me.ZSollAVG = New VCModul.numTextBox()
		Me.KSollAVG = New VCModul.numTextBox()
		Me.TSollAVG = New VCModul.numTextBox()
		Me.PErr = New VCModul.numTextBox()
		Me.PIstAVG = New VCModul.numTextBox()
		Me.PSollAVG = New VCModul.numTextBox()
		Me.ZValue = New VCModul.numTextBox()
		Me.KValue = New VCModul.numTextBox()
		Me.Temperature = New VCModul.numTextBox()
		Me.Pressure = New VCModul.numTextBox()
		Me.ZSoll = New VCModul.numTextBox()
		Me.KSoll = New VCModul.numTextBox()
		Me.TSoll = New VCModul.numTextBox()
		Me.PSoll = New VCModul.numTextBox()
		Me.PUeber = New VCModul.numTextBox()
		Me.PLUFT = New VCModul.numTextBox()
		Me.cmdFetch = New System.Windows.Forms.Button()
		Me._cmdAuto_2 = New System.Windows.Forms.Button()
		Me._cmdAuto_1 = New System.Windows.Forms.Button()
		Me._cmdAuto_0 = New System.Windows.Forms.Button()
		Me.cmdReadData = New System.Windows.Forms.Button()
		Me.lblTestPAbs = New System.Windows.Forms.Label()
		Me.lblTestPAir = New System.Windows.Forms.Label()
		Me.lblTestPOver = New System.Windows.Forms.Label()
		Me.lblTestTGas = New System.Windows.Forms.Label()
		Me.lblTestKNumber = New System.Windows.Forms.Label()
		Me.lblTestZNumber = New System.Windows.Forms.Label()
		Me.lblTestSollValue = New System.Windows.Forms.Label()
		Me.lblTestIstValue = New System.Windows.Forms.Label()
		Me.lblAvgSoll = New System.Windows.Forms.Label()
		Me.lblAvgIst = New System.Windows.Forms.Label()
		Me.lblError = New System.Windows.Forms.Label()
		Me.lblTestVerw = New System.Windows.Forms.Label()
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.cntTestContext.SuspendLayout()
		Me.cntTestLatestValues.SuspendLayout()
		Me.fraJustage.SuspendLayout()
		Me.fraZykl.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.txtVNIstEnd)
		Me.Frame2.Controls.Add(Me.txtVNErr)
		Me.Frame2.Controls.Add(Me.txtVNSollDiff)
		Me.Frame2.Controls.Add(Me.txtVNSollVNIstDiff)
		Me.Frame2.Controls.Add(Me.txtVNIstDiff)
		Me.Frame2.Controls.Add(Me.txtVNIstStart)
		Me.Frame2.Controls.Add(Me.txtVBIstDiff)
		Me.Frame2.Controls.Add(Me.txtVBIstEnd)
		Me.Frame2.Controls.Add(Me.txtVBIstStart)
		Me.Frame2.Controls.Add(Me.txtVBSollDiff)
		Me.Frame2.Controls.Add(Me.HeatingValue)
		Me.Frame2.Controls.Add(Me.txtEnergyDiff)
		Me.Frame2.Controls.Add(Me.txtEnergyStop)
		Me.Frame2.Controls.Add(Me.txtEnergyStart)
		Me.Frame2.Controls.Add(Me.txtVBSollEnd)
		Me.Frame2.Controls.Add(Me.txtVBSollStart)
		Me.Frame2.Controls.Add(Me.lblBrennwert)
		Me.Frame2.Controls.Add(Me.lblEnergyCounter)
		Me.Frame2.Controls.Add(Me.lblZResult)
		Me.Frame2.Controls.Add(Me.lblZNResult)
		Me.Frame2.Controls.Add(Me.Label12)
		Me.Frame2.Controls.Add(Me.Label11)
		Me.Frame2.Controls.Add(Me.Label2)
		Me.Frame2.Controls.Add(Me.Label3)
		Me.Frame2.Controls.Add(Me.Label4)
		Me.Frame2.Controls.Add(Me.Label5)
		Me.Frame2.Controls.Add(Me.Label6)
		Me.Frame2.Controls.Add(Me.Label7)
		Me.Frame2.Controls.Add(Me.Label8)
		Me.Frame2.Controls.Add(Me.Label9)
		Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(7, 357)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(856, 177)
		Me.Frame2.TabIndex = 50
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Zählerstände"
		'
		'txtVNIstEnd
		'
		Me.txtVNIstEnd.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.txtVNIstEnd.DecimalPlaces = 3
		Me.txtVNIstEnd.Enabled = False
		Me.txtVNIstEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVNIstEnd.Location = New System.Drawing.Point(587, 84)
		Me.txtVNIstEnd.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtVNIstEnd.Name = "txtVNIstEnd"
		Me.txtVNIstEnd.numReadonly = False
		Me.txtVNIstEnd.Size = New System.Drawing.Size(90, 24)
		Me.txtVNIstEnd.TabIndex = 136
		Me.txtVNIstEnd.TabStop = False
		Me.txtVNIstEnd.Tag = "VNStop"
		Me.txtVNIstEnd.Threshold = 0.0!
		'
		'txtVNErr
		'
		Me.txtVNErr.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.txtVNErr.DecimalPlaces = 2
		Me.txtVNErr.Enabled = False
		Me.txtVNErr.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVNErr.Location = New System.Drawing.Point(719, 144)
		Me.txtVNErr.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtVNErr.Name = "txtVNErr"
		Me.txtVNErr.numReadonly = False
		Me.txtVNErr.Size = New System.Drawing.Size(90, 24)
		Me.txtVNErr.TabIndex = 135
		Me.txtVNErr.TabStop = False
		Me.txtVNErr.Tag = "VNErr"
		Me.txtVNErr.Threshold = 0.0!
		'
		'txtVNSollDiff
		'
		Me.txtVNSollDiff.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.txtVNSollDiff.DecimalPlaces = 3
		Me.txtVNSollDiff.Enabled = False
		Me.txtVNSollDiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVNSollDiff.Location = New System.Drawing.Point(719, 114)
		Me.txtVNSollDiff.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtVNSollDiff.Name = "txtVNSollDiff"
		Me.txtVNSollDiff.numReadonly = False
		Me.txtVNSollDiff.Size = New System.Drawing.Size(90, 24)
		Me.txtVNSollDiff.TabIndex = 134
		Me.txtVNSollDiff.TabStop = False
		Me.txtVNSollDiff.Tag = "VNSollDiff"
		Me.txtVNSollDiff.Threshold = 0.0!
		'
		'txtVNSollVNIstDiff
		'
		Me.txtVNSollVNIstDiff.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.txtVNSollVNIstDiff.DecimalPlaces = 3
		Me.txtVNSollVNIstDiff.Enabled = False
		Me.txtVNSollVNIstDiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVNSollVNIstDiff.Location = New System.Drawing.Point(587, 144)
		Me.txtVNSollVNIstDiff.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtVNSollVNIstDiff.Name = "txtVNSollVNIstDiff"
		Me.txtVNSollVNIstDiff.numReadonly = False
		Me.txtVNSollVNIstDiff.Size = New System.Drawing.Size(90, 24)
		Me.txtVNSollVNIstDiff.TabIndex = 133
		Me.txtVNSollVNIstDiff.TabStop = False
		Me.txtVNSollVNIstDiff.Tag = "VNSollVNIstDiff"
		Me.txtVNSollVNIstDiff.Threshold = 0.0!
		'
		'txtVNIstDiff
		'
		Me.txtVNIstDiff.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.txtVNIstDiff.DecimalPlaces = 3
		Me.txtVNIstDiff.Enabled = False
		Me.txtVNIstDiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVNIstDiff.Location = New System.Drawing.Point(587, 114)
		Me.txtVNIstDiff.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtVNIstDiff.Name = "txtVNIstDiff"
		Me.txtVNIstDiff.numReadonly = False
		Me.txtVNIstDiff.Size = New System.Drawing.Size(90, 24)
		Me.txtVNIstDiff.TabIndex = 132
		Me.txtVNIstDiff.TabStop = False
		Me.txtVNIstDiff.Tag = "VNDiff"
		Me.txtVNIstDiff.Threshold = 0.0!
		'
		'txtVNIstStart
		'
		Me.txtVNIstStart.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.txtVNIstStart.DecimalPlaces = 3
		Me.txtVNIstStart.Enabled = False
		Me.txtVNIstStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVNIstStart.Location = New System.Drawing.Point(587, 54)
		Me.txtVNIstStart.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtVNIstStart.Name = "txtVNIstStart"
		Me.txtVNIstStart.numReadonly = False
		Me.txtVNIstStart.Size = New System.Drawing.Size(90, 24)
		Me.txtVNIstStart.TabIndex = 130
		Me.txtVNIstStart.TabStop = False
		Me.txtVNIstStart.Tag = "VNStart"
		Me.txtVNIstStart.Threshold = 0.0!
		'
		'txtVBIstDiff
		'
		Me.txtVBIstDiff.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.txtVBIstDiff.DecimalPlaces = 3
		Me.txtVBIstDiff.Enabled = False
		Me.txtVBIstDiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVBIstDiff.Location = New System.Drawing.Point(376, 114)
		Me.txtVBIstDiff.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtVBIstDiff.Name = "txtVBIstDiff"
		Me.txtVBIstDiff.numReadonly = False
		Me.txtVBIstDiff.Size = New System.Drawing.Size(90, 24)
		Me.txtVBIstDiff.TabIndex = 129
		Me.txtVBIstDiff.TabStop = False
		Me.txtVBIstDiff.Tag = "VBDiff"
		Me.txtVBIstDiff.Threshold = 0.0!
		'
		'txtVBIstEnd
		'
		Me.txtVBIstEnd.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.txtVBIstEnd.DecimalPlaces = 3
		Me.txtVBIstEnd.Enabled = False
		Me.txtVBIstEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVBIstEnd.Location = New System.Drawing.Point(376, 84)
		Me.txtVBIstEnd.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtVBIstEnd.Name = "txtVBIstEnd"
		Me.txtVBIstEnd.numReadonly = False
		Me.txtVBIstEnd.Size = New System.Drawing.Size(90, 24)
		Me.txtVBIstEnd.TabIndex = 128
		Me.txtVBIstEnd.TabStop = False
		Me.txtVBIstEnd.Tag = "VBStop"
		Me.txtVBIstEnd.Threshold = 0.0!
		'
		'txtVBIstStart
		'
		Me.txtVBIstStart.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.txtVBIstStart.DecimalPlaces = 3
		Me.txtVBIstStart.Enabled = False
		Me.txtVBIstStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVBIstStart.Location = New System.Drawing.Point(376, 54)
		Me.txtVBIstStart.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtVBIstStart.Name = "txtVBIstStart"
		Me.txtVBIstStart.numReadonly = False
		Me.txtVBIstStart.Size = New System.Drawing.Size(90, 24)
		Me.txtVBIstStart.TabIndex = 127
		Me.txtVBIstStart.TabStop = False
		Me.txtVBIstStart.Tag = "VBStart"
		Me.txtVBIstStart.Threshold = 0.0!
		'
		'txtVBSollDiff
		'
		Me.txtVBSollDiff.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.txtVBSollDiff.DecimalPlaces = 3
		Me.txtVBSollDiff.Enabled = False
		Me.txtVBSollDiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVBSollDiff.Location = New System.Drawing.Point(268, 114)
		Me.txtVBSollDiff.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtVBSollDiff.Name = "txtVBSollDiff"
		Me.txtVBSollDiff.numReadonly = False
		Me.txtVBSollDiff.Size = New System.Drawing.Size(90, 24)
		Me.txtVBSollDiff.TabIndex = 57
		Me.txtVBSollDiff.Tag = "VkDDiff"
		Me.txtVBSollDiff.Threshold = 0.0!
		'
		'HeatingValue
		'
		Me.HeatingValue.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.HeatingValue.DecimalPlaces = 3
		Me.HeatingValue.Enabled = False
		Me.HeatingValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.HeatingValue.Location = New System.Drawing.Point(160, 144)
		Me.HeatingValue.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.HeatingValue.Name = "HeatingValue"
		Me.HeatingValue.numReadonly = False
		Me.HeatingValue.Size = New System.Drawing.Size(90, 24)
		Me.HeatingValue.TabIndex = 54
		Me.HeatingValue.TabStop = False
		Me.HeatingValue.Tag = "HeatingValue"
		Me.HeatingValue.Threshold = 0.0!
		Me.HeatingValue.Visible = False
		'
		'txtEnergyDiff
		'
		Me.txtEnergyDiff.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.txtEnergyDiff.DecimalPlaces = 3
		Me.txtEnergyDiff.Enabled = False
		Me.txtEnergyDiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEnergyDiff.Location = New System.Drawing.Point(160, 114)
		Me.txtEnergyDiff.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtEnergyDiff.Name = "txtEnergyDiff"
		Me.txtEnergyDiff.numReadonly = False
		Me.txtEnergyDiff.Size = New System.Drawing.Size(90, 24)
		Me.txtEnergyDiff.TabIndex = 53
		Me.txtEnergyDiff.TabStop = False
		Me.txtEnergyDiff.Tag = "EnergyDiff"
		Me.txtEnergyDiff.Threshold = 0.0!
		Me.txtEnergyDiff.Visible = False
		'
		'txtEnergyStop
		'
		Me.txtEnergyStop.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.txtEnergyStop.DecimalPlaces = 3
		Me.txtEnergyStop.Enabled = False
		Me.txtEnergyStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEnergyStop.Location = New System.Drawing.Point(160, 84)
		Me.txtEnergyStop.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtEnergyStop.Name = "txtEnergyStop"
		Me.txtEnergyStop.numReadonly = False
		Me.txtEnergyStop.Size = New System.Drawing.Size(90, 24)
		Me.txtEnergyStop.TabIndex = 52
		Me.txtEnergyStop.Tag = "EnergyStop"
		Me.txtEnergyStop.Threshold = 0.0!
		Me.txtEnergyStop.Visible = False
		'
		'txtEnergyStart
		'
		Me.txtEnergyStart.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.txtEnergyStart.DecimalPlaces = 3
		Me.txtEnergyStart.Enabled = False
		Me.txtEnergyStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEnergyStart.Location = New System.Drawing.Point(160, 54)
		Me.txtEnergyStart.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtEnergyStart.Name = "txtEnergyStart"
		Me.txtEnergyStart.numReadonly = False
		Me.txtEnergyStart.Size = New System.Drawing.Size(90, 24)
		Me.txtEnergyStart.TabIndex = 51
		Me.txtEnergyStart.Tag = "EnergyStart"
		Me.txtEnergyStart.Threshold = 0.0!
		Me.txtEnergyStart.Visible = False
		'
		'txtVBSollEnd
		'
		Me.txtVBSollEnd.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.txtVBSollEnd.DecimalPlaces = 3
		Me.txtVBSollEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVBSollEnd.Location = New System.Drawing.Point(268, 84)
		Me.txtVBSollEnd.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtVBSollEnd.Name = "txtVBSollEnd"
		Me.txtVBSollEnd.numReadonly = False
		Me.txtVBSollEnd.Size = New System.Drawing.Size(90, 24)
		Me.txtVBSollEnd.TabIndex = 56
		Me.txtVBSollEnd.Tag = "VkStop"
		Me.txtVBSollEnd.Threshold = 0.0!
		'
		'txtVBSollStart
		'
		Me.txtVBSollStart.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.txtVBSollStart.DecimalPlaces = 3
		Me.txtVBSollStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVBSollStart.Location = New System.Drawing.Point(268, 54)
		Me.txtVBSollStart.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtVBSollStart.Name = "txtVBSollStart"
		Me.txtVBSollStart.numReadonly = False
		Me.txtVBSollStart.Size = New System.Drawing.Size(90, 24)
		Me.txtVBSollStart.TabIndex = 55
		Me.txtVBSollStart.Tag = "VkStart"
		Me.txtVBSollStart.Threshold = 0.0!
		'
		'lblBrennwert
		'
		Me.lblBrennwert.BackColor = System.Drawing.SystemColors.Control
		Me.lblBrennwert.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBrennwert.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBrennwert.Location = New System.Drawing.Point(16, 144)
		Me.lblBrennwert.Name = "lblBrennwert"
		Me.lblBrennwert.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBrennwert.Size = New System.Drawing.Size(153, 25)
		Me.lblBrennwert.TabIndex = 107
		Me.lblBrennwert.Text = "Brennwert"
		Me.lblBrennwert.Visible = False
		'
		'lblEnergyCounter
		'
		Me.lblEnergyCounter.BackColor = System.Drawing.SystemColors.Control
		Me.lblEnergyCounter.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEnergyCounter.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEnergyCounter.Location = New System.Drawing.Point(160, 26)
		Me.lblEnergyCounter.Name = "lblEnergyCounter"
		Me.lblEnergyCounter.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEnergyCounter.Size = New System.Drawing.Size(90, 25)
		Me.lblEnergyCounter.TabIndex = 106
		Me.lblEnergyCounter.Text = "Energie"
		Me.lblEnergyCounter.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblEnergyCounter.Visible = False
		'
		'lblZResult
		'
		Me.lblZResult.BackColor = System.Drawing.SystemColors.Control
		Me.lblZResult.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblZResult.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblZResult.Location = New System.Drawing.Point(704, 82)
		Me.lblZResult.Name = "lblZResult"
		Me.lblZResult.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblZResult.Size = New System.Drawing.Size(137, 25)
		Me.lblZResult.TabIndex = 101
		Me.lblZResult.Tag = "CLR"
		Me.lblZResult.Visible = False
		'
		'lblZNResult
		'
		Me.lblZNResult.BackColor = System.Drawing.SystemColors.Control
		Me.lblZNResult.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblZNResult.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblZNResult.Location = New System.Drawing.Point(712, 58)
		Me.lblZNResult.Name = "lblZNResult"
		Me.lblZNResult.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblZNResult.Size = New System.Drawing.Size(121, 25)
		Me.lblZNResult.TabIndex = 100
		Me.lblZNResult.Tag = "CLR"
		Me.lblZNResult.Visible = False
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(816, 144)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(17, 25)
		Me.Label12.TabIndex = 86
		Me.Label12.Text = "%"
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(704, 26)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(121, 32)
		Me.Label11.TabIndex = 85
		Me.Label11.Text = "Normvol. Soll"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(728, 216)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(49, 25)
		Me.Label2.TabIndex = 84
		Me.Label2.Text = "%"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(253, 26)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(121, 25)
		Me.Label3.TabIndex = 6
		Me.Label3.Text = "Kontrollzähler"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(376, 26)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(90, 25)
		Me.Label4.TabIndex = 83
		Me.Label4.Text = "Vb Ist"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(576, 26)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(121, 25)
		Me.Label5.TabIndex = 82
		Me.Label5.Text = "Normvol. Ist"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(16, 53)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(153, 25)
		Me.Label6.TabIndex = 81
		Me.Label6.Text = "Start:"
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(16, 86)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(153, 25)
		Me.Label7.TabIndex = 80
		Me.Label7.Text = "Ende:"
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(16, 113)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(153, 25)
		Me.Label8.TabIndex = 79
		Me.Label8.Text = "Differenz:"
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(424, 146)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(137, 25)
		Me.Label9.TabIndex = 78
		Me.Label9.Text = "Abweichung:"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Frame1
		'
		Me.Frame1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.cmdCounterEnd)
		Me.Frame1.Controls.Add(Me.cmdCounterStart)
		Me.Frame1.Controls.Add(Me.cmdEnd)
		Me.Frame1.Controls.Add(Me.cmdDel)
		Me.Frame1.Controls.Add(Me._Command1_0)
		Me.Frame1.Controls.Add(Me.txtRecNr)
		Me.Frame1.Controls.Add(Me.txtRecCount)
		Me.Frame1.Controls.Add(Me._Command1_1)
		Me.Frame1.Controls.Add(Me._Command1_2)
		Me.Frame1.Controls.Add(Me._Command1_3)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(7, 540)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(856, 41)
		Me.Frame1.TabIndex = 70
		Me.Frame1.Text = "Frame1"
		'
		'cmdCounterEnd
		'
		Me.cmdCounterEnd.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCounterEnd.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCounterEnd.Enabled = False
		Me.cmdCounterEnd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCounterEnd.Location = New System.Drawing.Point(432, 2)
		Me.cmdCounterEnd.Name = "cmdCounterEnd"
		Me.cmdCounterEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCounterEnd.Size = New System.Drawing.Size(134, 33)
		Me.cmdCounterEnd.TabIndex = 78
		Me.cmdCounterEnd.Tag = "CLR"
		Me.cmdCounterEnd.Text = "&Ende"
		Me.cmdCounterEnd.UseVisualStyleBackColor = False
		'
		'cmdCounterStart
		'
		Me.cmdCounterStart.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCounterStart.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCounterStart.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCounterStart.Location = New System.Drawing.Point(288, 2)
		Me.cmdCounterStart.Name = "cmdCounterStart"
		Me.cmdCounterStart.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCounterStart.Size = New System.Drawing.Size(134, 33)
		Me.cmdCounterStart.TabIndex = 77
		Me.cmdCounterStart.Tag = "CLR"
		Me.cmdCounterStart.Text = "&Start"
		Me.cmdCounterStart.UseVisualStyleBackColor = False
		'
		'cmdEnd
		'
		Me.cmdEnd.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEnd.CausesValidation = False
		Me.cmdEnd.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEnd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEnd.Location = New System.Drawing.Point(719, 2)
		Me.cmdEnd.Name = "cmdEnd"
		Me.cmdEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEnd.Size = New System.Drawing.Size(134, 33)
		Me.cmdEnd.TabIndex = 80
		Me.cmdEnd.Tag = "CLR"
		Me.cmdEnd.Text = "&Abbrechen"
		Me.cmdEnd.UseVisualStyleBackColor = False
		'
		'cmdDel
		'
		Me.cmdDel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDel.Enabled = False
		Me.cmdDel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDel.Location = New System.Drawing.Point(576, 2)
		Me.cmdDel.Name = "cmdDel"
		Me.cmdDel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDel.Size = New System.Drawing.Size(134, 33)
		Me.cmdDel.TabIndex = 79
		Me.cmdDel.Tag = "CLR"
		Me.cmdDel.Text = "&Verwerfen"
		Me.cmdDel.UseVisualStyleBackColor = False
		'
		'_Command1_0
		'
		Me._Command1_0.BackColor = System.Drawing.SystemColors.Control
		Me._Command1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Command1_0.Location = New System.Drawing.Point(5, 0)
		Me._Command1_0.Name = "_Command1_0"
		Me._Command1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command1_0.Size = New System.Drawing.Size(33, 33)
		Me._Command1_0.TabIndex = 71
		Me._Command1_0.Text = "I<"
		Me._Command1_0.UseVisualStyleBackColor = False
		'
		'txtRecNr
		'
		Me.txtRecNr.AcceptsReturn = True
		Me.txtRecNr.BackColor = System.Drawing.SystemColors.Window
		Me.txtRecNr.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRecNr.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRecNr.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRecNr.Location = New System.Drawing.Point(69, 5)
		Me.txtRecNr.MaxLength = 0
		Me.txtRecNr.Name = "txtRecNr"
		Me.txtRecNr.ReadOnly = True
		Me.txtRecNr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRecNr.Size = New System.Drawing.Size(41, 24)
		Me.txtRecNr.TabIndex = 73
		Me.txtRecNr.TabStop = False
		'
		'txtRecCount
		'
		Me.txtRecCount.AcceptsReturn = True
		Me.txtRecCount.BackColor = System.Drawing.SystemColors.Window
		Me.txtRecCount.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRecCount.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRecCount.Location = New System.Drawing.Point(237, 6)
		Me.txtRecCount.MaxLength = 0
		Me.txtRecCount.Name = "txtRecCount"
		Me.txtRecCount.ReadOnly = True
		Me.txtRecCount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRecCount.Size = New System.Drawing.Size(41, 24)
		Me.txtRecCount.TabIndex = 76
		Me.txtRecCount.TabStop = False
		'
		'_Command1_1
		'
		Me._Command1_1.BackColor = System.Drawing.SystemColors.Control
		Me._Command1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Command1_1.Location = New System.Drawing.Point(37, 0)
		Me._Command1_1.Name = "_Command1_1"
		Me._Command1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command1_1.Size = New System.Drawing.Size(33, 33)
		Me._Command1_1.TabIndex = 72
		Me._Command1_1.Text = "<"
		Me._Command1_1.UseVisualStyleBackColor = False
		'
		'_Command1_2
		'
		Me._Command1_2.BackColor = System.Drawing.SystemColors.Control
		Me._Command1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command1_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Command1_2.Location = New System.Drawing.Point(109, 0)
		Me._Command1_2.Name = "_Command1_2"
		Me._Command1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command1_2.Size = New System.Drawing.Size(33, 33)
		Me._Command1_2.TabIndex = 74
		Me._Command1_2.Text = ">"
		Me._Command1_2.UseVisualStyleBackColor = False
		'
		'_Command1_3
		'
		Me._Command1_3.BackColor = System.Drawing.SystemColors.Control
		Me._Command1_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command1_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Command1_3.Location = New System.Drawing.Point(141, 0)
		Me._Command1_3.Name = "_Command1_3"
		Me._Command1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command1_3.Size = New System.Drawing.Size(33, 33)
		Me._Command1_3.TabIndex = 75
		Me._Command1_3.Text = ">I"
		Me._Command1_3.UseVisualStyleBackColor = False
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(181, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(49, 25)
		Me.Label1.TabIndex = 66
		Me.Label1.Text = "von:"
		'
		'Timer2
		'
		Me.Timer2.Interval = 1
		'
		'Timer1
		'
		Me.Timer1.Interval = 1
		'
		'cntTestContext
		'
		Me.cntTestContext.BackColor = System.Drawing.SystemColors.Control
		Me.cntTestContext.Controls.Add(Me.txtTLuft)
		Me.cntTestContext.Controls.Add(Me.txtTime)
		Me.cntTestContext.Controls.Add(Me.txtDate)
		Me.cntTestContext.Controls.Add(Me.CustomerCode)
		Me.cntTestContext.Controls.Add(Me.MeasurePlace)
		Me.cntTestContext.Controls.Add(Me.FactoryNumber)
		Me.cntTestContext.Controls.Add(Me.lblTestDate)
		Me.cntTestContext.Controls.Add(Me.lblTestTime)
		Me.cntTestContext.Controls.Add(Me.lblTestSurroundTemperature)
		Me.cntTestContext.Controls.Add(Me.lblTestFactoryNumber)
		Me.cntTestContext.Controls.Add(Me.lblTestMessurePlace)
		Me.cntTestContext.Controls.Add(Me.lblTestCustomerNumber)
		Me.cntTestContext.Controls.Add(Me.lblTestSurroundTemperatureUnit)
		Me.cntTestContext.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cntTestContext.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cntTestContext.Location = New System.Drawing.Point(7, 2)
		Me.cntTestContext.Name = "cntTestContext"
		Me.cntTestContext.Padding = New System.Windows.Forms.Padding(0)
		Me.cntTestContext.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cntTestContext.Size = New System.Drawing.Size(856, 119)
		Me.cntTestContext.TabIndex = 1
		Me.cntTestContext.TabStop = False
		Me.cntTestContext.Tag = "CLR"
		Me.cntTestContext.Text = "Rahmenbedingungen "
		'
		'txtTLuft
		'
		Me.txtTLuft.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.txtTLuft.DecimalPlaces = 2
		Me.txtTLuft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTLuft.Location = New System.Drawing.Point(168, 84)
		Me.txtTLuft.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtTLuft.Name = "txtTLuft"
		Me.txtTLuft.numReadonly = False
		Me.txtTLuft.Size = New System.Drawing.Size(121, 22)
		Me.txtTLuft.TabIndex = 11
		Me.txtTLuft.Threshold = 0.0!
		'
		'txtTime
		'
		Me.txtTime.AcceptsReturn = True
		Me.txtTime.BackColor = System.Drawing.SystemColors.Control
		Me.txtTime.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTime.ForeColor = System.Drawing.SystemColors.GrayText
		Me.txtTime.Location = New System.Drawing.Point(168, 54)
		Me.txtTime.MaxLength = 0
		Me.txtTime.Name = "txtTime"
		Me.txtTime.ReadOnly = True
		Me.txtTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTime.Size = New System.Drawing.Size(121, 24)
		Me.txtTime.TabIndex = 33
		Me.txtTime.TabStop = False
		Me.txtTime.Tag = "C"
		Me.txtTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtDate
		'
		Me.txtDate.AcceptsReturn = True
		Me.txtDate.BackColor = System.Drawing.SystemColors.Control
		Me.txtDate.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDate.ForeColor = System.Drawing.SystemColors.GrayText
		Me.txtDate.Location = New System.Drawing.Point(168, 24)
		Me.txtDate.MaxLength = 0
		Me.txtDate.Name = "txtDate"
		Me.txtDate.ReadOnly = True
		Me.txtDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDate.Size = New System.Drawing.Size(121, 24)
		Me.txtDate.TabIndex = 32
		Me.txtDate.TabStop = False
		Me.txtDate.Tag = "C"
		Me.txtDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'CustomerCode
		'
		Me.CustomerCode.AcceptsReturn = True
		Me.CustomerCode.BackColor = System.Drawing.SystemColors.Control
		Me.CustomerCode.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.CustomerCode.ForeColor = System.Drawing.SystemColors.GrayText
		Me.CustomerCode.Location = New System.Drawing.Point(656, 84)
		Me.CustomerCode.MaxLength = 0
		Me.CustomerCode.Name = "CustomerCode"
		Me.CustomerCode.ReadOnly = True
		Me.CustomerCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CustomerCode.Size = New System.Drawing.Size(193, 24)
		Me.CustomerCode.TabIndex = 31
		Me.CustomerCode.TabStop = False
		Me.CustomerCode.Tag = "C"
		'
		'MeasurePlace
		'
		Me.MeasurePlace.AcceptsReturn = True
		Me.MeasurePlace.BackColor = System.Drawing.SystemColors.Control
		Me.MeasurePlace.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.MeasurePlace.ForeColor = System.Drawing.SystemColors.GrayText
		Me.MeasurePlace.Location = New System.Drawing.Point(656, 54)
		Me.MeasurePlace.MaxLength = 0
		Me.MeasurePlace.Name = "MeasurePlace"
		Me.MeasurePlace.ReadOnly = True
		Me.MeasurePlace.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MeasurePlace.Size = New System.Drawing.Size(193, 24)
		Me.MeasurePlace.TabIndex = 30
		Me.MeasurePlace.TabStop = False
		Me.MeasurePlace.Tag = "C"
		'
		'FactoryNumber
		'
		Me.FactoryNumber.AcceptsReturn = True
		Me.FactoryNumber.BackColor = System.Drawing.SystemColors.Control
		Me.FactoryNumber.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.FactoryNumber.ForeColor = System.Drawing.SystemColors.GrayText
		Me.FactoryNumber.Location = New System.Drawing.Point(656, 24)
		Me.FactoryNumber.MaxLength = 0
		Me.FactoryNumber.Name = "FactoryNumber"
		Me.FactoryNumber.ReadOnly = True
		Me.FactoryNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FactoryNumber.Size = New System.Drawing.Size(193, 24)
		Me.FactoryNumber.TabIndex = 29
		Me.FactoryNumber.TabStop = False
		Me.FactoryNumber.Tag = "C"
		'
		'lblTestDate
		'
		Me.lblTestDate.BackColor = System.Drawing.SystemColors.Control
		Me.lblTestDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTestDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTestDate.Location = New System.Drawing.Point(16, 27)
		Me.lblTestDate.Name = "lblTestDate"
		Me.lblTestDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTestDate.Size = New System.Drawing.Size(65, 25)
		Me.lblTestDate.TabIndex = 39
		Me.lblTestDate.Tag = "CLR"
		Me.lblTestDate.Text = "Datum:"
		'
		'lblTestTime
		'
		Me.lblTestTime.BackColor = System.Drawing.SystemColors.Control
		Me.lblTestTime.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTestTime.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTestTime.Location = New System.Drawing.Point(16, 57)
		Me.lblTestTime.Name = "lblTestTime"
		Me.lblTestTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTestTime.Size = New System.Drawing.Size(73, 25)
		Me.lblTestTime.TabIndex = 38
		Me.lblTestTime.Tag = "CLR"
		Me.lblTestTime.Text = "Zeit:"
		'
		'lblTestSurroundTemperature
		'
		Me.lblTestSurroundTemperature.BackColor = System.Drawing.SystemColors.Control
		Me.lblTestSurroundTemperature.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTestSurroundTemperature.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTestSurroundTemperature.Location = New System.Drawing.Point(16, 86)
		Me.lblTestSurroundTemperature.Name = "lblTestSurroundTemperature"
		Me.lblTestSurroundTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTestSurroundTemperature.Size = New System.Drawing.Size(145, 25)
		Me.lblTestSurroundTemperature.TabIndex = 0
		Me.lblTestSurroundTemperature.Tag = "CLR"
		Me.lblTestSurroundTemperature.Text = "T-&Umgebung:"
		'
		'lblTestFactoryNumber
		'
		Me.lblTestFactoryNumber.BackColor = System.Drawing.SystemColors.Control
		Me.lblTestFactoryNumber.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTestFactoryNumber.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTestFactoryNumber.Location = New System.Drawing.Point(488, 28)
		Me.lblTestFactoryNumber.Name = "lblTestFactoryNumber"
		Me.lblTestFactoryNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTestFactoryNumber.Size = New System.Drawing.Size(169, 25)
		Me.lblTestFactoryNumber.TabIndex = 37
		Me.lblTestFactoryNumber.Tag = "CLR"
		Me.lblTestFactoryNumber.Text = "Fabriknummer:"
		'
		'lblTestMessurePlace
		'
		Me.lblTestMessurePlace.BackColor = System.Drawing.SystemColors.Control
		Me.lblTestMessurePlace.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTestMessurePlace.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTestMessurePlace.Location = New System.Drawing.Point(488, 58)
		Me.lblTestMessurePlace.Name = "lblTestMessurePlace"
		Me.lblTestMessurePlace.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTestMessurePlace.Size = New System.Drawing.Size(169, 25)
		Me.lblTestMessurePlace.TabIndex = 36
		Me.lblTestMessurePlace.Tag = "CLR"
		Me.lblTestMessurePlace.Text = "Messstelle:"
		'
		'lblTestCustomerNumber
		'
		Me.lblTestCustomerNumber.BackColor = System.Drawing.SystemColors.Control
		Me.lblTestCustomerNumber.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTestCustomerNumber.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTestCustomerNumber.Location = New System.Drawing.Point(488, 86)
		Me.lblTestCustomerNumber.Name = "lblTestCustomerNumber"
		Me.lblTestCustomerNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTestCustomerNumber.Size = New System.Drawing.Size(169, 25)
		Me.lblTestCustomerNumber.TabIndex = 35
		Me.lblTestCustomerNumber.Tag = "CLR"
		Me.lblTestCustomerNumber.Text = "Kundennummer:"
		'
		'lblTestSurroundTemperatureUnit
		'
		Me.lblTestSurroundTemperatureUnit.BackColor = System.Drawing.SystemColors.Control
		Me.lblTestSurroundTemperatureUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTestSurroundTemperatureUnit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTestSurroundTemperatureUnit.Location = New System.Drawing.Point(288, 86)
		Me.lblTestSurroundTemperatureUnit.Name = "lblTestSurroundTemperatureUnit"
		Me.lblTestSurroundTemperatureUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTestSurroundTemperatureUnit.Size = New System.Drawing.Size(41, 25)
		Me.lblTestSurroundTemperatureUnit.TabIndex = 34
		Me.lblTestSurroundTemperatureUnit.Tag = "CLR"
		Me.lblTestSurroundTemperatureUnit.Text = "°C"
		'
		'cntTestLatestValues
		'
		Me.cntTestLatestValues.BackColor = System.Drawing.SystemColors.Control
		Me.cntTestLatestValues.Controls.Add(Me.fraJustage)
		Me.cntTestLatestValues.Controls.Add(Me.fraZykl)
		Me.cntTestLatestValues.Controls.Add(Me.ZErr)
		Me.cntTestLatestValues.Controls.Add(Me.KErr)
		Me.cntTestLatestValues.Controls.Add(Me.TErr)
		Me.cntTestLatestValues.Controls.Add(Me.ZIstAVG)
		Me.cntTestLatestValues.Controls.Add(Me.KIstAVG)
		Me.cntTestLatestValues.Controls.Add(Me.TIstAVG)
		Me.cntTestLatestValues.Controls.Add(Me.ZSollAVG)
		Me.cntTestLatestValues.Controls.Add(Me.KSollAVG)
		Me.cntTestLatestValues.Controls.Add(Me.TSollAVG)
		Me.cntTestLatestValues.Controls.Add(Me.PErr)
		Me.cntTestLatestValues.Controls.Add(Me.PIstAVG)
		Me.cntTestLatestValues.Controls.Add(Me.PSollAVG)
		Me.cntTestLatestValues.Controls.Add(Me.ZValue)
		Me.cntTestLatestValues.Controls.Add(Me.KValue)
		Me.cntTestLatestValues.Controls.Add(Me.Temperature)
		Me.cntTestLatestValues.Controls.Add(Me.Pressure)
		Me.cntTestLatestValues.Controls.Add(Me.ZSoll)
		Me.cntTestLatestValues.Controls.Add(Me.KSoll)
		Me.cntTestLatestValues.Controls.Add(Me.TSoll)
		Me.cntTestLatestValues.Controls.Add(Me.PSoll)
		Me.cntTestLatestValues.Controls.Add(Me.PUeber)
		Me.cntTestLatestValues.Controls.Add(Me.PLUFT)
		Me.cntTestLatestValues.Controls.Add(Me.cmdFetch)
		Me.cntTestLatestValues.Controls.Add(Me._cmdAuto_2)
		Me.cntTestLatestValues.Controls.Add(Me._cmdAuto_1)
		Me.cntTestLatestValues.Controls.Add(Me._cmdAuto_0)
		Me.cntTestLatestValues.Controls.Add(Me.cmdReadData)
		Me.cntTestLatestValues.Controls.Add(Me.lblTestPAbs)
		Me.cntTestLatestValues.Controls.Add(Me.lblTestPAir)
		Me.cntTestLatestValues.Controls.Add(Me.lblTestPOver)
		Me.cntTestLatestValues.Controls.Add(Me.lblTestTGas)
		Me.cntTestLatestValues.Controls.Add(Me.lblTestKNumber)
		Me.cntTestLatestValues.Controls.Add(Me.lblTestZNumber)
		Me.cntTestLatestValues.Controls.Add(Me.lblTestSollValue)
		Me.cntTestLatestValues.Controls.Add(Me.lblTestIstValue)
		Me.cntTestLatestValues.Controls.Add(Me.lblAvgSoll)
		Me.cntTestLatestValues.Controls.Add(Me.lblAvgIst)
		Me.cntTestLatestValues.Controls.Add(Me.lblError)
		Me.cntTestLatestValues.Controls.Add(Me.lblTestVerw)
		Me.cntTestLatestValues.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cntTestLatestValues.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cntTestLatestValues.Location = New System.Drawing.Point(7, 127)
		Me.cntTestLatestValues.Name = "cntTestLatestValues"
		Me.cntTestLatestValues.Padding = New System.Windows.Forms.Padding(0)
		Me.cntTestLatestValues.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cntTestLatestValues.Size = New System.Drawing.Size(856, 230)
		Me.cntTestLatestValues.TabIndex = 2
		Me.cntTestLatestValues.TabStop = False
		Me.cntTestLatestValues.Tag = "CLR"
		Me.cntTestLatestValues.Text = "Aktuelle Werte "
		'
		'fraJustage
		'
		Me.fraJustage.Controls.Add(Me.ckbPVerw)
		Me.fraJustage.Controls.Add(Me.ckbTVerw)
		Me.fraJustage.Location = New System.Drawing.Point(671, 15)
		Me.fraJustage.Name = "fraJustage"
		Me.fraJustage.Size = New System.Drawing.Size(178, 72)
		Me.fraJustage.TabIndex = 129
		Me.fraJustage.TabStop = False
		Me.fraJustage.Text = "Bei Justage verwenden"
		Me.fraJustage.Visible = False
		'
		'ckbPVerw
		'
		Me.ckbPVerw.BackColor = System.Drawing.SystemColors.Control
		Me.ckbPVerw.Cursor = System.Windows.Forms.Cursors.Default
		Me.ckbPVerw.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ckbPVerw.Location = New System.Drawing.Point(7, 19)
		Me.ckbPVerw.Name = "ckbPVerw"
		Me.ckbPVerw.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ckbPVerw.Size = New System.Drawing.Size(153, 25)
		Me.ckbPVerw.TabIndex = 45
		Me.ckbPVerw.Text = "Druck"
		Me.ckbPVerw.UseVisualStyleBackColor = False
		Me.ckbPVerw.Visible = False
		'
		'ckbTVerw
		'
		Me.ckbTVerw.BackColor = System.Drawing.SystemColors.Control
		Me.ckbTVerw.Cursor = System.Windows.Forms.Cursors.Default
		Me.ckbTVerw.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ckbTVerw.Location = New System.Drawing.Point(7, 42)
		Me.ckbTVerw.Name = "ckbTVerw"
		Me.ckbTVerw.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ckbTVerw.Size = New System.Drawing.Size(152, 25)
		Me.ckbTVerw.TabIndex = 46
		Me.ckbTVerw.Text = "Temperatur"
		Me.ckbTVerw.UseVisualStyleBackColor = False
		Me.ckbTVerw.Visible = False
		'
		'fraZykl
		'
		Me.fraZykl.BackColor = System.Drawing.SystemColors.Control
		Me.fraZykl.Controls.Add(Me.lblcountdownSek)
		Me.fraZykl.Controls.Add(Me.cmdStopZykl)
		Me.fraZykl.Controls.Add(Me.txtRepeats)
		Me.fraZykl.Controls.Add(Me.txtInterval)
		Me.fraZykl.Controls.Add(Me.lblCountDown)
		Me.fraZykl.Controls.Add(Me.lblsek)
		Me.fraZykl.Controls.Add(Me.lblZyklInterval)
		Me.fraZykl.Controls.Add(Me.lblZyklRepeats)
		Me.fraZykl.Controls.Add(Me.lblZyklAkt)
		Me.fraZykl.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraZykl.Location = New System.Drawing.Point(680, 14)
		Me.fraZykl.Name = "fraZykl"
		Me.fraZykl.Padding = New System.Windows.Forms.Padding(0)
		Me.fraZykl.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraZykl.Size = New System.Drawing.Size(169, 159)
		Me.fraZykl.TabIndex = 40
		Me.fraZykl.TabStop = False
		Me.fraZykl.Text = "Zyklisch"
		Me.fraZykl.Visible = False
		'
		'lblcountdownSek
		'
		Me.lblcountdownSek.AutoSize = True
		Me.lblcountdownSek.Location = New System.Drawing.Point(143, 83)
		Me.lblcountdownSek.Name = "lblcountdownSek"
		Me.lblcountdownSek.Size = New System.Drawing.Size(16, 18)
		Me.lblcountdownSek.TabIndex = 100
		Me.lblcountdownSek.Text = "s"
		Me.lblcountdownSek.Visible = False
		'
		'cmdStopZykl
		'
		Me.cmdStopZykl.BackColor = System.Drawing.SystemColors.Control
		Me.cmdStopZykl.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdStopZykl.Enabled = False
		Me.cmdStopZykl.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdStopZykl.Location = New System.Drawing.Point(39, 118)
		Me.cmdStopZykl.Name = "cmdStopZykl"
		Me.cmdStopZykl.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdStopZykl.Size = New System.Drawing.Size(126, 33)
		Me.cmdStopZykl.TabIndex = 43
		Me.cmdStopZykl.Tag = "CLR"
		Me.cmdStopZykl.Text = "&Stop"
		Me.cmdStopZykl.UseVisualStyleBackColor = False
		'
		'txtRepeats
		'
		Me.txtRepeats.AcceptsReturn = True
		Me.txtRepeats.BackColor = System.Drawing.SystemColors.Window
		Me.txtRepeats.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRepeats.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRepeats.Location = New System.Drawing.Point(88, 48)
		Me.txtRepeats.MaxLength = 0
		Me.txtRepeats.Name = "txtRepeats"
		Me.txtRepeats.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRepeats.Size = New System.Drawing.Size(49, 24)
		Me.txtRepeats.TabIndex = 42
		Me.txtRepeats.TabStop = False
		Me.txtRepeats.Text = "0"
		'
		'txtInterval
		'
		Me.txtInterval.AcceptsReturn = True
		Me.txtInterval.BackColor = System.Drawing.SystemColors.Window
		Me.txtInterval.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtInterval.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtInterval.Location = New System.Drawing.Point(88, 16)
		Me.txtInterval.MaxLength = 0
		Me.txtInterval.Name = "txtInterval"
		Me.txtInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtInterval.Size = New System.Drawing.Size(49, 24)
		Me.txtInterval.TabIndex = 41
		Me.txtInterval.TabStop = False
		Me.txtInterval.Text = "30"
		'
		'lblCountDown
		'
		Me.lblCountDown.BackColor = System.Drawing.SystemColors.Control
		Me.lblCountDown.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCountDown.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCountDown.Location = New System.Drawing.Point(104, 83)
		Me.lblCountDown.Name = "lblCountDown"
		Me.lblCountDown.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCountDown.Size = New System.Drawing.Size(33, 25)
		Me.lblCountDown.TabIndex = 99
		Me.lblCountDown.Tag = "CLR"
		Me.lblCountDown.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblCountDown.Visible = False
		'
		'lblsek
		'
		Me.lblsek.BackColor = System.Drawing.SystemColors.Control
		Me.lblsek.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblsek.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblsek.Location = New System.Drawing.Point(143, 19)
		Me.lblsek.Name = "lblsek"
		Me.lblsek.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblsek.Size = New System.Drawing.Size(17, 25)
		Me.lblsek.TabIndex = 97
		Me.lblsek.Tag = "CLR"
		Me.lblsek.Text = "s"
		'
		'lblZyklInterval
		'
		Me.lblZyklInterval.BackColor = System.Drawing.SystemColors.Control
		Me.lblZyklInterval.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblZyklInterval.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblZyklInterval.Location = New System.Drawing.Point(8, 19)
		Me.lblZyklInterval.Name = "lblZyklInterval"
		Me.lblZyklInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblZyklInterval.Size = New System.Drawing.Size(73, 25)
		Me.lblZyklInterval.TabIndex = 93
		Me.lblZyklInterval.Tag = "CLR"
		Me.lblZyklInterval.Text = "Intervall:"
		'
		'lblZyklRepeats
		'
		Me.lblZyklRepeats.BackColor = System.Drawing.SystemColors.Control
		Me.lblZyklRepeats.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblZyklRepeats.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblZyklRepeats.Location = New System.Drawing.Point(8, 51)
		Me.lblZyklRepeats.Name = "lblZyklRepeats"
		Me.lblZyklRepeats.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblZyklRepeats.Size = New System.Drawing.Size(65, 25)
		Me.lblZyklRepeats.TabIndex = 92
		Me.lblZyklRepeats.Tag = "CLR"
		Me.lblZyklRepeats.Text = "Anzahl:"
		'
		'lblZyklAkt
		'
		Me.lblZyklAkt.BackColor = System.Drawing.SystemColors.Control
		Me.lblZyklAkt.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblZyklAkt.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblZyklAkt.Location = New System.Drawing.Point(11, 83)
		Me.lblZyklAkt.Name = "lblZyklAkt"
		Me.lblZyklAkt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblZyklAkt.Size = New System.Drawing.Size(51, 25)
		Me.lblZyklAkt.TabIndex = 91
		Me.lblZyklAkt.Tag = "CLR"
		Me.lblZyklAkt.Text = "Rest:"
		Me.lblZyklAkt.Visible = False
		'
		'ZErr
		'
		Me.ZErr.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.ZErr.DecimalPlaces = 2
		Me.ZErr.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ZErr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.ZErr.Location = New System.Drawing.Point(592, 194)
		Me.ZErr.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.ZErr.Name = "ZErr"
		Me.ZErr.numReadonly = True
		Me.ZErr.Size = New System.Drawing.Size(84, 24)
		Me.ZErr.TabIndex = 35
		Me.ZErr.TabStop = False
		Me.ZErr.Tag = "Locked"
		Me.ZErr.Threshold = 0.5!
		'
		'KErr
		'
		Me.KErr.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.KErr.DecimalPlaces = 2
		Me.KErr.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.KErr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.KErr.Location = New System.Drawing.Point(592, 164)
		Me.KErr.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.KErr.Name = "KErr"
		Me.KErr.numReadonly = True
		Me.KErr.Size = New System.Drawing.Size(84, 24)
		Me.KErr.TabIndex = 34
		Me.KErr.TabStop = False
		Me.KErr.Tag = "Locked"
		Me.KErr.Threshold = 0.5!
		'
		'TErr
		'
		Me.TErr.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.TErr.DecimalPlaces = 2
		Me.TErr.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TErr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TErr.Location = New System.Drawing.Point(592, 134)
		Me.TErr.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.TErr.Name = "TErr"
		Me.TErr.numReadonly = True
		Me.TErr.Size = New System.Drawing.Size(84, 24)
		Me.TErr.TabIndex = 33
		Me.TErr.TabStop = False
		Me.TErr.Tag = "Locked"
		Me.TErr.Threshold = 0.5!
		'
		'ZIstAVG
		'
		Me.ZIstAVG.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.ZIstAVG.DecimalPlaces = 3
		Me.ZIstAVG.Enabled = False
		Me.ZIstAVG.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ZIstAVG.Location = New System.Drawing.Point(484, 194)
		Me.ZIstAVG.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.ZIstAVG.Name = "ZIstAVG"
		Me.ZIstAVG.numReadonly = False
		Me.ZIstAVG.Size = New System.Drawing.Size(90, 24)
		Me.ZIstAVG.TabIndex = 128
		Me.ZIstAVG.TabStop = False
		Me.ZIstAVG.Threshold = 0.0!
		'
		'KIstAVG
		'
		Me.KIstAVG.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.KIstAVG.DecimalPlaces = 3
		Me.KIstAVG.Enabled = False
		Me.KIstAVG.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.KIstAVG.Location = New System.Drawing.Point(484, 164)
		Me.KIstAVG.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.KIstAVG.Name = "KIstAVG"
		Me.KIstAVG.numReadonly = False
		Me.KIstAVG.Size = New System.Drawing.Size(90, 24)
		Me.KIstAVG.TabIndex = 127
		Me.KIstAVG.TabStop = False
		Me.KIstAVG.Threshold = 0.0!
		'
		'TIstAVG
		'
		Me.TIstAVG.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.TIstAVG.DecimalPlaces = 3
		Me.TIstAVG.Enabled = False
		Me.TIstAVG.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TIstAVG.Location = New System.Drawing.Point(484, 134)
		Me.TIstAVG.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.TIstAVG.Name = "TIstAVG"
		Me.TIstAVG.numReadonly = False
		Me.TIstAVG.Size = New System.Drawing.Size(90, 24)
		Me.TIstAVG.TabIndex = 126
		Me.TIstAVG.TabStop = False
		Me.TIstAVG.Threshold = 0.0!
		'
		'ZSollAVG
		'
		Me.ZSollAVG.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.ZSollAVG.DecimalPlaces = 3
		Me.ZSollAVG.Enabled = False
		Me.ZSollAVG.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ZSollAVG.Location = New System.Drawing.Point(376, 194)
		Me.ZSollAVG.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.ZSollAVG.Name = "ZSollAVG"
		Me.ZSollAVG.numReadonly = False
		Me.ZSollAVG.Size = New System.Drawing.Size(90, 24)
		Me.ZSollAVG.TabIndex = 125
		Me.ZSollAVG.TabStop = False
		Me.ZSollAVG.Threshold = 0.0!
		'
		'KSollAVG
		'
		Me.KSollAVG.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.KSollAVG.DecimalPlaces = 3
		Me.KSollAVG.Enabled = False
		Me.KSollAVG.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.KSollAVG.Location = New System.Drawing.Point(376, 164)
		Me.KSollAVG.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.KSollAVG.Name = "KSollAVG"
		Me.KSollAVG.numReadonly = False
		Me.KSollAVG.Size = New System.Drawing.Size(90, 24)
		Me.KSollAVG.TabIndex = 124
		Me.KSollAVG.TabStop = False
		Me.KSollAVG.Threshold = 0.0!
		'
		'TSollAVG
		'
		Me.TSollAVG.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.TSollAVG.DecimalPlaces = 3
		Me.TSollAVG.Enabled = False
		Me.TSollAVG.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TSollAVG.Location = New System.Drawing.Point(376, 134)
		Me.TSollAVG.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.TSollAVG.Name = "TSollAVG"
		Me.TSollAVG.numReadonly = False
		Me.TSollAVG.Size = New System.Drawing.Size(90, 24)
		Me.TSollAVG.TabIndex = 123
		Me.TSollAVG.TabStop = False
		Me.TSollAVG.Threshold = 0.0!
		'
		'PErr
		'
		Me.PErr.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.PErr.DecimalPlaces = 2
		Me.PErr.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PErr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PErr.Location = New System.Drawing.Point(592, 104)
		Me.PErr.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.PErr.Name = "PErr"
		Me.PErr.numReadonly = True
		Me.PErr.Size = New System.Drawing.Size(84, 24)
		Me.PErr.TabIndex = 32
		Me.PErr.TabStop = False
		Me.PErr.Tag = "Locked"
		Me.PErr.Threshold = 0.5!
		'
		'PIstAVG
		'
		Me.PIstAVG.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.PIstAVG.DecimalPlaces = 3
		Me.PIstAVG.Enabled = False
		Me.PIstAVG.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PIstAVG.Location = New System.Drawing.Point(484, 104)
		Me.PIstAVG.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.PIstAVG.Name = "PIstAVG"
		Me.PIstAVG.numReadonly = False
		Me.PIstAVG.Size = New System.Drawing.Size(90, 24)
		Me.PIstAVG.TabIndex = 121
		Me.PIstAVG.TabStop = False
		Me.PIstAVG.Threshold = 0.0!
		'
		'PSollAVG
		'
		Me.PSollAVG.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.PSollAVG.DecimalPlaces = 3
		Me.PSollAVG.Enabled = False
		Me.PSollAVG.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PSollAVG.Location = New System.Drawing.Point(376, 104)
		Me.PSollAVG.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.PSollAVG.Name = "PSollAVG"
		Me.PSollAVG.numReadonly = False
		Me.PSollAVG.Size = New System.Drawing.Size(90, 24)
		Me.PSollAVG.TabIndex = 120
		Me.PSollAVG.TabStop = False
		Me.PSollAVG.Threshold = 0.0!
		'
		'ZValue
		'
		Me.ZValue.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.ZValue.DecimalPlaces = 4
		Me.ZValue.Enabled = False
		Me.ZValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ZValue.Location = New System.Drawing.Point(268, 194)
		Me.ZValue.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.ZValue.Name = "ZValue"
		Me.ZValue.numReadonly = False
		Me.ZValue.Size = New System.Drawing.Size(90, 24)
		Me.ZValue.TabIndex = 31
		Me.ZValue.TabStop = False
		Me.ZValue.Threshold = 0.0!
		'
		'KValue
		'
		Me.KValue.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.KValue.DecimalPlaces = 4
		Me.KValue.Enabled = False
		Me.KValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.KValue.Location = New System.Drawing.Point(268, 164)
		Me.KValue.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.KValue.Name = "KValue"
		Me.KValue.numReadonly = False
		Me.KValue.Size = New System.Drawing.Size(90, 24)
		Me.KValue.TabIndex = 30
		Me.KValue.TabStop = False
		Me.KValue.Threshold = 0.0!
		'
		'Temperature
		'
		Me.Temperature.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.Temperature.DecimalPlaces = 4
		Me.Temperature.Enabled = False
		Me.Temperature.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Temperature.Location = New System.Drawing.Point(268, 134)
		Me.Temperature.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.Temperature.Name = "Temperature"
		Me.Temperature.numReadonly = False
		Me.Temperature.Size = New System.Drawing.Size(90, 24)
		Me.Temperature.TabIndex = 29
		Me.Temperature.TabStop = False
		Me.Temperature.Threshold = 0.0!
		'
		'Pressure
		'
		Me.Pressure.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.Pressure.DecimalPlaces = 4
		Me.Pressure.Enabled = False
		Me.Pressure.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Pressure.Location = New System.Drawing.Point(268, 104)
		Me.Pressure.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.Pressure.Name = "Pressure"
		Me.Pressure.numReadonly = False
		Me.Pressure.Size = New System.Drawing.Size(90, 24)
		Me.Pressure.TabIndex = 28
		Me.Pressure.TabStop = False
		Me.Pressure.Threshold = 0.0!
		'
		'ZSoll
		'
		Me.ZSoll.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.ZSoll.DecimalPlaces = 3
		Me.ZSoll.Enabled = False
		Me.ZSoll.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ZSoll.Location = New System.Drawing.Point(160, 194)
		Me.ZSoll.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.ZSoll.Name = "ZSoll"
		Me.ZSoll.numReadonly = False
		Me.ZSoll.Size = New System.Drawing.Size(90, 24)
		Me.ZSoll.TabIndex = 26
		Me.ZSoll.Threshold = 0.0!
		'
		'KSoll
		'
		Me.KSoll.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.KSoll.DecimalPlaces = 4
		Me.KSoll.Enabled = False
		Me.KSoll.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.KSoll.Location = New System.Drawing.Point(160, 164)
		Me.KSoll.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.KSoll.Name = "KSoll"
		Me.KSoll.numReadonly = False
		Me.KSoll.Size = New System.Drawing.Size(90, 24)
		Me.KSoll.TabIndex = 25
		Me.KSoll.Threshold = 0.0!
		'
		'TSoll
		'
		Me.TSoll.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.TSoll.DecimalPlaces = 3
		Me.TSoll.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TSoll.Location = New System.Drawing.Point(160, 134)
		Me.TSoll.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.TSoll.Name = "TSoll"
		Me.TSoll.numReadonly = False
		Me.TSoll.Size = New System.Drawing.Size(90, 24)
		Me.TSoll.TabIndex = 24
		Me.TSoll.Threshold = 0.0!
		'
		'PSoll
		'
		Me.PSoll.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.PSoll.DecimalPlaces = 4
		Me.PSoll.Enabled = False
		Me.PSoll.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PSoll.Location = New System.Drawing.Point(160, 104)
		Me.PSoll.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.PSoll.Name = "PSoll"
		Me.PSoll.numReadonly = False
		Me.PSoll.Size = New System.Drawing.Size(90, 24)
		Me.PSoll.TabIndex = 23
		Me.PSoll.Threshold = 0.0!
		'
		'PUeber
		'
		Me.PUeber.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.PUeber.DecimalPlaces = 4
		Me.PUeber.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PUeber.Location = New System.Drawing.Point(160, 74)
		Me.PUeber.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.PUeber.Name = "PUeber"
		Me.PUeber.numReadonly = False
		Me.PUeber.Size = New System.Drawing.Size(90, 24)
		Me.PUeber.TabIndex = 22
		Me.PUeber.Threshold = 0.0!
		'
		'PLUFT
		'
		Me.PLUFT.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.PLUFT.DecimalPlaces = 0
		Me.PLUFT.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PLUFT.Location = New System.Drawing.Point(160, 44)
		Me.PLUFT.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.PLUFT.Name = "PLUFT"
		Me.PLUFT.numReadonly = False
		Me.PLUFT.Size = New System.Drawing.Size(90, 24)
		Me.PLUFT.TabIndex = 21
		Me.PLUFT.Tag = "PLUFT"
		Me.PLUFT.Threshold = 0.0!
		'
		'cmdFetch
		'
		Me.cmdFetch.BackColor = System.Drawing.SystemColors.Control
		Me.cmdFetch.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFetch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFetch.Location = New System.Drawing.Point(268, 60)
		Me.cmdFetch.Name = "cmdFetch"
		Me.cmdFetch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdFetch.Size = New System.Drawing.Size(90, 33)
		Me.cmdFetch.TabIndex = 27
		Me.cmdFetch.Text = "Holen"
		Me.cmdFetch.UseVisualStyleBackColor = False
		'
		'_cmdAuto_2
		'
		Me._cmdAuto_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAuto_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAuto_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdAuto_2.Location = New System.Drawing.Point(128, 133)
		Me._cmdAuto_2.Name = "_cmdAuto_2"
		Me._cmdAuto_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAuto_2.Size = New System.Drawing.Size(25, 27)
		Me._cmdAuto_2.TabIndex = 89
		Me._cmdAuto_2.Text = "A"
		Me._cmdAuto_2.UseVisualStyleBackColor = False
		'
		'_cmdAuto_1
		'
		Me._cmdAuto_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAuto_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAuto_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdAuto_1.Location = New System.Drawing.Point(128, 73)
		Me._cmdAuto_1.Name = "_cmdAuto_1"
		Me._cmdAuto_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAuto_1.Size = New System.Drawing.Size(25, 27)
		Me._cmdAuto_1.TabIndex = 88
		Me._cmdAuto_1.Text = "A"
		Me._cmdAuto_1.UseVisualStyleBackColor = False
		'
		'_cmdAuto_0
		'
		Me._cmdAuto_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAuto_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAuto_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdAuto_0.Location = New System.Drawing.Point(128, 43)
		Me._cmdAuto_0.Name = "_cmdAuto_0"
		Me._cmdAuto_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAuto_0.Size = New System.Drawing.Size(25, 27)
		Me._cmdAuto_0.TabIndex = 87
		Me._cmdAuto_0.Text = "A"
		Me._cmdAuto_0.UseVisualStyleBackColor = False
		'
		'cmdReadData
		'
		Me.cmdReadData.BackColor = System.Drawing.SystemColors.Control
		Me.cmdReadData.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdReadData.Enabled = False
		Me.cmdReadData.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdReadData.Location = New System.Drawing.Point(719, 185)
		Me.cmdReadData.Name = "cmdReadData"
		Me.cmdReadData.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdReadData.Size = New System.Drawing.Size(126, 33)
		Me.cmdReadData.TabIndex = 44
		Me.cmdReadData.Tag = "CLR"
		Me.cmdReadData.Text = "&Messung"
		Me.cmdReadData.UseVisualStyleBackColor = False
		'
		'lblTestPAbs
		'
		Me.lblTestPAbs.BackColor = System.Drawing.SystemColors.Control
		Me.lblTestPAbs.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTestPAbs.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTestPAbs.Location = New System.Drawing.Point(16, 104)
		Me.lblTestPAbs.Name = "lblTestPAbs"
		Me.lblTestPAbs.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTestPAbs.Size = New System.Drawing.Size(97, 25)
		Me.lblTestPAbs.TabIndex = 27
		Me.lblTestPAbs.Tag = "CLR"
		Me.lblTestPAbs.Text = "P abs [bar]"
		'
		'lblTestPAir
		'
		Me.lblTestPAir.BackColor = System.Drawing.SystemColors.Control
		Me.lblTestPAir.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTestPAir.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTestPAir.Location = New System.Drawing.Point(16, 44)
		Me.lblTestPAir.Name = "lblTestPAir"
		Me.lblTestPAir.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTestPAir.Size = New System.Drawing.Size(113, 25)
		Me.lblTestPAir.TabIndex = 26
		Me.lblTestPAir.Tag = "CLR"
		Me.lblTestPAir.Text = "P Luft [mbar]"
		'
		'lblTestPOver
		'
		Me.lblTestPOver.BackColor = System.Drawing.SystemColors.Control
		Me.lblTestPOver.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTestPOver.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTestPOver.Location = New System.Drawing.Point(16, 74)
		Me.lblTestPOver.Name = "lblTestPOver"
		Me.lblTestPOver.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTestPOver.Size = New System.Drawing.Size(105, 25)
		Me.lblTestPOver.TabIndex = 25
		Me.lblTestPOver.Tag = "CLR"
		Me.lblTestPOver.Text = "P über [bar]"
		'
		'lblTestTGas
		'
		Me.lblTestTGas.BackColor = System.Drawing.SystemColors.Control
		Me.lblTestTGas.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTestTGas.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTestTGas.Location = New System.Drawing.Point(16, 134)
		Me.lblTestTGas.Name = "lblTestTGas"
		Me.lblTestTGas.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTestTGas.Size = New System.Drawing.Size(105, 25)
		Me.lblTestTGas.TabIndex = 24
		Me.lblTestTGas.Tag = "CLR"
		Me.lblTestTGas.Text = "T Gas [°C]"
		'
		'lblTestKNumber
		'
		Me.lblTestKNumber.BackColor = System.Drawing.SystemColors.Control
		Me.lblTestKNumber.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTestKNumber.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTestKNumber.Location = New System.Drawing.Point(19, 164)
		Me.lblTestKNumber.Name = "lblTestKNumber"
		Me.lblTestKNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTestKNumber.Size = New System.Drawing.Size(94, 25)
		Me.lblTestKNumber.TabIndex = 23
		Me.lblTestKNumber.Tag = "CLR"
		Me.lblTestKNumber.Text = "K-Zahl"
		'
		'lblTestZNumber
		'
		Me.lblTestZNumber.BackColor = System.Drawing.SystemColors.Control
		Me.lblTestZNumber.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTestZNumber.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTestZNumber.Location = New System.Drawing.Point(19, 194)
		Me.lblTestZNumber.Name = "lblTestZNumber"
		Me.lblTestZNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTestZNumber.Size = New System.Drawing.Size(94, 25)
		Me.lblTestZNumber.TabIndex = 22
		Me.lblTestZNumber.Tag = "CLR"
		Me.lblTestZNumber.Text = "Z-Zahl"
		'
		'lblTestSollValue
		'
		Me.lblTestSollValue.BackColor = System.Drawing.SystemColors.Control
		Me.lblTestSollValue.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTestSollValue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTestSollValue.Location = New System.Drawing.Point(160, 16)
		Me.lblTestSollValue.Name = "lblTestSollValue"
		Me.lblTestSollValue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTestSollValue.Size = New System.Drawing.Size(90, 25)
		Me.lblTestSollValue.TabIndex = 2
		Me.lblTestSollValue.Tag = "CLR"
		Me.lblTestSollValue.Text = "Soll&werte"
		'
		'lblTestIstValue
		'
		Me.lblTestIstValue.BackColor = System.Drawing.SystemColors.Control
		Me.lblTestIstValue.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTestIstValue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTestIstValue.Location = New System.Drawing.Point(273, 16)
		Me.lblTestIstValue.Name = "lblTestIstValue"
		Me.lblTestIstValue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTestIstValue.Size = New System.Drawing.Size(89, 25)
		Me.lblTestIstValue.TabIndex = 21
		Me.lblTestIstValue.Tag = "CLR"
		Me.lblTestIstValue.Text = "Istwerte"
		'
		'lblAvgSoll
		'
		Me.lblAvgSoll.BackColor = System.Drawing.SystemColors.Control
		Me.lblAvgSoll.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAvgSoll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAvgSoll.Location = New System.Drawing.Point(373, 16)
		Me.lblAvgSoll.Name = "lblAvgSoll"
		Me.lblAvgSoll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAvgSoll.Size = New System.Drawing.Size(97, 73)
		Me.lblAvgSoll.TabIndex = 20
		Me.lblAvgSoll.Tag = "CLR"
		Me.lblAvgSoll.Text = "Mittelwert Sollwerte"
		'
		'lblAvgIst
		'
		Me.lblAvgIst.BackColor = System.Drawing.SystemColors.Control
		Me.lblAvgIst.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAvgIst.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAvgIst.Location = New System.Drawing.Point(481, 15)
		Me.lblAvgIst.Name = "lblAvgIst"
		Me.lblAvgIst.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAvgIst.Size = New System.Drawing.Size(97, 73)
		Me.lblAvgIst.TabIndex = 19
		Me.lblAvgIst.Tag = "CLR"
		Me.lblAvgIst.Text = "Mittelwert Istwerte"
		'
		'lblError
		'
		Me.lblError.BackColor = System.Drawing.SystemColors.Control
		Me.lblError.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblError.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblError.Location = New System.Drawing.Point(588, 16)
		Me.lblError.Name = "lblError"
		Me.lblError.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblError.Size = New System.Drawing.Size(89, 25)
		Me.lblError.TabIndex = 18
		Me.lblError.Tag = "CLR"
		Me.lblError.Text = "Fehler[%]"
		'
		'lblTestVerw
		'
		Me.lblTestVerw.BackColor = System.Drawing.SystemColors.Control
		Me.lblTestVerw.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTestVerw.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTestVerw.Location = New System.Drawing.Point(688, 16)
		Me.lblTestVerw.Name = "lblTestVerw"
		Me.lblTestVerw.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTestVerw.Size = New System.Drawing.Size(161, 81)
		Me.lblTestVerw.TabIndex = 17
		Me.lblTestVerw.Tag = "CLR"
		Me.lblTestVerw.Visible = False
		'
		'frmSerTest
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(868, 587)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.cntTestContext)
		Me.Controls.Add(Me.cntTestLatestValues)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(75, 105)
		Me.MaximizeBox = False
		Me.Name = "frmSerTest"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Text = "Form1"
		Me.Frame2.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.cntTestContext.ResumeLayout(False)
		Me.cntTestContext.PerformLayout()
		Me.cntTestLatestValues.ResumeLayout(False)
		Me.fraJustage.ResumeLayout(False)
		Me.fraZykl.ResumeLayout(False)
		Me.fraZykl.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
