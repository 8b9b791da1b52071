<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKCorrecter
#Region "Windows-Formular-Designer-generierter Code "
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
    Public WithEvents cmdKCorrectorCancel As System.Windows.Forms.Button
    Public WithEvents cmdKCorrectorOK As System.Windows.Forms.Button
    Public WithEvents cmdLGas As System.Windows.Forms.Button
    Public WithEvents cmdHGas As System.Windows.Forms.Button
    Public WithEvents txtH2 As System.Windows.Forms.TextBox
    Public WithEvents txtCO2 As System.Windows.Forms.TextBox
    Public WithEvents txtRHONInverse As System.Windows.Forms.TextBox
    Public WithEvents txtRhon As System.Windows.Forms.TextBox
    Public WithEvents txtHON As System.Windows.Forms.TextBox
    Public WithEvents lblDefault As System.Windows.Forms.Label
    Public WithEvents lblH2 As System.Windows.Forms.Label
    Public WithEvents lblH2Unit As System.Windows.Forms.Label
    Public WithEvents lblCO2Unit As System.Windows.Forms.Label
    Public WithEvents lblCO2 As System.Windows.Forms.Label
    Public WithEvents RHONInverse As System.Windows.Forms.Label
    Public WithEvents lblRhonUnit As System.Windows.Forms.Label
    Public WithEvents lblHONUnit As System.Windows.Forms.Label
    Public WithEvents lblRhon As System.Windows.Forms.Label
    Public WithEvents lblHON As System.Windows.Forms.Label
    Public WithEvents cntGERGParameter As System.Windows.Forms.GroupBox
    Public WithEvents txtKDefaultValue As System.Windows.Forms.TextBox
    Public WithEvents ckbGERGBuildIn As System.Windows.Forms.CheckBox
    Public WithEvents ckbGERGActive As System.Windows.Forms.CheckBox
    Public WithEvents lblKFactor As System.Windows.Forms.Label
    Public WithEvents cntKCalculation As System.Windows.Forms.GroupBox
    Public WithEvents lblKCorrector3 As System.Windows.Forms.Label
    Public WithEvents lblKCorrector2 As System.Windows.Forms.Label
    Public WithEvents lblKCorrector1 As System.Windows.Forms.Label
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKCorrecter))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmdKCorrectorCancel = New System.Windows.Forms.Button
        Me.cmdKCorrectorOK = New System.Windows.Forms.Button
        Me.cntGERGParameter = New System.Windows.Forms.GroupBox
        Me.cmdLGas = New System.Windows.Forms.Button
        Me.cmdHGas = New System.Windows.Forms.Button
        Me.txtH2 = New System.Windows.Forms.TextBox
        Me.txtCO2 = New System.Windows.Forms.TextBox
        Me.txtRHONInverse = New System.Windows.Forms.TextBox
        Me.txtRhon = New System.Windows.Forms.TextBox
        Me.txtHON = New System.Windows.Forms.TextBox
        Me.lblDefault = New System.Windows.Forms.Label
        Me.lblH2 = New System.Windows.Forms.Label
        Me.lblH2Unit = New System.Windows.Forms.Label
        Me.lblCO2Unit = New System.Windows.Forms.Label
        Me.lblCO2 = New System.Windows.Forms.Label
        Me.RHONInverse = New System.Windows.Forms.Label
        Me.lblRhonUnit = New System.Windows.Forms.Label
        Me.lblHONUnit = New System.Windows.Forms.Label
        Me.lblRhon = New System.Windows.Forms.Label
        Me.lblHON = New System.Windows.Forms.Label
        Me.cntKCalculation = New System.Windows.Forms.GroupBox
        Me.txtKDefaultValue = New System.Windows.Forms.TextBox
        Me.ckbGERGBuildIn = New System.Windows.Forms.CheckBox
        Me.ckbGERGActive = New System.Windows.Forms.CheckBox
        Me.lblKFactor = New System.Windows.Forms.Label
        Me.lblKCorrector3 = New System.Windows.Forms.Label
        Me.lblKCorrector2 = New System.Windows.Forms.Label
        Me.lblKCorrector1 = New System.Windows.Forms.Label
        Me.cntGERGParameter.SuspendLayout()
        Me.cntKCalculation.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdKCorrectorCancel
        '
        Me.cmdKCorrectorCancel.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
        Me.cmdKCorrectorCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKCorrectorCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKCorrectorCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKCorrectorCancel.Location = New System.Drawing.Point(247, 405)
        Me.cmdKCorrectorCancel.Name = "cmdKCorrectorCancel"
        Me.cmdKCorrectorCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKCorrectorCancel.Size = New System.Drawing.Size(234, 33)
        Me.cmdKCorrectorCancel.TabIndex = 11
        Me.cmdKCorrectorCancel.Tag = "CLR"
        Me.cmdKCorrectorCancel.Text = "&Abbrechen"
        Me.cmdKCorrectorCancel.UseVisualStyleBackColor = False
        '
        'cmdKCorrectorOK
        '
        Me.cmdKCorrectorOK.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
        Me.cmdKCorrectorOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKCorrectorOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKCorrectorOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKCorrectorOK.Location = New System.Drawing.Point(8, 405)
        Me.cmdKCorrectorOK.Name = "cmdKCorrectorOK"
        Me.cmdKCorrectorOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKCorrectorOK.Size = New System.Drawing.Size(233, 33)
        Me.cmdKCorrectorOK.TabIndex = 10
        Me.cmdKCorrectorOK.Tag = "CLR"
        Me.cmdKCorrectorOK.Text = "&Übertragen"
        Me.cmdKCorrectorOK.UseVisualStyleBackColor = False
        '
        'cntGERGParameter
        '
        Me.cntGERGParameter.BackColor = System.Drawing.SystemColors.Control
        Me.cntGERGParameter.Controls.Add(Me.cmdLGas)
        Me.cntGERGParameter.Controls.Add(Me.cmdHGas)
        Me.cntGERGParameter.Controls.Add(Me.txtH2)
        Me.cntGERGParameter.Controls.Add(Me.txtCO2)
        Me.cntGERGParameter.Controls.Add(Me.txtRHONInverse)
        Me.cntGERGParameter.Controls.Add(Me.txtRhon)
        Me.cntGERGParameter.Controls.Add(Me.txtHON)
        Me.cntGERGParameter.Controls.Add(Me.lblDefault)
        Me.cntGERGParameter.Controls.Add(Me.lblH2)
        Me.cntGERGParameter.Controls.Add(Me.lblH2Unit)
        Me.cntGERGParameter.Controls.Add(Me.lblCO2Unit)
        Me.cntGERGParameter.Controls.Add(Me.lblCO2)
        Me.cntGERGParameter.Controls.Add(Me.RHONInverse)
        Me.cntGERGParameter.Controls.Add(Me.lblRhonUnit)
        Me.cntGERGParameter.Controls.Add(Me.lblHONUnit)
        Me.cntGERGParameter.Controls.Add(Me.lblRhon)
        Me.cntGERGParameter.Controls.Add(Me.lblHON)
        Me.cntGERGParameter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntGERGParameter.Location = New System.Drawing.Point(8, 103)
        Me.cntGERGParameter.Name = "cntGERGParameter"
        Me.cntGERGParameter.Padding = New System.Windows.Forms.Padding(0)
        Me.cntGERGParameter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntGERGParameter.Size = New System.Drawing.Size(472, 220)
        Me.cntGERGParameter.TabIndex = 2
        Me.cntGERGParameter.TabStop = False
        Me.cntGERGParameter.Tag = "CLR"
        Me.cntGERGParameter.Text = "S-GERG-88-Parameter "
        '
        'cmdLGas
        '
        Me.cmdLGas.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLGas.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLGas.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdLGas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLGas.Location = New System.Drawing.Point(360, 24)
        Me.cmdLGas.Name = "cmdLGas"
        Me.cmdLGas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLGas.Size = New System.Drawing.Size(105, 33)
        Me.cmdLGas.TabIndex = 4
        Me.cmdLGas.Tag = "CLR"
        Me.cmdLGas.Text = "L-Gas"
        Me.cmdLGas.UseVisualStyleBackColor = False
        '
        'cmdHGas
        '
        Me.cmdHGas.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHGas.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHGas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHGas.Location = New System.Drawing.Point(240, 24)
        Me.cmdHGas.Name = "cmdHGas"
        Me.cmdHGas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHGas.Size = New System.Drawing.Size(105, 33)
        Me.cmdHGas.TabIndex = 3
        Me.cmdHGas.Tag = "CLR"
        Me.cmdHGas.Text = "&H-Gas"
        Me.cmdHGas.UseVisualStyleBackColor = False
        '
        'txtH2
        '
        Me.txtH2.AcceptsReturn = True
        Me.txtH2.BackColor = System.Drawing.SystemColors.Window
        Me.txtH2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtH2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtH2.Location = New System.Drawing.Point(240, 188)
        Me.txtH2.MaxLength = 0
        Me.txtH2.Name = "txtH2"
        Me.txtH2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtH2.Size = New System.Drawing.Size(137, 24)
        Me.txtH2.TabIndex = 9
        Me.txtH2.Tag = "C H2"
        Me.txtH2.Text = "0,00000"
        Me.txtH2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCO2
        '
        Me.txtCO2.AcceptsReturn = True
        Me.txtCO2.BackColor = System.Drawing.SystemColors.Window
        Me.txtCO2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCO2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCO2.Location = New System.Drawing.Point(240, 157)
        Me.txtCO2.MaxLength = 0
        Me.txtCO2.Name = "txtCO2"
        Me.txtCO2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCO2.Size = New System.Drawing.Size(137, 24)
        Me.txtCO2.TabIndex = 8
        Me.txtCO2.Tag = "C CO2"
        Me.txtCO2.Text = "0,11000"
        Me.txtCO2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRHONInverse
        '
        Me.txtRHONInverse.AcceptsReturn = True
        Me.txtRHONInverse.BackColor = System.Drawing.SystemColors.Window
        Me.txtRHONInverse.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRHONInverse.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRHONInverse.Location = New System.Drawing.Point(240, 126)
        Me.txtRHONInverse.MaxLength = 0
        Me.txtRHONInverse.Name = "txtRHONInverse"
        Me.txtRHONInverse.ReadOnly = True
        Me.txtRHONInverse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRHONInverse.Size = New System.Drawing.Size(137, 24)
        Me.txtRHONInverse.TabIndex = 7
        Me.txtRHONInverse.Tag = "C"
        Me.txtRHONInverse.Text = "0,56600"
        Me.txtRHONInverse.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRhon
        '
        Me.txtRhon.AcceptsReturn = True
        Me.txtRhon.BackColor = System.Drawing.SystemColors.Window
        Me.txtRhon.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRhon.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRhon.Location = New System.Drawing.Point(240, 95)
        Me.txtRhon.MaxLength = 0
        Me.txtRhon.Name = "txtRhon"
        Me.txtRhon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRhon.Size = New System.Drawing.Size(137, 24)
        Me.txtRhon.TabIndex = 6
        Me.txtRhon.Tag = "C RHON"
        Me.txtRhon.Text = "0,73180"
        Me.txtRhon.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHON
        '
        Me.txtHON.AcceptsReturn = True
        Me.txtHON.BackColor = System.Drawing.SystemColors.Window
        Me.txtHON.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHON.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHON.Location = New System.Drawing.Point(240, 64)
        Me.txtHON.MaxLength = 0
        Me.txtHON.Name = "txtHON"
        Me.txtHON.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHON.Size = New System.Drawing.Size(137, 24)
        Me.txtHON.TabIndex = 5
        Me.txtHON.Tag = "C HON"
        Me.txtHON.Text = "11,0720"
        Me.txtHON.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDefault
        '
        Me.lblDefault.BackColor = System.Drawing.SystemColors.Control
        Me.lblDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDefault.Location = New System.Drawing.Point(16, 32)
        Me.lblDefault.Name = "lblDefault"
        Me.lblDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDefault.Size = New System.Drawing.Size(177, 25)
        Me.lblDefault.TabIndex = 25
        Me.lblDefault.Tag = "CLR"
        Me.lblDefault.Text = "MKV-Parameter:"
        '
        'lblH2
        '
        Me.lblH2.BackColor = System.Drawing.SystemColors.Control
        Me.lblH2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblH2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblH2.Location = New System.Drawing.Point(16, 189)
        Me.lblH2.Name = "lblH2"
        Me.lblH2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblH2.Size = New System.Drawing.Size(257, 25)
        Me.lblH2.TabIndex = 17
        Me.lblH2.Tag = "CLR"
        Me.lblH2.Text = "Wasserstoff (H2):"
        '
        'lblH2Unit
        '
        Me.lblH2Unit.BackColor = System.Drawing.SystemColors.Control
        Me.lblH2Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblH2Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblH2Unit.Location = New System.Drawing.Point(383, 189)
        Me.lblH2Unit.Name = "lblH2Unit"
        Me.lblH2Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblH2Unit.Size = New System.Drawing.Size(89, 25)
        Me.lblH2Unit.TabIndex = 16
        Me.lblH2Unit.Tag = "CLR"
        Me.lblH2Unit.Text = "mol %"
        '
        'lblCO2Unit
        '
        Me.lblCO2Unit.BackColor = System.Drawing.SystemColors.Control
        Me.lblCO2Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCO2Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCO2Unit.Location = New System.Drawing.Point(383, 160)
        Me.lblCO2Unit.Name = "lblCO2Unit"
        Me.lblCO2Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCO2Unit.Size = New System.Drawing.Size(89, 25)
        Me.lblCO2Unit.TabIndex = 14
        Me.lblCO2Unit.Tag = "CLR"
        Me.lblCO2Unit.Text = "mol %"
        '
        'lblCO2
        '
        Me.lblCO2.BackColor = System.Drawing.SystemColors.Control
        Me.lblCO2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCO2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCO2.Location = New System.Drawing.Point(16, 158)
        Me.lblCO2.Name = "lblCO2"
        Me.lblCO2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCO2.Size = New System.Drawing.Size(257, 25)
        Me.lblCO2.TabIndex = 12
        Me.lblCO2.Tag = "CLR"
        Me.lblCO2.Text = "Kohlendioxyd (CO2):"
        '
        'RHONInverse
        '
        Me.RHONInverse.BackColor = System.Drawing.SystemColors.Control
        Me.RHONInverse.Cursor = System.Windows.Forms.Cursors.Default
        Me.RHONInverse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RHONInverse.Location = New System.Drawing.Point(16, 127)
        Me.RHONInverse.Name = "RHONInverse"
        Me.RHONInverse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RHONInverse.Size = New System.Drawing.Size(257, 25)
        Me.RHONInverse.TabIndex = 10
        Me.RHONInverse.Tag = "CLR"
        Me.RHONInverse.Text = "Dichteverhältnis (dv):"
        '
        'lblRhonUnit
        '
        Me.lblRhonUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblRhonUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRhonUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRhonUnit.Location = New System.Drawing.Point(384, 104)
        Me.lblRhonUnit.Name = "lblRhonUnit"
        Me.lblRhonUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRhonUnit.Size = New System.Drawing.Size(89, 25)
        Me.lblRhonUnit.TabIndex = 9
        Me.lblRhonUnit.Tag = "CLR"
        Me.lblRhonUnit.Text = "kg / m³"
        '
        'lblHONUnit
        '
        Me.lblHONUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblHONUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHONUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHONUnit.Location = New System.Drawing.Point(384, 67)
        Me.lblHONUnit.Name = "lblHONUnit"
        Me.lblHONUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHONUnit.Size = New System.Drawing.Size(89, 25)
        Me.lblHONUnit.TabIndex = 7
        Me.lblHONUnit.Tag = "CLR"
        Me.lblHONUnit.Text = "kWh / m³"
        '
        'lblRhon
        '
        Me.lblRhon.BackColor = System.Drawing.SystemColors.Control
        Me.lblRhon.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRhon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRhon.Location = New System.Drawing.Point(16, 96)
        Me.lblRhon.Name = "lblRhon"
        Me.lblRhon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRhon.Size = New System.Drawing.Size(257, 25)
        Me.lblRhon.TabIndex = 6
        Me.lblRhon.Tag = "CLR"
        Me.lblRhon.Text = "Normdichte (rho, n):"
        '
        'lblHON
        '
        Me.lblHON.BackColor = System.Drawing.SystemColors.Control
        Me.lblHON.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHON.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHON.Location = New System.Drawing.Point(16, 65)
        Me.lblHON.Name = "lblHON"
        Me.lblHON.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHON.Size = New System.Drawing.Size(257, 25)
        Me.lblHON.TabIndex = 4
        Me.lblHON.Tag = "CLR"
        Me.lblHON.Text = "Brennwert (Ho,n):"
        '
        'cntKCalculation
        '
        Me.cntKCalculation.BackColor = System.Drawing.SystemColors.Control
        Me.cntKCalculation.Controls.Add(Me.txtKDefaultValue)
        Me.cntKCalculation.Controls.Add(Me.ckbGERGBuildIn)
        Me.cntKCalculation.Controls.Add(Me.ckbGERGActive)
        Me.cntKCalculation.Controls.Add(Me.lblKFactor)
        Me.cntKCalculation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntKCalculation.Location = New System.Drawing.Point(8, 8)
        Me.cntKCalculation.Name = "cntKCalculation"
        Me.cntKCalculation.Padding = New System.Windows.Forms.Padding(0)
        Me.cntKCalculation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntKCalculation.Size = New System.Drawing.Size(473, 89)
        Me.cntKCalculation.TabIndex = 0
        Me.cntKCalculation.TabStop = False
        Me.cntKCalculation.Tag = "CLR"
        Me.cntKCalculation.Text = "K-Berechnung "
        '
        'txtKDefaultValue
        '
        Me.txtKDefaultValue.AcceptsReturn = True
        Me.txtKDefaultValue.BackColor = System.Drawing.SystemColors.Window
        Me.txtKDefaultValue.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKDefaultValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKDefaultValue.Location = New System.Drawing.Point(240, 55)
        Me.txtKDefaultValue.MaxLength = 0
        Me.txtKDefaultValue.Name = "txtKDefaultValue"
        Me.txtKDefaultValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKDefaultValue.Size = New System.Drawing.Size(145, 24)
        Me.txtKDefaultValue.TabIndex = 2
        Me.txtKDefaultValue.Tag = "C KDEFAULTVALUE"
        Me.txtKDefaultValue.Text = "1,00000"
        Me.txtKDefaultValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ckbGERGBuildIn
        '
        Me.ckbGERGBuildIn.BackColor = System.Drawing.SystemColors.Control
        Me.ckbGERGBuildIn.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckbGERGBuildIn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckbGERGBuildIn.Location = New System.Drawing.Point(16, 24)
        Me.ckbGERGBuildIn.Name = "ckbGERGBuildIn"
        Me.ckbGERGBuildIn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckbGERGBuildIn.Size = New System.Drawing.Size(184, 33)
        Me.ckbGERGBuildIn.TabIndex = 0
        Me.ckbGERGBuildIn.Tag = "CLR GERGBUILDOUT GERGBUILDIN"
        Me.ckbGERGBuildIn.Text = "S-GERG-88 eingebaut"
        Me.ckbGERGBuildIn.UseVisualStyleBackColor = False
        '
        'ckbGERGActive
        '
        Me.ckbGERGActive.BackColor = System.Drawing.SystemColors.Control
        Me.ckbGERGActive.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckbGERGActive.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckbGERGActive.Location = New System.Drawing.Point(240, 24)
        Me.ckbGERGActive.Name = "ckbGERGActive"
        Me.ckbGERGActive.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckbGERGActive.Size = New System.Drawing.Size(225, 33)
        Me.ckbGERGActive.TabIndex = 1
        Me.ckbGERGActive.Tag = "CLR GERGTURNOFF GERGTURNON"
        Me.ckbGERGActive.Text = "S-GERG-88 aktiv"
        Me.ckbGERGActive.UseVisualStyleBackColor = False
        '
        'lblKFactor
        '
        Me.lblKFactor.BackColor = System.Drawing.SystemColors.Control
        Me.lblKFactor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKFactor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKFactor.Location = New System.Drawing.Point(16, 55)
        Me.lblKFactor.Name = "lblKFactor"
        Me.lblKFactor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKFactor.Size = New System.Drawing.Size(153, 25)
        Me.lblKFactor.TabIndex = 24
        Me.lblKFactor.Tag = "CLR"
        Me.lblKFactor.Text = "K-Faktor:"
        '
        'lblKCorrector3
        '
        Me.lblKCorrector3.BackColor = System.Drawing.SystemColors.Control
        Me.lblKCorrector3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKCorrector3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKCorrector3.Location = New System.Drawing.Point(21, 376)
        Me.lblKCorrector3.Name = "lblKCorrector3"
        Me.lblKCorrector3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKCorrector3.Size = New System.Drawing.Size(473, 25)
        Me.lblKCorrector3.TabIndex = 20
        Me.lblKCorrector3.Tag = "CLR"
        Me.lblKCorrector3.Text = "erstellt ist (max 3 Minuten)."
        '
        'lblKCorrector2
        '
        Me.lblKCorrector2.BackColor = System.Drawing.SystemColors.Control
        Me.lblKCorrector2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKCorrector2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKCorrector2.Location = New System.Drawing.Point(21, 356)
        Me.lblKCorrector2.Name = "lblKCorrector2"
        Me.lblKCorrector2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKCorrector2.Size = New System.Drawing.Size(459, 25)
        Me.lblKCorrector2.TabIndex = 19
        Me.lblKCorrector2.Tag = "CLR"
        Me.lblKCorrector2.Text = "erst berücksichtigt, wenn die neue Tabelle "
        '
        'lblKCorrector1
        '
        Me.lblKCorrector1.BackColor = System.Drawing.SystemColors.Control
        Me.lblKCorrector1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKCorrector1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKCorrector1.Location = New System.Drawing.Point(21, 336)
        Me.lblKCorrector1.Name = "lblKCorrector1"
        Me.lblKCorrector1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKCorrector1.Size = New System.Drawing.Size(473, 25)
        Me.lblKCorrector1.TabIndex = 18
        Me.lblKCorrector1.Tag = "CLR"
        Me.lblKCorrector1.Text = "Ein geänderter S-GERG-88-Parameter wird im VC "
        '
        'frmKCorrecter
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdKCorrectorCancel
        Me.ClientSize = New System.Drawing.Size(487, 445)
        Me.Controls.Add(Me.cmdKCorrectorCancel)
        Me.Controls.Add(Me.cmdKCorrectorOK)
        Me.Controls.Add(Me.cntGERGParameter)
        Me.Controls.Add(Me.cntKCalculation)
        Me.Controls.Add(Me.lblKCorrector3)
        Me.Controls.Add(Me.lblKCorrector2)
        Me.Controls.Add(Me.lblKCorrector1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(64, 87)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKCorrecter"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "K-Korrektur"
        Me.cntGERGParameter.ResumeLayout(False)
        Me.cntGERGParameter.PerformLayout()
        Me.cntKCalculation.ResumeLayout(False)
        Me.cntKCalculation.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
