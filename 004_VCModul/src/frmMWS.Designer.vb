<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMWS
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.MdiParent = MymdiVC
		MymdiVC.Show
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
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdMWSPreset As System.Windows.Forms.Button
	Public WithEvents cmdMWSDelete As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents chkIECDEVICEID As System.Windows.Forms.CheckBox
	Public WithEvents txtIECPassWord As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents cntOther As System.Windows.Forms.GroupBox
	Public WithEvents optMWSNotCalibrated As System.Windows.Forms.RadioButton
	Public WithEvents optMWSCalibrated As System.Windows.Forms.RadioButton
	Public WithEvents cntMWSState As System.Windows.Forms.GroupBox
	Public WithEvents cboMP2 As System.Windows.Forms.ComboBox
	Public WithEvents cboMP1 As System.Windows.Forms.ComboBox
	Public WithEvents txtDayChange As System.Windows.Forms.TextBox
	Public WithEvents lblDayChange As System.Windows.Forms.Label
	Public WithEvents lblDayChangeUnit As System.Windows.Forms.Label
	Public WithEvents lblMP2 As System.Windows.Forms.Label
	Public WithEvents lblMP1 As System.Windows.Forms.Label
	Public WithEvents cntTimeSettings As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMWS))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdMWSPreset = New System.Windows.Forms.Button
		Me.cmdMWSDelete = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cntOther = New System.Windows.Forms.GroupBox
		Me.chkIECDEVICEID = New System.Windows.Forms.CheckBox
		Me.txtIECPassWord = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.cntMWSState = New System.Windows.Forms.GroupBox
		Me.optMWSNotCalibrated = New System.Windows.Forms.RadioButton
		Me.optMWSCalibrated = New System.Windows.Forms.RadioButton
		Me.cntTimeSettings = New System.Windows.Forms.GroupBox
		Me.cboMP2 = New System.Windows.Forms.ComboBox
		Me.cboMP1 = New System.Windows.Forms.ComboBox
		Me.txtDayChange = New System.Windows.Forms.TextBox
		Me.lblDayChange = New System.Windows.Forms.Label
		Me.lblDayChangeUnit = New System.Windows.Forms.Label
		Me.lblMP2 = New System.Windows.Forms.Label
		Me.lblMP1 = New System.Windows.Forms.Label
		Me.cntOther.SuspendLayout()
		Me.cntMWSState.SuspendLayout()
		Me.cntTimeSettings.SuspendLayout()
		Me.SuspendLayout()
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(8, 231)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(130, 33)
		Me.cmdOK.TabIndex = 50
		Me.cmdOK.Tag = "CLR"
		Me.cmdOK.Text = "&Übertragen"
		Me.cmdOK.UseVisualStyleBackColor = False
		Me.cmdMWSPreset.BackColor = System.Drawing.SystemColors.Control
		Me.cmdMWSPreset.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdMWSPreset.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdMWSPreset.Location = New System.Drawing.Point(143, 231)
		Me.cmdMWSPreset.Name = "cmdMWSPreset"
		Me.cmdMWSPreset.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdMWSPreset.Size = New System.Drawing.Size(130, 33)
		Me.cmdMWSPreset.TabIndex = 51
		Me.cmdMWSPreset.Tag = "CLR"
		Me.cmdMWSPreset.Text = "&Vorbesetzen"
		Me.cmdMWSPreset.UseVisualStyleBackColor = False
		Me.cmdMWSDelete.BackColor = System.Drawing.SystemColors.Control
		Me.cmdMWSDelete.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdMWSDelete.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdMWSDelete.Location = New System.Drawing.Point(279, 231)
		Me.cmdMWSDelete.Name = "cmdMWSDelete"
		Me.cmdMWSDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdMWSDelete.Size = New System.Drawing.Size(130, 33)
		Me.cmdMWSDelete.TabIndex = 52
		Me.cmdMWSDelete.Tag = "CLR"
		Me.cmdMWSDelete.Text = "Lös&chen"
		Me.cmdMWSDelete.UseVisualStyleBackColor = False
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(415, 231)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(130, 33)
		Me.cmdCancel.TabIndex = 53
		Me.cmdCancel.Tag = "CLR"
		Me.cmdCancel.Text = "&Abbrechen"
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.cntOther.BackColor = System.Drawing.SystemColors.Control
		Me.cntOther.Controls.Add(Me.chkIECDEVICEID)
		Me.cntOther.Controls.Add(Me.txtIECPassWord)
		Me.cntOther.Controls.Add(Me.Label1)
		Me.cntOther.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cntOther.Location = New System.Drawing.Point(8, 159)
		Me.cntOther.Name = "cntOther"
		Me.cntOther.Padding = New System.Windows.Forms.Padding(0)
		Me.cntOther.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cntOther.Size = New System.Drawing.Size(537, 65)
		Me.cntOther.TabIndex = 3
		Me.cntOther.TabStop = False
		Me.cntOther.Tag = "CLR"
		Me.cntOther.Text = "Sonstiges "
		Me.chkIECDEVICEID.BackColor = System.Drawing.SystemColors.Control
		Me.chkIECDEVICEID.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkIECDEVICEID.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkIECDEVICEID.Location = New System.Drawing.Point(16, 24)
		Me.chkIECDEVICEID.Name = "chkIECDEVICEID"
		Me.chkIECDEVICEID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkIECDEVICEID.Size = New System.Drawing.Size(210, 33)
		Me.chkIECDEVICEID.TabIndex = 5
		Me.chkIECDEVICEID.Tag = "CLR IECDEVICEID"
		Me.chkIECDEVICEID.Text = "&VC2-Kompatibilitätsmodus"
		Me.chkIECDEVICEID.UseVisualStyleBackColor = False
		Me.txtIECPassWord.AcceptsReturn = True
		Me.txtIECPassWord.BackColor = System.Drawing.SystemColors.Window
		Me.txtIECPassWord.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtIECPassWord.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtIECPassWord.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtIECPassWord.Location = New System.Drawing.Point(415, 27)
		Me.txtIECPassWord.MaxLength = 6
		Me.txtIECPassWord.Name = "txtIECPassWord"
		Me.txtIECPassWord.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtIECPassWord.Size = New System.Drawing.Size(114, 24)
		Me.txtIECPassWord.TabIndex = 6
		Me.txtIECPassWord.Tag = "DUMMYCOMMAND"
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(232, 30)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(170, 25)
		Me.Label1.TabIndex = 17
		Me.Label1.Text = "Passwort für Abfrage:"
		Me.cntMWSState.BackColor = System.Drawing.SystemColors.Control
		Me.cntMWSState.Controls.Add(Me.optMWSNotCalibrated)
		Me.cntMWSState.Controls.Add(Me.optMWSCalibrated)
		Me.cntMWSState.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cntMWSState.Location = New System.Drawing.Point(347, 8)
		Me.cntMWSState.Name = "cntMWSState"
		Me.cntMWSState.Padding = New System.Windows.Forms.Padding(0)
		Me.cntMWSState.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cntMWSState.Size = New System.Drawing.Size(198, 145)
		Me.cntMWSState.TabIndex = 2
		Me.cntMWSState.TabStop = False
		Me.cntMWSState.Tag = "CLR"
		Me.cntMWSState.Text = "MWS Status "
		Me.optMWSNotCalibrated.BackColor = System.Drawing.SystemColors.Control
		Me.optMWSNotCalibrated.Cursor = System.Windows.Forms.Cursors.Default
		Me.optMWSNotCalibrated.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optMWSNotCalibrated.Location = New System.Drawing.Point(16, 88)
		Me.optMWSNotCalibrated.Name = "optMWSNotCalibrated"
		Me.optMWSNotCalibrated.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optMWSNotCalibrated.Size = New System.Drawing.Size(166, 25)
		Me.optMWSNotCalibrated.TabIndex = 4
		Me.optMWSNotCalibrated.TabStop = True
		Me.optMWSNotCalibrated.Tag = "MWSCALIBRATIONTURNOFF"
		Me.optMWSNotCalibrated.Text = "nicht eichpflichtig"
		Me.optMWSNotCalibrated.UseVisualStyleBackColor = False
		Me.optMWSCalibrated.BackColor = System.Drawing.SystemColors.Control
		Me.optMWSCalibrated.Cursor = System.Windows.Forms.Cursors.Default
		Me.optMWSCalibrated.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optMWSCalibrated.Location = New System.Drawing.Point(16, 48)
		Me.optMWSCalibrated.Name = "optMWSCalibrated"
		Me.optMWSCalibrated.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optMWSCalibrated.Size = New System.Drawing.Size(166, 25)
		Me.optMWSCalibrated.TabIndex = 3
		Me.optMWSCalibrated.TabStop = True
		Me.optMWSCalibrated.Tag = "MWSCALIBRATIONTURNON"
		Me.optMWSCalibrated.Text = "eichpflichtig"
		Me.optMWSCalibrated.UseVisualStyleBackColor = False
		Me.cntTimeSettings.BackColor = System.Drawing.SystemColors.Control
		Me.cntTimeSettings.Controls.Add(Me.cboMP2)
		Me.cntTimeSettings.Controls.Add(Me.cboMP1)
		Me.cntTimeSettings.Controls.Add(Me.txtDayChange)
		Me.cntTimeSettings.Controls.Add(Me.lblDayChange)
		Me.cntTimeSettings.Controls.Add(Me.lblDayChangeUnit)
		Me.cntTimeSettings.Controls.Add(Me.lblMP2)
		Me.cntTimeSettings.Controls.Add(Me.lblMP1)
		Me.cntTimeSettings.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cntTimeSettings.Location = New System.Drawing.Point(8, 8)
		Me.cntTimeSettings.Name = "cntTimeSettings"
		Me.cntTimeSettings.Padding = New System.Windows.Forms.Padding(0)
		Me.cntTimeSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cntTimeSettings.Size = New System.Drawing.Size(330, 145)
		Me.cntTimeSettings.TabIndex = 0
		Me.cntTimeSettings.TabStop = False
		Me.cntTimeSettings.Tag = "CLR"
		Me.cntTimeSettings.Text = "Zeitangaben"
		Me.cboMP2.BackColor = System.Drawing.SystemColors.Window
		Me.cboMP2.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboMP2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboMP2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboMP2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboMP2.Location = New System.Drawing.Point(168, 64)
		Me.cboMP2.Name = "cboMP2"
		Me.cboMP2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboMP2.Size = New System.Drawing.Size(145, 30)
		Me.cboMP2.TabIndex = 1
		Me.cboMP2.Tag = "CLRH MP2"
		Me.cboMP1.BackColor = System.Drawing.SystemColors.Window
		Me.cboMP1.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboMP1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboMP1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboMP1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboMP1.Location = New System.Drawing.Point(168, 24)
		Me.cboMP1.Name = "cboMP1"
		Me.cboMP1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboMP1.Size = New System.Drawing.Size(145, 30)
		Me.cboMP1.TabIndex = 0
		Me.cboMP1.Tag = "CLRH MP1"
		Me.txtDayChange.AcceptsReturn = True
		Me.txtDayChange.BackColor = System.Drawing.SystemColors.Window
		Me.txtDayChange.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDayChange.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDayChange.Location = New System.Drawing.Point(224, 104)
		Me.txtDayChange.MaxLength = 0
		Me.txtDayChange.Name = "txtDayChange"
		Me.txtDayChange.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDayChange.Size = New System.Drawing.Size(41, 24)
		Me.txtDayChange.TabIndex = 2
		Me.txtDayChange.Tag = "C DAYCHANGE"
		Me.txtDayChange.Text = "20"
		Me.txtDayChange.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.lblDayChange.BackColor = System.Drawing.SystemColors.Control
		Me.lblDayChange.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDayChange.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDayChange.Location = New System.Drawing.Point(8, 107)
		Me.lblDayChange.Name = "lblDayChange"
		Me.lblDayChange.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDayChange.Size = New System.Drawing.Size(233, 25)
		Me.lblDayChange.TabIndex = 5
		Me.lblDayChange.Tag = "CLR"
		Me.lblDayChange.Text = "Tageswechsel:"
		Me.lblDayChangeUnit.BackColor = System.Drawing.SystemColors.Control
		Me.lblDayChangeUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDayChangeUnit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDayChangeUnit.Location = New System.Drawing.Point(272, 107)
		Me.lblDayChangeUnit.Name = "lblDayChangeUnit"
		Me.lblDayChangeUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDayChangeUnit.Size = New System.Drawing.Size(41, 25)
		Me.lblDayChangeUnit.TabIndex = 4
		Me.lblDayChangeUnit.Tag = "CLR"
		Me.lblDayChangeUnit.Text = "Uhr"
		Me.lblDayChangeUnit.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblMP2.BackColor = System.Drawing.SystemColors.Control
		Me.lblMP2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMP2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMP2.Location = New System.Drawing.Point(8, 69)
		Me.lblMP2.Name = "lblMP2"
		Me.lblMP2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMP2.Size = New System.Drawing.Size(153, 25)
		Me.lblMP2.TabIndex = 3
		Me.lblMP2.Tag = "CLR"
		Me.lblMP2.Text = "DS-Takt (MP2):"
		Me.lblMP1.BackColor = System.Drawing.SystemColors.Control
		Me.lblMP1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMP1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMP1.Location = New System.Drawing.Point(8, 29)
		Me.lblMP1.Name = "lblMP1"
		Me.lblMP1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMP1.Size = New System.Drawing.Size(153, 25)
		Me.lblMP1.TabIndex = 2
		Me.lblMP1.Tag = "CLR"
		Me.lblMP1.Text = "Max. Zeit (MP1):"
		Me.AcceptButton = Me.cmdCancel
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(550, 271)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdMWSPreset)
		Me.Controls.Add(Me.cmdMWSDelete)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cntOther)
		Me.Controls.Add(Me.cntMWSState)
		Me.Controls.Add(Me.cntTimeSettings)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(171, 177)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmMWS"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Messwertspeicher MWS"
		Me.cntOther.ResumeLayout(False)
		Me.cntOther.PerformLayout()
		Me.cntMWSState.ResumeLayout(False)
		Me.cntTimeSettings.ResumeLayout(False)
		Me.cntTimeSettings.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
