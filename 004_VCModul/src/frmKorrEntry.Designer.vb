<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKorrEntry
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
	Public WithEvents txtValue As System.Windows.Forms.TextBox
	Public WithEvents txtKorr As System.Windows.Forms.TextBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents lblValue As System.Windows.Forms.Label
	Public WithEvents lblKorr As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.txtValue = New System.Windows.Forms.TextBox()
		Me.txtKorr = New System.Windows.Forms.TextBox()
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.lblValue = New System.Windows.Forms.Label()
		Me.lblKorr = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'lblValue
		'
		Me.lblValue.Location = New System.Drawing.Point(12, 15)
		Me.lblValue.Name = "lblValue"
		Me.lblValue.Size = New System.Drawing.Size(110, 20)
		Me.lblValue.TabIndex = 0
		Me.lblValue.Text = "Wert:"
		'
		'txtValue
		'
		Me.txtValue.Location = New System.Drawing.Point(128, 12)
		Me.txtValue.Name = "txtValue"
		Me.txtValue.Size = New System.Drawing.Size(120, 20)
		Me.txtValue.TabIndex = 1
		'
		'lblKorr
		'
		Me.lblKorr.Location = New System.Drawing.Point(12, 45)
		Me.lblKorr.Name = "lblKorr"
		Me.lblKorr.Size = New System.Drawing.Size(110, 20)
		Me.lblKorr.TabIndex = 2
		Me.lblKorr.Text = "Abweichung:"
		'
		'txtKorr
		'
		Me.txtKorr.Location = New System.Drawing.Point(128, 42)
		Me.txtKorr.Name = "txtKorr"
		Me.txtKorr.Size = New System.Drawing.Size(120, 20)
		Me.txtKorr.TabIndex = 3
		'
		'cmdOK
		'
		Me.cmdOK.Location = New System.Drawing.Point(62, 78)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(89, 27)
		Me.cmdOK.TabIndex = 4
		Me.cmdOK.Text = "OK"
		'
		'cmdCancel
		'
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Location = New System.Drawing.Point(159, 78)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(89, 27)
		Me.cmdCancel.TabIndex = 5
		Me.cmdCancel.Text = "Abbrechen"
		'
		'frmKorrEntry
		'
		Me.AcceptButton = Me.cmdOK
		Me.CancelButton = Me.cmdCancel
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(262, 117)
		Me.Controls.Add(Me.lblValue)
		Me.Controls.Add(Me.txtValue)
		Me.Controls.Add(Me.lblKorr)
		Me.Controls.Add(Me.txtKorr)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdCancel)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MinimizeBox = False
		Me.Name = "frmKorrEntry"
		Me.ShowInTaskbar = False
		Me.Text = "Korrekturtabelle"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
