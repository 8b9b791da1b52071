<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAVGEnter
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		'Add any initialization after the InitializeComponent() call.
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
	Public WithEvents txtPUeber As System.Windows.Forms.TextBox
	Public WithEvents txtPLuft As System.Windows.Forms.TextBox
	Public WithEvents txtTGas As System.Windows.Forms.TextBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents lblPUeber As System.Windows.Forms.Label
	Public WithEvents lblTestTGas As System.Windows.Forms.Label
	Public WithEvents lblTestPLuft As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.txtPUeber = New System.Windows.Forms.TextBox()
		Me.txtPLuft = New System.Windows.Forms.TextBox()
		Me.txtTGas = New System.Windows.Forms.TextBox()
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.lblPUeber = New System.Windows.Forms.Label()
		Me.lblTestTGas = New System.Windows.Forms.Label()
		Me.lblTestPLuft = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		Me.txtPUeber.AcceptsReturn = True
		Me.txtPUeber.BackColor = System.Drawing.SystemColors.Window
		Me.txtPUeber.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPUeber.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPUeber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPUeber.Location = New System.Drawing.Point(145, 48)
		Me.txtPUeber.MaxLength = 0
		Me.txtPUeber.Name = "txtPUeber"
		Me.txtPUeber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPUeber.Size = New System.Drawing.Size(121, 24)
		Me.txtPUeber.TabIndex = 1
		Me.txtPUeber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtPLuft.AcceptsReturn = True
		Me.txtPLuft.BackColor = System.Drawing.SystemColors.Window
		Me.txtPLuft.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPLuft.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPLuft.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPLuft.Location = New System.Drawing.Point(145, 16)
		Me.txtPLuft.MaxLength = 0
		Me.txtPLuft.Name = "txtPLuft"
		Me.txtPLuft.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPLuft.Size = New System.Drawing.Size(121, 24)
		Me.txtPLuft.TabIndex = 0
		Me.txtPLuft.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtTGas.AcceptsReturn = True
		Me.txtTGas.BackColor = System.Drawing.SystemColors.Window
		Me.txtTGas.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTGas.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTGas.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTGas.Location = New System.Drawing.Point(145, 80)
		Me.txtTGas.MaxLength = 0
		Me.txtTGas.Name = "txtTGas"
		Me.txtTGas.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTGas.Size = New System.Drawing.Size(121, 24)
		Me.txtTGas.TabIndex = 2
		Me.txtTGas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(10, 110)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(129, 33)
		Me.cmdOK.TabIndex = 3
		Me.cmdOK.Text = "OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.CausesValidation = False
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(145, 110)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(121, 33)
		Me.cmdCancel.TabIndex = 4
		Me.cmdCancel.Text = "Abbrechen"
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.lblPUeber.BackColor = System.Drawing.SystemColors.Control
		Me.lblPUeber.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPUeber.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPUeber.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPUeber.Location = New System.Drawing.Point(8, 47)
		Me.lblPUeber.Name = "lblPUeber"
		Me.lblPUeber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPUeber.Size = New System.Drawing.Size(145, 25)
		Me.lblPUeber.TabIndex = 7
		Me.lblPUeber.Tag = "CLR"
		Me.lblPUeber.Text = "P Über [bar]:"
		Me.lblTestTGas.BackColor = System.Drawing.SystemColors.Control
		Me.lblTestTGas.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTestTGas.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTestTGas.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTestTGas.Location = New System.Drawing.Point(8, 79)
		Me.lblTestTGas.Name = "lblTestTGas"
		Me.lblTestTGas.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTestTGas.Size = New System.Drawing.Size(145, 25)
		Me.lblTestTGas.TabIndex = 5
		Me.lblTestTGas.Tag = "CLR"
		Me.lblTestTGas.Text = "T Gas [°C]:"
		Me.lblTestPLuft.BackColor = System.Drawing.SystemColors.Control
		Me.lblTestPLuft.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTestPLuft.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTestPLuft.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTestPLuft.Location = New System.Drawing.Point(8, 15)
		Me.lblTestPLuft.Name = "lblTestPLuft"
		Me.lblTestPLuft.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTestPLuft.Size = New System.Drawing.Size(145, 25)
		Me.lblTestPLuft.TabIndex = 4
		Me.lblTestPLuft.Tag = "CLR"
		Me.lblTestPLuft.Text = "P Luft [mbar]:"
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(277, 151)
		Me.Controls.Add(Me.txtPUeber)
		Me.Controls.Add(Me.txtPLuft)
		Me.Controls.Add(Me.txtTGas)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.lblPUeber)
		Me.Controls.Add(Me.lblTestTGas)
		Me.Controls.Add(Me.lblTestPLuft)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(4, 24)
		Me.Name = "frmAVGEnter"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Durchschnittswerte eingeben"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
