<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHeaderData
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		InitControls()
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
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdEnd As System.Windows.Forms.Button
	Public WithEvents Frame1 As System.Windows.Forms.Panel
	Public WithEvents cboTyp As System.Windows.Forms.ComboBox
	Public WithEvents txtComment As System.Windows.Forms.TextBox
	Public WithEvents txtHerst As System.Windows.Forms.TextBox
	Public WithEvents txtVersion As System.Windows.Forms.TextBox
	Public WithEvents cmdFetch As System.Windows.Forms.Button
	Public WithEvents txtFactoryNumber As System.Windows.Forms.TextBox
	Public WithEvents dtpFactoryYear As System.Windows.Forms.DateTimePicker
	Public WithEvents lblComment As System.Windows.Forms.Label
	Public WithEvents lblHerst As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents lblTyp As System.Windows.Forms.Label
	Public WithEvents lblTestFactoryNumber As System.Windows.Forms.Label
	Public WithEvents cntTestContext As System.Windows.Forms.GroupBox
	Public WithEvents txtPRange As System.Windows.Forms.TextBox
	Public WithEvents txtTRange As System.Windows.Forms.TextBox
	Public WithEvents txtTMax As System.Windows.Forms.TextBox
	Public WithEvents txtTMin As System.Windows.Forms.TextBox
	Public WithEvents txtTNorm As System.Windows.Forms.TextBox
	Public WithEvents txtPNorm As System.Windows.Forms.TextBox
	Public WithEvents txtRhon As System.Windows.Forms.TextBox
	Public WithEvents txtCO2 As System.Windows.Forms.TextBox
	Public WithEvents txtH2 As System.Windows.Forms.TextBox
	Public WithEvents txtHON As System.Windows.Forms.TextBox
	Public WithEvents txtKValue As System.Windows.Forms.TextBox
	Public WithEvents lblKFaktor As System.Windows.Forms.Label
	Public WithEvents lblHON As System.Windows.Forms.Label
	Public WithEvents lblRhon As System.Windows.Forms.Label
	Public WithEvents lblCO2 As System.Windows.Forms.Label
	Public WithEvents lblH2 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents txtTID As System.Windows.Forms.TextBox
	Public WithEvents txtPID As System.Windows.Forms.TextBox
	Public WithEvents txtPMin As System.Windows.Forms.TextBox
	Public WithEvents txtPMax As System.Windows.Forms.TextBox
	Public WithEvents cboImpulsionValueVB As System.Windows.Forms.ComboBox
	Public WithEvents txtMeasurePlace As System.Windows.Forms.TextBox
	Public WithEvents txtCustomerCode As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblTNorm As System.Windows.Forms.Label
	Public WithEvents lblPNorm As System.Windows.Forms.Label
	Public WithEvents lblimpvalueVB As System.Windows.Forms.Label
	Public WithEvents lblTID As System.Windows.Forms.Label
	Public WithEvents lblTLimitUnit As System.Windows.Forms.Label
	Public WithEvents lblTLimit As System.Windows.Forms.Label
	Public WithEvents lblPbis As System.Windows.Forms.Label
	Public WithEvents lblPID As System.Windows.Forms.Label
	Public WithEvents lblPUnit As System.Windows.Forms.Label
	Public WithEvents lblPLimits As System.Windows.Forms.Label
	Public WithEvents lblOutputImpulsionValue1Unit As System.Windows.Forms.Label
	Public WithEvents lblTestCustomerNumber As System.Windows.Forms.Label
	Public WithEvents lblTestMessurePlace As System.Windows.Forms.Label
	Public WithEvents frmOptional As System.Windows.Forms.GroupBox
