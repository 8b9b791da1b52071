<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImpulsionOutput
	Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	Private components As System.ComponentModel.IContainer

	'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
	'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  Das Bearbeiten mit dem Code-Editor ist nicht möglich.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.cntImpulsionOutputNumberOfImpulsion = New System.Windows.Forms.GroupBox()
		Me._udnChannel_3 = New System.Windows.Forms.NumericUpDown()
		Me._udnChannel_2 = New System.Windows.Forms.NumericUpDown()
		Me._udnChannel_1 = New System.Windows.Forms.NumericUpDown()
		Me._udnChannel_0 = New System.Windows.Forms.NumericUpDown()
		Me.lblImpulsionOutputChannel4 = New System.Windows.Forms.Label()
		Me.lblImpulsionOutputChannel3 = New System.Windows.Forms.Label()
		Me.lblImpulsionOutputChannel2 = New System.Windows.Forms.Label()
		Me.lblImpulsionOutputChannel1 = New System.Windows.Forms.Label()
		Me.cntImpulsionOutputNumberOfImpulsion.SuspendLayout()
		CType(Me._udnChannel_3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._udnChannel_2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._udnChannel_1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._udnChannel_0, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdOK
		'
		Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(8, 121)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(182, 33)
		Me.cmdOK.TabIndex = 5
		Me.cmdOK.Tag = "CLR"
		Me.cmdOK.Text = "&Übertragen"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'cmdCancel
		'
		Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(196, 121)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(179, 33)
		Me.cmdCancel.TabIndex = 6
		Me.cmdCancel.Tag = "CLR"
		Me.cmdCancel.Text = "&Abbrechen"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'cntImpulsionOutputNumberOfImpulsion
		'
		Me.cntImpulsionOutputNumberOfImpulsion.BackColor = System.Drawing.SystemColors.Control
		Me.cntImpulsionOutputNumberOfImpulsion.Controls.Add(Me._udnChannel_3)
		Me.cntImpulsionOutputNumberOfImpulsion.Controls.Add(Me._udnChannel_2)
		Me.cntImpulsionOutputNumberOfImpulsion.Controls.Add(Me._udnChannel_1)
		Me.cntImpulsionOutputNumberOfImpulsion.Controls.Add(Me._udnChannel_0)
		Me.cntImpulsionOutputNumberOfImpulsion.Controls.Add(Me.lblImpulsionOutputChannel4)
		Me.cntImpulsionOutputNumberOfImpulsion.Controls.Add(Me.lblImpulsionOutputChannel3)
		Me.cntImpulsionOutputNumberOfImpulsion.Controls.Add(Me.lblImpulsionOutputChannel2)
		Me.cntImpulsionOutputNumberOfImpulsion.Controls.Add(Me.lblImpulsionOutputChannel1)
		Me.cntImpulsionOutputNumberOfImpulsion.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cntImpulsionOutputNumberOfImpulsion.Location = New System.Drawing.Point(8, 8)
		Me.cntImpulsionOutputNumberOfImpulsion.Name = "cntImpulsionOutputNumberOfImpulsion"
		Me.cntImpulsionOutputNumberOfImpulsion.Padding = New System.Windows.Forms.Padding(0)
		Me.cntImpulsionOutputNumberOfImpulsion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cntImpulsionOutputNumberOfImpulsion.Size = New System.Drawing.Size(367, 106)
		Me.cntImpulsionOutputNumberOfImpulsion.TabIndex = 0
		Me.cntImpulsionOutputNumberOfImpulsion.TabStop = False
		Me.cntImpulsionOutputNumberOfImpulsion.Tag = "CLR"
		Me.cntImpulsionOutputNumberOfImpulsion.Text = "Anzahl Impulse für Ausgabe "
		'
		'_udnChannel_3
		'
		Me._udnChannel_3.Location = New System.Drawing.Point(268, 74)
		Me._udnChannel_3.Maximum = New Decimal(New Integer() {150, 0, 0, 0})
		Me._udnChannel_3.Name = "_udnChannel_3"
		Me._udnChannel_3.Size = New System.Drawing.Size(88, 24)
		Me._udnChannel_3.TabIndex = 4
		Me._udnChannel_3.Tag = "C"
		Me._udnChannel_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_udnChannel_2
		'
		Me._udnChannel_2.Location = New System.Drawing.Point(78, 74)
		Me._udnChannel_2.Maximum = New Decimal(New Integer() {150, 0, 0, 0})
		Me._udnChannel_2.Name = "_udnChannel_2"
		Me._udnChannel_2.Size = New System.Drawing.Size(88, 24)
		Me._udnChannel_2.TabIndex = 3
		Me._udnChannel_2.Tag = "C"
		Me._udnChannel_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_udnChannel_1
		'
		Me._udnChannel_1.Location = New System.Drawing.Point(268, 34)
		Me._udnChannel_1.Maximum = New Decimal(New Integer() {150, 0, 0, 0})
		Me._udnChannel_1.Name = "_udnChannel_1"
		Me._udnChannel_1.Size = New System.Drawing.Size(88, 24)
		Me._udnChannel_1.TabIndex = 2
		Me._udnChannel_1.Tag = "C"
		Me._udnChannel_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_udnChannel_0
		'
		Me._udnChannel_0.Location = New System.Drawing.Point(78, 34)
		Me._udnChannel_0.Maximum = New Decimal(New Integer() {150, 0, 0, 0})
		Me._udnChannel_0.Name = "_udnChannel_0"
		Me._udnChannel_0.Size = New System.Drawing.Size(88, 24)
		Me._udnChannel_0.TabIndex = 1
		Me._udnChannel_0.Tag = "C"
		Me._udnChannel_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'lblImpulsionOutputChannel4
		'
		Me.lblImpulsionOutputChannel4.BackColor = System.Drawing.SystemColors.Control
		Me.lblImpulsionOutputChannel4.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblImpulsionOutputChannel4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblImpulsionOutputChannel4.Location = New System.Drawing.Point(193, 76)
		Me.lblImpulsionOutputChannel4.Name = "lblImpulsionOutputChannel4"
		Me.lblImpulsionOutputChannel4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblImpulsionOutputChannel4.Size = New System.Drawing.Size(97, 23)
		Me.lblImpulsionOutputChannel4.TabIndex = 12
		Me.lblImpulsionOutputChannel4.Tag = "CLR"
		Me.lblImpulsionOutputChannel4.Text = "Kanal 4:"
		'
		'lblImpulsionOutputChannel3
		'
		Me.lblImpulsionOutputChannel3.BackColor = System.Drawing.SystemColors.Control
		Me.lblImpulsionOutputChannel3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblImpulsionOutputChannel3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblImpulsionOutputChannel3.Location = New System.Drawing.Point(8, 76)
		Me.lblImpulsionOutputChannel3.Name = "lblImpulsionOutputChannel3"
		Me.lblImpulsionOutputChannel3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblImpulsionOutputChannel3.Size = New System.Drawing.Size(97, 25)
		Me.lblImpulsionOutputChannel3.TabIndex = 11
		Me.lblImpulsionOutputChannel3.Tag = "CLR"
		Me.lblImpulsionOutputChannel3.Text = "Kanal 3:"
		'
		'lblImpulsionOutputChannel2
		'
		Me.lblImpulsionOutputChannel2.BackColor = System.Drawing.SystemColors.Control
		Me.lblImpulsionOutputChannel2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblImpulsionOutputChannel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblImpulsionOutputChannel2.Location = New System.Drawing.Point(193, 36)
		Me.lblImpulsionOutputChannel2.Name = "lblImpulsionOutputChannel2"
		Me.lblImpulsionOutputChannel2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblImpulsionOutputChannel2.Size = New System.Drawing.Size(97, 25)
		Me.lblImpulsionOutputChannel2.TabIndex = 10
		Me.lblImpulsionOutputChannel2.Tag = "CLR"
		Me.lblImpulsionOutputChannel2.Text = "Kanal 2:"
		'
		'lblImpulsionOutputChannel1
		'
		Me.lblImpulsionOutputChannel1.BackColor = System.Drawing.SystemColors.Control
		Me.lblImpulsionOutputChannel1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblImpulsionOutputChannel1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblImpulsionOutputChannel1.Location = New System.Drawing.Point(8, 36)
		Me.lblImpulsionOutputChannel1.Name = "lblImpulsionOutputChannel1"
		Me.lblImpulsionOutputChannel1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblImpulsionOutputChannel1.Size = New System.Drawing.Size(97, 25)
		Me.lblImpulsionOutputChannel1.TabIndex = 9
		Me.lblImpulsionOutputChannel1.Tag = "CLR"
		Me.lblImpulsionOutputChannel1.Text = "Kanal 1:"
		'
		'frmImpulsionOutput
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(381, 160)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cntImpulsionOutputNumberOfImpulsion)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(106, 195)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmImpulsionOutput"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Text = "Test Impulse ausgeben"
		Me.cntImpulsionOutputNumberOfImpulsion.ResumeLayout(False)
		CType(Me._udnChannel_3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._udnChannel_2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._udnChannel_1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._udnChannel_0, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents lblImpulsionOutputChannel4 As System.Windows.Forms.Label
	Public WithEvents lblImpulsionOutputChannel3 As System.Windows.Forms.Label
	Public WithEvents lblImpulsionOutputChannel2 As System.Windows.Forms.Label
	Public WithEvents lblImpulsionOutputChannel1 As System.Windows.Forms.Label
	Public WithEvents cntImpulsionOutputNumberOfImpulsion As System.Windows.Forms.GroupBox
	Friend WithEvents _udnChannel_0 As System.Windows.Forms.NumericUpDown
	Friend WithEvents _udnChannel_3 As System.Windows.Forms.NumericUpDown
	Friend WithEvents _udnChannel_2 As System.Windows.Forms.NumericUpDown
	Friend WithEvents _udnChannel_1 As System.Windows.Forms.NumericUpDown
End Class
