<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
	Public WithEvents txtBoardNumber As System.Windows.Forms.TextBox
	Public WithEvents txtFactoryNumber As System.Windows.Forms.TextBox
	Public WithEvents dtpFactoryYear As System.Windows.Forms.DateTimePicker
	Public WithEvents lblBoardNumber As System.Windows.Forms.Label
	Public WithEvents lblFactoryNo As System.Windows.Forms.Label
	Public WithEvents lblSlash As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdPMDInit As System.Windows.Forms.Button
	Public WithEvents cmdInit As System.Windows.Forms.Button
	Public WithEvents optCounterCounts As System.Windows.Forms.RadioButton
	Public WithEvents optCounterStops As System.Windows.Forms.RadioButton
	Public WithEvents lblWhenDisturbationCounterVb As System.Windows.Forms.Label
	Public WithEvents cntCounterVb As System.Windows.Forms.GroupBox
	Public WithEvents txtTMax As System.Windows.Forms.TextBox
	Public WithEvents txtTMin As System.Windows.Forms.TextBox
	Public WithEvents cboTRange As System.Windows.Forms.ComboBox
	Public WithEvents cboPRange As System.Windows.Forms.ComboBox
	Public WithEvents txtTID As System.Windows.Forms.TextBox
	Public WithEvents ckbTID As System.Windows.Forms.CheckBox
	Public WithEvents ckbPID As System.Windows.Forms.CheckBox
	Public WithEvents txtPID As System.Windows.Forms.TextBox
	Public WithEvents txtPMax As System.Windows.Forms.TextBox
	Public WithEvents txtPMin As System.Windows.Forms.TextBox
	Public WithEvents lblTbis As System.Windows.Forms.Label
	Public WithEvents lblTID As System.Windows.Forms.Label
	Public WithEvents lblPID As System.Windows.Forms.Label
	Public WithEvents lblPbis As System.Windows.Forms.Label
	Public WithEvents lblTLimit As System.Windows.Forms.Label
	Public WithEvents lblPLimits As System.Windows.Forms.Label
	Public WithEvents lblPUnit As System.Windows.Forms.Label
	Public WithEvents lblTUnit As System.Windows.Forms.Label
	Public WithEvents cntRangeSensors As System.Windows.Forms.GroupBox
	Public WithEvents lblROMCheck As System.Windows.Forms.Label
	Public WithEvents lblTypKey As System.Windows.Forms.Label
	Public WithEvents lblOthersROMChecksum As System.Windows.Forms.Label
	Public WithEvents lbOthersTypKey As System.Windows.Forms.Label
	Public WithEvents cntOthers As System.Windows.Forms.GroupBox
	Public WithEvents txtTDefault As System.Windows.Forms.TextBox
	Public WithEvents txtPDefault As System.Windows.Forms.TextBox
	Public WithEvents txtTNorm As System.Windows.Forms.TextBox
	Public WithEvents txtPNorm As System.Windows.Forms.TextBox
	Public WithEvents lblTDefaultUnit As System.Windows.Forms.Label
	Public WithEvents lblPDefaultUnit As System.Windows.Forms.Label
	Public WithEvents lblTDefault As System.Windows.Forms.Label
	Public WithEvents lblPDefault As System.Windows.Forms.Label
	Public WithEvents lblTNormUnit As System.Windows.Forms.Label
	Public WithEvents lblPNormUnit As System.Windows.Forms.Label
	Public WithEvents lblPNorm As System.Windows.Forms.Label
	Public WithEvents lblTNorm As System.Windows.Forms.Label
	Public WithEvents frCalculationBase As System.Windows.Forms.GroupBox
	Public WithEvents cboDeviceType As System.Windows.Forms.ComboBox
	Public WithEvents lblDeviceType As System.Windows.Forms.Label
	Public WithEvents lblFirmware As System.Windows.Forms.Label
	Public WithEvents cntSoftwareVersion As System.Windows.Forms.GroupBox
	Public WithEvents ckbLeadingZeros As System.Windows.Forms.CheckBox
	Public WithEvents lblLeadingZerosCheck As System.Windows.Forms.Label
	Public WithEvents lblLeadingZeros As System.Windows.Forms.Label
	Public WithEvents cntCounterDisplay As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    ' Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    ' Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    ' Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.optCounterStops = New System.Windows.Forms.RadioButton()
        Me.lblWhenDisturbationCounterVb = New System.Windows.Forms.Label()
        Me.lblTypKey = New System.Windows.Forms.Label()
        Me.ckbLeadingZeros = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.udnLeadingZeros = New System.Windows.Forms.NumericUpDown()
        Me.cmdPMDInit = New System.Windows.Forms.Button()
        Me.cmdInit = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.txtBoardNumber = New System.Windows.Forms.TextBox()
        Me.txtFactoryNumber = New System.Windows.Forms.TextBox()
        Me.dtpFactoryYear = New System.Windows.Forms.DateTimePicker()
        Me.lblBoardNumber = New System.Windows.Forms.Label()
        Me.lblFactoryNo = New System.Windows.Forms.Label()
        Me.lblSlash = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cntCounterVb = New System.Windows.Forms.GroupBox()
        Me.optCounterCounts = New System.Windows.Forms.RadioButton()
        Me.cntRangeSensors = New System.Windows.Forms.GroupBox()
        Me.txtTMax = New System.Windows.Forms.TextBox()
        Me.txtTMin = New System.Windows.Forms.TextBox()
        Me.cboTRange = New System.Windows.Forms.ComboBox()
        Me.cboPRange = New System.Windows.Forms.ComboBox()
        Me.txtTID = New System.Windows.Forms.TextBox()
        Me.ckbTID = New System.Windows.Forms.CheckBox()
        Me.ckbPID = New System.Windows.Forms.CheckBox()
        Me.txtPID = New System.Windows.Forms.TextBox()
        Me.txtPMax = New System.Windows.Forms.TextBox()
        Me.txtPMin = New System.Windows.Forms.TextBox()
        Me.lblTbis = New System.Windows.Forms.Label()
        Me.lblTID = New System.Windows.Forms.Label()
        Me.lblPID = New System.Windows.Forms.Label()
        Me.lblPbis = New System.Windows.Forms.Label()
        Me.lblTLimit = New System.Windows.Forms.Label()
        Me.lblPLimits = New System.Windows.Forms.Label()
        Me.lblPUnit = New System.Windows.Forms.Label()
        Me.lblTUnit = New System.Windows.Forms.Label()
        Me.cntOthers = New System.Windows.Forms.GroupBox()
        Me.lblROMCheck = New System.Windows.Forms.Label()
        Me.lblOthersROMChecksum = New System.Windows.Forms.Label()
        Me.lbOthersTypKey = New System.Windows.Forms.Label()
        Me.frCalculationBase = New System.Windows.Forms.GroupBox()
        Me.txtTDefault = New System.Windows.Forms.TextBox()
        Me.txtPDefault = New System.Windows.Forms.TextBox()
        Me.txtTNorm = New System.Windows.Forms.TextBox()
        Me.txtPNorm = New System.Windows.Forms.TextBox()
        Me.lblTDefaultUnit = New System.Windows.Forms.Label()
        Me.lblPDefaultUnit = New System.Windows.Forms.Label()
        Me.lblTDefault = New System.Windows.Forms.Label()
        Me.lblPDefault = New System.Windows.Forms.Label()
        Me.lblTNormUnit = New System.Windows.Forms.Label()
        Me.lblPNormUnit = New System.Windows.Forms.Label()
        Me.lblPNorm = New System.Windows.Forms.Label()
        Me.lblTNorm = New System.Windows.Forms.Label()
        Me.cntSoftwareVersion = New System.Windows.Forms.GroupBox()
        Me.cboDeviceType = New System.Windows.Forms.ComboBox()
        Me.lblDeviceType = New System.Windows.Forms.Label()
        Me.lblFirmware = New System.Windows.Forms.Label()
        Me.cntCounterDisplay = New System.Windows.Forms.GroupBox()
        Me.lblLeadingZerosCheck = New System.Windows.Forms.Label()
        Me.lblLeadingZeros = New System.Windows.Forms.Label()
        CType(Me.udnLeadingZeros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        Me.cntCounterVb.SuspendLayout()
        Me.cntRangeSensors.SuspendLayout()
        Me.cntOthers.SuspendLayout()
        Me.frCalculationBase.SuspendLayout()
        Me.cntSoftwareVersion.SuspendLayout()
        Me.cntCounterDisplay.SuspendLayout()
        Me.SuspendLayout()
        '
        'optCounterStops
        '
        Me.optCounterStops.BackColor = System.Drawing.SystemColors.Control
        Me.optCounterStops.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCounterStops.Enabled = False
        Me.optCounterStops.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCounterStops.Location = New System.Drawing.Point(144, 19)
        Me.optCounterStops.Name = "optCounterStops"
        Me.optCounterStops.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCounterStops.Size = New System.Drawing.Size(233, 20)
        Me.optCounterStops.TabIndex = 20
        Me.optCounterStops.TabStop = True
        Me.optCounterStops.Tag = "C VC2CODE"
        Me.optCounterStops.Text = "Zählwerk bleibt stehen"
        Me.ToolTip1.SetToolTip(Me.optCounterStops, "Zählwerk läuft bei einer Störung weiter")
        Me.optCounterStops.UseVisualStyleBackColor = False
        '
        'lblWhenDisturbationCounterVb
        '
        Me.lblWhenDisturbationCounterVb.BackColor = System.Drawing.SystemColors.Control
        Me.lblWhenDisturbationCounterVb.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWhenDisturbationCounterVb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWhenDisturbationCounterVb.Location = New System.Drawing.Point(8, 20)
        Me.lblWhenDisturbationCounterVb.Name = "lblWhenDisturbationCounterVb"
        Me.lblWhenDisturbationCounterVb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWhenDisturbationCounterVb.Size = New System.Drawing.Size(161, 25)
        Me.lblWhenDisturbationCounterVb.TabIndex = 43
        Me.lblWhenDisturbationCounterVb.Tag = "CLR"
        Me.lblWhenDisturbationCounterVb.Text = "&Bei einer Störung:"
        Me.ToolTip1.SetToolTip(Me.lblWhenDisturbationCounterVb, "In dieser Software-Version nicht verfügbar")
        '
        'lblTypKey
        '
        Me.lblTypKey.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.lblTypKey.BackColor = System.Drawing.SystemColors.Control
        Me.lblTypKey.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTypKey.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTypKey.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTypKey.Location = New System.Drawing.Point(171, 24)
        Me.lblTypKey.Name = "lblTypKey"
        Me.lblTypKey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTypKey.Size = New System.Drawing.Size(105, 24)
        Me.lblTypKey.TabIndex = 88
        Me.lblTypKey.Tag = "VC2CODE"
        Me.lblTypKey.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblTypKey, "Ergebnis verschiedener Einstellungen")
        '
        'ckbLeadingZeros
        '
        Me.ckbLeadingZeros.BackColor = System.Drawing.SystemColors.Control
        Me.ckbLeadingZeros.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckbLeadingZeros.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckbLeadingZeros.Enabled = False
        Me.ckbLeadingZeros.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckbLeadingZeros.Location = New System.Drawing.Point(196, 22)
        Me.ckbLeadingZeros.Name = "ckbLeadingZeros"
        Me.ckbLeadingZeros.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckbLeadingZeros.Size = New System.Drawing.Size(21, 25)
        Me.ckbLeadingZeros.TabIndex = 0
        Me.ckbLeadingZeros.Tag = "LEADINGZEROSx"
        Me.ToolTip1.SetToolTip(Me.ckbLeadingZeros, "Aktiviert oder deaktiviert die Anzeige führender Nullen")
        Me.ckbLeadingZeros.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(802, 376)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(19, 25)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "[i]"
        Me.ToolTip1.SetToolTip(Me.Label1, "VbDiff neu unter Ein/Ausgänge (Maske)")
        '
        'udnLeadingZeros
        '
        Me.udnLeadingZeros.Location = New System.Drawing.Point(176, 51)
        Me.udnLeadingZeros.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.udnLeadingZeros.Name = "udnLeadingZeros"
        Me.udnLeadingZeros.Size = New System.Drawing.Size(41, 24)
        Me.udnLeadingZeros.TabIndex = 1
        Me.udnLeadingZeros.Tag = "C LEADINGZEROS"
        Me.udnLeadingZeros.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.udnLeadingZeros, "Legt die Anzhal führender Nullen im VC2-Display fest")
        Me.udnLeadingZeros.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'cmdPMDInit
        '
        Me.cmdPMDInit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPMDInit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPMDInit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPMDInit.Enabled = False
        Me.cmdPMDInit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPMDInit.Location = New System.Drawing.Point(415, 419)
        Me.cmdPMDInit.Name = "cmdPMDInit"
        Me.cmdPMDInit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPMDInit.Size = New System.Drawing.Size(200, 33)
        Me.cmdPMDInit.TabIndex = 24
        Me.cmdPMDInit.Tag = "CLR"
        Me.cmdPMDInit.Text = "&Sensor-Daten"
        Me.ToolTip1.SetToolTip(Me.cmdPMDInit, "Sensordaten der letzten Justage werden wieder geladen.")
        Me.cmdPMDInit.UseVisualStyleBackColor = False
        '
        'cmdInit
        '
        Me.cmdInit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdInit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInit.Enabled = False
        Me.cmdInit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInit.Location = New System.Drawing.Point(209, 419)
        Me.cmdInit.Name = "cmdInit"
        Me.cmdInit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInit.Size = New System.Drawing.Size(200, 33)
        Me.cmdInit.TabIndex = 23
        Me.cmdInit.Tag = "CLR"
        Me.cmdInit.Text = "&Initialisierung"
        Me.ToolTip1.SetToolTip(Me.cmdInit, "Die Sensor-Herstellerwerte  werden ins Gerät geschrieben.")
        Me.cmdInit.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtBoardNumber)
        Me.Frame1.Controls.Add(Me.txtFactoryNumber)
        Me.Frame1.Controls.Add(Me.dtpFactoryYear)
        Me.Frame1.Controls.Add(Me.lblBoardNumber)
        Me.Frame1.Controls.Add(Me.lblFactoryNo)
        Me.Frame1.Controls.Add(Me.lblSlash)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(6, 100)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(815, 47)
        Me.Frame1.TabIndex = 3
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Hersteller-Angaben"
        '
        'txtBoardNumber
        '
        Me.txtBoardNumber.AcceptsReturn = True
        Me.txtBoardNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtBoardNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBoardNumber.Enabled = False
        Me.txtBoardNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBoardNumber.Location = New System.Drawing.Point(692, 17)
        Me.txtBoardNumber.MaxLength = 0
        Me.txtBoardNumber.Name = "txtBoardNumber"
        Me.txtBoardNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBoardNumber.Size = New System.Drawing.Size(116, 24)
        Me.txtBoardNumber.TabIndex = 5
        Me.txtBoardNumber.Tag = "C BOARDNUMBER"
        Me.txtBoardNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFactoryNumber
        '
        Me.txtFactoryNumber.AcceptsReturn = True
        Me.txtFactoryNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtFactoryNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFactoryNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFactoryNumber.Location = New System.Drawing.Point(144, 18)
        Me.txtFactoryNumber.MaxLength = 0
        Me.txtFactoryNumber.Name = "txtFactoryNumber"
        Me.txtFactoryNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFactoryNumber.Size = New System.Drawing.Size(73, 24)
        Me.txtFactoryNumber.TabIndex = 3
        Me.txtFactoryNumber.Tag = "CLR FACTORYNUMBER "
        Me.txtFactoryNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtpFactoryYear
        '
        Me.dtpFactoryYear.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFactoryYear.Location = New System.Drawing.Point(239, 18)
        Me.dtpFactoryYear.Name = "dtpFactoryYear"
        Me.dtpFactoryYear.Size = New System.Drawing.Size(137, 24)
        Me.dtpFactoryYear.TabIndex = 4
        Me.dtpFactoryYear.Tag = "FACTORYYEAR"
        '
        'lblBoardNumber
        '
        Me.lblBoardNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblBoardNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBoardNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBoardNumber.Location = New System.Drawing.Point(549, 20)
        Me.lblBoardNumber.Name = "lblBoardNumber"
        Me.lblBoardNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBoardNumber.Size = New System.Drawing.Size(193, 25)
        Me.lblBoardNumber.TabIndex = 55
        Me.lblBoardNumber.Tag = "CLR"
        Me.lblBoardNumber.Text = "Platinen&nummer:"
        '
        'lblFactoryNo
        '
        Me.lblFactoryNo.BackColor = System.Drawing.SystemColors.Control
        Me.lblFactoryNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFactoryNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFactoryNo.Location = New System.Drawing.Point(8, 21)
        Me.lblFactoryNo.Name = "lblFactoryNo"
        Me.lblFactoryNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFactoryNo.Size = New System.Drawing.Size(177, 25)
        Me.lblFactoryNo.TabIndex = 54
        Me.lblFactoryNo.Tag = "CLR"
        Me.lblFactoryNo.Text = "Fabrik-Nr. / BJ:"
        '
        'lblSlash
        '
        Me.lblSlash.BackColor = System.Drawing.SystemColors.Control
        Me.lblSlash.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSlash.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSlash.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSlash.Location = New System.Drawing.Point(223, 21)
        Me.lblSlash.Name = "lblSlash"
        Me.lblSlash.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSlash.Size = New System.Drawing.Size(17, 25)
        Me.lblSlash.TabIndex = 53
        Me.lblSlash.Tag = "CLR"
        Me.lblSlash.Text = "/"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.CausesValidation = False
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(621, 419)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(200, 33)
        Me.cmdCancel.TabIndex = 25
        Me.cmdCancel.Tag = "CLR"
        Me.cmdCancel.Text = "&Abbrechen"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(3, 419)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(200, 33)
        Me.cmdOK.TabIndex = 22
        Me.cmdOK.Tag = "CLR"
        Me.cmdOK.Text = "&Übertragen"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cntCounterVb
        '
        Me.cntCounterVb.BackColor = System.Drawing.SystemColors.Control
        Me.cntCounterVb.Controls.Add(Me.optCounterCounts)
        Me.cntCounterVb.Controls.Add(Me.optCounterStops)
        Me.cntCounterVb.Controls.Add(Me.lblWhenDisturbationCounterVb)
        Me.cntCounterVb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntCounterVb.Location = New System.Drawing.Point(3, 350)
        Me.cntCounterVb.Name = "cntCounterVb"
        Me.cntCounterVb.Padding = New System.Windows.Forms.Padding(0)
        Me.cntCounterVb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntCounterVb.Size = New System.Drawing.Size(528, 64)
        Me.cntCounterVb.TabIndex = 7
        Me.cntCounterVb.TabStop = False
        Me.cntCounterVb.Tag = "CLR"
        Me.cntCounterVb.Text = "Zählwerk Vb"
        '
        'optCounterCounts
        '
        Me.optCounterCounts.BackColor = System.Drawing.SystemColors.Control
        Me.optCounterCounts.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCounterCounts.Enabled = False
        Me.optCounterCounts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCounterCounts.Location = New System.Drawing.Point(144, 40)
        Me.optCounterCounts.Name = "optCounterCounts"
        Me.optCounterCounts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCounterCounts.Size = New System.Drawing.Size(233, 20)
        Me.optCounterCounts.TabIndex = 21
        Me.optCounterCounts.TabStop = True
        Me.optCounterCounts.Tag = "C VC2CODE"
        Me.optCounterCounts.Text = "Zählwerk läuft weiter"
        Me.optCounterCounts.UseVisualStyleBackColor = False
        '
        'cntRangeSensors
        '
        Me.cntRangeSensors.BackColor = System.Drawing.SystemColors.Control
        Me.cntRangeSensors.Controls.Add(Me.txtTMax)
        Me.cntRangeSensors.Controls.Add(Me.txtTMin)
        Me.cntRangeSensors.Controls.Add(Me.cboTRange)
        Me.cntRangeSensors.Controls.Add(Me.cboPRange)
        Me.cntRangeSensors.Controls.Add(Me.txtTID)
        Me.cntRangeSensors.Controls.Add(Me.ckbTID)
        Me.cntRangeSensors.Controls.Add(Me.ckbPID)
        Me.cntRangeSensors.Controls.Add(Me.txtPID)
        Me.cntRangeSensors.Controls.Add(Me.txtPMax)
        Me.cntRangeSensors.Controls.Add(Me.txtPMin)
        Me.cntRangeSensors.Controls.Add(Me.lblTbis)
        Me.cntRangeSensors.Controls.Add(Me.lblTID)
        Me.cntRangeSensors.Controls.Add(Me.lblPID)
        Me.cntRangeSensors.Controls.Add(Me.lblPbis)
        Me.cntRangeSensors.Controls.Add(Me.lblTLimit)
        Me.cntRangeSensors.Controls.Add(Me.lblPLimits)
        Me.cntRangeSensors.Controls.Add(Me.lblPUnit)
        Me.cntRangeSensors.Controls.Add(Me.lblTUnit)
        Me.cntRangeSensors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntRangeSensors.Location = New System.Drawing.Point(6, 251)
        Me.cntRangeSensors.Name = "cntRangeSensors"
        Me.cntRangeSensors.Padding = New System.Windows.Forms.Padding(0)
        Me.cntRangeSensors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntRangeSensors.Size = New System.Drawing.Size(815, 93)
        Me.cntRangeSensors.TabIndex = 6
        Me.cntRangeSensors.TabStop = False
        Me.cntRangeSensors.Tag = "CLR"
        Me.cntRangeSensors.Text = "Zustandsbereiche "
        '
        'txtTMax
        '
        Me.txtTMax.AcceptsReturn = True
        Me.txtTMax.BackColor = System.Drawing.SystemColors.Window
        Me.txtTMax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTMax.Enabled = False
        Me.txtTMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTMax.Location = New System.Drawing.Point(399, 57)
        Me.txtTMax.MaxLength = 0
        Me.txtTMax.Name = "txtTMax"
        Me.txtTMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTMax.Size = New System.Drawing.Size(49, 24)
        Me.txtTMax.TabIndex = 17
        Me.txtTMax.Tag = "C TMAX"
        Me.txtTMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTMin
        '
        Me.txtTMin.AcceptsReturn = True
        Me.txtTMin.BackColor = System.Drawing.SystemColors.Window
        Me.txtTMin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTMin.Enabled = False
        Me.txtTMin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTMin.Location = New System.Drawing.Point(327, 57)
        Me.txtTMin.MaxLength = 0
        Me.txtTMin.Name = "txtTMin"
        Me.txtTMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTMin.Size = New System.Drawing.Size(49, 24)
        Me.txtTMin.TabIndex = 16
        Me.txtTMin.Tag = "C TMIN"
        Me.txtTMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboTRange
        '
        Me.cboTRange.BackColor = System.Drawing.SystemColors.Window
        Me.cboTRange.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTRange.Enabled = False
        Me.cboTRange.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTRange.Items.AddRange(New Object() {"-25 -  60", "-25 -100", "-10 -  60", "  -5 -  35", "    0 - 24", "frei"})
        Me.cboTRange.Location = New System.Drawing.Point(144, 57)
        Me.cboTRange.Name = "cboTRange"
        Me.cboTRange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTRange.Size = New System.Drawing.Size(73, 26)
        Me.cboTRange.TabIndex = 15
        Me.cboTRange.Tag = "TRANGE"
        '
        'cboPRange
        '
        Me.cboPRange.BackColor = System.Drawing.SystemColors.Window
        Me.cboPRange.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPRange.Enabled = False
        Me.cboPRange.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPRange.Location = New System.Drawing.Point(144, 26)
        Me.cboPRange.Name = "cboPRange"
        Me.cboPRange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPRange.Size = New System.Drawing.Size(73, 26)
        Me.cboPRange.TabIndex = 10
        Me.cboPRange.Tag = "PRANGE"
        '
        'txtTID
        '
        Me.txtTID.AcceptsReturn = True
        Me.txtTID.BackColor = System.Drawing.SystemColors.Window
        Me.txtTID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTID.Enabled = False
        Me.txtTID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTID.Location = New System.Drawing.Point(702, 57)
        Me.txtTID.MaxLength = 14
        Me.txtTID.Name = "txtTID"
        Me.txtTID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTID.Size = New System.Drawing.Size(82, 24)
        Me.txtTID.TabIndex = 18
        Me.txtTID.Tag = "C TSENSID"
        Me.txtTID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ckbTID
        '
        Me.ckbTID.BackColor = System.Drawing.SystemColors.Control
        Me.ckbTID.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckbTID.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckbTID.Enabled = False
        Me.ckbTID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckbTID.Location = New System.Drawing.Point(791, 54)
        Me.ckbTID.Name = "ckbTID"
        Me.ckbTID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckbTID.Size = New System.Drawing.Size(17, 33)
        Me.ckbTID.TabIndex = 19
        Me.ckbTID.Tag = "TSENSID"
        Me.ckbTID.UseVisualStyleBackColor = False
        '
        'ckbPID
        '
        Me.ckbPID.BackColor = System.Drawing.SystemColors.Control
        Me.ckbPID.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckbPID.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckbPID.Enabled = False
        Me.ckbPID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckbPID.Location = New System.Drawing.Point(791, 24)
        Me.ckbPID.Name = "ckbPID"
        Me.ckbPID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckbPID.Size = New System.Drawing.Size(17, 33)
        Me.ckbPID.TabIndex = 14
        Me.ckbPID.Tag = "PSENSID"
        Me.ckbPID.UseVisualStyleBackColor = False
        '
        'txtPID
        '
        Me.txtPID.AcceptsReturn = True
        Me.txtPID.BackColor = System.Drawing.SystemColors.Window
        Me.txtPID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPID.Enabled = False
        Me.txtPID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPID.Location = New System.Drawing.Point(702, 27)
        Me.txtPID.MaxLength = 14
        Me.txtPID.Name = "txtPID"
        Me.txtPID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPID.Size = New System.Drawing.Size(82, 24)
        Me.txtPID.TabIndex = 13
        Me.txtPID.Tag = "C PSENSID"
        Me.txtPID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPMax
        '
        Me.txtPMax.AcceptsReturn = True
        Me.txtPMax.BackColor = System.Drawing.SystemColors.Window
        Me.txtPMax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPMax.Enabled = False
        Me.txtPMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPMax.Location = New System.Drawing.Point(399, 27)
        Me.txtPMax.MaxLength = 0
        Me.txtPMax.Name = "txtPMax"
        Me.txtPMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPMax.Size = New System.Drawing.Size(49, 24)
        Me.txtPMax.TabIndex = 12
        Me.txtPMax.Tag = "C PMAX"
        Me.txtPMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPMin
        '
        Me.txtPMin.AcceptsReturn = True
        Me.txtPMin.BackColor = System.Drawing.SystemColors.Window
        Me.txtPMin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPMin.Enabled = False
        Me.txtPMin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPMin.Location = New System.Drawing.Point(328, 27)
        Me.txtPMin.MaxLength = 0
        Me.txtPMin.Name = "txtPMin"
        Me.txtPMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPMin.Size = New System.Drawing.Size(49, 24)
        Me.txtPMin.TabIndex = 11
        Me.txtPMin.Tag = "C PMIN"
        Me.txtPMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTbis
        '
        Me.lblTbis.BackColor = System.Drawing.SystemColors.Control
        Me.lblTbis.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTbis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTbis.Location = New System.Drawing.Point(383, 57)
        Me.lblTbis.Name = "lblTbis"
        Me.lblTbis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTbis.Size = New System.Drawing.Size(9, 25)
        Me.lblTbis.TabIndex = 59
        Me.lblTbis.Tag = "CLR"
        Me.lblTbis.Text = "-"
        '
        'lblTID
        '
        Me.lblTID.BackColor = System.Drawing.SystemColors.Control
        Me.lblTID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTID.Location = New System.Drawing.Point(549, 60)
        Me.lblTID.Name = "lblTID"
        Me.lblTID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTID.Size = New System.Drawing.Size(193, 25)
        Me.lblTID.TabIndex = 39
        Me.lblTID.Tag = "CLR"
        Me.lblTID.Text = "T&emperatursensor-ID:"
        '
        'lblPID
        '
        Me.lblPID.BackColor = System.Drawing.SystemColors.Control
        Me.lblPID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPID.Location = New System.Drawing.Point(549, 30)
        Me.lblPID.Name = "lblPID"
        Me.lblPID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPID.Size = New System.Drawing.Size(185, 25)
        Me.lblPID.TabIndex = 36
        Me.lblPID.Tag = "CLR"
        Me.lblPID.Text = "&Drucksensor-ID:"
        '
        'lblPbis
        '
        Me.lblPbis.BackColor = System.Drawing.SystemColors.Control
        Me.lblPbis.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPbis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPbis.Location = New System.Drawing.Point(383, 29)
        Me.lblPbis.Name = "lblPbis"
        Me.lblPbis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPbis.Size = New System.Drawing.Size(9, 25)
        Me.lblPbis.TabIndex = 35
        Me.lblPbis.Tag = "CLR"
        Me.lblPbis.Text = "-"
        '
        'lblTLimit
        '
        Me.lblTLimit.BackColor = System.Drawing.SystemColors.Control
        Me.lblTLimit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTLimit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTLimit.Location = New System.Drawing.Point(8, 60)
        Me.lblTLimit.Name = "lblTLimit"
        Me.lblTLimit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTLimit.Size = New System.Drawing.Size(121, 25)
        Me.lblTLimit.TabIndex = 33
        Me.lblTLimit.Tag = "CLR"
        Me.lblTLimit.Text = "Te&mp.-Bereich:"
        '
        'lblPLimits
        '
        Me.lblPLimits.BackColor = System.Drawing.SystemColors.Control
        Me.lblPLimits.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPLimits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPLimits.Location = New System.Drawing.Point(8, 30)
        Me.lblPLimits.Name = "lblPLimits"
        Me.lblPLimits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPLimits.Size = New System.Drawing.Size(169, 25)
        Me.lblPLimits.TabIndex = 29
        Me.lblPLimits.Tag = "CLR"
        Me.lblPLimits.Text = "Dr&uckbereich:"
        '
        'lblPUnit
        '
        Me.lblPUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblPUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPUnit.Location = New System.Drawing.Point(224, 29)
        Me.lblPUnit.Name = "lblPUnit"
        Me.lblPUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPUnit.Size = New System.Drawing.Size(73, 25)
        Me.lblPUnit.TabIndex = 28
        Me.lblPUnit.Tag = "CLR"
        Me.lblPUnit.Text = "bar abs."
        '
        'lblTUnit
        '
        Me.lblTUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblTUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTUnit.Location = New System.Drawing.Point(457, 60)
        Me.lblTUnit.Name = "lblTUnit"
        Me.lblTUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTUnit.Size = New System.Drawing.Size(41, 25)
        Me.lblTUnit.TabIndex = 27
        Me.lblTUnit.Tag = "CLR"
        Me.lblTUnit.Text = "°C"
        '
        'cntOthers
        '
        Me.cntOthers.BackColor = System.Drawing.SystemColors.Control
        Me.cntOthers.Controls.Add(Me.lblROMCheck)
        Me.cntOthers.Controls.Add(Me.lblTypKey)
        Me.cntOthers.Controls.Add(Me.lblOthersROMChecksum)
        Me.cntOthers.Controls.Add(Me.lbOthersTypKey)
        Me.cntOthers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntOthers.Location = New System.Drawing.Point(537, 153)
        Me.cntOthers.Name = "cntOthers"
        Me.cntOthers.Padding = New System.Windows.Forms.Padding(0)
        Me.cntOthers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntOthers.Size = New System.Drawing.Size(284, 92)
        Me.cntOthers.TabIndex = 5
        Me.cntOthers.TabStop = False
        Me.cntOthers.Tag = "CLR"
        Me.cntOthers.Text = "Sonstiges "
        '
        'lblROMCheck
        '
        Me.lblROMCheck.BackColor = System.Drawing.SystemColors.Control
        Me.lblROMCheck.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblROMCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblROMCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblROMCheck.Location = New System.Drawing.Point(171, 57)
        Me.lblROMCheck.Name = "lblROMCheck"
        Me.lblROMCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblROMCheck.Size = New System.Drawing.Size(105, 24)
        Me.lblROMCheck.TabIndex = 89
        Me.lblROMCheck.Tag = "ROMCHECK"
        Me.lblROMCheck.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblOthersROMChecksum
        '
        Me.lblOthersROMChecksum.BackColor = System.Drawing.SystemColors.Control
        Me.lblOthersROMChecksum.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOthersROMChecksum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOthersROMChecksum.Location = New System.Drawing.Point(18, 60)
        Me.lblOthersROMChecksum.Name = "lblOthersROMChecksum"
        Me.lblOthersROMChecksum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOthersROMChecksum.Size = New System.Drawing.Size(177, 25)
        Me.lblOthersROMChecksum.TabIndex = 23
        Me.lblOthersROMChecksum.Tag = "CLR"
        Me.lblOthersROMChecksum.Text = "ROM-Checksumme:"
        '
        'lbOthersTypKey
        '
        Me.lbOthersTypKey.BackColor = System.Drawing.SystemColors.Control
        Me.lbOthersTypKey.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbOthersTypKey.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbOthersTypKey.Location = New System.Drawing.Point(18, 30)
        Me.lbOthersTypKey.Name = "lbOthersTypKey"
        Me.lbOthersTypKey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbOthersTypKey.Size = New System.Drawing.Size(169, 25)
        Me.lbOthersTypKey.TabIndex = 22
        Me.lbOthersTypKey.Tag = "CLR"
        Me.lbOthersTypKey.Text = "Typenschlüssel:"
        '
        'frCalculationBase
        '
        Me.frCalculationBase.BackColor = System.Drawing.SystemColors.Control
        Me.frCalculationBase.Controls.Add(Me.txtTDefault)
        Me.frCalculationBase.Controls.Add(Me.txtPDefault)
        Me.frCalculationBase.Controls.Add(Me.txtTNorm)
        Me.frCalculationBase.Controls.Add(Me.txtPNorm)
        Me.frCalculationBase.Controls.Add(Me.lblTDefaultUnit)
        Me.frCalculationBase.Controls.Add(Me.lblPDefaultUnit)
        Me.frCalculationBase.Controls.Add(Me.lblTDefault)
        Me.frCalculationBase.Controls.Add(Me.lblPDefault)
        Me.frCalculationBase.Controls.Add(Me.lblTNormUnit)
        Me.frCalculationBase.Controls.Add(Me.lblPNormUnit)
        Me.frCalculationBase.Controls.Add(Me.lblPNorm)
        Me.frCalculationBase.Controls.Add(Me.lblTNorm)
        Me.frCalculationBase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frCalculationBase.Location = New System.Drawing.Point(6, 153)
        Me.frCalculationBase.Name = "frCalculationBase"
        Me.frCalculationBase.Padding = New System.Windows.Forms.Padding(0)
        Me.frCalculationBase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frCalculationBase.Size = New System.Drawing.Size(525, 92)
        Me.frCalculationBase.TabIndex = 4
        Me.frCalculationBase.TabStop = False
        Me.frCalculationBase.Tag = "CLR"
        Me.frCalculationBase.Text = "Rechenwerte "
        '
        'txtTDefault
        '
        Me.txtTDefault.AcceptsReturn = True
        Me.txtTDefault.BackColor = System.Drawing.SystemColors.Window
        Me.txtTDefault.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTDefault.Enabled = False
        Me.txtTDefault.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTDefault.Location = New System.Drawing.Point(376, 57)
        Me.txtTDefault.MaxLength = 0
        Me.txtTDefault.Name = "txtTDefault"
        Me.txtTDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTDefault.Size = New System.Drawing.Size(73, 24)
        Me.txtTDefault.TabIndex = 9
        Me.txtTDefault.Tag = "C TERRORBREPLACE"
        Me.txtTDefault.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPDefault
        '
        Me.txtPDefault.AcceptsReturn = True
        Me.txtPDefault.BackColor = System.Drawing.SystemColors.Window
        Me.txtPDefault.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPDefault.Enabled = False
        Me.txtPDefault.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPDefault.Location = New System.Drawing.Point(376, 27)
        Me.txtPDefault.MaxLength = 0
        Me.txtPDefault.Name = "txtPDefault"
        Me.txtPDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPDefault.Size = New System.Drawing.Size(73, 24)
        Me.txtPDefault.TabIndex = 7
        Me.txtPDefault.Tag = "C PERRORBREPLACE"
        Me.txtPDefault.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTNorm
        '
        Me.txtTNorm.AcceptsReturn = True
        Me.txtTNorm.BackColor = System.Drawing.SystemColors.Window
        Me.txtTNorm.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTNorm.Enabled = False
        Me.txtTNorm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTNorm.Location = New System.Drawing.Point(144, 57)
        Me.txtTNorm.MaxLength = 0
        Me.txtTNorm.Name = "txtTNorm"
        Me.txtTNorm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTNorm.Size = New System.Drawing.Size(73, 24)
        Me.txtTNorm.TabIndex = 8
        Me.txtTNorm.Tag = "C TNORM"
        Me.txtTNorm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPNorm
        '
        Me.txtPNorm.AcceptsReturn = True
        Me.txtPNorm.BackColor = System.Drawing.SystemColors.Window
        Me.txtPNorm.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPNorm.Enabled = False
        Me.txtPNorm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPNorm.Location = New System.Drawing.Point(144, 29)
        Me.txtPNorm.MaxLength = 0
        Me.txtPNorm.Name = "txtPNorm"
        Me.txtPNorm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPNorm.Size = New System.Drawing.Size(73, 24)
        Me.txtPNorm.TabIndex = 6
        Me.txtPNorm.Tag = "C PNORM"
        Me.txtPNorm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTDefaultUnit
        '
        Me.lblTDefaultUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblTDefaultUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTDefaultUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTDefaultUnit.Location = New System.Drawing.Point(457, 60)
        Me.lblTDefaultUnit.Name = "lblTDefaultUnit"
        Me.lblTDefaultUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTDefaultUnit.Size = New System.Drawing.Size(49, 25)
        Me.lblTDefaultUnit.TabIndex = 20
        Me.lblTDefaultUnit.Tag = "CLR"
        Me.lblTDefaultUnit.Text = "K"
        '
        'lblPDefaultUnit
        '
        Me.lblPDefaultUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblPDefaultUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPDefaultUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPDefaultUnit.Location = New System.Drawing.Point(456, 32)
        Me.lblPDefaultUnit.Name = "lblPDefaultUnit"
        Me.lblPDefaultUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPDefaultUnit.Size = New System.Drawing.Size(66, 25)
        Me.lblPDefaultUnit.TabIndex = 19
        Me.lblPDefaultUnit.Tag = "CLR"
        Me.lblPDefaultUnit.Text = "bar abs."
        '
        'lblTDefault
        '
        Me.lblTDefault.BackColor = System.Drawing.SystemColors.Control
        Me.lblTDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTDefault.Location = New System.Drawing.Point(296, 62)
        Me.lblTDefault.Name = "lblTDefault"
        Me.lblTDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTDefault.Size = New System.Drawing.Size(113, 25)
        Me.lblTDefault.TabIndex = 12
        Me.lblTDefault.Tag = "CLR"
        Me.lblTDefault.Text = "T-E&rsatz:"
        '
        'lblPDefault
        '
        Me.lblPDefault.BackColor = System.Drawing.SystemColors.Control
        Me.lblPDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPDefault.Location = New System.Drawing.Point(296, 32)
        Me.lblPDefault.Name = "lblPDefault"
        Me.lblPDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPDefault.Size = New System.Drawing.Size(113, 25)
        Me.lblPDefault.TabIndex = 8
        Me.lblPDefault.Tag = "CLR"
        Me.lblPDefault.Text = "P-&Ersatz:"
        '
        'lblTNormUnit
        '
        Me.lblTNormUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblTNormUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTNormUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTNormUnit.Location = New System.Drawing.Point(223, 62)
        Me.lblTNormUnit.Name = "lblTNormUnit"
        Me.lblTNormUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTNormUnit.Size = New System.Drawing.Size(73, 25)
        Me.lblTNormUnit.TabIndex = 18
        Me.lblTNormUnit.Tag = "CLR"
        Me.lblTNormUnit.Text = "K"
        '
        'lblPNormUnit
        '
        Me.lblPNormUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblPNormUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPNormUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPNormUnit.Location = New System.Drawing.Point(223, 32)
        Me.lblPNormUnit.Name = "lblPNormUnit"
        Me.lblPNormUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPNormUnit.Size = New System.Drawing.Size(73, 25)
        Me.lblPNormUnit.TabIndex = 17
        Me.lblPNormUnit.Tag = "CLR"
        Me.lblPNormUnit.Text = "bar abs."
        '
        'lblPNorm
        '
        Me.lblPNorm.BackColor = System.Drawing.SystemColors.Control
        Me.lblPNorm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPNorm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPNorm.Location = New System.Drawing.Point(8, 32)
        Me.lblPNorm.Name = "lblPNorm"
        Me.lblPNorm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPNorm.Size = New System.Drawing.Size(89, 25)
        Me.lblPNorm.TabIndex = 6
        Me.lblPNorm.Tag = "CLR"
        Me.lblPNorm.Text = "&P-Norm:"
        '
        'lblTNorm
        '
        Me.lblTNorm.BackColor = System.Drawing.SystemColors.Control
        Me.lblTNorm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTNorm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTNorm.Location = New System.Drawing.Point(8, 60)
        Me.lblTNorm.Name = "lblTNorm"
        Me.lblTNorm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTNorm.Size = New System.Drawing.Size(89, 25)
        Me.lblTNorm.TabIndex = 10
        Me.lblTNorm.Tag = "CLR"
        Me.lblTNorm.Text = "&T-Norm:"
        '
        'cntSoftwareVersion
        '
        Me.cntSoftwareVersion.BackColor = System.Drawing.SystemColors.Control
        Me.cntSoftwareVersion.Controls.Add(Me.cboDeviceType)
        Me.cntSoftwareVersion.Controls.Add(Me.lblDeviceType)
        Me.cntSoftwareVersion.Controls.Add(Me.lblFirmware)
        Me.cntSoftwareVersion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntSoftwareVersion.Location = New System.Drawing.Point(537, 8)
        Me.cntSoftwareVersion.Name = "cntSoftwareVersion"
        Me.cntSoftwareVersion.Padding = New System.Windows.Forms.Padding(0)
        Me.cntSoftwareVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntSoftwareVersion.Size = New System.Drawing.Size(284, 86)
        Me.cntSoftwareVersion.TabIndex = 2
        Me.cntSoftwareVersion.TabStop = False
        Me.cntSoftwareVersion.Tag = "CLR"
        Me.cntSoftwareVersion.Text = "Software Version / Gerätetyp"
        '
        'cboDeviceType
        '
        Me.cboDeviceType.BackColor = System.Drawing.SystemColors.Window
        Me.cboDeviceType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDeviceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeviceType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDeviceType.Items.AddRange(New Object() {"VC3", "VCC", "MEC"})
        Me.cboDeviceType.Location = New System.Drawing.Point(161, 54)
        Me.cboDeviceType.Name = "cboDeviceType"
        Me.cboDeviceType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDeviceType.Size = New System.Drawing.Size(115, 26)
        Me.cboDeviceType.TabIndex = 2
        Me.cboDeviceType.Tag = "DEVICETYPE"
        Me.cboDeviceType.Visible = False
        '
        'lblDeviceType
        '
        Me.lblDeviceType.BackColor = System.Drawing.SystemColors.Control
        Me.lblDeviceType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDeviceType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDeviceType.Location = New System.Drawing.Point(18, 57)
        Me.lblDeviceType.Name = "lblDeviceType"
        Me.lblDeviceType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDeviceType.Size = New System.Drawing.Size(194, 25)
        Me.lblDeviceType.TabIndex = 61
        Me.lblDeviceType.Tag = "CLR"
        Me.lblDeviceType.Text = "Gerätetyp:"
        Me.lblDeviceType.Visible = False
        '
        'lblFirmware
        '
        Me.lblFirmware.BackColor = System.Drawing.SystemColors.Control
        Me.lblFirmware.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFirmware.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFirmware.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFirmware.Location = New System.Drawing.Point(21, 21)
        Me.lblFirmware.Name = "lblFirmware"
        Me.lblFirmware.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFirmware.Size = New System.Drawing.Size(255, 25)
        Me.lblFirmware.TabIndex = 15
        Me.lblFirmware.Tag = "FIRMWARE"
        Me.lblFirmware.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cntCounterDisplay
        '
        Me.cntCounterDisplay.BackColor = System.Drawing.SystemColors.Control
        Me.cntCounterDisplay.Controls.Add(Me.udnLeadingZeros)
        Me.cntCounterDisplay.Controls.Add(Me.ckbLeadingZeros)
        Me.cntCounterDisplay.Controls.Add(Me.lblLeadingZerosCheck)
        Me.cntCounterDisplay.Controls.Add(Me.lblLeadingZeros)
        Me.cntCounterDisplay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntCounterDisplay.Location = New System.Drawing.Point(6, 8)
        Me.cntCounterDisplay.Name = "cntCounterDisplay"
        Me.cntCounterDisplay.Padding = New System.Windows.Forms.Padding(0)
        Me.cntCounterDisplay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntCounterDisplay.Size = New System.Drawing.Size(525, 86)
        Me.cntCounterDisplay.TabIndex = 0
        Me.cntCounterDisplay.TabStop = False
        Me.cntCounterDisplay.Tag = "CLR"
        Me.cntCounterDisplay.Text = "Display Zählerstände "
        '
        'lblLeadingZerosCheck
        '
        Me.lblLeadingZerosCheck.BackColor = System.Drawing.SystemColors.Control
        Me.lblLeadingZerosCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLeadingZerosCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLeadingZerosCheck.Location = New System.Drawing.Point(8, 22)
        Me.lblLeadingZerosCheck.Name = "lblLeadingZerosCheck"
        Me.lblLeadingZerosCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLeadingZerosCheck.Size = New System.Drawing.Size(241, 25)
        Me.lblLeadingZerosCheck.TabIndex = 1
        Me.lblLeadingZerosCheck.Tag = "CLR"
        Me.lblLeadingZerosCheck.Text = "&Führende Nullen:"
        '
        'lblLeadingZeros
        '
        Me.lblLeadingZeros.BackColor = System.Drawing.SystemColors.Control
        Me.lblLeadingZeros.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLeadingZeros.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLeadingZeros.Location = New System.Drawing.Point(8, 55)
        Me.lblLeadingZeros.Name = "lblLeadingZeros"
        Me.lblLeadingZeros.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLeadingZeros.Size = New System.Drawing.Size(241, 25)
        Me.lblLeadingZeros.TabIndex = 3
        Me.lblLeadingZeros.Tag = "CLR"
        Me.lblLeadingZeros.Text = "&Vorkommastellen:"
        '
        'frmSettings
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(827, 460)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdPMDInit)
        Me.Controls.Add(Me.cmdInit)
        Me.Controls.Add(Me.cntCounterVb)
        Me.Controls.Add(Me.cntRangeSensors)
        Me.Controls.Add(Me.cntOthers)
        Me.Controls.Add(Me.frCalculationBase)
        Me.Controls.Add(Me.cntSoftwareVersion)
        Me.Controls.Add(Me.cntCounterDisplay)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(-91, 55)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "VC-Einstellungen"
        CType(Me.udnLeadingZeros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.cntCounterVb.ResumeLayout(False)
        Me.cntRangeSensors.ResumeLayout(False)
        Me.cntRangeSensors.PerformLayout()
        Me.cntOthers.ResumeLayout(False)
        Me.frCalculationBase.ResumeLayout(False)
        Me.frCalculationBase.PerformLayout()
        Me.cntSoftwareVersion.ResumeLayout(False)
        Me.cntCounterDisplay.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents udnLeadingZeros As NumericUpDown
#End Region
End Class
