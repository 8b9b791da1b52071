<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMeasurePlace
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
	Public WithEvents cmdDelete As System.Windows.Forms.Button
	Public WithEvents cmdNew As System.Windows.Forms.Button
	Public WithEvents txtCalcg As System.Windows.Forms.TextBox
	Public WithEvents txtGOrt As System.Windows.Forms.TextBox
	Public WithEvents txtCityLatitudeMin As System.Windows.Forms.TextBox
	Public WithEvents txtCityLatitudeGrad As System.Windows.Forms.TextBox
	Public WithEvents txtCityAltitude As System.Windows.Forms.TextBox
	Public WithEvents cboCityNames As System.Windows.Forms.ComboBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents lblGOrt As System.Windows.Forms.Label
	Public WithEvents lblCityName As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblCityLatitude As System.Windows.Forms.Label
	Public WithEvents lblCityAltitude As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmdDelete = New System.Windows.Forms.Button
		Me.cmdNew = New System.Windows.Forms.Button
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.txtCalcg = New System.Windows.Forms.TextBox
		Me.txtGOrt = New System.Windows.Forms.TextBox
		Me.txtCityLatitudeMin = New System.Windows.Forms.TextBox
		Me.txtCityLatitudeGrad = New System.Windows.Forms.TextBox
		Me.txtCityAltitude = New System.Windows.Forms.TextBox
		Me.cboCityNames = New System.Windows.Forms.ComboBox
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.lblGOrt = New System.Windows.Forms.Label
		Me.lblCityName = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.lblCityLatitude = New System.Windows.Forms.Label
		Me.lblCityAltitude = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDelete.Location = New System.Drawing.Point(8, 272)
		Me.cmdDelete.Name = "cmdDelete"
		Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDelete.Size = New System.Drawing.Size(101, 33)
		Me.cmdDelete.TabIndex = 6
		Me.cmdDelete.Tag = "CLR"
		Me.cmdDelete.Text = "&Löschen"
		Me.cmdDelete.UseVisualStyleBackColor = False
		Me.cmdNew.BackColor = System.Drawing.SystemColors.Control
		Me.cmdNew.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNew.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNew.Location = New System.Drawing.Point(120, 272)
		Me.cmdNew.Name = "cmdNew"
		Me.cmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdNew.Size = New System.Drawing.Size(97, 33)
		Me.cmdNew.TabIndex = 7
		Me.cmdNew.Tag = "CLR"
		Me.cmdNew.Text = "&Neu"
		Me.cmdNew.UseVisualStyleBackColor = False
		Me.Frame1.BackColor = System.Drawing.Color.Transparent
		Me.Frame1.Controls.Add(txtCalcg)
		Me.Frame1.Controls.Add(txtGOrt)
		Me.Frame1.Controls.Add(txtCityLatitudeMin)
		Me.Frame1.Controls.Add(txtCityLatitudeGrad)
		Me.Frame1.Controls.Add(txtCityAltitude)
		Me.Frame1.Controls.Add(cboCityNames)
		Me.Frame1.Controls.Add(Label5)
		Me.Frame1.Controls.Add(Label6)
		Me.Frame1.Controls.Add(lblGOrt)
		Me.Frame1.Controls.Add(lblCityName)
		Me.Frame1.Controls.Add(Label4)
		Me.Frame1.Controls.Add(Label2)
		Me.Frame1.Controls.Add(Label1)
		Me.Frame1.Controls.Add(lblCityLatitude)
		Me.Frame1.Controls.Add(lblCityAltitude)
		Me.Frame1.Controls.Add(Label3)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 10)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(457, 249)
		Me.Frame1.TabIndex = 2
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Angaben zum Messort"
		Me.txtCalcg.AcceptsReturn = True
		Me.txtCalcg.BackColor = System.Drawing.SystemColors.Window
		Me.txtCalcg.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCalcg.Enabled = False
		Me.txtCalcg.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCalcg.Location = New System.Drawing.Point(184, 170)
		Me.txtCalcg.MaxLength = 0
		Me.txtCalcg.Name = "txtCalcg"
		Me.txtCalcg.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCalcg.Size = New System.Drawing.Size(97, 24)
		Me.txtCalcg.TabIndex = 4
		Me.txtCalcg.Tag = "CLR"
		Me.txtCalcg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtGOrt.AcceptsReturn = True
		Me.txtGOrt.BackColor = System.Drawing.SystemColors.Window
		Me.txtGOrt.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGOrt.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGOrt.Location = New System.Drawing.Point(184, 210)
		Me.txtGOrt.MaxLength = 0
		Me.txtGOrt.Name = "txtGOrt"
		Me.txtGOrt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGOrt.Size = New System.Drawing.Size(97, 24)
		Me.txtGOrt.TabIndex = 5
		Me.txtGOrt.Tag = "CLR"
		Me.txtGOrt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtCityLatitudeMin.AcceptsReturn = True
		Me.txtCityLatitudeMin.BackColor = System.Drawing.SystemColors.Window
		Me.txtCityLatitudeMin.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCityLatitudeMin.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCityLatitudeMin.Location = New System.Drawing.Point(280, 130)
		Me.txtCityLatitudeMin.MaxLength = 0
		Me.txtCityLatitudeMin.Name = "txtCityLatitudeMin"
		Me.txtCityLatitudeMin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCityLatitudeMin.Size = New System.Drawing.Size(49, 24)
		Me.txtCityLatitudeMin.TabIndex = 3
		Me.txtCityLatitudeMin.Tag = "CLR"
		Me.txtCityLatitudeMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtCityLatitudeGrad.AcceptsReturn = True
		Me.txtCityLatitudeGrad.BackColor = System.Drawing.SystemColors.Window
		Me.txtCityLatitudeGrad.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCityLatitudeGrad.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCityLatitudeGrad.Location = New System.Drawing.Point(184, 130)
		Me.txtCityLatitudeGrad.MaxLength = 0
		Me.txtCityLatitudeGrad.Name = "txtCityLatitudeGrad"
		Me.txtCityLatitudeGrad.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCityLatitudeGrad.Size = New System.Drawing.Size(73, 24)
		Me.txtCityLatitudeGrad.TabIndex = 2
		Me.txtCityLatitudeGrad.Tag = "CLR"
		Me.txtCityLatitudeGrad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtCityAltitude.AcceptsReturn = True
		Me.txtCityAltitude.BackColor = System.Drawing.SystemColors.Window
		Me.txtCityAltitude.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCityAltitude.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCityAltitude.Location = New System.Drawing.Point(184, 90)
		Me.txtCityAltitude.MaxLength = 0
		Me.txtCityAltitude.Name = "txtCityAltitude"
		Me.txtCityAltitude.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCityAltitude.Size = New System.Drawing.Size(73, 24)
		Me.txtCityAltitude.TabIndex = 1
		Me.txtCityAltitude.Tag = "CLR"
		Me.txtCityAltitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.cboCityNames.BackColor = System.Drawing.SystemColors.Window
		Me.cboCityNames.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboCityNames.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboCityNames.Location = New System.Drawing.Point(184, 40)
		Me.cboCityNames.Name = "cboCityNames"
		Me.cboCityNames.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboCityNames.Size = New System.Drawing.Size(262, 25)
		Me.cboCityNames.TabIndex = 0
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(8, 169)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(257, 25)
		Me.Label5.TabIndex = 20
		Me.Label5.Tag = "CLR"
		Me.Label5.Text = "Berechnete Fallbeschl.:"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(303, 211)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(73, 25)
		Me.Label6.TabIndex = 16
		Me.Label6.Tag = "CLR"
		Me.Label6.Text = "m/s^2"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblGOrt.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblGOrt.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblGOrt.Location = New System.Drawing.Point(8, 209)
		Me.lblGOrt.Name = "lblGOrt"
		Me.lblGOrt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblGOrt.Size = New System.Drawing.Size(257, 25)
		Me.lblGOrt.TabIndex = 14
		Me.lblGOrt.Tag = "CLR"
		Me.lblGOrt.Text = "Örtl. Fallbeschleunigung:"
		Me.lblGOrt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblCityName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCityName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCityName.Location = New System.Drawing.Point(9, 41)
		Me.lblCityName.Name = "lblCityName"
		Me.lblCityName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCityName.Size = New System.Drawing.Size(169, 25)
		Me.lblCityName.TabIndex = 12
		Me.lblCityName.Tag = "CLR"
		Me.lblCityName.Text = "Name:"
		Me.lblCityName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label4.AutoSize = True
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(264, 91)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(21, 17)
		Me.Label4.TabIndex = 11
		Me.Label4.Tag = "CLR"
		Me.Label4.Text = "m"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(336, 130)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(33, 25)
		Me.Label2.TabIndex = 10
		Me.Label2.Tag = "CLR"
		Me.Label2.Text = "'"
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(264, 130)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(17, 25)
		Me.Label1.TabIndex = 9
		Me.Label1.Tag = "CLR"
		Me.Label1.Text = "°"
		Me.lblCityLatitude.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCityLatitude.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCityLatitude.Location = New System.Drawing.Point(8, 129)
		Me.lblCityLatitude.Name = "lblCityLatitude"
		Me.lblCityLatitude.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCityLatitude.Size = New System.Drawing.Size(153, 25)
		Me.lblCityLatitude.TabIndex = 8
		Me.lblCityLatitude.Tag = "CLR"
		Me.lblCityLatitude.Text = "Geogr. Breite:"
		Me.lblCityLatitude.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblCityAltitude.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCityAltitude.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCityAltitude.Location = New System.Drawing.Point(9, 87)
		Me.lblCityAltitude.Name = "lblCityAltitude"
		Me.lblCityAltitude.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCityAltitude.Size = New System.Drawing.Size(153, 25)
		Me.lblCityAltitude.TabIndex = 7
		Me.lblCityAltitude.Tag = "CLR"
		Me.lblCityAltitude.Text = "Geogr. Höhe:"
		Me.lblCityAltitude.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label3.AutoSize = True
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(294, 91)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(61, 17)
		Me.Label3.TabIndex = 6
		Me.Label3.Tag = "CLR"
		Me.Label3.Text = "über NN"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(352, 272)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(113, 33)
		Me.cmdCancel.TabIndex = 9
		Me.cmdCancel.Tag = "CLR"
		Me.cmdCancel.Text = "&Abbrechen"
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(232, 272)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(109, 33)
		Me.cmdOK.TabIndex = 8
		Me.cmdOK.Tag = "CLR"
		Me.cmdOK.Text = "&OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = cmdCancel
		Me.ClientSize = New System.Drawing.Size(474, 314)
		Me.Controls.Add(cmdDelete)
		Me.Controls.Add(cmdNew)
		Me.Controls.Add(Frame1)
		Me.Controls.Add(cmdCancel)
		Me.Controls.Add(cmdOK)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 11!)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(4, 23)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmMeasurePlace"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Messort"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
