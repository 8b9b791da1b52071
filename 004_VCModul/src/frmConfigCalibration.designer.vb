<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmConfigCalibration
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent() 
        InitControls()
        MdiParent = basMain.MymdiVC
        basMain.MymdiVC.Show()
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
	Public WithEvents txtPruefstelle As System.Windows.Forms.TextBox
	Public WithEvents txtEichbeamter As System.Windows.Forms.TextBox
	Public WithEvents txtEichamt As System.Windows.Forms.TextBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents lblPruefstelle As System.Windows.Forms.Label
	Public WithEvents lblPers As System.Windows.Forms.Label
	Public WithEvents lblEichamt As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.txtPruefstelle = New System.Windows.Forms.TextBox
		Me.txtEichbeamter = New System.Windows.Forms.TextBox
		Me.txtEichamt = New System.Windows.Forms.TextBox
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.lblPruefstelle = New System.Windows.Forms.Label
		Me.lblPers = New System.Windows.Forms.Label
		Me.lblEichamt = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.txtPruefstelle.AcceptsReturn = True
		Me.txtPruefstelle.BackColor = System.Drawing.SystemColors.Window
		Me.txtPruefstelle.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPruefstelle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPruefstelle.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtPruefstelle.Location = New System.Drawing.Point(216, 176)
		Me.txtPruefstelle.MaxLength = 0
		Me.txtPruefstelle.Name = "txtPruefstelle"
		Me.txtPruefstelle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPruefstelle.Size = New System.Drawing.Size(297, 24)
		Me.txtPruefstelle.TabIndex = 5
		Me.txtPruefstelle.Tag = "CLR"
		Me.txtEichbeamter.AcceptsReturn = True
		Me.txtEichbeamter.BackColor = System.Drawing.SystemColors.Window
		Me.txtEichbeamter.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEichbeamter.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEichbeamter.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEichbeamter.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtEichbeamter.Location = New System.Drawing.Point(216, 49)
		Me.txtEichbeamter.MaxLength = 0
		Me.txtEichbeamter.Name = "txtEichbeamter"
		Me.txtEichbeamter.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEichbeamter.Size = New System.Drawing.Size(297, 24)
		Me.txtEichbeamter.TabIndex = 4
		Me.txtEichbeamter.Tag = "CLR"
		Me.txtEichamt.AcceptsReturn = True
		Me.txtEichamt.BackColor = System.Drawing.SystemColors.Window
		Me.txtEichamt.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEichamt.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEichamt.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEichamt.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtEichamt.Location = New System.Drawing.Point(216, 16)
		Me.txtEichamt.MaxLength = 0
		Me.txtEichamt.Name = "txtEichamt"
		Me.txtEichamt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEichamt.Size = New System.Drawing.Size(297, 24)
		Me.txtEichamt.TabIndex = 2
		Me.txtEichamt.Tag = "CLR"
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(216, 79)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(137, 33)
		Me.cmdOK.TabIndex = 1
		Me.cmdOK.Tag = "CLR"
		Me.cmdOK.Text = "&OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(376, 79)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(137, 33)
		Me.cmdCancel.TabIndex = 0
		Me.cmdCancel.Tag = "CLR"
		Me.cmdCancel.Text = "&Abbrechen"
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.lblPruefstelle.BackColor = System.Drawing.Color.Transparent
		Me.lblPruefstelle.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPruefstelle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPruefstelle.Location = New System.Drawing.Point(16, 184)
		Me.lblPruefstelle.Name = "lblPruefstelle"
		Me.lblPruefstelle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPruefstelle.Size = New System.Drawing.Size(193, 25)
		Me.lblPruefstelle.TabIndex = 7
		Me.lblPruefstelle.Text = "Prüfort:"
		Me.lblPers.BackColor = System.Drawing.Color.Transparent
		Me.lblPers.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPers.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPers.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPers.Location = New System.Drawing.Point(16, 49)
		Me.lblPers.Name = "lblPers"
		Me.lblPers.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPers.Size = New System.Drawing.Size(148, 25)
		Me.lblPers.TabIndex = 6
		Me.lblPers.Text = "Prüfpersonal:"
		Me.lblPers.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblEichamt.BackColor = System.Drawing.Color.Transparent
		Me.lblEichamt.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEichamt.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEichamt.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEichamt.Location = New System.Drawing.Point(16, 16)
		Me.lblEichamt.Name = "lblEichamt"
		Me.lblEichamt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEichamt.Size = New System.Drawing.Size(148, 25)
		Me.lblEichamt.TabIndex = 3
		Me.lblEichamt.Text = "Eichamt/Prüfstelle:"
		Me.lblEichamt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(526, 120)
		Me.Controls.Add(txtPruefstelle)
		Me.Controls.Add(txtEichbeamter)
		Me.Controls.Add(txtEichamt)
		Me.Controls.Add(cmdOK)
		Me.Controls.Add(cmdCancel)
		Me.Controls.Add(lblPruefstelle)
		Me.Controls.Add(lblPers)
		Me.Controls.Add(lblEichamt)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(-1, 18)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmConfigCalibration"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Text = "Parameter für Eichung"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
