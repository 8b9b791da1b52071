<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMPEnter
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		'Add any initialization after the InitializeComponent() call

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
	Public WithEvents txtEnergy As System.Windows.Forms.TextBox
	Public WithEvents txtVN As System.Windows.Forms.TextBox
	Public WithEvents txtVB As System.Windows.Forms.TextBox
	Public WithEvents txtZZahl As System.Windows.Forms.TextBox
	Public WithEvents txtKZahl As System.Windows.Forms.TextBox
	Public WithEvents txtPAbs As System.Windows.Forms.TextBox
	Public WithEvents txtTGas As System.Windows.Forms.TextBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents lblEnergy As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblTestZNumber As System.Windows.Forms.Label
	Public WithEvents lblTestKNumber As System.Windows.Forms.Label
	Public WithEvents lblTestTGas As System.Windows.Forms.Label
	Public WithEvents lblTestPAbs As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.txtEnergy = New System.Windows.Forms.TextBox
		Me.txtVN = New System.Windows.Forms.TextBox
		Me.txtVB = New System.Windows.Forms.TextBox
		Me.txtZZahl = New System.Windows.Forms.TextBox
		Me.txtKZahl = New System.Windows.Forms.TextBox
		Me.txtPAbs = New System.Windows.Forms.TextBox
		Me.txtTGas = New System.Windows.Forms.TextBox
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.lblEnergy = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.lblTestZNumber = New System.Windows.Forms.Label
		Me.lblTestKNumber = New System.Windows.Forms.Label
		Me.lblTestTGas = New System.Windows.Forms.Label
		Me.lblTestPAbs = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.txtEnergy.AcceptsReturn = True
		Me.txtEnergy.BackColor = System.Drawing.SystemColors.Window
		Me.txtEnergy.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEnergy.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEnergy.Location = New System.Drawing.Point(160, 272)
		Me.txtEnergy.MaxLength = 0
		Me.txtEnergy.Name = "txtEnergy"
		Me.txtEnergy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEnergy.Size = New System.Drawing.Size(169, 24)
		Me.txtEnergy.TabIndex = 14
		Me.txtEnergy.Text = "0"
		Me.txtEnergy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtVN.AcceptsReturn = True
		Me.txtVN.BackColor = System.Drawing.SystemColors.Window
		Me.txtVN.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtVN.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtVN.Location = New System.Drawing.Point(160, 232)
		Me.txtVN.MaxLength = 0
		Me.txtVN.Name = "txtVN"
		Me.txtVN.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtVN.Size = New System.Drawing.Size(169, 24)
		Me.txtVN.TabIndex = 5
		Me.txtVN.Text = "0"
		Me.txtVN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtVB.AcceptsReturn = True
		Me.txtVB.BackColor = System.Drawing.SystemColors.Window
		Me.txtVB.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtVB.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtVB.Location = New System.Drawing.Point(160, 192)
		Me.txtVB.MaxLength = 0
		Me.txtVB.Name = "txtVB"
		Me.txtVB.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtVB.Size = New System.Drawing.Size(169, 24)
		Me.txtVB.TabIndex = 4
		Me.txtVB.Text = "0"
		Me.txtVB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtZZahl.AcceptsReturn = True
		Me.txtZZahl.BackColor = System.Drawing.SystemColors.Window
		Me.txtZZahl.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtZZahl.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtZZahl.Location = New System.Drawing.Point(160, 136)
		Me.txtZZahl.MaxLength = 0
		Me.txtZZahl.Name = "txtZZahl"
		Me.txtZZahl.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtZZahl.Size = New System.Drawing.Size(169, 24)
		Me.txtZZahl.TabIndex = 3
		Me.txtZZahl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtKZahl.AcceptsReturn = True
		Me.txtKZahl.BackColor = System.Drawing.SystemColors.Window
		Me.txtKZahl.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtKZahl.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtKZahl.Location = New System.Drawing.Point(160, 96)
		Me.txtKZahl.MaxLength = 0
		Me.txtKZahl.Name = "txtKZahl"
		Me.txtKZahl.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtKZahl.Size = New System.Drawing.Size(169, 24)
		Me.txtKZahl.TabIndex = 2
		Me.txtKZahl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtPAbs.AcceptsReturn = True
		Me.txtPAbs.BackColor = System.Drawing.SystemColors.Window
		Me.txtPAbs.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPAbs.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPAbs.Location = New System.Drawing.Point(160, 16)
		Me.txtPAbs.MaxLength = 0
		Me.txtPAbs.Name = "txtPAbs"
		Me.txtPAbs.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPAbs.Size = New System.Drawing.Size(169, 24)
		Me.txtPAbs.TabIndex = 0
		Me.txtPAbs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtTGas.AcceptsReturn = True
		Me.txtTGas.BackColor = System.Drawing.SystemColors.Window
		Me.txtTGas.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTGas.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTGas.Location = New System.Drawing.Point(160, 56)
		Me.txtTGas.MaxLength = 0
		Me.txtTGas.Name = "txtTGas"
		Me.txtTGas.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTGas.Size = New System.Drawing.Size(169, 24)
		Me.txtTGas.TabIndex = 1
		Me.txtTGas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(64, 320)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(129, 33)
		Me.cmdOK.TabIndex = 7
		Me.cmdOK.Text = "OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.CausesValidation = False
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(208, 320)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(121, 33)
		Me.cmdCancel.TabIndex = 6
		Me.cmdCancel.Text = "Abbrechen"
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.lblEnergy.BackColor = System.Drawing.SystemColors.Control
		Me.lblEnergy.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEnergy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEnergy.Location = New System.Drawing.Point(8, 280)
		Me.lblEnergy.Name = "lblEnergy"
		Me.lblEnergy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEnergy.Size = New System.Drawing.Size(145, 25)
		Me.lblEnergy.TabIndex = 15
		Me.lblEnergy.Tag = "CLR"
		Me.lblEnergy.Text = "Energie"
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 240)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(145, 25)
		Me.Label2.TabIndex = 13
		Me.Label2.Tag = "CLR"
		Me.Label2.Text = "VN"
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 200)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(145, 25)
		Me.Label1.TabIndex = 12
		Me.Label1.Tag = "CLR"
		Me.Label1.Text = "VB"
		Me.lblTestZNumber.BackColor = System.Drawing.SystemColors.Control
		Me.lblTestZNumber.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTestZNumber.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTestZNumber.Location = New System.Drawing.Point(8, 144)
		Me.lblTestZNumber.Name = "lblTestZNumber"
		Me.lblTestZNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTestZNumber.Size = New System.Drawing.Size(145, 25)
		Me.lblTestZNumber.TabIndex = 11
		Me.lblTestZNumber.Tag = "CLR"
		Me.lblTestZNumber.Text = "Z-Zahl:"
		Me.lblTestKNumber.BackColor = System.Drawing.SystemColors.Control
		Me.lblTestKNumber.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTestKNumber.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTestKNumber.Location = New System.Drawing.Point(8, 104)
		Me.lblTestKNumber.Name = "lblTestKNumber"
		Me.lblTestKNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTestKNumber.Size = New System.Drawing.Size(145, 25)
		Me.lblTestKNumber.TabIndex = 10
		Me.lblTestKNumber.Tag = "CLR"
		Me.lblTestKNumber.Text = "K-Zahl:"
		Me.lblTestTGas.BackColor = System.Drawing.SystemColors.Control
		Me.lblTestTGas.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTestTGas.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTestTGas.Location = New System.Drawing.Point(8, 64)
		Me.lblTestTGas.Name = "lblTestTGas"
		Me.lblTestTGas.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTestTGas.Size = New System.Drawing.Size(145, 25)
		Me.lblTestTGas.TabIndex = 9
		Me.lblTestTGas.Tag = "CLR"
		Me.lblTestTGas.Text = "T Gas [°C]:"
		Me.lblTestPAbs.BackColor = System.Drawing.SystemColors.Control
		Me.lblTestPAbs.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTestPAbs.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTestPAbs.Location = New System.Drawing.Point(8, 24)
		Me.lblTestPAbs.Name = "lblTestPAbs"
		Me.lblTestPAbs.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTestPAbs.Size = New System.Drawing.Size(145, 25)
		Me.lblTestPAbs.TabIndex = 8
		Me.lblTestPAbs.Tag = "CLR"
		Me.lblTestPAbs.Text = "P abs [bar]:"
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(336, 361)
		Me.Controls.Add(txtEnergy)
		Me.Controls.Add(txtVN)
		Me.Controls.Add(txtVB)
		Me.Controls.Add(txtZZahl)
		Me.Controls.Add(txtKZahl)
		Me.Controls.Add(txtPAbs)
		Me.Controls.Add(txtTGas)
		Me.Controls.Add(cmdOK)
		Me.Controls.Add(cmdCancel)
		Me.Controls.Add(lblEnergy)
		Me.Controls.Add(Label2)
		Me.Controls.Add(Label1)
		Me.Controls.Add(lblTestZNumber)
		Me.Controls.Add(lblTestKNumber)
		Me.Controls.Add(lblTestTGas)
		Me.Controls.Add(lblTestPAbs)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(4, 23)
		Me.Name = "frmMPEnter"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Daten des Messpunktes eingeben"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
