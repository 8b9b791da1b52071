<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmCounterReplace
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		InitControls()
		MdiParent = basMain.MymdiVC
		basMain.MymdiVC.Show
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
	Public WithEvents _cmdReplaceVRef_0 As System.Windows.Forms.Button
	Public WithEvents _cmdReplaceVRef_1 As System.Windows.Forms.Button
	Public WithEvents _cmdReplaceVB_0 As System.Windows.Forms.Button
	Public WithEvents _cmdReplaceVB_1 As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblReplaceVB As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me._cmdReplaceVRef_0 = New System.Windows.Forms.Button
		Me._cmdReplaceVRef_1 = New System.Windows.Forms.Button
		Me._cmdReplaceVB_0 = New System.Windows.Forms.Button
		Me._cmdReplaceVB_1 = New System.Windows.Forms.Button
		Me.cmdClose = New System.Windows.Forms.Button
		Me.Label1 = New System.Windows.Forms.Label
		Me.lblReplaceVB = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me._cmdReplaceVRef_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdReplaceVRef_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdReplaceVRef_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdReplaceVRef_0.Location = New System.Drawing.Point(322, 52)
		Me._cmdReplaceVRef_0.Name = "_cmdReplaceVRef_0"
		Me._cmdReplaceVRef_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdReplaceVRef_0.Size = New System.Drawing.Size(105, 33)
		Me._cmdReplaceVRef_0.TabIndex = 6
		Me._cmdReplaceVRef_0.Text = "Stop"
		Me._cmdReplaceVRef_0.UseVisualStyleBackColor = False
		Me._cmdReplaceVRef_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdReplaceVRef_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdReplaceVRef_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdReplaceVRef_1.Location = New System.Drawing.Point(210, 52)
		Me._cmdReplaceVRef_1.Name = "_cmdReplaceVRef_1"
		Me._cmdReplaceVRef_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdReplaceVRef_1.Size = New System.Drawing.Size(105, 33)
		Me._cmdReplaceVRef_1.TabIndex = 5
		Me._cmdReplaceVRef_1.Text = "Start"
		Me._cmdReplaceVRef_1.UseVisualStyleBackColor = False
		Me._cmdReplaceVB_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdReplaceVB_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdReplaceVB_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdReplaceVB_0.Location = New System.Drawing.Point(322, 12)
		Me._cmdReplaceVB_0.Name = "_cmdReplaceVB_0"
		Me._cmdReplaceVB_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdReplaceVB_0.Size = New System.Drawing.Size(105, 33)
		Me._cmdReplaceVB_0.TabIndex = 4
		Me._cmdReplaceVB_0.Text = "Stop"
		Me._cmdReplaceVB_0.UseVisualStyleBackColor = False
		Me._cmdReplaceVB_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdReplaceVB_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdReplaceVB_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdReplaceVB_1.Location = New System.Drawing.Point(210, 12)
		Me._cmdReplaceVB_1.Name = "_cmdReplaceVB_1"
		Me._cmdReplaceVB_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdReplaceVB_1.Size = New System.Drawing.Size(105, 33)
		Me._cmdReplaceVB_1.TabIndex = 1
		Me._cmdReplaceVB_1.Text = "Start"
		Me._cmdReplaceVB_1.UseVisualStyleBackColor = False
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(322, 91)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(105, 33)
		Me.cmdClose.TabIndex = 0
		Me.cmdClose.Text = "Schliessen"
		Me.cmdClose.UseVisualStyleBackColor = False
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(12, 59)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(233, 25)
		Me.Label1.TabIndex = 3
		Me.Label1.Text = "Zählertausch VRef"
		Me.lblReplaceVB.BackColor = System.Drawing.SystemColors.Control
		Me.lblReplaceVB.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblReplaceVB.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblReplaceVB.Location = New System.Drawing.Point(12, 19)
		Me.lblReplaceVB.Name = "lblReplaceVB"
		Me.lblReplaceVB.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblReplaceVB.Size = New System.Drawing.Size(233, 25)
		Me.lblReplaceVB.TabIndex = 2
		Me.lblReplaceVB.Text = "Zählertausch VB"
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(432, 131)
		Me.Controls.Add(_cmdReplaceVRef_0)
		Me.Controls.Add(_cmdReplaceVRef_1)
		Me.Controls.Add(_cmdReplaceVB_0)
		Me.Controls.Add(_cmdReplaceVB_1)
		Me.Controls.Add(cmdClose)
		Me.Controls.Add(Label1)
		Me.Controls.Add(lblReplaceVB)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmCounterReplace"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Zählertausch auslösen"
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
