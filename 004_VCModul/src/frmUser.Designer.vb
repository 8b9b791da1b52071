<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUser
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
	Public WithEvents cmd_Cancel As System.Windows.Forms.Button
	Public WithEvents cmdMeasurePlace As System.Windows.Forms.Button
	Public WithEvents chkSuggestUser As System.Windows.Forms.CheckBox
	Public WithEvents txtCity As System.Windows.Forms.TextBox
	Public WithEvents txtEnterprise As System.Windows.Forms.TextBox
	Public WithEvents txtName As System.Windows.Forms.TextBox
	Public WithEvents cmdUserOK As System.Windows.Forms.Button
	Public WithEvents lblEichbeamter As System.Windows.Forms.Label
	Public WithEvents lblEichamt As System.Windows.Forms.Label
	Public WithEvents lblName As System.Windows.Forms.Label
	Public WithEvents lblCity As System.Windows.Forms.Label
	Public WithEvents lblEnterprise As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUser))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmd_Cancel = New System.Windows.Forms.Button
		Me.cmdMeasurePlace = New System.Windows.Forms.Button
		Me.chkSuggestUser = New System.Windows.Forms.CheckBox
		Me.txtCity = New System.Windows.Forms.TextBox
		Me.txtEnterprise = New System.Windows.Forms.TextBox
		Me.txtName = New System.Windows.Forms.TextBox
		Me.cmdUserOK = New System.Windows.Forms.Button
		Me.lblEichbeamter = New System.Windows.Forms.Label
		Me.lblEichamt = New System.Windows.Forms.Label
		Me.lblName = New System.Windows.Forms.Label
		Me.lblCity = New System.Windows.Forms.Label
		Me.lblEnterprise = New System.Windows.Forms.Label
		Me.Button1 = New System.Windows.Forms.Button
		Me.TextBox1 = New System.Windows.Forms.TextBox
		Me.TextBox2 = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.cmd_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmd_Cancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmd_Cancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmd_Cancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmd_Cancel.Location = New System.Drawing.Point(310, 212)
		Me.cmd_Cancel.Name = "cmd_Cancel"
		Me.cmd_Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmd_Cancel.Size = New System.Drawing.Size(138, 33)
		Me.cmd_Cancel.TabIndex = 6
		Me.cmd_Cancel.Tag = "LR"
		Me.cmd_Cancel.Text = "&Abbrechen"
		Me.cmd_Cancel.UseVisualStyleBackColor = False
		Me.cmdMeasurePlace.BackColor = System.Drawing.SystemColors.Control
		Me.cmdMeasurePlace.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdMeasurePlace.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdMeasurePlace.Location = New System.Drawing.Point(11, 85)
		Me.cmdMeasurePlace.Name = "cmdMeasurePlace"
		Me.cmdMeasurePlace.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdMeasurePlace.Size = New System.Drawing.Size(138, 30)
		Me.cmdMeasurePlace.TabIndex = 2
		Me.cmdMeasurePlace.Tag = "LR"
		Me.cmdMeasurePlace.Text = "&Messort"
		Me.cmdMeasurePlace.UseVisualStyleBackColor = False
		Me.chkSuggestUser.BackColor = System.Drawing.Color.Transparent
		Me.chkSuggestUser.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSuggestUser.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSuggestUser.Location = New System.Drawing.Point(168, 120)
		Me.chkSuggestUser.Name = "chkSuggestUser"
		Me.chkSuggestUser.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSuggestUser.Size = New System.Drawing.Size(280, 33)
		Me.chkSuggestUser.TabIndex = 4
		Me.chkSuggestUser.Text = "Anmeldename merken"
		Me.chkSuggestUser.UseVisualStyleBackColor = False
		Me.chkSuggestUser.Visible = False
		Me.txtCity.AcceptsReturn = True
		Me.txtCity.BackColor = System.Drawing.SystemColors.Window
		Me.txtCity.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCity.Location = New System.Drawing.Point(168, 88)
		Me.txtCity.MaxLength = 0
		Me.txtCity.Name = "txtCity"
		Me.txtCity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCity.Size = New System.Drawing.Size(280, 24)
		Me.txtCity.TabIndex = 3
		Me.txtCity.Tag = "CLR"
		Me.txtEnterprise.AcceptsReturn = True
		Me.txtEnterprise.BackColor = System.Drawing.SystemColors.Window
		Me.txtEnterprise.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEnterprise.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEnterprise.Location = New System.Drawing.Point(168, 48)
		Me.txtEnterprise.MaxLength = 0
		Me.txtEnterprise.Name = "txtEnterprise"
		Me.txtEnterprise.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEnterprise.Size = New System.Drawing.Size(280, 24)
		Me.txtEnterprise.TabIndex = 1
		Me.txtEnterprise.Tag = "CLR"
		Me.txtName.AcceptsReturn = True
		Me.txtName.BackColor = System.Drawing.SystemColors.Window
		Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtName.Location = New System.Drawing.Point(168, 8)
		Me.txtName.MaxLength = 0
		Me.txtName.Name = "txtName"
		Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtName.Size = New System.Drawing.Size(280, 24)
		Me.txtName.TabIndex = 0
		Me.txtName.Tag = "CLR"
		Me.cmdUserOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdUserOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUserOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUserOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUserOK.Location = New System.Drawing.Point(168, 212)
		Me.cmdUserOK.Name = "cmdUserOK"
		Me.cmdUserOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUserOK.Size = New System.Drawing.Size(138, 33)
		Me.cmdUserOK.TabIndex = 5
		Me.cmdUserOK.Tag = "LR"
		Me.cmdUserOK.Text = "&OK"
		Me.cmdUserOK.UseVisualStyleBackColor = False
		Me.lblEichbeamter.BackColor = System.Drawing.Color.Transparent
		Me.lblEichbeamter.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEichbeamter.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEichbeamter.Location = New System.Drawing.Point(8, 184)
		Me.lblEichbeamter.Name = "lblEichbeamter"
		Me.lblEichbeamter.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEichbeamter.Size = New System.Drawing.Size(449, 25)
		Me.lblEichbeamter.TabIndex = 11
		Me.lblEichbeamter.Text = "Prüfpersonal: "
		Me.lblEichamt.BackColor = System.Drawing.Color.Transparent
		Me.lblEichamt.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEichamt.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEichamt.Location = New System.Drawing.Point(8, 156)
		Me.lblEichamt.Name = "lblEichamt"
		Me.lblEichamt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEichamt.Size = New System.Drawing.Size(449, 25)
		Me.lblEichamt.TabIndex = 10
		Me.lblEichamt.Text = "Prüfstelle: "
		Me.lblName.BackColor = System.Drawing.Color.Transparent
		Me.lblName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblName.Location = New System.Drawing.Point(11, 8)
		Me.lblName.Name = "lblName"
		Me.lblName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblName.Size = New System.Drawing.Size(150, 25)
		Me.lblName.TabIndex = 6
		Me.lblName.Tag = "CLR"
		Me.lblName.Text = "Name:"
		Me.lblName.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblCity.BackColor = System.Drawing.SystemColors.Control
		Me.lblCity.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCity.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCity.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCity.Location = New System.Drawing.Point(16, 92)
		Me.lblCity.Name = "lblCity"
		Me.lblCity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCity.Size = New System.Drawing.Size(113, 25)
		Me.lblCity.TabIndex = 5
		Me.lblCity.Tag = "CLR"
		Me.lblCity.Text = "Messort:"
		Me.lblCity.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblEnterprise.BackColor = System.Drawing.Color.Transparent
		Me.lblEnterprise.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEnterprise.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEnterprise.Location = New System.Drawing.Point(11, 48)
		Me.lblEnterprise.Name = "lblEnterprise"
		Me.lblEnterprise.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEnterprise.Size = New System.Drawing.Size(150, 25)
		Me.lblEnterprise.TabIndex = 4
		Me.lblEnterprise.Tag = "CLR"
		Me.lblEnterprise.Text = "Firma:"
		Me.lblEnterprise.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Button1.Location = New System.Drawing.Point(328, 330)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(96, 43)
		Me.Button1.TabIndex = 12
		Me.Button1.Text = "Button1"
		Me.Button1.UseVisualStyleBackColor = True
		Me.TextBox1.Location = New System.Drawing.Point(77, 305)
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.Size = New System.Drawing.Size(100, 24)
		Me.TextBox1.TabIndex = 13
		Me.TextBox2.Location = New System.Drawing.Point(77, 349)
		Me.TextBox2.Name = "TextBox2"
		Me.TextBox2.Size = New System.Drawing.Size(100, 24)
		Me.TextBox2.TabIndex = 14
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(74, 386)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(133, 25)
		Me.Label1.TabIndex = 15
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(12, 305)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(36, 25)
		Me.Label2.TabIndex = 16
		Me.Label2.Text = "P"
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(12, 348)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(36, 25)
		Me.Label3.TabIndex = 17
		Me.Label3.Text = "T"
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(74, 430)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(133, 25)
		Me.Label4.TabIndex = 18
		Me.AcceptButton = Me.cmdUserOK
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.ClientSize = New System.Drawing.Size(462, 253)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.TextBox2)
		Me.Controls.Add(Me.TextBox1)
		Me.Controls.Add(Me.Button1)
		Me.Controls.Add(Me.cmd_Cancel)
		Me.Controls.Add(Me.cmdMeasurePlace)
		Me.Controls.Add(Me.chkSuggestUser)
		Me.Controls.Add(Me.txtCity)
		Me.Controls.Add(Me.txtEnterprise)
		Me.Controls.Add(Me.txtName)
		Me.Controls.Add(Me.cmdUserOK)
		Me.Controls.Add(Me.lblEichbeamter)
		Me.Controls.Add(Me.lblEichamt)
		Me.Controls.Add(Me.lblName)
		Me.Controls.Add(Me.lblCity)
		Me.Controls.Add(Me.lblEnterprise)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(191, 264)
		Me.Name = "frmUser"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Benutzereingabe"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
#End Region 
End Class