#End Region 
#Region "Windows Form Designer generated code"
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.Panel()
        Me.cmdEnd = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cntTestContext = New System.Windows.Forms.GroupBox()
        Me.cboTyp = New System.Windows.Forms.ComboBox()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.txtHerst = New System.Windows.Forms.TextBox()
        Me.txtVersion = New System.Windows.Forms.TextBox()
        Me.cmdFetch = New System.Windows.Forms.Button()
        Me.txtFactoryNumber = New System.Windows.Forms.TextBox()
        Me.dtpFactoryYear = New System.Windows.Forms.DateTimePicker()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.lblHerst = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTyp = New System.Windows.Forms.Label()
        Me.lblTestFactoryNumber = New System.Windows.Forms.Label()
        Me.frmOptional = New System.Windows.Forms.GroupBox()
        Me.txtPRange = New System.Windows.Forms.TextBox()
        Me.txtTRange = New System.Windows.Forms.TextBox()
        Me.txtTMax = New System.Windows.Forms.TextBox()
        Me.txtTMin = New System.Windows.Forms.TextBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.cboKCalc = New System.Windows.Forms.ComboBox()
        Me.txtRhon = New System.Windows.Forms.TextBox()
        Me.txtCO2 = New System.Windows.Forms.TextBox()
        Me.txtH2 = New System.Windows.Forms.TextBox()
        Me.txtTNorm = New System.Windows.Forms.TextBox()
        Me.txtHON = New System.Windows.Forms.TextBox()
        Me.txtPNorm = New System.Windows.Forms.TextBox()
        Me.txtKValue = New System.Windows.Forms.TextBox()
        Me.lblKFaktor = New System.Windows.Forms.Label()
        Me.lblHON = New System.Windows.Forms.Label()
        Me.lblRhon = New System.Windows.Forms.Label()
        Me.lblCO2 = New System.Windows.Forms.Label()
        Me.lblH2 = New System.Windows.Forms.Label()
        Me.lblPNorm = New System.Windows.Forms.Label()
        Me.lblTNorm = New System.Windows.Forms.Label()
        Me.txtTID = New System.Windows.Forms.TextBox()
        Me.txtPID = New System.Windows.Forms.TextBox()
        Me.txtPMin = New System.Windows.Forms.TextBox()
        Me.txtPMax = New System.Windows.Forms.TextBox()
        Me.cboImpulsionValueVB = New System.Windows.Forms.ComboBox()
        Me.txtMeasurePlace = New System.Windows.Forms.TextBox()
        Me.txtCustomerCode = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblimpvalueVB = New System.Windows.Forms.Label()
        Me.lblTID = New System.Windows.Forms.Label()
        Me.lblTLimitUnit = New System.Windows.Forms.Label()
        Me.lblTLimit = New System.Windows.Forms.Label()
        Me.lblPbis = New System.Windows.Forms.Label()
        Me.lblPID = New System.Windows.Forms.Label()
        Me.lblPUnit = New System.Windows.Forms.Label()
        Me.lblPLimits = New System.Windows.Forms.Label()
        Me.lblOutputImpulsionValue1Unit = New System.Windows.Forms.Label()
        Me.lblTestCustomerNumber = New System.Windows.Forms.Label()
        Me.lblTestMessurePlace = New System.Windows.Forms.Label()
        Me.pnlAGA8 = New System.Windows.Forms.Panel()
        Me.txtIsoButane = New System.Windows.Forms.TextBox()
        Me.txtIsopentane = New System.Windows.Forms.TextBox()
        Me.lblEinheitMethane = New System.Windows.Forms.Label()
        Me.lblIsopentane = New System.Windows.Forms.Label()
        Me.lblMethane = New System.Windows.Forms.Label()
        Me.txtNPentane = New System.Windows.Forms.TextBox()
        Me.txtMethane = New System.Windows.Forms.TextBox()
        Me.lblNPentane = New System.Windows.Forms.Label()
        Me.lblIsoButane = New System.Windows.Forms.Label()
        Me.txtNHexane = New System.Windows.Forms.TextBox()
        Me.lblNHexane = New System.Windows.Forms.Label()
        Me.lblOxygen = New System.Windows.Forms.Label()
        Me.txtNHeptane = New System.Windows.Forms.TextBox()
        Me.txtOxygen = New System.Windows.Forms.TextBox()
        Me.lblNHeptane = New System.Windows.Forms.Label()
        Me.lblCO = New System.Windows.Forms.Label()
        Me.txtNOktane = New System.Windows.Forms.TextBox()
        Me.txtCO = New System.Windows.Forms.TextBox()
        Me.lblNOktane = New System.Windows.Forms.Label()
        Me.lblHydrogen = New System.Windows.Forms.Label()
        Me.txtNNonane = New System.Windows.Forms.TextBox()
        Me.txtHydrogen = New System.Windows.Forms.TextBox()
        Me.lblNNonane = New System.Windows.Forms.Label()
        Me.lblHydrogensulfide = New System.Windows.Forms.Label()
        Me.txtNDecane = New System.Windows.Forms.TextBox()
        Me.txtHydrogensulfide = New System.Windows.Forms.TextBox()
        Me.lblNDecane = New System.Windows.Forms.Label()
        Me.lblWater = New System.Windows.Forms.Label()
        Me.txtArgon = New System.Windows.Forms.TextBox()
        Me.txtWater = New System.Windows.Forms.TextBox()
        Me.lblArgon = New System.Windows.Forms.Label()
        Me.lblPropane = New System.Windows.Forms.Label()
        Me.txtHelium = New System.Windows.Forms.TextBox()
        Me.txtPropane = New System.Windows.Forms.TextBox()
        Me.lblHelium = New System.Windows.Forms.Label()
        Me.lblEthane = New System.Windows.Forms.Label()
        Me.txtNButane = New System.Windows.Forms.TextBox()
        Me.txtEthane = New System.Windows.Forms.TextBox()
        Me.lbNButane = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNitrogen = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.lblNitrogen = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.cntTestContext.SuspendLayout()
        Me.frmOptional.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.pnlAGA8.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmdEnd)
        Me.Frame1.Controls.Add(Me.cmdSave)
        Me.Frame1.Controls.Add(Me.cmdOK)
        Me.Frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(6, 473)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(716, 41)
        Me.Frame1.TabIndex = 5
        Me.Frame1.Text = "Frame1"
        '
        'cmdEnd
        '
        Me.cmdEnd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEnd.CausesValidation = False
        Me.cmdEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEnd.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdEnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEnd.Location = New System.Drawing.Point(576, 0)
        Me.cmdEnd.Name = "cmdEnd"
        Me.cmdEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEnd.Size = New System.Drawing.Size(142, 33)
        Me.cmdEnd.TabIndex = 26
        Me.cmdEnd.Tag = "CLR"
        Me.cmdEnd.Text = "&Abbrechen"
        Me.cmdEnd.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Enabled = False
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(256, 0)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(137, 33)
        Me.cmdSave.TabIndex = 24
        Me.cmdSave.Tag = "CLR"
        Me.cmdSave.Text = "&Speichern"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(416, 0)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(137, 33)
        Me.cmdOK.TabIndex = 25
        Me.cmdOK.Tag = "CLR"
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cntTestContext
        '
        Me.cntTestContext.BackColor = System.Drawing.SystemColors.Control
        Me.cntTestContext.Controls.Add(Me.cboTyp)
        Me.cntTestContext.Controls.Add(Me.txtComment)
        Me.cntTestContext.Controls.Add(Me.txtHerst)
        Me.cntTestContext.Controls.Add(Me.txtVersion)
        Me.cntTestContext.Controls.Add(Me.cmdFetch)
        Me.cntTestContext.Controls.Add(Me.txtFactoryNumber)
        Me.cntTestContext.Controls.Add(Me.dtpFactoryYear)
        Me.cntTestContext.Controls.Add(Me.lblComment)
        Me.cntTestContext.Controls.Add(Me.lblHerst)
        Me.cntTestContext.Controls.Add(Me.Label2)
        Me.cntTestContext.Controls.Add(Me.Label3)
        Me.cntTestContext.Controls.Add(Me.lblTyp)
        Me.cntTestContext.Controls.Add(Me.lblTestFactoryNumber)
        Me.cntTestContext.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntTestContext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntTestContext.Location = New System.Drawing.Point(6, 0)
        Me.cntTestContext.Name = "cntTestContext"
        Me.cntTestContext.Padding = New System.Windows.Forms.Padding(0)
        Me.cntTestContext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntTestContext.Size = New System.Drawing.Size(716, 129)
        Me.cntTestContext.TabIndex = 1
        Me.cntTestContext.TabStop = False
        Me.cntTestContext.Tag = "CLR"
        Me.cntTestContext.Text = "Rahmenbedingungen "
        '
        'cboTyp
        '
        Me.cboTyp.BackColor = System.Drawing.SystemColors.Window
        Me.cboTyp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTyp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTyp.Items.AddRange(New Object() {"VCn", "VCC", "MEC", "TC2"})
        Me.cboTyp.Location = New System.Drawing.Point(16, 88)
        Me.cboTyp.Name = "cboTyp"
        Me.cboTyp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTyp.Size = New System.Drawing.Size(89, 26)
        Me.cboTyp.TabIndex = 4
        '
        'txtComment
        '
        Me.txtComment.AcceptsReturn = True
        Me.txtComment.BackColor = System.Drawing.SystemColors.Window
        Me.txtComment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComment.Location = New System.Drawing.Point(331, 88)
        Me.txtComment.MaxLength = 30
        Me.txtComment.Name = "txtComment"
        Me.txtComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComment.Size = New System.Drawing.Size(257, 24)
        Me.txtComment.TabIndex = 6
        Me.txtComment.Tag = "C"
        '
        'txtHerst
        '
        Me.txtHerst.AcceptsReturn = True
        Me.txtHerst.BackColor = System.Drawing.SystemColors.Window
        Me.txtHerst.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHerst.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHerst.Location = New System.Drawing.Point(408, 29)
        Me.txtHerst.MaxLength = 16
        Me.txtHerst.Name = "txtHerst"
        Me.txtHerst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHerst.Size = New System.Drawing.Size(137, 24)
        Me.txtHerst.TabIndex = 2
        Me.txtHerst.Tag = "C"
        '
        'txtVersion
        '
        Me.txtVersion.AcceptsReturn = True
        Me.txtVersion.BackColor = System.Drawing.SystemColors.Window
        Me.txtVersion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVersion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVersion.Location = New System.Drawing.Point(596, 88)
        Me.txtVersion.MaxLength = 7
        Me.txtVersion.Name = "txtVersion"
        Me.txtVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVersion.Size = New System.Drawing.Size(89, 24)
        Me.txtVersion.TabIndex = 7
        Me.txtVersion.Tag = "C"
        '
        'cmdFetch
        '
        Me.cmdFetch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFetch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFetch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFetch.Location = New System.Drawing.Point(558, 25)
        Me.cmdFetch.Name = "cmdFetch"
        Me.cmdFetch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFetch.Size = New System.Drawing.Size(129, 33)
        Me.cmdFetch.TabIndex = 3
        Me.cmdFetch.Tag = "CLR"
        Me.cmdFetch.Text = "Wählen"
        Me.cmdFetch.UseVisualStyleBackColor = False
        '
        'txtFactoryNumber
        '
        Me.txtFactoryNumber.AcceptsReturn = True
        Me.txtFactoryNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtFactoryNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFactoryNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFactoryNumber.Location = New System.Drawing.Point(135, 29)
        Me.txtFactoryNumber.MaxLength = 20
        Me.txtFactoryNumber.Name = "txtFactoryNumber"
        Me.txtFactoryNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFactoryNumber.Size = New System.Drawing.Size(177, 24)
        Me.txtFactoryNumber.TabIndex = 1
        Me.txtFactoryNumber.Tag = "FACTORYNUMBER"
        '
        'dtpFactoryYear
        '
        Me.dtpFactoryYear.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFactoryYear.Location = New System.Drawing.Point(132, 88)
        Me.dtpFactoryYear.Name = "dtpFactoryYear"
        Me.dtpFactoryYear.Size = New System.Drawing.Size(137, 24)
        Me.dtpFactoryYear.TabIndex = 5
        Me.dtpFactoryYear.Tag = "FACTORYYEAR"
        '
        'lblComment
        '
        Me.lblComment.BackColor = System.Drawing.SystemColors.Control
        Me.lblComment.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblComment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComment.Location = New System.Drawing.Point(331, 64)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblComment.Size = New System.Drawing.Size(129, 25)
        Me.lblComment.TabIndex = 45
        Me.lblComment.Tag = "CLR"
        Me.lblComment.Text = "Kommentar:"
        '
        'lblHerst
        '
        Me.lblHerst.BackColor = System.Drawing.SystemColors.Control
        Me.lblHerst.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHerst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHerst.Location = New System.Drawing.Point(331, 32)
        Me.lblHerst.Name = "lblHerst"
        Me.lblHerst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHerst.Size = New System.Drawing.Size(73, 25)
        Me.lblHerst.TabIndex = 43
        Me.lblHerst.Tag = "CLR"
        Me.lblHerst.Text = "Hersteller:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(598, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(89, 25)
        Me.Label2.TabIndex = 41
        Me.Label2.Tag = "CLR"
        Me.Label2.Text = "Firmware:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(132, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(137, 25)
        Me.Label3.TabIndex = 40
        Me.Label3.Tag = "CLR"
        Me.Label3.Text = "Baudatum:"
        '
        'lblTyp
        '
        Me.lblTyp.BackColor = System.Drawing.SystemColors.Control
        Me.lblTyp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTyp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTyp.Location = New System.Drawing.Point(16, 64)
        Me.lblTyp.Name = "lblTyp"
        Me.lblTyp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTyp.Size = New System.Drawing.Size(89, 25)
        Me.lblTyp.TabIndex = 38
        Me.lblTyp.Tag = "CLR"
        Me.lblTyp.Text = "Typ:"
        '
        'lblTestFactoryNumber
        '
        Me.lblTestFactoryNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblTestFactoryNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTestFactoryNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTestFactoryNumber.Location = New System.Drawing.Point(16, 32)
        Me.lblTestFactoryNumber.Name = "lblTestFactoryNumber"
        Me.lblTestFactoryNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTestFactoryNumber.Size = New System.Drawing.Size(169, 25)
        Me.lblTestFactoryNumber.TabIndex = 4
        Me.lblTestFactoryNumber.Tag = "CLR"
        Me.lblTestFactoryNumber.Text = "Fabriknummer:"
        '
        'frmOptional
        '
        Me.frmOptional.BackColor = System.Drawing.SystemColors.Control
        Me.frmOptional.Controls.Add(Me.txtPRange)
        Me.frmOptional.Controls.Add(Me.txtTRange)
        Me.frmOptional.Controls.Add(Me.txtTMax)
        Me.frmOptional.Controls.Add(Me.txtTMin)
        Me.frmOptional.Controls.Add(Me.Frame2)
        Me.frmOptional.Controls.Add(Me.txtTID)
        Me.frmOptional.Controls.Add(Me.txtPID)
        Me.frmOptional.Controls.Add(Me.txtPMin)
        Me.frmOptional.Controls.Add(Me.txtPMax)
        Me.frmOptional.Controls.Add(Me.cboImpulsionValueVB)
        Me.frmOptional.Controls.Add(Me.txtMeasurePlace)
        Me.frmOptional.Controls.Add(Me.txtCustomerCode)
        Me.frmOptional.Controls.Add(Me.Label1)
        Me.frmOptional.Controls.Add(Me.lblimpvalueVB)
        Me.frmOptional.Controls.Add(Me.lblTID)
        Me.frmOptional.Controls.Add(Me.lblTLimitUnit)
        Me.frmOptional.Controls.Add(Me.lblTLimit)
        Me.frmOptional.Controls.Add(Me.lblPbis)
        Me.frmOptional.Controls.Add(Me.lblPID)
        Me.frmOptional.Controls.Add(Me.lblPUnit)
        Me.frmOptional.Controls.Add(Me.lblPLimits)
        Me.frmOptional.Controls.Add(Me.lblOutputImpulsionValue1Unit)
        Me.frmOptional.Controls.Add(Me.lblTestCustomerNumber)
        Me.frmOptional.Controls.Add(Me.lblTestMessurePlace)
        Me.frmOptional.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmOptional.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmOptional.Location = New System.Drawing.Point(6, 128)
        Me.frmOptional.Name = "frmOptional"
        Me.frmOptional.Padding = New System.Windows.Forms.Padding(0)
        Me.frmOptional.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmOptional.Size = New System.Drawing.Size(716, 327)
        Me.frmOptional.TabIndex = 2
        Me.frmOptional.TabStop = False
        Me.frmOptional.Tag = "CLR"
        Me.frmOptional.Text = "Optionale Daten "
        '
        'txtPRange
        '
        Me.txtPRange.AcceptsReturn = True
        Me.txtPRange.BackColor = System.Drawing.SystemColors.Window
        Me.txtPRange.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPRange.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPRange.Location = New System.Drawing.Point(73, 232)
        Me.txtPRange.MaxLength = 0
        Me.txtPRange.Name = "txtPRange"
        Me.txtPRange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPRange.Size = New System.Drawing.Size(41, 24)
        Me.txtPRange.TabIndex = 58
        Me.txtPRange.TabStop = False
        Me.txtPRange.Tag = "PRange unsichtbares Textfeld mit der festen Einstellung für freien Druckbereich"
        Me.txtPRange.Text = "8"
        Me.txtPRange.Visible = False
        '
        'txtTRange
        '
        Me.txtTRange.AcceptsReturn = True
        Me.txtTRange.BackColor = System.Drawing.SystemColors.Window
        Me.txtTRange.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTRange.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTRange.Location = New System.Drawing.Point(72, 173)
        Me.txtTRange.MaxLength = 0
        Me.txtTRange.Name = "txtTRange"
        Me.txtTRange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTRange.Size = New System.Drawing.Size(41, 24)
        Me.txtTRange.TabIndex = 57
        Me.txtTRange.TabStop = False
        Me.txtTRange.Tag = "TRange unsichtbares Textfeld mit der festen Einstellung für freien Temperaturbere" & _
            "ich"
        Me.txtTRange.Text = "5"
        Me.txtTRange.Visible = False
        '
        'txtTMax
        '
        Me.txtTMax.AcceptsReturn = True
        Me.txtTMax.BackColor = System.Drawing.SystemColors.Window
        Me.txtTMax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTMax.Location = New System.Drawing.Point(207, 158)
        Me.txtTMax.MaxLength = 0
        Me.txtTMax.Name = "txtTMax"
        Me.txtTMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTMax.Size = New System.Drawing.Size(49, 24)
        Me.txtTMax.TabIndex = 12
        Me.txtTMax.Tag = "TMAX"
        Me.txtTMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTMin
        '
        Me.txtTMin.AcceptsReturn = True
        Me.txtTMin.BackColor = System.Drawing.SystemColors.Window
        Me.txtTMin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTMin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTMin.Location = New System.Drawing.Point(135, 158)
        Me.txtTMin.MaxLength = 0
        Me.txtTMin.Name = "txtTMin"
        Me.txtTMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTMin.Size = New System.Drawing.Size(49, 24)
        Me.txtTMin.TabIndex = 11
        Me.txtTMin.Tag = "TMIN"
        Me.txtTMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cboKCalc)
        Me.Frame2.Controls.Add(Me.txtRhon)
        Me.Frame2.Controls.Add(Me.txtCO2)
        Me.Frame2.Controls.Add(Me.txtH2)
        Me.Frame2.Controls.Add(Me.txtTNorm)
        Me.Frame2.Controls.Add(Me.txtHON)
        Me.Frame2.Controls.Add(Me.txtPNorm)
        Me.Frame2.Controls.Add(Me.txtKValue)
        Me.Frame2.Controls.Add(Me.lblKFaktor)
        Me.Frame2.Controls.Add(Me.lblHON)
        Me.Frame2.Controls.Add(Me.lblRhon)
        Me.Frame2.Controls.Add(Me.lblCO2)
        Me.Frame2.Controls.Add(Me.lblH2)
        Me.Frame2.Controls.Add(Me.lblPNorm)
        Me.Frame2.Controls.Add(Me.lblTNorm)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(334, 54)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(302, 260)
        Me.Frame2.TabIndex = 25
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "K-Berechnung"
        '
        'cboKCalc
        '
        Me.cboKCalc.BackColor = System.Drawing.SystemColors.Window
        Me.cboKCalc.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboKCalc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboKCalc.Items.AddRange(New Object() {"---", "GERG-88", "AGA8", "TRG15"})
        Me.cboKCalc.Location = New System.Drawing.Point(19, 24)
        Me.cboKCalc.Name = "cboKCalc"
        Me.cboKCalc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboKCalc.Size = New System.Drawing.Size(125, 26)
        Me.cboKCalc.TabIndex = 17
        Me.cboKCalc.Tag = "KCakc"
        '
        'txtRhon
        '
        Me.txtRhon.AcceptsReturn = True
        Me.txtRhon.BackColor = System.Drawing.SystemColors.Window
        Me.txtRhon.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRhon.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRhon.Location = New System.Drawing.Point(172, 102)
        Me.txtRhon.MaxLength = 0
        Me.txtRhon.Name = "txtRhon"
        Me.txtRhon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRhon.Size = New System.Drawing.Size(113, 24)
        Me.txtRhon.TabIndex = 19
        Me.txtRhon.Tag = "RHON"
        Me.txtRhon.Text = "0,0"
        Me.txtRhon.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRhon.Visible = False
        '
        'txtCO2
        '
        Me.txtCO2.AcceptsReturn = True
        Me.txtCO2.BackColor = System.Drawing.SystemColors.Window
        Me.txtCO2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCO2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCO2.Location = New System.Drawing.Point(172, 134)
        Me.txtCO2.MaxLength = 0
        Me.txtCO2.Name = "txtCO2"
        Me.txtCO2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCO2.Size = New System.Drawing.Size(113, 24)
        Me.txtCO2.TabIndex = 20
        Me.txtCO2.Tag = "CO2"
        Me.txtCO2.Text = "0,0"
        Me.txtCO2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCO2.Visible = False
        '
        'txtH2
        '
        Me.txtH2.AcceptsReturn = True
        Me.txtH2.BackColor = System.Drawing.SystemColors.Window
        Me.txtH2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtH2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtH2.Location = New System.Drawing.Point(172, 166)
        Me.txtH2.MaxLength = 0
        Me.txtH2.Name = "txtH2"
        Me.txtH2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtH2.Size = New System.Drawing.Size(113, 24)
        Me.txtH2.TabIndex = 21
        Me.txtH2.Tag = "H2"
        Me.txtH2.Text = "0,0"
        Me.txtH2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtH2.Visible = False
        '
        'txtTNorm
        '
        Me.txtTNorm.AcceptsReturn = True
        Me.txtTNorm.BackColor = System.Drawing.SystemColors.Window
        Me.txtTNorm.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTNorm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTNorm.Location = New System.Drawing.Point(196, 230)
        Me.txtTNorm.MaxLength = 0
        Me.txtTNorm.Name = "txtTNorm"
        Me.txtTNorm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTNorm.Size = New System.Drawing.Size(89, 24)
        Me.txtTNorm.TabIndex = 23
        Me.txtTNorm.Tag = "TNORM"
        Me.txtTNorm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHON
        '
        Me.txtHON.AcceptsReturn = True
        Me.txtHON.BackColor = System.Drawing.SystemColors.Window
        Me.txtHON.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHON.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHON.Location = New System.Drawing.Point(172, 69)
        Me.txtHON.MaxLength = 0
        Me.txtHON.Name = "txtHON"
        Me.txtHON.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHON.Size = New System.Drawing.Size(113, 24)
        Me.txtHON.TabIndex = 18
        Me.txtHON.Tag = "HON"
        Me.txtHON.Text = "0,0"
        Me.txtHON.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHON.Visible = False
        '
        'txtPNorm
        '
        Me.txtPNorm.AcceptsReturn = True
        Me.txtPNorm.BackColor = System.Drawing.SystemColors.Window
        Me.txtPNorm.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPNorm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPNorm.Location = New System.Drawing.Point(196, 198)
        Me.txtPNorm.MaxLength = 0
        Me.txtPNorm.Name = "txtPNorm"
        Me.txtPNorm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPNorm.Size = New System.Drawing.Size(89, 24)
        Me.txtPNorm.TabIndex = 22
        Me.txtPNorm.Tag = "PNORM"
        Me.txtPNorm.Text = "1,01325"
        Me.txtPNorm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtKValue
        '
        Me.txtKValue.AcceptsReturn = True
        Me.txtKValue.BackColor = System.Drawing.SystemColors.Window
        Me.txtKValue.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKValue.Location = New System.Drawing.Point(172, 69)
        Me.txtKValue.MaxLength = 0
        Me.txtKValue.Name = "txtKValue"
        Me.txtKValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKValue.Size = New System.Drawing.Size(113, 24)
        Me.txtKValue.TabIndex = 18
        Me.txtKValue.Tag = "KValue"
        Me.txtKValue.Text = "0,0"
        Me.txtKValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblKFaktor
        '
        Me.lblKFaktor.BackColor = System.Drawing.SystemColors.Control
        Me.lblKFaktor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKFaktor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKFaktor.Location = New System.Drawing.Point(16, 72)
        Me.lblKFaktor.Name = "lblKFaktor"
        Me.lblKFaktor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKFaktor.Size = New System.Drawing.Size(150, 25)
        Me.lblKFaktor.TabIndex = 47
        Me.lblKFaktor.Tag = "CLR"
        Me.lblKFaktor.Text = "K-Faktor:"
        '
        'lblHON
        '
        Me.lblHON.BackColor = System.Drawing.SystemColors.Control
        Me.lblHON.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHON.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHON.Location = New System.Drawing.Point(16, 72)
        Me.lblHON.Name = "lblHON"
        Me.lblHON.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHON.Size = New System.Drawing.Size(217, 25)
        Me.lblHON.TabIndex = 34
        Me.lblHON.Tag = "CLR"
        Me.lblHON.Text = "Brennwert (Ho,n):"
        Me.lblHON.Visible = False
        '
        'lblRhon
        '
        Me.lblRhon.BackColor = System.Drawing.SystemColors.Control
        Me.lblRhon.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRhon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRhon.Location = New System.Drawing.Point(16, 104)
        Me.lblRhon.Name = "lblRhon"
        Me.lblRhon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRhon.Size = New System.Drawing.Size(150, 25)
        Me.lblRhon.TabIndex = 33
        Me.lblRhon.Tag = "CLR"
        Me.lblRhon.Text = "Normdichte (rho, n):"
        Me.lblRhon.Visible = False
        '
        'lblCO2
        '
        Me.lblCO2.BackColor = System.Drawing.SystemColors.Control
        Me.lblCO2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCO2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCO2.Location = New System.Drawing.Point(16, 136)
        Me.lblCO2.Name = "lblCO2"
        Me.lblCO2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCO2.Size = New System.Drawing.Size(150, 25)
        Me.lblCO2.TabIndex = 32
        Me.lblCO2.Tag = "CLR"
        Me.lblCO2.Text = "Kohlendioxyd (CO2):"
        Me.lblCO2.Visible = False
        '
        'lblH2
        '
        Me.lblH2.BackColor = System.Drawing.SystemColors.Control
        Me.lblH2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblH2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblH2.Location = New System.Drawing.Point(16, 168)
        Me.lblH2.Name = "lblH2"
        Me.lblH2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblH2.Size = New System.Drawing.Size(150, 25)
        Me.lblH2.TabIndex = 31
        Me.lblH2.Tag = "CLR"
        Me.lblH2.Text = "Wasserstoff (H2):"
        Me.lblH2.Visible = False
        '
        'lblPNorm
        '
        Me.lblPNorm.BackColor = System.Drawing.SystemColors.Control
        Me.lblPNorm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPNorm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPNorm.Location = New System.Drawing.Point(16, 200)
        Me.lblPNorm.Name = "lblPNorm"
        Me.lblPNorm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPNorm.Size = New System.Drawing.Size(70, 25)
        Me.lblPNorm.TabIndex = 51
        Me.lblPNorm.Tag = "CLR"
        Me.lblPNorm.Text = "PNorm:"
        '
        'lblTNorm
        '
        Me.lblTNorm.BackColor = System.Drawing.SystemColors.Control
        Me.lblTNorm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTNorm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTNorm.Location = New System.Drawing.Point(16, 232)
        Me.lblTNorm.Name = "lblTNorm"
        Me.lblTNorm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTNorm.Size = New System.Drawing.Size(97, 25)
        Me.lblTNorm.TabIndex = 52
        Me.lblTNorm.Tag = "CLR"
        Me.lblTNorm.Text = "TNorm:"
        '
        'txtTID
        '
        Me.txtTID.AcceptsReturn = True
        Me.txtTID.BackColor = System.Drawing.SystemColors.Window
        Me.txtTID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTID.Location = New System.Drawing.Point(135, 188)
        Me.txtTID.MaxLength = 14
        Me.txtTID.Name = "txtTID"
        Me.txtTID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTID.Size = New System.Drawing.Size(120, 24)
        Me.txtTID.TabIndex = 13
        Me.txtTID.Tag = "TSENSID"
        Me.txtTID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPID
        '
        Me.txtPID.AcceptsReturn = True
        Me.txtPID.BackColor = System.Drawing.SystemColors.Window
        Me.txtPID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPID.Location = New System.Drawing.Point(136, 250)
        Me.txtPID.MaxLength = 14
        Me.txtPID.Name = "txtPID"
        Me.txtPID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPID.Size = New System.Drawing.Size(120, 24)
        Me.txtPID.TabIndex = 16
        Me.txtPID.Tag = "PSENSID"
        Me.txtPID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPMin
        '
        Me.txtPMin.AcceptsReturn = True
        Me.txtPMin.BackColor = System.Drawing.SystemColors.Window
        Me.txtPMin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPMin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPMin.Location = New System.Drawing.Point(136, 219)
        Me.txtPMin.MaxLength = 0
        Me.txtPMin.Name = "txtPMin"
        Me.txtPMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPMin.Size = New System.Drawing.Size(49, 24)
        Me.txtPMin.TabIndex = 14
        Me.txtPMin.Tag = "PMIN"
        Me.txtPMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPMax
        '
        Me.txtPMax.AcceptsReturn = True
        Me.txtPMax.BackColor = System.Drawing.SystemColors.Window
        Me.txtPMax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPMax.Location = New System.Drawing.Point(208, 219)
        Me.txtPMax.MaxLength = 0
        Me.txtPMax.Name = "txtPMax"
        Me.txtPMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPMax.Size = New System.Drawing.Size(49, 24)
        Me.txtPMax.TabIndex = 15
        Me.txtPMax.Tag = "PMAX"
        Me.txtPMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboImpulsionValueVB
        '
        Me.cboImpulsionValueVB.BackColor = System.Drawing.SystemColors.Window
        Me.cboImpulsionValueVB.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboImpulsionValueVB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboImpulsionValueVB.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboImpulsionValueVB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboImpulsionValueVB.Location = New System.Drawing.Point(135, 126)
        Me.cboImpulsionValueVB.Name = "cboImpulsionValueVB"
        Me.cboImpulsionValueVB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboImpulsionValueVB.Size = New System.Drawing.Size(97, 25)
        Me.cboImpulsionValueVB.TabIndex = 10
        Me.cboImpulsionValueVB.Tag = ""
        '
        'txtMeasurePlace
        '
        Me.txtMeasurePlace.AcceptsReturn = True
        Me.txtMeasurePlace.BackColor = System.Drawing.SystemColors.Window
        Me.txtMeasurePlace.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMeasurePlace.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasurePlace.Location = New System.Drawing.Point(135, 37)
        Me.txtMeasurePlace.MaxLength = 20
        Me.txtMeasurePlace.Name = "txtMeasurePlace"
        Me.txtMeasurePlace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMeasurePlace.Size = New System.Drawing.Size(193, 24)
        Me.txtMeasurePlace.TabIndex = 8
        Me.txtMeasurePlace.Tag = "MEASUREPLACE"
        '
        'txtCustomerCode
        '
        Me.txtCustomerCode.AcceptsReturn = True
        Me.txtCustomerCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtCustomerCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCustomerCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCustomerCode.Location = New System.Drawing.Point(135, 77)
        Me.txtCustomerCode.MaxLength = 14
        Me.txtCustomerCode.Name = "txtCustomerCode"
        Me.txtCustomerCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCustomerCode.Size = New System.Drawing.Size(193, 24)
        Me.txtCustomerCode.TabIndex = 8
        Me.txtCustomerCode.Tag = "CUSTOMERCODE"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(191, 158)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(9, 25)
        Me.Label1.TabIndex = 56
        Me.Label1.Tag = "CLR"
        Me.Label1.Text = "-"
        '
        'lblimpvalueVB
        '
        Me.lblimpvalueVB.BackColor = System.Drawing.SystemColors.Control
        Me.lblimpvalueVB.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblimpvalueVB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblimpvalueVB.Location = New System.Drawing.Point(16, 128)
        Me.lblimpvalueVB.Name = "lblimpvalueVB"
        Me.lblimpvalueVB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblimpvalueVB.Size = New System.Drawing.Size(113, 25)
        Me.lblimpvalueVB.TabIndex = 35
        Me.lblimpvalueVB.Tag = "CLR"
        Me.lblimpvalueVB.Text = "Impulswert VB:"
        '
        'lblTID
        '
        Me.lblTID.BackColor = System.Drawing.SystemColors.Control
        Me.lblTID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTID.Location = New System.Drawing.Point(16, 191)
        Me.lblTID.Name = "lblTID"
        Me.lblTID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTID.Size = New System.Drawing.Size(113, 25)
        Me.lblTID.TabIndex = 24
        Me.lblTID.Tag = "CLR"
        Me.lblTID.Text = "T-&Sensor-ID:"
        '
        'lblTLimitUnit
        '
        Me.lblTLimitUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblTLimitUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTLimitUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTLimitUnit.Location = New System.Drawing.Point(271, 158)
        Me.lblTLimitUnit.Name = "lblTLimitUnit"
        Me.lblTLimitUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTLimitUnit.Size = New System.Drawing.Size(41, 25)
        Me.lblTLimitUnit.TabIndex = 22
        Me.lblTLimitUnit.Tag = "CLR"
        Me.lblTLimitUnit.Text = "°C"
        '
        'lblTLimit
        '
        Me.lblTLimit.BackColor = System.Drawing.SystemColors.Control
        Me.lblTLimit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTLimit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTLimit.Location = New System.Drawing.Point(16, 158)
        Me.lblTLimit.Name = "lblTLimit"
        Me.lblTLimit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTLimit.Size = New System.Drawing.Size(161, 25)
        Me.lblTLimit.TabIndex = 21
        Me.lblTLimit.Tag = "CLR"
        Me.lblTLimit.Text = "Te&mp. - Bereich:"
        '
        'lblPbis
        '
        Me.lblPbis.BackColor = System.Drawing.SystemColors.Control
        Me.lblPbis.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPbis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPbis.Location = New System.Drawing.Point(192, 219)
        Me.lblPbis.Name = "lblPbis"
        Me.lblPbis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPbis.Size = New System.Drawing.Size(9, 25)
        Me.lblPbis.TabIndex = 20
        Me.lblPbis.Tag = "CLR"
        Me.lblPbis.Text = "-"
        '
        'lblPID
        '
        Me.lblPID.BackColor = System.Drawing.SystemColors.Control
        Me.lblPID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPID.Location = New System.Drawing.Point(17, 250)
        Me.lblPID.Name = "lblPID"
        Me.lblPID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPID.Size = New System.Drawing.Size(122, 25)
        Me.lblPID.TabIndex = 19
        Me.lblPID.Tag = "CLR"
        Me.lblPID.Text = "&Drucksensor-ID:"
        '
        'lblPUnit
        '
        Me.lblPUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblPUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPUnit.Location = New System.Drawing.Point(264, 224)
        Me.lblPUnit.Name = "lblPUnit"
        Me.lblPUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPUnit.Size = New System.Drawing.Size(73, 25)
        Me.lblPUnit.TabIndex = 17
        Me.lblPUnit.Tag = "CLR"
        Me.lblPUnit.Text = "bar abs."
        '
        'lblPLimits
        '
        Me.lblPLimits.BackColor = System.Drawing.SystemColors.Control
        Me.lblPLimits.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPLimits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPLimits.Location = New System.Drawing.Point(17, 219)
        Me.lblPLimits.Name = "lblPLimits"
        Me.lblPLimits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPLimits.Size = New System.Drawing.Size(169, 25)
        Me.lblPLimits.TabIndex = 16
        Me.lblPLimits.Tag = "CLR"
        Me.lblPLimits.Text = "Dr&uckbereich:"
        '
        'lblOutputImpulsionValue1Unit
        '
        Me.lblOutputImpulsionValue1Unit.BackColor = System.Drawing.SystemColors.Control
        Me.lblOutputImpulsionValue1Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOutputImpulsionValue1Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutputImpulsionValue1Unit.Location = New System.Drawing.Point(238, 126)
        Me.lblOutputImpulsionValue1Unit.Name = "lblOutputImpulsionValue1Unit"
        Me.lblOutputImpulsionValue1Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOutputImpulsionValue1Unit.Size = New System.Drawing.Size(81, 25)
        Me.lblOutputImpulsionValue1Unit.TabIndex = 13
        Me.lblOutputImpulsionValue1Unit.Tag = "CLR"
        Me.lblOutputImpulsionValue1Unit.Text = "m³/imp"
        '
        'lblTestCustomerNumber
        '
        Me.lblTestCustomerNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblTestCustomerNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTestCustomerNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTestCustomerNumber.Location = New System.Drawing.Point(16, 80)
        Me.lblTestCustomerNumber.Name = "lblTestCustomerNumber"
        Me.lblTestCustomerNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTestCustomerNumber.Size = New System.Drawing.Size(169, 25)
        Me.lblTestCustomerNumber.TabIndex = 11
        Me.lblTestCustomerNumber.Tag = "CLR"
        Me.lblTestCustomerNumber.Text = "Kundennummer:"
        '
        'lblTestMessurePlace
        '
        Me.lblTestMessurePlace.BackColor = System.Drawing.SystemColors.Control
        Me.lblTestMessurePlace.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTestMessurePlace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTestMessurePlace.Location = New System.Drawing.Point(16, 40)
        Me.lblTestMessurePlace.Name = "lblTestMessurePlace"
        Me.lblTestMessurePlace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTestMessurePlace.Size = New System.Drawing.Size(169, 25)
        Me.lblTestMessurePlace.TabIndex = 10
        Me.lblTestMessurePlace.Tag = "CLR"
        Me.lblTestMessurePlace.Text = "Messstelle:"
        '
        'pnlAGA8
        '
        Me.pnlAGA8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlAGA8.Controls.Add(Me.txtIsoButane)
        Me.pnlAGA8.Controls.Add(Me.txtIsopentane)
        Me.pnlAGA8.Controls.Add(Me.lblEinheitMethane)
        Me.pnlAGA8.Controls.Add(Me.lblIsopentane)
        Me.pnlAGA8.Controls.Add(Me.lblMethane)
        Me.pnlAGA8.Controls.Add(Me.txtNPentane)
        Me.pnlAGA8.Controls.Add(Me.txtMethane)
        Me.pnlAGA8.Controls.Add(Me.lblNPentane)
        Me.pnlAGA8.Controls.Add(Me.lblIsoButane)
        Me.pnlAGA8.Controls.Add(Me.txtNHexane)
        Me.pnlAGA8.Controls.Add(Me.lblNHexane)
        Me.pnlAGA8.Controls.Add(Me.lblOxygen)
        Me.pnlAGA8.Controls.Add(Me.txtNHeptane)
        Me.pnlAGA8.Controls.Add(Me.txtOxygen)
        Me.pnlAGA8.Controls.Add(Me.lblNHeptane)
        Me.pnlAGA8.Controls.Add(Me.lblCO)
        Me.pnlAGA8.Controls.Add(Me.txtNOktane)
        Me.pnlAGA8.Controls.Add(Me.txtCO)
        Me.pnlAGA8.Controls.Add(Me.lblNOktane)
        Me.pnlAGA8.Controls.Add(Me.lblHydrogen)
        Me.pnlAGA8.Controls.Add(Me.txtNNonane)
        Me.pnlAGA8.Controls.Add(Me.txtHydrogen)
        Me.pnlAGA8.Controls.Add(Me.lblNNonane)
        Me.pnlAGA8.Controls.Add(Me.lblHydrogensulfide)
        Me.pnlAGA8.Controls.Add(Me.txtNDecane)
        Me.pnlAGA8.Controls.Add(Me.txtHydrogensulfide)
        Me.pnlAGA8.Controls.Add(Me.lblNDecane)
        Me.pnlAGA8.Controls.Add(Me.lblWater)
        Me.pnlAGA8.Controls.Add(Me.txtArgon)
        Me.pnlAGA8.Controls.Add(Me.txtWater)
        Me.pnlAGA8.Controls.Add(Me.lblArgon)
        Me.pnlAGA8.Controls.Add(Me.lblPropane)
        Me.pnlAGA8.Controls.Add(Me.txtHelium)
        Me.pnlAGA8.Controls.Add(Me.txtPropane)
        Me.pnlAGA8.Controls.Add(Me.lblHelium)
        Me.pnlAGA8.Controls.Add(Me.lblEthane)
        Me.pnlAGA8.Controls.Add(Me.txtNButane)
        Me.pnlAGA8.Controls.Add(Me.txtEthane)
        Me.pnlAGA8.Controls.Add(Me.lbNButane)
        Me.pnlAGA8.Controls.Add(Me.Label4)
        Me.pnlAGA8.Controls.Add(Me.txtNitrogen)
        Me.pnlAGA8.Controls.Add(Me.TextBox1)
        Me.pnlAGA8.Controls.Add(Me.lblNitrogen)
        Me.pnlAGA8.Location = New System.Drawing.Point(728, 137)
        Me.pnlAGA8.Name = "pnlAGA8"
        Me.pnlAGA8.Size = New System.Drawing.Size(503, 329)
        Me.pnlAGA8.TabIndex = 13
        Me.pnlAGA8.Visible = False
        '
        'txtIsoButane
        '
        Me.txtIsoButane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIsoButane.Location = New System.Drawing.Point(145, 297)
        Me.txtIsoButane.Name = "txtIsoButane"
        Me.txtIsoButane.Size = New System.Drawing.Size(113, 20)
        Me.txtIsoButane.TabIndex = 37
        Me.txtIsoButane.Tag = "ISOBUTANE"
        Me.txtIsoButane.Text = "0,0"
        '
        'txtIsopentane
        '
        Me.txtIsopentane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIsopentane.Location = New System.Drawing.Point(394, 62)
        Me.txtIsopentane.Name = "txtIsopentane"
        Me.txtIsopentane.Size = New System.Drawing.Size(96, 20)
        Me.txtIsopentane.TabIndex = 39
        Me.txtIsopentane.Tag = "ISOPENTANE"
        Me.txtIsopentane.Text = "0,0"
        '
        'lblEinheitMethane
        '
        Me.lblEinheitMethane.AutoSize = True
        Me.lblEinheitMethane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEinheitMethane.Location = New System.Drawing.Point(10, 9)
        Me.lblEinheitMethane.Name = "lblEinheitMethane"
        Me.lblEinheitMethane.Size = New System.Drawing.Size(121, 13)
        Me.lblEinheitMethane.TabIndex = 14
        Me.lblEinheitMethane.Text = "Gasanteile  in mol %"
        '
        'lblIsopentane
        '
        Me.lblIsopentane.AutoSize = True
        Me.lblIsopentane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIsopentane.Location = New System.Drawing.Point(277, 65)
        Me.lblIsopentane.Name = "lblIsopentane"
        Me.lblIsopentane.Size = New System.Drawing.Size(105, 13)
        Me.lblIsopentane.TabIndex = 63
        Me.lblIsopentane.Text = "Isopentane (C5H12):"
        '
        'lblMethane
        '
        Me.lblMethane.AutoSize = True
        Me.lblMethane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMethane.Location = New System.Drawing.Point(11, 39)
        Me.lblMethane.Name = "lblMethane"
        Me.lblMethane.Size = New System.Drawing.Size(82, 13)
        Me.lblMethane.TabIndex = 12
        Me.lblMethane.Text = "Methane (CH4):"
        '
        'txtNPentane
        '
        Me.txtNPentane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNPentane.Location = New System.Drawing.Point(394, 88)
        Me.txtNPentane.Name = "txtNPentane"
        Me.txtNPentane.Size = New System.Drawing.Size(96, 20)
        Me.txtNPentane.TabIndex = 40
        Me.txtNPentane.Tag = "NPENTANE"
        Me.txtNPentane.Text = "0,0"
        '
        'txtMethane
        '
        Me.txtMethane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMethane.Location = New System.Drawing.Point(145, 36)
        Me.txtMethane.Name = "txtMethane"
        Me.txtMethane.Size = New System.Drawing.Size(113, 20)
        Me.txtMethane.TabIndex = 27
        Me.txtMethane.Tag = "METHANE"
        Me.txtMethane.Text = "0,0"
        '
        'lblNPentane
        '
        Me.lblNPentane.AutoSize = True
        Me.lblNPentane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNPentane.Location = New System.Drawing.Point(277, 91)
        Me.lblNPentane.Name = "lblNPentane"
        Me.lblNPentane.Size = New System.Drawing.Size(98, 13)
        Me.lblNPentane.TabIndex = 61
        Me.lblNPentane.Text = "n-Pentane C5H12):"
        '
        'lblIsoButane
        '
        Me.lblIsoButane.AutoSize = True
        Me.lblIsoButane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIsoButane.Location = New System.Drawing.Point(10, 300)
        Me.lblIsoButane.Name = "lblIsoButane"
        Me.lblIsoButane.Size = New System.Drawing.Size(99, 13)
        Me.lblIsoButane.TabIndex = 15
        Me.lblIsoButane.Text = "Isobutane (C4H10):"
        '
        'txtNHexane
        '
        Me.txtNHexane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNHexane.Location = New System.Drawing.Point(394, 114)
        Me.txtNHexane.Name = "txtNHexane"
        Me.txtNHexane.Size = New System.Drawing.Size(96, 20)
        Me.txtNHexane.TabIndex = 41
        Me.txtNHexane.Tag = "NHEXANE"
        Me.txtNHexane.Text = "0,0"
        '
        'lblNHexane
        '
        Me.lblNHexane.AutoSize = True
        Me.lblNHexane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNHexane.Location = New System.Drawing.Point(277, 117)
        Me.lblNHexane.Name = "lblNHexane"
        Me.lblNHexane.Size = New System.Drawing.Size(98, 13)
        Me.lblNHexane.TabIndex = 59
        Me.lblNHexane.Text = "n-Hexane (C6H14):"
        '
        'lblOxygen
        '
        Me.lblOxygen.AutoSize = True
        Me.lblOxygen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOxygen.Location = New System.Drawing.Point(10, 274)
        Me.lblOxygen.Name = "lblOxygen"
        Me.lblOxygen.Size = New System.Drawing.Size(69, 13)
        Me.lblOxygen.TabIndex = 18
        Me.lblOxygen.Text = "Oxygen (O2):"
        '
        'txtNHeptane
        '
        Me.txtNHeptane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNHeptane.Location = New System.Drawing.Point(394, 140)
        Me.txtNHeptane.Name = "txtNHeptane"
        Me.txtNHeptane.Size = New System.Drawing.Size(96, 20)
        Me.txtNHeptane.TabIndex = 42
        Me.txtNHeptane.Tag = "NHEPTANE"
        Me.txtNHeptane.Text = "0,0"
        '
        'txtOxygen
        '
        Me.txtOxygen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOxygen.Location = New System.Drawing.Point(145, 271)
        Me.txtOxygen.Name = "txtOxygen"
        Me.txtOxygen.Size = New System.Drawing.Size(113, 20)
        Me.txtOxygen.TabIndex = 36
        Me.txtOxygen.Tag = "OXYGEN"
        Me.txtOxygen.Text = "0,0"
        '
        'lblNHeptane
        '
        Me.lblNHeptane.AutoSize = True
        Me.lblNHeptane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNHeptane.Location = New System.Drawing.Point(277, 143)
        Me.lblNHeptane.Name = "lblNHeptane"
        Me.lblNHeptane.Size = New System.Drawing.Size(102, 13)
        Me.lblNHeptane.TabIndex = 57
        Me.lblNHeptane.Text = "n-Heptane (C7H16):"
        '
        'lblCO
        '
        Me.lblCO.AutoSize = True
        Me.lblCO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCO.Location = New System.Drawing.Point(11, 248)
        Me.lblCO.Name = "lblCO"
        Me.lblCO.Size = New System.Drawing.Size(114, 13)
        Me.lblCO.TabIndex = 21
        Me.lblCO.Text = "Carbon Monoxyd (CO):"
        '
        'txtNOktane
        '
        Me.txtNOktane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNOktane.Location = New System.Drawing.Point(394, 167)
        Me.txtNOktane.Name = "txtNOktane"
        Me.txtNOktane.Size = New System.Drawing.Size(96, 20)
        Me.txtNOktane.TabIndex = 43
        Me.txtNOktane.Tag = "NOKTANE"
        Me.txtNOktane.Text = "0,0"
        '
        'txtCO
        '
        Me.txtCO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCO.Location = New System.Drawing.Point(145, 245)
        Me.txtCO.Name = "txtCO"
        Me.txtCO.Size = New System.Drawing.Size(113, 20)
        Me.txtCO.TabIndex = 35
        Me.txtCO.Tag = "CO"
        Me.txtCO.Text = "0,0"
        '
        'lblNOktane
        '
        Me.lblNOktane.AutoSize = True
        Me.lblNOktane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNOktane.Location = New System.Drawing.Point(277, 170)
        Me.lblNOktane.Name = "lblNOktane"
        Me.lblNOktane.Size = New System.Drawing.Size(96, 13)
        Me.lblNOktane.TabIndex = 55
        Me.lblNOktane.Text = "n-Oktane (C8H18):"
        '
        'lblHydrogen
        '
        Me.lblHydrogen.AutoSize = True
        Me.lblHydrogen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHydrogen.Location = New System.Drawing.Point(10, 222)
        Me.lblHydrogen.Name = "lblHydrogen"
        Me.lblHydrogen.Size = New System.Drawing.Size(79, 13)
        Me.lblHydrogen.TabIndex = 24
        Me.lblHydrogen.Text = "Hydrogen (H2):"
        '
        'txtNNonane
        '
        Me.txtNNonane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNNonane.Location = New System.Drawing.Point(394, 193)
        Me.txtNNonane.Name = "txtNNonane"
        Me.txtNNonane.Size = New System.Drawing.Size(96, 20)
        Me.txtNNonane.TabIndex = 44
        Me.txtNNonane.Tag = "NNONANE"
        Me.txtNNonane.Text = "0,0"
        '
        'txtHydrogen
        '
        Me.txtHydrogen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHydrogen.Location = New System.Drawing.Point(145, 219)
        Me.txtHydrogen.Name = "txtHydrogen"
        Me.txtHydrogen.Size = New System.Drawing.Size(113, 20)
        Me.txtHydrogen.TabIndex = 34
        Me.txtHydrogen.Tag = "HYDROGEN"
        Me.txtHydrogen.Text = "0,0"
        '
        'lblNNonane
        '
        Me.lblNNonane.AutoSize = True
        Me.lblNNonane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNNonane.Location = New System.Drawing.Point(277, 196)
        Me.lblNNonane.Name = "lblNNonane"
        Me.lblNNonane.Size = New System.Drawing.Size(99, 13)
        Me.lblNNonane.TabIndex = 53
        Me.lblNNonane.Text = "n-Nonane (C9H20):"
        '
        'lblHydrogensulfide
        '
        Me.lblHydrogensulfide.AutoSize = True
        Me.lblHydrogensulfide.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHydrogensulfide.Location = New System.Drawing.Point(11, 196)
        Me.lblHydrogensulfide.Name = "lblHydrogensulfide"
        Me.lblHydrogensulfide.Size = New System.Drawing.Size(110, 13)
        Me.lblHydrogensulfide.TabIndex = 27
        Me.lblHydrogensulfide.Text = "Hydrogensulfid (H2S):"
        '
        'txtNDecane
        '
        Me.txtNDecane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNDecane.Location = New System.Drawing.Point(394, 219)
        Me.txtNDecane.Name = "txtNDecane"
        Me.txtNDecane.Size = New System.Drawing.Size(96, 20)
        Me.txtNDecane.TabIndex = 45
        Me.txtNDecane.Tag = "NDECANE"
        Me.txtNDecane.Text = "0,0"
        '
        'txtHydrogensulfide
        '
        Me.txtHydrogensulfide.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHydrogensulfide.Location = New System.Drawing.Point(145, 193)
        Me.txtHydrogensulfide.Name = "txtHydrogensulfide"
        Me.txtHydrogensulfide.Size = New System.Drawing.Size(113, 20)
        Me.txtHydrogensulfide.TabIndex = 33
        Me.txtHydrogensulfide.Tag = "HYDROGENSULFIDE"
        Me.txtHydrogensulfide.Text = "0,0"
        '
        'lblNDecane
        '
        Me.lblNDecane.AutoSize = True
        Me.lblNDecane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNDecane.Location = New System.Drawing.Point(277, 222)
        Me.lblNDecane.Name = "lblNDecane"
        Me.lblNDecane.Size = New System.Drawing.Size(105, 13)
        Me.lblNDecane.TabIndex = 51
        Me.lblNDecane.Text = "n-Decane (C10H22):"
        '
        'lblWater
        '
        Me.lblWater.AutoSize = True
        Me.lblWater.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWater.Location = New System.Drawing.Point(11, 170)
        Me.lblWater.Name = "lblWater"
        Me.lblWater.Size = New System.Drawing.Size(77, 13)
        Me.lblWater.TabIndex = 30
        Me.lblWater.Text = "Wasser (H2O):"
        '
        'txtArgon
        '
        Me.txtArgon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArgon.Location = New System.Drawing.Point(394, 271)
        Me.txtArgon.Name = "txtArgon"
        Me.txtArgon.Size = New System.Drawing.Size(96, 20)
        Me.txtArgon.TabIndex = 47
        Me.txtArgon.Tag = "ARGON"
        Me.txtArgon.Text = "0,0"
        '
        'txtWater
        '
        Me.txtWater.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWater.Location = New System.Drawing.Point(145, 167)
        Me.txtWater.Name = "txtWater"
        Me.txtWater.Size = New System.Drawing.Size(113, 20)
        Me.txtWater.TabIndex = 32
        Me.txtWater.Tag = "WATER"
        Me.txtWater.Text = "0,0"
        '
        'lblArgon
        '
        Me.lblArgon.AutoSize = True
        Me.lblArgon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArgon.Location = New System.Drawing.Point(277, 274)
        Me.lblArgon.Name = "lblArgon"
        Me.lblArgon.Size = New System.Drawing.Size(57, 13)
        Me.lblArgon.TabIndex = 49
        Me.lblArgon.Text = "Argon (Ar):"
        '
        'lblPropane
        '
        Me.lblPropane.AutoSize = True
        Me.lblPropane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPropane.Location = New System.Drawing.Point(11, 144)
        Me.lblPropane.Name = "lblPropane"
        Me.lblPropane.Size = New System.Drawing.Size(86, 13)
        Me.lblPropane.TabIndex = 33
        Me.lblPropane.Text = "Propane( C3H8):"
        '
        'txtHelium
        '
        Me.txtHelium.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHelium.Location = New System.Drawing.Point(394, 245)
        Me.txtHelium.Name = "txtHelium"
        Me.txtHelium.Size = New System.Drawing.Size(96, 20)
        Me.txtHelium.TabIndex = 46
        Me.txtHelium.Tag = "HELIUM"
        Me.txtHelium.Text = "0,0"
        '
        'txtPropane
        '
        Me.txtPropane.AcceptsTab = True
        Me.txtPropane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPropane.Location = New System.Drawing.Point(145, 141)
        Me.txtPropane.Name = "txtPropane"
        Me.txtPropane.Size = New System.Drawing.Size(113, 20)
        Me.txtPropane.TabIndex = 31
        Me.txtPropane.Tag = "PROPANE"
        Me.txtPropane.Text = "0,0"
        '
        'lblHelium
        '
        Me.lblHelium.AutoSize = True
        Me.lblHelium.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelium.Location = New System.Drawing.Point(277, 248)
        Me.lblHelium.Name = "lblHelium"
        Me.lblHelium.Size = New System.Drawing.Size(65, 13)
        Me.lblHelium.TabIndex = 47
        Me.lblHelium.Text = "Helium (He):"
        '
        'lblEthane
        '
        Me.lblEthane.AutoSize = True
        Me.lblEthane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEthane.Location = New System.Drawing.Point(11, 117)
        Me.lblEthane.Name = "lblEthane"
        Me.lblEthane.Size = New System.Drawing.Size(80, 13)
        Me.lblEthane.TabIndex = 36
        Me.lblEthane.Text = "Ethane (C2H6):"
        '
        'txtNButane
        '
        Me.txtNButane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNButane.Location = New System.Drawing.Point(394, 36)
        Me.txtNButane.Name = "txtNButane"
        Me.txtNButane.Size = New System.Drawing.Size(96, 20)
        Me.txtNButane.TabIndex = 38
        Me.txtNButane.Tag = "NBUTANE"
        Me.txtNButane.Text = "0,0"
        '
        'txtEthane
        '
        Me.txtEthane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEthane.Location = New System.Drawing.Point(145, 114)
        Me.txtEthane.Name = "txtEthane"
        Me.txtEthane.Size = New System.Drawing.Size(113, 20)
        Me.txtEthane.TabIndex = 30
        Me.txtEthane.Tag = "ETHANE"
        Me.txtEthane.Text = "0,0"
        '
        'lbNButane
        '
        Me.lbNButane.AutoSize = True
        Me.lbNButane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNButane.Location = New System.Drawing.Point(277, 39)
        Me.lbNButane.Name = "lbNButane"
        Me.lbNButane.Size = New System.Drawing.Size(95, 13)
        Me.lbNButane.TabIndex = 45
        Me.lbNButane.Text = "n-Butane (C4H10):"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 91)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 13)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Carbon Dioxide (CO2):"
        '
        'txtNitrogen
        '
        Me.txtNitrogen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNitrogen.Location = New System.Drawing.Point(145, 62)
        Me.txtNitrogen.Name = "txtNitrogen"
        Me.txtNitrogen.Size = New System.Drawing.Size(113, 20)
        Me.txtNitrogen.TabIndex = 28
        Me.txtNitrogen.Tag = "NITROGEN"
        Me.txtNitrogen.Text = "0,0"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(145, 88)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(113, 20)
        Me.TextBox1.TabIndex = 29
        Me.TextBox1.Tag = "AGACO2"
        Me.TextBox1.Text = "0,0"
        '
        'lblNitrogen
        '
        Me.lblNitrogen.AutoSize = True
        Me.lblNitrogen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNitrogen.Location = New System.Drawing.Point(10, 65)
        Me.lblNitrogen.Name = "lblNitrogen"
        Me.lblNitrogen.Size = New System.Drawing.Size(73, 13)
        Me.lblNitrogen.TabIndex = 42
        Me.lblNitrogen.Text = "Nitrogen (N2):"
        '
        'frmHeaderData
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdEnd
        Me.ClientSize = New System.Drawing.Size(1332, 541)
        Me.Controls.Add(Me.pnlAGA8)
        Me.Controls.Add(Me.frmOptional)
        Me.Controls.Add(Me.cntTestContext)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(-325, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHeaderData"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Frame1.ResumeLayout(False)
        Me.cntTestContext.ResumeLayout(False)
        Me.cntTestContext.PerformLayout()
        Me.frmOptional.ResumeLayout(False)
        Me.frmOptional.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.pnlAGA8.ResumeLayout(False)
        Me.pnlAGA8.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
    Public WithEvents cboKCalc As System.Windows.Forms.ComboBox
	Friend WithEvents pnlAGA8 As System.Windows.Forms.Panel
	Friend WithEvents txtIsoButane As System.Windows.Forms.TextBox
	Friend WithEvents txtIsopentane As System.Windows.Forms.TextBox
	Friend WithEvents lblEinheitMethane As System.Windows.Forms.Label
	Friend WithEvents lblIsopentane As System.Windows.Forms.Label
	Friend WithEvents lblMethane As System.Windows.Forms.Label
	Friend WithEvents txtNPentane As System.Windows.Forms.TextBox
	Friend WithEvents txtMethane As System.Windows.Forms.TextBox
	Friend WithEvents lblNPentane As System.Windows.Forms.Label
	Friend WithEvents lblIsoButane As System.Windows.Forms.Label
	Friend WithEvents txtNHexane As System.Windows.Forms.TextBox
	Friend WithEvents lblNHexane As System.Windows.Forms.Label
	Friend WithEvents lblOxygen As System.Windows.Forms.Label
	Friend WithEvents txtNHeptane As System.Windows.Forms.TextBox
	Friend WithEvents txtOxygen As System.Windows.Forms.TextBox
	Friend WithEvents lblNHeptane As System.Windows.Forms.Label
	Friend WithEvents lblCO As System.Windows.Forms.Label
	Friend WithEvents txtNOktane As System.Windows.Forms.TextBox
	Friend WithEvents txtCO As System.Windows.Forms.TextBox
	Friend WithEvents lblNOktane As System.Windows.Forms.Label
	Friend WithEvents lblHydrogen As System.Windows.Forms.Label
	Friend WithEvents txtNNonane As System.Windows.Forms.TextBox
	Friend WithEvents txtHydrogen As System.Windows.Forms.TextBox
	Friend WithEvents lblNNonane As System.Windows.Forms.Label
	Friend WithEvents lblHydrogensulfide As System.Windows.Forms.Label
	Friend WithEvents txtNDecane As System.Windows.Forms.TextBox
	Friend WithEvents txtHydrogensulfide As System.Windows.Forms.TextBox
	Friend WithEvents lblNDecane As System.Windows.Forms.Label
	Friend WithEvents lblWater As System.Windows.Forms.Label
	Friend WithEvents txtArgon As System.Windows.Forms.TextBox
	Friend WithEvents txtWater As System.Windows.Forms.TextBox
	Friend WithEvents lblArgon As System.Windows.Forms.Label
	Friend WithEvents lblPropane As System.Windows.Forms.Label
	Friend WithEvents txtHelium As System.Windows.Forms.TextBox
	Friend WithEvents txtPropane As System.Windows.Forms.TextBox
	Friend WithEvents lblHelium As System.Windows.Forms.Label
	Friend WithEvents lblEthane As System.Windows.Forms.Label
	Friend WithEvents txtNButane As System.Windows.Forms.TextBox
	Friend WithEvents txtEthane As System.Windows.Forms.TextBox
	Friend WithEvents lbNButane As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents txtNitrogen As System.Windows.Forms.TextBox
	Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
	Friend WithEvents lblNitrogen As System.Windows.Forms.Label
End Class
