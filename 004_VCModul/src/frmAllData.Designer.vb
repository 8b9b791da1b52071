<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAllData
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		InitControls()
		MDIParent = MymdiVC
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
	Public WithEvents cmdDateTimeOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAllData))
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.cmdDateTimeOK = New System.Windows.Forms.Button
Me.cmdCancel = New System.Windows.Forms.Button
Me.SuspendLayout()
Me.cmdDateTimeOK.BackColor = System.Drawing.SystemColors.Control
Me.cmdDateTimeOK.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdDateTimeOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdDateTimeOK.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdDateTimeOK.Location = New System.Drawing.Point(16, 344)
Me.cmdDateTimeOK.Name = "cmdDateTimeOK"
Me.cmdDateTimeOK.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdDateTimeOK.Size = New System.Drawing.Size(161, 33)
Me.cmdDateTimeOK.TabIndex = 1
Me.cmdDateTimeOK.Tag = "CLR"
Me.cmdDateTimeOK.Text = "OK"
Me.cmdDateTimeOK.UseVisualStyleBackColor = False
Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdCancel.Location = New System.Drawing.Point(192, 344)
Me.cmdCancel.Name = "cmdCancel"
Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdCancel.Size = New System.Drawing.Size(161, 33)
Me.cmdCancel.TabIndex = 0
Me.cmdCancel.Tag = "CLR"
Me.cmdCancel.Text = "Abbrechen"
Me.cmdCancel.UseVisualStyleBackColor = False
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
Me.BackColor = System.Drawing.SystemColors.Control
Me.CancelButton = Me.cmdCancel
Me.ClientSize = New System.Drawing.Size(746, 392)
Me.Controls.Add(Me.cmdDateTimeOK)
Me.Controls.Add(Me.cmdCancel)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.Location = New System.Drawing.Point(192, 240)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "frmAllData"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.ShowInTaskbar = False
Me.Tag = "FRMALLDATA"
Me.Text = "VC2-Daten"
Me.ResumeLayout(False)
End Sub
#End Region 
End Class
