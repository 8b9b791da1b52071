<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModemSettings
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Call InitControls()
		MdiParent = MymdiVC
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
	Public WithEvents cboModemBaudrate As System.Windows.Forms.ComboBox
	Public WithEvents txtAmt As System.Windows.Forms.TextBox
	Public WithEvents lblAmt As System.Windows.Forms.Label
	Public WithEvents cboModemInterface As System.Windows.Forms.ComboBox
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents optPulsedial As System.Windows.Forms.RadioButton
	Public WithEvents optFrequencyDial As System.Windows.Forms.RadioButton
	Public WithEvents cntDialtype As System.Windows.Forms.GroupBox
	Public WithEvents optIniString1 As System.Windows.Forms.RadioButton
	Public WithEvents txtIni2 As System.Windows.Forms.TextBox
	Public WithEvents txtIni1 As System.Windows.Forms.TextBox
	Public WithEvents optIniString2 As System.Windows.Forms.RadioButton
	Public WithEvents cntInitializationString As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cboModemBaudrate = New System.Windows.Forms.ComboBox
		Me.txtAmt = New System.Windows.Forms.TextBox
		Me.lblAmt = New System.Windows.Forms.Label
		Me.cboModemInterface = New System.Windows.Forms.ComboBox
		Me.cmdSave = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cntDialtype = New System.Windows.Forms.GroupBox
		Me.optPulsedial = New System.Windows.Forms.RadioButton
		Me.optFrequencyDial = New System.Windows.Forms.RadioButton
		Me.cntInitializationString = New System.Windows.Forms.GroupBox
		Me.optIniString1 = New System.Windows.Forms.RadioButton
		Me.txtIni2 = New System.Windows.Forms.TextBox
		Me.txtIni1 = New System.Windows.Forms.TextBox
		Me.optIniString2 = New System.Windows.Forms.RadioButton
		Me.lblBaudrate = New System.Windows.Forms.Label
		Me.lblSchnittstelle = New System.Windows.Forms.Label
		Me.cntDialtype.SuspendLayout()
		Me.cntInitializationString.SuspendLayout()
		Me.SuspendLayout()
		Me.cboModemBaudrate.BackColor = System.Drawing.SystemColors.Window
		Me.cboModemBaudrate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboModemBaudrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboModemBaudrate.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboModemBaudrate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboModemBaudrate.Location = New System.Drawing.Point(270, 41)
		Me.cboModemBaudrate.Name = "cboModemBaudrate"
		Me.cboModemBaudrate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboModemBaudrate.Size = New System.Drawing.Size(120, 30)
		Me.cboModemBaudrate.TabIndex = 2
		Me.cboModemBaudrate.Tag = "CLRH"
		Me.txtAmt.AcceptsReturn = True
		Me.txtAmt.BackColor = System.Drawing.SystemColors.Window
		Me.txtAmt.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAmt.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAmt.Location = New System.Drawing.Point(270, 71)
		Me.txtAmt.MaxLength = 0
		Me.txtAmt.Name = "txtAmt"
		Me.txtAmt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAmt.Size = New System.Drawing.Size(121, 24)
		Me.txtAmt.TabIndex = 3
		Me.txtAmt.Tag = "C"
		Me.txtAmt.Text = "AT &F0 E0 X3"
		Me.lblAmt.BackColor = System.Drawing.Color.Transparent
		Me.lblAmt.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAmt.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAmt.Location = New System.Drawing.Point(13, 68)
		Me.lblAmt.Name = "lblAmt"
		Me.lblAmt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAmt.Size = New System.Drawing.Size(201, 25)
		Me.lblAmt.TabIndex = 13
		Me.lblAmt.Text = "Amtholung:"
		Me.cboModemInterface.BackColor = System.Drawing.SystemColors.Window
		Me.cboModemInterface.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboModemInterface.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboModemInterface.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboModemInterface.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboModemInterface.Location = New System.Drawing.Point(270, 10)
		Me.cboModemInterface.Name = "cboModemInterface"
		Me.cboModemInterface.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboModemInterface.Size = New System.Drawing.Size(120, 30)
		Me.cboModemInterface.TabIndex = 1
		Me.cboModemInterface.Tag = "CLRH"
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(12, 192)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(183, 33)
		Me.cmdSave.TabIndex = 11
		Me.cmdSave.Tag = "CLR"
		Me.cmdSave.Text = "&OK"
		Me.cmdSave.UseVisualStyleBackColor = False
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(207, 192)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(183, 33)
		Me.cmdCancel.TabIndex = 12
		Me.cmdCancel.Tag = "CLR"
		Me.cmdCancel.Text = "&Abbrechen"
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.cntDialtype.BackColor = System.Drawing.Color.Transparent
		Me.cntDialtype.Controls.Add(optPulsedial)
		Me.cntDialtype.Controls.Add(optFrequencyDial)
		Me.cntDialtype.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cntDialtype.Location = New System.Drawing.Point(270, 99)
		Me.cntDialtype.Name = "cntDialtype"
		Me.cntDialtype.Padding = New System.Windows.Forms.Padding(0)
		Me.cntDialtype.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cntDialtype.Size = New System.Drawing.Size(120, 87)
		Me.cntDialtype.TabIndex = 8
		Me.cntDialtype.TabStop = False
		Me.cntDialtype.Tag = "CLR"
		Me.cntDialtype.Text = "Wählverfahren"
		Me.optPulsedial.BackColor = System.Drawing.Color.Transparent
		Me.optPulsedial.Cursor = System.Windows.Forms.Cursors.Default
		Me.optPulsedial.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPulsedial.Location = New System.Drawing.Point(11, 58)
		Me.optPulsedial.Name = "optPulsedial"
		Me.optPulsedial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optPulsedial.Size = New System.Drawing.Size(116, 20)
		Me.optPulsedial.TabIndex = 10
		Me.optPulsedial.TabStop = True
		Me.optPulsedial.Tag = "C"
		Me.optPulsedial.Text = "&Pulswahl"
		Me.optPulsedial.UseVisualStyleBackColor = False
		Me.optFrequencyDial.BackColor = System.Drawing.Color.Transparent
		Me.optFrequencyDial.Checked = True
		Me.optFrequencyDial.Cursor = System.Windows.Forms.Cursors.Default
		Me.optFrequencyDial.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optFrequencyDial.Location = New System.Drawing.Point(11, 27)
		Me.optFrequencyDial.Name = "optFrequencyDial"
		Me.optFrequencyDial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optFrequencyDial.Size = New System.Drawing.Size(116, 20)
		Me.optFrequencyDial.TabIndex = 9
		Me.optFrequencyDial.TabStop = True
		Me.optFrequencyDial.Tag = "C"
		Me.optFrequencyDial.Text = "&Tonwahl"
		Me.optFrequencyDial.UseVisualStyleBackColor = False
		Me.cntInitializationString.BackColor = System.Drawing.Color.Transparent
		Me.cntInitializationString.Controls.Add(optIniString1)
		Me.cntInitializationString.Controls.Add(txtIni2)
		Me.cntInitializationString.Controls.Add(txtIni1)
		Me.cntInitializationString.Controls.Add(optIniString2)
		Me.cntInitializationString.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cntInitializationString.Location = New System.Drawing.Point(12, 99)
		Me.cntInitializationString.Name = "cntInitializationString"
		Me.cntInitializationString.Padding = New System.Windows.Forms.Padding(0)
		Me.cntInitializationString.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cntInitializationString.Size = New System.Drawing.Size(252, 87)
		Me.cntInitializationString.TabIndex = 0
		Me.cntInitializationString.TabStop = False
		Me.cntInitializationString.Tag = "CLR"
		Me.cntInitializationString.Text = "&Initialisierungs-String "
		Me.optIniString1.BackColor = System.Drawing.Color.Transparent
		Me.optIniString1.Checked = True
		Me.optIniString1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optIniString1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optIniString1.Location = New System.Drawing.Point(16, 27)
		Me.optIniString1.Name = "optIniString1"
		Me.optIniString1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optIniString1.Size = New System.Drawing.Size(81, 25)
		Me.optIniString1.TabIndex = 4
		Me.optIniString1.TabStop = True
		Me.optIniString1.Tag = "C"
		Me.optIniString1.Text = "String 1:"
		Me.optIniString1.UseVisualStyleBackColor = False
		Me.txtIni2.AcceptsReturn = True
		Me.txtIni2.BackColor = System.Drawing.SystemColors.Window
		Me.txtIni2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtIni2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtIni2.Location = New System.Drawing.Point(97, 55)
		Me.txtIni2.MaxLength = 0
		Me.txtIni2.Name = "txtIni2"
		Me.txtIni2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtIni2.Size = New System.Drawing.Size(144, 24)
		Me.txtIni2.TabIndex = 7
		Me.txtIni2.Tag = "C"
		Me.txtIni2.Text = "AT &F0 E0 X3"
		Me.txtIni1.AcceptsReturn = True
		Me.txtIni1.BackColor = System.Drawing.SystemColors.Window
		Me.txtIni1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtIni1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtIni1.Location = New System.Drawing.Point(97, 25)
		Me.txtIni1.MaxLength = 0
		Me.txtIni1.Name = "txtIni1"
		Me.txtIni1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtIni1.Size = New System.Drawing.Size(144, 24)
		Me.txtIni1.TabIndex = 6
		Me.txtIni1.Tag = "C"
		Me.txtIni1.Text = "AT"
		Me.optIniString2.BackColor = System.Drawing.Color.Transparent
		Me.optIniString2.Cursor = System.Windows.Forms.Cursors.Default
		Me.optIniString2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optIniString2.Location = New System.Drawing.Point(16, 56)
		Me.optIniString2.Name = "optIniString2"
		Me.optIniString2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optIniString2.Size = New System.Drawing.Size(81, 25)
		Me.optIniString2.TabIndex = 5
		Me.optIniString2.TabStop = True
		Me.optIniString2.Tag = "C"
		Me.optIniString2.Text = "String 2:"
		Me.optIniString2.UseVisualStyleBackColor = False
		Me.lblBaudrate.AutoSize = True
		Me.lblBaudrate.Location = New System.Drawing.Point(13, 41)
		Me.lblBaudrate.Name = "lblBaudrate"
		Me.lblBaudrate.Size = New System.Drawing.Size(174, 18)
		Me.lblBaudrate.TabIndex = 17
		Me.lblBaudrate.Text = "Baudrate  PC<->Modem:"
		Me.lblSchnittstelle.AutoSize = True
		Me.lblSchnittstelle.Location = New System.Drawing.Point(12, 10)
		Me.lblSchnittstelle.Name = "lblSchnittstelle"
		Me.lblSchnittstelle.Size = New System.Drawing.Size(91, 18)
		Me.lblSchnittstelle.TabIndex = 18
		Me.lblSchnittstelle.Text = "Schnittstelle:"
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.CancelButton = cmdCancel
		Me.ClientSize = New System.Drawing.Size(400, 236)
		Me.Controls.Add(txtAmt)
		Me.Controls.Add(lblSchnittstelle)
		Me.Controls.Add(lblAmt)
		Me.Controls.Add(lblBaudrate)
		Me.Controls.Add(cboModemBaudrate)
		Me.Controls.Add(cboModemInterface)
		Me.Controls.Add(cmdSave)
		Me.Controls.Add(cmdCancel)
		Me.Controls.Add(cntDialtype)
		Me.Controls.Add(cntInitializationString)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(148, 141)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmModemSettings"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
		Me.Text = "Modem-Übertragung"
		Me.cntDialtype.ResumeLayout(False)
		Me.cntInitializationString.ResumeLayout(False)
		Me.cntInitializationString.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
	Friend WithEvents lblBaudrate As System.Windows.Forms.Label
	Friend WithEvents lblSchnittstelle As System.Windows.Forms.Label
#End Region 
End Class
