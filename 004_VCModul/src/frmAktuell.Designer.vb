<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAktuell
#Region "Windows Form-Designer generierter Code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
		InitializeComponent()
		InitControls()
		'Add any initialization after the InitializeComponent() call

        Me.MdiParent = VCModul.basMain.MymdiVC
        VCModul.basMain.MymdiVC.Show()

	End Sub
	'Das Formular überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Wird vom Windows Form-Designer benötigt.
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
	'Sie kann mit dem Windows Form-Designer modifiziert werden.
	'Das Bearbeiten ist mit dem Code-Editor nicht möglich.
	Public WithEvents _optSaveType_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optSaveType_1 As System.Windows.Forms.RadioButton
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents _cmdNav_4 As System.Windows.Forms.Button
	Public WithEvents _cmdNav_3 As System.Windows.Forms.Button
	Public WithEvents _cmdNav_2 As System.Windows.Forms.Button
	Public WithEvents _cmdNav_1 As System.Windows.Forms.Button
	Public WithEvents Label73 As System.Windows.Forms.Label
	Public WithEvents Label67 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label40 As System.Windows.Forms.Label
	Public WithEvents Label41 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Label56 As System.Windows.Forms.Label
	Public WithEvents Label57 As System.Windows.Forms.Label
	Public WithEvents Label24 As System.Windows.Forms.Label
	Public WithEvents Label25 As System.Windows.Forms.Label
	Public WithEvents Label42 As System.Windows.Forms.Label
	Public WithEvents Label43 As System.Windows.Forms.Label
	Public WithEvents lblMesurePlace As System.Windows.Forms.Label
	Public WithEvents lblCustomerNo As System.Windows.Forms.Label
	Public WithEvents Label54 As System.Windows.Forms.Label
	Public WithEvents Label55 As System.Windows.Forms.Label
	Public WithEvents Frame7 As System.Windows.Forms.GroupBox
	Public WithEvents cboSendRate As System.Windows.Forms.ComboBox
	Public WithEvents cmdStop As System.Windows.Forms.Button
	Public WithEvents cmdStart As System.Windows.Forms.Button
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents Label46 As System.Windows.Forms.Label
	Public WithEvents Label47 As System.Windows.Forms.Label
	Public WithEvents Label48 As System.Windows.Forms.Label
	Public WithEvents Label49 As System.Windows.Forms.Label
	Public WithEvents Label50 As System.Windows.Forms.Label
	Public WithEvents Label51 As System.Windows.Forms.Label
	Public WithEvents Frame9 As System.Windows.Forms.GroupBox
	Public WithEvents Label58 As System.Windows.Forms.Label
	Public WithEvents Label23 As System.Windows.Forms.Label
	Public WithEvents lblDayLightSwitch As System.Windows.Forms.Label
	Public WithEvents Label45 As System.Windows.Forms.Label
	Public WithEvents lblPCTimezone As System.Windows.Forms.Label
	Public WithEvents lblVCTimezone As System.Windows.Forms.Label
	Public WithEvents lblTimePC As System.Windows.Forms.Label
	Public WithEvents lblDatePC As System.Windows.Forms.Label
	Public WithEvents Label29 As System.Windows.Forms.Label
	Public WithEvents Label28 As System.Windows.Forms.Label
	Public WithEvents Label27 As System.Windows.Forms.Label
	Public WithEvents Label26 As System.Windows.Forms.Label
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents Label69 As System.Windows.Forms.Label
	Public WithEvents Label68 As System.Windows.Forms.Label
	Public WithEvents Label20 As System.Windows.Forms.Label
	Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents frmKCalc As System.Windows.Forms.GroupBox
    Public WithEvents lblZZahl As System.Windows.Forms.Label
    Public WithEvents lblKValue As System.Windows.Forms.Label
    Public WithEvents lblTemperature As System.Windows.Forms.Label
    Public WithEvents lblPressure As System.Windows.Forms.Label
    Public WithEvents lblHoHeat As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblP As System.Windows.Forms.Label
    Public WithEvents lblTemperatur As System.Windows.Forms.Label
    Public WithEvents lblKVal As System.Windows.Forms.Label
    Public WithEvents lblZNumber As System.Windows.Forms.Label
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Label53 As System.Windows.Forms.Label
	Public WithEvents Label52 As System.Windows.Forms.Label
	Public WithEvents Label44 As System.Windows.Forms.Label
	Public WithEvents Label39 As System.Windows.Forms.Label
	Public WithEvents Label38 As System.Windows.Forms.Label
	Public WithEvents Label33 As System.Windows.Forms.Label
	Public WithEvents Label32 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents lblVb As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents lblRecNr As System.Windows.Forms.Label
	Public WithEvents lblsec As System.Windows.Forms.Label
	Public WithEvents Label75 As System.Windows.Forms.Label
	Public WithEvents Label74 As System.Windows.Forms.Label
	Public WithEvents lblStatus As System.Windows.Forms.Label
	Public WithEvents Label30 As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAktuell))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.shpComm = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.ShpDisturbationState = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me._optSaveType_0 = New System.Windows.Forms.RadioButton()
        Me._optSaveType_1 = New System.Windows.Forms.RadioButton()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me._cmdNav_4 = New System.Windows.Forms.Button()
        Me._cmdNav_3 = New System.Windows.Forms.Button()
        Me._cmdNav_2 = New System.Windows.Forms.Button()
        Me._cmdNav_1 = New System.Windows.Forms.Button()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.lblMesurePlace = New System.Windows.Forms.Label()
        Me.lblCustomerNo = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.cboSendRate = New System.Windows.Forms.ComboBox()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Frame9 = New System.Windows.Forms.GroupBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblDayLightSwitch = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lblPCTimezone = New System.Windows.Forms.Label()
        Me.lblVCTimezone = New System.Windows.Forms.Label()
        Me.lblTimePC = New System.Windows.Forms.Label()
        Me.lblDatePC = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.frmKCalc = New System.Windows.Forms.GroupBox()
        Me.lblRhon = New System.Windows.Forms.Label()
        Me.lblCO2 = New System.Windows.Forms.Label()
        Me.lblH2 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.lblHon = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.lblZZahl = New System.Windows.Forms.Label()
        Me.lblKValue = New System.Windows.Forms.Label()
        Me.lblTemperature = New System.Windows.Forms.Label()
        Me.lblPressure = New System.Windows.Forms.Label()
        Me.lblHoHeat = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblP = New System.Windows.Forms.Label()
        Me.lblTemperatur = New System.Windows.Forms.Label()
        Me.lblKVal = New System.Windows.Forms.Label()
        Me.lblZNumber = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Störzählwerk = New System.Windows.Forms.Label()
        Me.lblNormalZählwerk = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblVb = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblRecNr = New System.Windows.Forms.Label()
        Me.lblsec = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblWait = New System.Windows.Forms.Label()
        Me.pnlWait = New System.Windows.Forms.Panel()
        Me.Frame7.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.frmKCalc.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.pnlWait.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.shpComm, Me.ShpDisturbationState})
        Me.ShapeContainer1.Size = New System.Drawing.Size(817, 535)
        Me.ShapeContainer1.TabIndex = 106
        Me.ShapeContainer1.TabStop = False
        '
        'shpComm
        '
        Me.shpComm.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.shpComm.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.shpComm.BorderColor = System.Drawing.SystemColors.WindowText
        Me.shpComm.FillColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.shpComm.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpComm.Location = New System.Drawing.Point(776, 11)
        Me.shpComm.Name = "shpComm"
        Me.shpComm.Size = New System.Drawing.Size(22, 22)
        Me.shpComm.Tag = "DISTURBATIONSTATE"
        '
        'ShpDisturbationState
        '
        Me.ShpDisturbationState.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.ShpDisturbationState.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.ShpDisturbationState.BorderColor = System.Drawing.SystemColors.WindowText
        Me.ShpDisturbationState.FillColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ShpDisturbationState.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.ShpDisturbationState.Location = New System.Drawing.Point(16, 11)
        Me.ShpDisturbationState.Name = "ShpDisturbationState"
        Me.ShpDisturbationState.Size = New System.Drawing.Size(22, 22)
        Me.ShpDisturbationState.Tag = "DISTURBATIONSTATE"
        '
        '_optSaveType_0
        '
        Me._optSaveType_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._optSaveType_0.BackColor = System.Drawing.SystemColors.Control
        Me._optSaveType_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSaveType_0.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._optSaveType_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optSaveType_0.Location = New System.Drawing.Point(248, 497)
        Me._optSaveType_0.Name = "_optSaveType_0"
        Me._optSaveType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSaveType_0.Size = New System.Drawing.Size(65, 25)
        Me._optSaveType_0.TabIndex = 99
        Me._optSaveType_0.TabStop = True
        Me._optSaveType_0.Text = "Alle"
        Me._optSaveType_0.UseVisualStyleBackColor = False
        '
        '_optSaveType_1
        '
        Me._optSaveType_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._optSaveType_1.BackColor = System.Drawing.SystemColors.Control
        Me._optSaveType_1.Checked = True
        Me._optSaveType_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSaveType_1.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._optSaveType_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optSaveType_1.Location = New System.Drawing.Point(320, 497)
        Me._optSaveType_1.Name = "_optSaveType_1"
        Me._optSaveType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSaveType_1.Size = New System.Drawing.Size(97, 27)
        Me._optSaveType_1.TabIndex = 100
        Me._optSaveType_1.TabStop = True
        Me._optSaveType_1.Text = "Einzeln"
        Me._optSaveType_1.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(433, 494)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(113, 33)
        Me.cmdSave.TabIndex = 101
        Me.cmdSave.Text = "S&peichern"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        '_cmdNav_4
        '
        Me._cmdNav_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._cmdNav_4.BackColor = System.Drawing.SystemColors.Control
        Me._cmdNav_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdNav_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdNav_4.Location = New System.Drawing.Point(168, 494)
        Me._cmdNav_4.Name = "_cmdNav_4"
        Me._cmdNav_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdNav_4.Size = New System.Drawing.Size(33, 33)
        Me._cmdNav_4.TabIndex = 98
        Me._cmdNav_4.Text = ">I"
        Me._cmdNav_4.UseVisualStyleBackColor = False
        '
        '_cmdNav_3
        '
        Me._cmdNav_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._cmdNav_3.BackColor = System.Drawing.SystemColors.Control
        Me._cmdNav_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdNav_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdNav_3.Location = New System.Drawing.Point(136, 494)
        Me._cmdNav_3.Name = "_cmdNav_3"
        Me._cmdNav_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdNav_3.Size = New System.Drawing.Size(33, 33)
        Me._cmdNav_3.TabIndex = 97
        Me._cmdNav_3.Text = ">"
        Me._cmdNav_3.UseVisualStyleBackColor = False
        '
        '_cmdNav_2
        '
        Me._cmdNav_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._cmdNav_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdNav_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdNav_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdNav_2.Location = New System.Drawing.Point(40, 494)
        Me._cmdNav_2.Name = "_cmdNav_2"
        Me._cmdNav_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdNav_2.Size = New System.Drawing.Size(33, 33)
        Me._cmdNav_2.TabIndex = 96
        Me._cmdNav_2.Text = "<"
        Me._cmdNav_2.UseVisualStyleBackColor = False
        '
        '_cmdNav_1
        '
        Me._cmdNav_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._cmdNav_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdNav_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdNav_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdNav_1.Location = New System.Drawing.Point(8, 494)
        Me._cmdNav_1.Name = "_cmdNav_1"
        Me._cmdNav_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdNav_1.Size = New System.Drawing.Size(33, 33)
        Me._cmdNav_1.TabIndex = 95
        Me._cmdNav_1.Text = "I<"
        Me._cmdNav_1.UseVisualStyleBackColor = False
        '
        'Label73
        '
        Me.Label73.BackColor = System.Drawing.SystemColors.Window
        Me.Label73.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label73.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label73.Location = New System.Drawing.Point(133, 166)
        Me.Label73.Name = "Label73"
        Me.Label73.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label73.Size = New System.Drawing.Size(100, 17)
        Me.Label73.TabIndex = 89
        Me.Label73.Tag = "VREFORG"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.SystemColors.Window
        Me.Label67.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label67.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label67.Location = New System.Drawing.Point(133, 142)
        Me.Label67.Name = "Label67"
        Me.Label67.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label67.Size = New System.Drawing.Size(100, 17)
        Me.Label67.TabIndex = 88
        Me.Label67.Tag = "VREF"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(7, 142)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(57, 25)
        Me.Label13.TabIndex = 87
        Me.Label13.Text = "Vref:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(7, 166)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(73, 25)
        Me.Label3.TabIndex = 86
        Me.Label3.Text = "VrefOrg:"
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.Label21)
        Me.Frame7.Controls.Add(Me.Label60)
        Me.Frame7.Controls.Add(Me.Label40)
        Me.Frame7.Controls.Add(Me.Label41)
        Me.Frame7.Controls.Add(Me.Label17)
        Me.Frame7.Controls.Add(Me.Label18)
        Me.Frame7.Controls.Add(Me.Label56)
        Me.Frame7.Controls.Add(Me.Label57)
        Me.Frame7.Controls.Add(Me.Label24)
        Me.Frame7.Controls.Add(Me.Label25)
        Me.Frame7.Controls.Add(Me.Label42)
        Me.Frame7.Controls.Add(Me.Label43)
        Me.Frame7.Controls.Add(Me.lblMesurePlace)
        Me.Frame7.Controls.Add(Me.lblCustomerNo)
        Me.Frame7.Controls.Add(Me.Label54)
        Me.Frame7.Controls.Add(Me.Label55)
        Me.Frame7.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(9, 44)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(556, 145)
        Me.Frame7.TabIndex = 67
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Identität"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(304, 116)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(134, 25)
        Me.Label21.TabIndex = 86
        Me.Label21.Text = "Schlüssel:"
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.SystemColors.Window
        Me.Label60.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label60.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(447, 116)
        Me.Label60.Name = "Label60"
        Me.Label60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label60.Size = New System.Drawing.Size(97, 17)
        Me.Label60.TabIndex = 85
        Me.Label60.Tag = "RIGHTS"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.SystemColors.Window
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(447, 92)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(97, 17)
        Me.Label40.TabIndex = 81
        Me.Label40.Tag = "DATETIMELASTSCALING"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.SystemColors.Control
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(304, 92)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(113, 25)
        Me.Label41.TabIndex = 80
        Me.Label41.Text = "Zuletzt skaliert:"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 92)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(104, 25)
        Me.Label17.TabIndex = 79
        Me.Label17.Text = "Baudatum:"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(8, 116)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(121, 25)
        Me.Label18.TabIndex = 78
        Me.Label18.Text = "FW-Version:"
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.SystemColors.Window
        Me.Label56.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label56.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(134, 92)
        Me.Label56.Name = "Label56"
        Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label56.Size = New System.Drawing.Size(121, 17)
        Me.Label56.TabIndex = 77
        Me.Label56.Tag = "FACTORYYEAR"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.SystemColors.Window
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label57.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(134, 116)
        Me.Label57.Name = "Label57"
        Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label57.Size = New System.Drawing.Size(121, 17)
        Me.Label57.TabIndex = 76
        Me.Label57.Tag = "VERSION"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(8, 44)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(120, 18)
        Me.Label24.TabIndex = 75
        Me.Label24.Text = "VV-Nummer:"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(8, 68)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(120, 25)
        Me.Label25.TabIndex = 74
        Me.Label25.Text = "VV-Tarifnummer:"
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.SystemColors.Window
        Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label42.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(134, 44)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label42.Size = New System.Drawing.Size(410, 17)
        Me.Label42.TabIndex = 73
        Me.Label42.Tag = "VVOSCALENUMBER"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.SystemColors.Window
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label43.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(134, 68)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(410, 17)
        Me.Label43.TabIndex = 72
        Me.Label43.Tag = "VVOCUSTOMERNUMBER"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMesurePlace
        '
        Me.lblMesurePlace.BackColor = System.Drawing.SystemColors.Control
        Me.lblMesurePlace.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMesurePlace.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesurePlace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMesurePlace.Location = New System.Drawing.Point(8, 20)
        Me.lblMesurePlace.Name = "lblMesurePlace"
        Me.lblMesurePlace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMesurePlace.Size = New System.Drawing.Size(120, 25)
        Me.lblMesurePlace.TabIndex = 71
        Me.lblMesurePlace.Text = "Messstelle:"
        '
        'lblCustomerNo
        '
        Me.lblCustomerNo.BackColor = System.Drawing.SystemColors.Control
        Me.lblCustomerNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustomerNo.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomerNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCustomerNo.Location = New System.Drawing.Point(304, 20)
        Me.lblCustomerNo.Name = "lblCustomerNo"
        Me.lblCustomerNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustomerNo.Size = New System.Drawing.Size(137, 25)
        Me.lblCustomerNo.TabIndex = 70
        Me.lblCustomerNo.Text = "Kundennummer:"
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.SystemColors.Window
        Me.Label54.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label54.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(134, 20)
        Me.Label54.Name = "Label54"
        Me.Label54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label54.Size = New System.Drawing.Size(121, 17)
        Me.Label54.TabIndex = 69
        Me.Label54.Tag = "MEASUREPLACE"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.SystemColors.Window
        Me.Label55.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label55.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(448, 20)
        Me.Label55.Name = "Label55"
        Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label55.Size = New System.Drawing.Size(97, 17)
        Me.Label55.TabIndex = 68
        Me.Label55.Tag = "CUSTOMERCODE "
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboSendRate
        '
        Me.cboSendRate.BackColor = System.Drawing.SystemColors.Window
        Me.cboSendRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSendRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSendRate.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cboSendRate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSendRate.Items.AddRange(New Object() {"single", "2", "5", "10", "20", "30", "60", "300", "600", "1800", "3600"})
        Me.cboSendRate.Location = New System.Drawing.Point(459, 12)
        Me.cboSendRate.Name = "cboSendRate"
        Me.cboSendRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSendRate.Size = New System.Drawing.Size(97, 25)
        Me.cboSendRate.TabIndex = 46
        '
        'cmdStop
        '
        Me.cmdStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStop.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdStop.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStop.Location = New System.Drawing.Point(552, 495)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStop.Size = New System.Drawing.Size(129, 33)
        Me.cmdStop.TabIndex = 103
        Me.cmdStop.Text = "S&top"
        Me.cmdStop.UseVisualStyleBackColor = False
        Me.cmdStop.Visible = False
        '
        'cmdStart
        '
        Me.cmdStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdStart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStart.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStart.Location = New System.Drawing.Point(552, 494)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStart.Size = New System.Drawing.Size(129, 33)
        Me.cmdStart.TabIndex = 102
        Me.cmdStart.Text = "&Start"
        Me.cmdStart.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'Frame9
        '
        Me.Frame9.BackColor = System.Drawing.SystemColors.Control
        Me.Frame9.Controls.Add(Me.Label46)
        Me.Frame9.Controls.Add(Me.Label47)
        Me.Frame9.Controls.Add(Me.Label48)
        Me.Frame9.Controls.Add(Me.Label49)
        Me.Frame9.Controls.Add(Me.Label50)
        Me.Frame9.Controls.Add(Me.Label51)
        Me.Frame9.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(571, 390)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame9.Size = New System.Drawing.Size(241, 99)
        Me.Frame9.TabIndex = 33
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "Batterie"
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.SystemColors.Window
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(136, 48)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(94, 17)
        Me.Label46.TabIndex = 39
        Me.Label46.Tag = "BATTERYRESTCAPACITY"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.SystemColors.Control
        Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label47.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(8, 48)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label47.Size = New System.Drawing.Size(126, 25)
        Me.Label47.TabIndex = 38
        Me.Label47.Text = "Restkapazität:"
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.SystemColors.Control
        Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label48.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(8, 24)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label48.Size = New System.Drawing.Size(118, 25)
        Me.Label48.TabIndex = 37
        Me.Label48.Text = "Einsetzdatum:"
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.SystemColors.Window
        Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label49.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(136, 24)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label49.Size = New System.Drawing.Size(94, 17)
        Me.Label49.TabIndex = 36
        Me.Label49.Tag = "BATTERYINSERTDATE"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.SystemColors.Window
        Me.Label50.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label50.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(136, 72)
        Me.Label50.Name = "Label50"
        Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label50.Size = New System.Drawing.Size(94, 17)
        Me.Label50.TabIndex = 35
        Me.Label50.Tag = "BATTERYCHANGEDATEFORECAST"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.SystemColors.Control
        Me.Label51.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label51.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(8, 72)
        Me.Label51.Name = "Label51"
        Me.Label51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label51.Size = New System.Drawing.Size(129, 25)
        Me.Label51.TabIndex = 34
        Me.Label51.Text = "Wechseldatum:"
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.Label58)
        Me.Frame6.Controls.Add(Me.Label23)
        Me.Frame6.Controls.Add(Me.lblDayLightSwitch)
        Me.Frame6.Controls.Add(Me.Label45)
        Me.Frame6.Controls.Add(Me.lblPCTimezone)
        Me.Frame6.Controls.Add(Me.lblVCTimezone)
        Me.Frame6.Controls.Add(Me.lblTimePC)
        Me.Frame6.Controls.Add(Me.lblDatePC)
        Me.Frame6.Controls.Add(Me.Label29)
        Me.Frame6.Controls.Add(Me.Label28)
        Me.Frame6.Controls.Add(Me.Label27)
        Me.Frame6.Controls.Add(Me.Label26)
        Me.Frame6.Font = New System.Drawing.Font("Arial", 11.0!)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(9, 389)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(557, 100)
        Me.Frame6.TabIndex = 22
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Zeit"
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.SystemColors.Window
        Me.Label58.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label58.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(459, 49)
        Me.Label58.Name = "Label58"
        Me.Label58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label58.Size = New System.Drawing.Size(89, 17)
        Me.Label58.TabIndex = 94
        Me.Label58.Tag = "DAYCHANGE"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(288, 49)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(134, 25)
        Me.Label23.TabIndex = 93
        Me.Label23.Text = "Tageswechsel:"
        '
        'lblDayLightSwitch
        '
        Me.lblDayLightSwitch.BackColor = System.Drawing.SystemColors.Window
        Me.lblDayLightSwitch.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDayLightSwitch.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDayLightSwitch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDayLightSwitch.Location = New System.Drawing.Point(459, 25)
        Me.lblDayLightSwitch.Name = "lblDayLightSwitch"
        Me.lblDayLightSwitch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDayLightSwitch.Size = New System.Drawing.Size(89, 17)
        Me.lblDayLightSwitch.TabIndex = 48
        Me.lblDayLightSwitch.Tag = "DAYLIGHTSWITCH"
        Me.lblDayLightSwitch.Text = "Nicht aktiv"
        Me.lblDayLightSwitch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.SystemColors.Control
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label45.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(288, 25)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(198, 25)
        Me.Label45.TabIndex = 49
        Me.Label45.Text = "Umschaltung MEZ/MESZ:"
        '
        'lblPCTimezone
        '
        Me.lblPCTimezone.BackColor = System.Drawing.SystemColors.Window
        Me.lblPCTimezone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPCTimezone.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPCTimezone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPCTimezone.Location = New System.Drawing.Point(190, 49)
        Me.lblPCTimezone.Name = "lblPCTimezone"
        Me.lblPCTimezone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPCTimezone.Size = New System.Drawing.Size(45, 17)
        Me.lblPCTimezone.TabIndex = 32
        Me.lblPCTimezone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVCTimezone
        '
        Me.lblVCTimezone.BackColor = System.Drawing.SystemColors.Window
        Me.lblVCTimezone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVCTimezone.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVCTimezone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVCTimezone.Location = New System.Drawing.Point(189, 25)
        Me.lblVCTimezone.Name = "lblVCTimezone"
        Me.lblVCTimezone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVCTimezone.Size = New System.Drawing.Size(45, 17)
        Me.lblVCTimezone.TabIndex = 31
        Me.lblVCTimezone.Tag = "ACTIVETIMEZONE"
        Me.lblVCTimezone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTimePC
        '
        Me.lblTimePC.BackColor = System.Drawing.SystemColors.Window
        Me.lblTimePC.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTimePC.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimePC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTimePC.Location = New System.Drawing.Point(134, 49)
        Me.lblTimePC.Name = "lblTimePC"
        Me.lblTimePC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTimePC.Size = New System.Drawing.Size(50, 17)
        Me.lblTimePC.TabIndex = 30
        Me.lblTimePC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDatePC
        '
        Me.lblDatePC.BackColor = System.Drawing.SystemColors.Window
        Me.lblDatePC.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDatePC.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatePC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDatePC.Location = New System.Drawing.Point(59, 49)
        Me.lblDatePC.Name = "lblDatePC"
        Me.lblDatePC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDatePC.Size = New System.Drawing.Size(70, 17)
        Me.lblDatePC.TabIndex = 29
        Me.lblDatePC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(9, 49)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(46, 25)
        Me.Label29.TabIndex = 28
        Me.Label29.Text = "PC:"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.SystemColors.Window
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(134, 25)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(50, 17)
        Me.Label28.TabIndex = 25
        Me.Label28.Tag = "GETTIME"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.SystemColors.Window
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(59, 25)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(70, 17)
        Me.Label27.TabIndex = 24
        Me.Label27.Tag = "GETDATE"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(9, 24)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(46, 25)
        Me.Label26.TabIndex = 23
        Me.Label26.Text = "VC:"
        '
        'frmKCalc
        '
        Me.frmKCalc.BackColor = System.Drawing.SystemColors.Control
        Me.frmKCalc.Controls.Add(Me.lblRhon)
        Me.frmKCalc.Controls.Add(Me.lblCO2)
        Me.frmKCalc.Controls.Add(Me.lblH2)
        Me.frmKCalc.Controls.Add(Me.Label69)
        Me.frmKCalc.Controls.Add(Me.Label68)
        Me.frmKCalc.Controls.Add(Me.lblHon)
        Me.frmKCalc.Controls.Add(Me.Label15)
        Me.frmKCalc.Controls.Add(Me.Label20)
        Me.frmKCalc.Controls.Add(Me.Label19)
        Me.frmKCalc.Controls.Add(Me.Label16)
        Me.frmKCalc.Controls.Add(Me.Label14)
        Me.frmKCalc.Controls.Add(Me.Label2)
        Me.frmKCalc.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.frmKCalc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmKCalc.Location = New System.Drawing.Point(571, 195)
        Me.frmKCalc.Name = "frmKCalc"
        Me.frmKCalc.Padding = New System.Windows.Forms.Padding(0)
        Me.frmKCalc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmKCalc.Size = New System.Drawing.Size(241, 191)
        Me.frmKCalc.TabIndex = 16
        Me.frmKCalc.TabStop = False
        Me.frmKCalc.Text = "S-GERG"
        '
        'lblRhon
        '
        Me.lblRhon.BackColor = System.Drawing.SystemColors.Window
        Me.lblRhon.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRhon.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRhon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRhon.Location = New System.Drawing.Point(136, 46)
        Me.lblRhon.Name = "lblRhon"
        Me.lblRhon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRhon.Size = New System.Drawing.Size(89, 17)
        Me.lblRhon.TabIndex = 66
        Me.lblRhon.Tag = "RHONVC"
        Me.lblRhon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCO2
        '
        Me.lblCO2.BackColor = System.Drawing.SystemColors.Window
        Me.lblCO2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCO2.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCO2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCO2.Location = New System.Drawing.Point(136, 70)
        Me.lblCO2.Name = "lblCO2"
        Me.lblCO2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCO2.Size = New System.Drawing.Size(89, 17)
        Me.lblCO2.TabIndex = 65
        Me.lblCO2.Tag = "CO2VC"
        Me.lblCO2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblH2
        '
        Me.lblH2.BackColor = System.Drawing.SystemColors.Window
        Me.lblH2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblH2.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblH2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblH2.Location = New System.Drawing.Point(136, 94)
        Me.lblH2.Name = "lblH2"
        Me.lblH2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblH2.Size = New System.Drawing.Size(89, 17)
        Me.lblH2.TabIndex = 64
        Me.lblH2.Tag = "H2VC"
        Me.lblH2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label69
        '
        Me.Label69.BackColor = System.Drawing.SystemColors.Window
        Me.Label69.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label69.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label69.Location = New System.Drawing.Point(136, 118)
        Me.Label69.Name = "Label69"
        Me.Label69.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label69.Size = New System.Drawing.Size(89, 17)
        Me.Label69.TabIndex = 63
        Me.Label69.Tag = "PNORM"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label68
        '
        Me.Label68.BackColor = System.Drawing.SystemColors.Window
        Me.Label68.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label68.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label68.Location = New System.Drawing.Point(136, 142)
        Me.Label68.Name = "Label68"
        Me.Label68.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label68.Size = New System.Drawing.Size(89, 17)
        Me.Label68.TabIndex = 62
        Me.Label68.Tag = "TNORM"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHon
        '
        Me.lblHon.BackColor = System.Drawing.SystemColors.Window
        Me.lblHon.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHon.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHon.Location = New System.Drawing.Point(136, 22)
        Me.lblHon.Name = "lblHon"
        Me.lblHon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHon.Size = New System.Drawing.Size(89, 17)
        Me.lblHon.TabIndex = 61
        Me.lblHon.Tag = "HONVC"
        Me.lblHon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 46)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(97, 25)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "Rhon:"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(8, 118)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(113, 25)
        Me.Label20.TabIndex = 21
        Me.Label20.Text = "P-Norm:"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(8, 142)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(97, 25)
        Me.Label19.TabIndex = 20
        Me.Label19.Text = "T-Norm:"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(113, 25)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "Ho,n (Ersatz):"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 71)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(129, 17)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "CO2:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(113, 25)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "H2:"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.lblZZahl)
        Me.Frame4.Controls.Add(Me.lblKValue)
        Me.Frame4.Controls.Add(Me.lblTemperature)
        Me.Frame4.Controls.Add(Me.lblPressure)
        Me.Frame4.Controls.Add(Me.lblHoHeat)
        Me.Frame4.Controls.Add(Me.Label1)
        Me.Frame4.Controls.Add(Me.lblP)
        Me.Frame4.Controls.Add(Me.lblTemperatur)
        Me.Frame4.Controls.Add(Me.lblKVal)
        Me.Frame4.Controls.Add(Me.lblZNumber)
        Me.Frame4.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(571, 44)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(241, 145)
        Me.Frame4.TabIndex = 10
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Zustandsgrößen"
        '
        'lblZZahl
        '
        Me.lblZZahl.BackColor = System.Drawing.SystemColors.Window
        Me.lblZZahl.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblZZahl.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZZahl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblZZahl.Location = New System.Drawing.Point(136, 24)
        Me.lblZZahl.Name = "lblZZahl"
        Me.lblZZahl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblZZahl.Size = New System.Drawing.Size(89, 17)
        Me.lblZZahl.TabIndex = 60
        Me.lblZZahl.Tag = "ZVALUE "
        Me.lblZZahl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblKValue
        '
        Me.lblKValue.BackColor = System.Drawing.SystemColors.Window
        Me.lblKValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKValue.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKValue.Location = New System.Drawing.Point(136, 48)
        Me.lblKValue.Name = "lblKValue"
        Me.lblKValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKValue.Size = New System.Drawing.Size(89, 17)
        Me.lblKValue.TabIndex = 59
        Me.lblKValue.Tag = "KVALUE "
        Me.lblKValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTemperature
        '
        Me.lblTemperature.BackColor = System.Drawing.SystemColors.Window
        Me.lblTemperature.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTemperature.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTemperature.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTemperature.Location = New System.Drawing.Point(136, 72)
        Me.lblTemperature.Name = "lblTemperature"
        Me.lblTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTemperature.Size = New System.Drawing.Size(89, 17)
        Me.lblTemperature.TabIndex = 58
        Me.lblTemperature.Tag = "TEMPERATURE "
        Me.lblTemperature.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPressure
        '
        Me.lblPressure.BackColor = System.Drawing.SystemColors.Window
        Me.lblPressure.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPressure.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPressure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPressure.Location = New System.Drawing.Point(136, 96)
        Me.lblPressure.Name = "lblPressure"
        Me.lblPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPressure.Size = New System.Drawing.Size(89, 17)
        Me.lblPressure.TabIndex = 57
        Me.lblPressure.Tag = "PRESSURE"
        Me.lblPressure.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHoHeat
        '
        Me.lblHoHeat.BackColor = System.Drawing.SystemColors.Window
        Me.lblHoHeat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHoHeat.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHoHeat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHoHeat.Location = New System.Drawing.Point(136, 120)
        Me.lblHoHeat.Name = "lblHoHeat"
        Me.lblHoHeat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHoHeat.Size = New System.Drawing.Size(89, 17)
        Me.lblHoHeat.TabIndex = 56
        Me.lblHoHeat.Tag = "HEATINGVALUE"
        Me.lblHoHeat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(49, 17)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Ho,n:"
        '
        'lblP
        '
        Me.lblP.BackColor = System.Drawing.SystemColors.Control
        Me.lblP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblP.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblP.Location = New System.Drawing.Point(8, 96)
        Me.lblP.Name = "lblP"
        Me.lblP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblP.Size = New System.Drawing.Size(113, 25)
        Me.lblP.TabIndex = 14
        Me.lblP.Text = "Druck:"
        '
        'lblTemperatur
        '
        Me.lblTemperatur.BackColor = System.Drawing.SystemColors.Control
        Me.lblTemperatur.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTemperatur.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTemperatur.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTemperatur.Location = New System.Drawing.Point(8, 72)
        Me.lblTemperatur.Name = "lblTemperatur"
        Me.lblTemperatur.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTemperatur.Size = New System.Drawing.Size(129, 25)
        Me.lblTemperatur.TabIndex = 13
        Me.lblTemperatur.Text = "Temperatur:"
        '
        'lblKVal
        '
        Me.lblKVal.BackColor = System.Drawing.SystemColors.Control
        Me.lblKVal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKVal.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKVal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKVal.Location = New System.Drawing.Point(8, 48)
        Me.lblKVal.Name = "lblKVal"
        Me.lblKVal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKVal.Size = New System.Drawing.Size(129, 25)
        Me.lblKVal.TabIndex = 12
        Me.lblKVal.Tag = "GERGSTATUS"
        Me.lblKVal.Text = "K-Zahl: "
        '
        'lblZNumber
        '
        Me.lblZNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblZNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblZNumber.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblZNumber.Location = New System.Drawing.Point(8, 24)
        Me.lblZNumber.Name = "lblZNumber"
        Me.lblZNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblZNumber.Size = New System.Drawing.Size(113, 25)
        Me.lblZNumber.TabIndex = 11
        Me.lblZNumber.Text = "Z-Zahl[SGERG]:"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Label8)
        Me.Frame3.Controls.Add(Me.Label7)
        Me.Frame3.Controls.Add(Me.Label4)
        Me.Frame3.Controls.Add(Me.Label11)
        Me.Frame3.Controls.Add(Me.Label12)
        Me.Frame3.Controls.Add(Me.Label10)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(411, 195)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(154, 191)
        Me.Frame3.TabIndex = 7
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Leistung"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Window
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(48, 70)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(97, 17)
        Me.Label8.TabIndex = 55
        Me.Label8.Tag = "QE"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Window
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(48, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(97, 17)
        Me.Label7.TabIndex = 54
        Me.Label7.Tag = "QB"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Window
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(48, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(97, 17)
        Me.Label4.TabIndex = 53
        Me.Label4.Tag = "QN"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 46)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(49, 17)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "QN:"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(49, 25)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Qb:"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 70)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(49, 25)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "QE:"
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.SystemColors.Window
        Me.Label53.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label53.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Location = New System.Drawing.Point(287, 70)
        Me.Label53.Name = "Label53"
        Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label53.Size = New System.Drawing.Size(100, 17)
        Me.Label53.TabIndex = 52
        Me.Label53.Tag = "VBST"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.SystemColors.Window
        Me.Label52.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label52.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(287, 118)
        Me.Label52.Name = "Label52"
        Me.Label52.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label52.Size = New System.Drawing.Size(100, 17)
        Me.Label52.TabIndex = 51
        Me.Label52.Tag = "ENERGYST"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.SystemColors.Window
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label44.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(287, 94)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(100, 17)
        Me.Label44.TabIndex = 50
        Me.Label44.Tag = "VNST"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Label73)
        Me.Frame1.Controls.Add(Me.Störzählwerk)
        Me.Frame1.Controls.Add(Me.Label67)
        Me.Frame1.Controls.Add(Me.Label13)
        Me.Frame1.Controls.Add(Me.lblNormalZählwerk)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label53)
        Me.Frame1.Controls.Add(Me.Label52)
        Me.Frame1.Controls.Add(Me.Label39)
        Me.Frame1.Controls.Add(Me.Label44)
        Me.Frame1.Controls.Add(Me.Label38)
        Me.Frame1.Controls.Add(Me.Label33)
        Me.Frame1.Controls.Add(Me.Label32)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me.lblVb)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(9, 195)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(394, 190)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Zählerstände"
        '
        'Störzählwerk
        '
        Me.Störzählwerk.AutoSize = True
        Me.Störzählwerk.Location = New System.Drawing.Point(287, 15)
        Me.Störzählwerk.Name = "Störzählwerk"
        Me.Störzählwerk.Size = New System.Drawing.Size(35, 17)
        Me.Störzählwerk.TabIndex = 54
        Me.Störzählwerk.Text = "Stör"
        '
        'lblNormalZählwerk
        '
        Me.lblNormalZählwerk.AutoSize = True
        Me.lblNormalZählwerk.Location = New System.Drawing.Point(133, 15)
        Me.lblNormalZählwerk.Name = "lblNormalZählwerk"
        Me.lblNormalZählwerk.Size = New System.Drawing.Size(55, 17)
        Me.lblNormalZählwerk.TabIndex = 53
        Me.lblNormalZählwerk.Text = "Normal"
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.SystemColors.Window
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(133, 118)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(100, 17)
        Me.Label39.TabIndex = 43
        Me.Label39.Tag = "ENERGY"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.SystemColors.Window
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(133, 94)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(100, 17)
        Me.Label38.TabIndex = 42
        Me.Label38.Tag = "VN"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.SystemColors.Window
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(133, 70)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(100, 17)
        Me.Label33.TabIndex = 41
        Me.Label33.Tag = "VB"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.SystemColors.Window
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(133, 46)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(100, 17)
        Me.Label32.TabIndex = 40
        Me.Label32.Tag = "VBORG"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 118)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(49, 25)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "E:"
        '
        'lblVb
        '
        Me.lblVb.BackColor = System.Drawing.SystemColors.Control
        Me.lblVb.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVb.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVb.Location = New System.Drawing.Point(8, 70)
        Me.lblVb.Name = "lblVb"
        Me.lblVb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVb.Size = New System.Drawing.Size(49, 25)
        Me.lblVb.TabIndex = 4
        Me.lblVb.Text = "Vb:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(65, 25)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "VbOrg:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(49, 25)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "VN:"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(687, 494)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(125, 33)
        Me.cmdCancel.TabIndex = 104
        Me.cmdCancel.Text = "&Abbrechen"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'lblRecNr
        '
        Me.lblRecNr.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblRecNr.BackColor = System.Drawing.SystemColors.Window
        Me.lblRecNr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRecNr.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecNr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRecNr.Location = New System.Drawing.Point(72, 502)
        Me.lblRecNr.Name = "lblRecNr"
        Me.lblRecNr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRecNr.Size = New System.Drawing.Size(65, 25)
        Me.lblRecNr.TabIndex = 99
        Me.lblRecNr.Text = "1"
        Me.lblRecNr.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblsec
        '
        Me.lblsec.BackColor = System.Drawing.SystemColors.Control
        Me.lblsec.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblsec.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblsec.Location = New System.Drawing.Point(565, 15)
        Me.lblsec.Name = "lblsec"
        Me.lblsec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblsec.Size = New System.Drawing.Size(65, 25)
        Me.lblsec.TabIndex = 92
        Me.lblsec.Text = "s"
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.SystemColors.Control
        Me.Label75.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label75.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label75.Location = New System.Drawing.Point(313, 16)
        Me.Label75.Name = "Label75"
        Me.Label75.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label75.Size = New System.Drawing.Size(113, 25)
        Me.Label75.TabIndex = 91
        Me.Label75.Text = "Lesezyklus:"
        '
        'Label74
        '
        Me.Label74.BackColor = System.Drawing.SystemColors.Control
        Me.Label74.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label74.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label74.Location = New System.Drawing.Point(704, 16)
        Me.Label74.Name = "Label74"
        Me.Label74.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label74.Size = New System.Drawing.Size(113, 25)
        Me.Label74.TabIndex = 90
        Me.Label74.Text = "Verbindung"
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatus.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStatus.Location = New System.Drawing.Point(56, 16)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatus.Size = New System.Drawing.Size(65, 25)
        Me.lblStatus.TabIndex = 47
        Me.lblStatus.Text = "Status"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.SystemColors.Window
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Arial", 16.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label30.Location = New System.Drawing.Point(71, 573)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(65, 33)
        Me.Label30.TabIndex = 100
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblWait
        '
        Me.lblWait.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblWait.Location = New System.Drawing.Point(0, 0)
        Me.lblWait.Name = "lblWait"
        Me.lblWait.Size = New System.Drawing.Size(8, 8)
        Me.lblWait.TabIndex = 87
        Me.lblWait.Text = "Daten werden geladen, bitte warten..."
        Me.lblWait.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlWait
        '
        Me.pnlWait.Controls.Add(Me.lblWait)
        Me.pnlWait.Location = New System.Drawing.Point(0, 0)
        Me.pnlWait.Name = "pnlWait"
        Me.pnlWait.Size = New System.Drawing.Size(8, 8)
        Me.pnlWait.TabIndex = 90
        '
        'frmAktuell
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdStop
        Me.ClientSize = New System.Drawing.Size(817, 535)
        Me.Controls.Add(Me.pnlWait)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me._optSaveType_0)
        Me.Controls.Add(Me._optSaveType_1)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me._cmdNav_4)
        Me.Controls.Add(Me._cmdNav_3)
        Me.Controls.Add(Me._cmdNav_2)
        Me.Controls.Add(Me._cmdNav_1)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.cboSendRate)
        Me.Controls.Add(Me.Frame9)
        Me.Controls.Add(Me.frmKCalc)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.lblRecNr)
        Me.Controls.Add(Me.lblsec)
        Me.Controls.Add(Me.Label75)
        Me.Controls.Add(Me.Label74)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Controls.Add(Me.cmdStop)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(71, 84)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAktuell"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Übersicht"
        Me.Frame7.ResumeLayout(False)
        Me.Frame9.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.frmKCalc.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.pnlWait.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents shpComm As Microsoft.VisualBasic.PowerPacks.OvalShape
    Private WithEvents ShpDisturbationState As Microsoft.VisualBasic.PowerPacks.OvalShape
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
	Public WithEvents lblRhon As System.Windows.Forms.Label
	Public WithEvents lblCO2 As System.Windows.Forms.Label
	Public WithEvents lblH2 As System.Windows.Forms.Label
	Public WithEvents lblHon As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Störzählwerk As System.Windows.Forms.Label
    Friend WithEvents lblNormalZählwerk As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents lblWait As System.Windows.Forms.Label
    Friend WithEvents pnlWait As System.Windows.Forms.Panel
#End Region
End Class
