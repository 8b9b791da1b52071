<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParamEnter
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents dtpTime As System.Windows.Forms.DateTimePicker
	Public WithEvents cboBaudrate As System.Windows.Forms.ComboBox
	Public WithEvents chkValue As System.Windows.Forms.CheckBox
	Public WithEvents cboImpulsionFunction As System.Windows.Forms.ComboBox
	Public WithEvents cboImpulsionValue As System.Windows.Forms.ComboBox
	Public WithEvents chkactDate As System.Windows.Forms.CheckBox
	Public WithEvents cboTRange As System.Windows.Forms.ComboBox
	Public WithEvents cboRange As System.Windows.Forms.ComboBox
	Public WithEvents txtValue As System.Windows.Forms.TextBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents dtpDate As System.Windows.Forms.DateTimePicker
	Public WithEvents lblDescription As System.Windows.Forms.Label
	Public WithEvents lblValue As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.dtpTime = New System.Windows.Forms.DateTimePicker()
		Me.cboBaudrate = New System.Windows.Forms.ComboBox()
		Me.chkValue = New System.Windows.Forms.CheckBox()
		Me.cboImpulsionFunction = New System.Windows.Forms.ComboBox()
		Me.cboImpulsionValue = New System.Windows.Forms.ComboBox()
		Me.chkactDate = New System.Windows.Forms.CheckBox()
		Me.cboTRange = New System.Windows.Forms.ComboBox()
		Me.cboRange = New System.Windows.Forms.ComboBox()
		Me.txtValue = New System.Windows.Forms.TextBox()
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.dtpDate = New System.Windows.Forms.DateTimePicker()
		Me.lblDescription = New System.Windows.Forms.Label()
		Me.lblValue = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'dtpTime
		'
		Me.dtpTime.CustomFormat = "HH:mm"
		Me.dtpTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtpTime.Location = New System.Drawing.Point(416, 48)
		Me.dtpTime.Name = "dtpTime"
		Me.dtpTime.Size = New System.Drawing.Size(81, 24)
		Me.dtpTime.TabIndex = 13
		Me.dtpTime.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
		Me.dtpTime.Visible = False
		'
		'cboBaudrate
		'
		Me.cboBaudrate.BackColor = System.Drawing.SystemColors.Window
		Me.cboBaudrate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBaudrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBaudrate.Font = New System.Drawing.Font("Arial", 14.4!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBaudrate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBaudrate.Location = New System.Drawing.Point(80, 96)
		Me.cboBaudrate.Name = "cboBaudrate"
		Me.cboBaudrate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBaudrate.Size = New System.Drawing.Size(113, 30)
		Me.cboBaudrate.TabIndex = 12
		Me.cboBaudrate.Tag = "CLRH"
		Me.cboBaudrate.Visible = False
		'
		'chkValue
		'
		Me.chkValue.BackColor = System.Drawing.SystemColors.Control
		Me.chkValue.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkValue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkValue.Location = New System.Drawing.Point(328, 56)
		Me.chkValue.Name = "chkValue"
		Me.chkValue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkValue.Size = New System.Drawing.Size(161, 25)
		Me.chkValue.TabIndex = 11
		Me.chkValue.Text = "Ein"
		Me.chkValue.UseVisualStyleBackColor = False
		Me.chkValue.Visible = False
		'
		'cboImpulsionFunction
		'
		Me.cboImpulsionFunction.BackColor = System.Drawing.SystemColors.Window
		Me.cboImpulsionFunction.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboImpulsionFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboImpulsionFunction.Font = New System.Drawing.Font("Arial", 14.4!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboImpulsionFunction.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboImpulsionFunction.Location = New System.Drawing.Point(296, 48)
		Me.cboImpulsionFunction.Name = "cboImpulsionFunction"
		Me.cboImpulsionFunction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboImpulsionFunction.Size = New System.Drawing.Size(201, 30)
		Me.cboImpulsionFunction.TabIndex = 10
		Me.cboImpulsionFunction.Tag = "CLRH IMPULSIONFUNCTIONPORT1"
		Me.cboImpulsionFunction.Visible = False
		'
		'cboImpulsionValue
		'
		Me.cboImpulsionValue.BackColor = System.Drawing.SystemColors.Window
		Me.cboImpulsionValue.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboImpulsionValue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboImpulsionValue.Font = New System.Drawing.Font("Arial", 14.4!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboImpulsionValue.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboImpulsionValue.Location = New System.Drawing.Point(368, 48)
		Me.cboImpulsionValue.Name = "cboImpulsionValue"
		Me.cboImpulsionValue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboImpulsionValue.Size = New System.Drawing.Size(97, 30)
		Me.cboImpulsionValue.TabIndex = 9
		Me.cboImpulsionValue.Tag = "CLRH IMPULSIONVALUEPORT1"
		Me.cboImpulsionValue.Visible = False
		'
		'chkactDate
		'
		Me.chkactDate.BackColor = System.Drawing.SystemColors.Control
		Me.chkactDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkactDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkactDate.Location = New System.Drawing.Point(112, 56)
		Me.chkactDate.Name = "chkactDate"
		Me.chkactDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkactDate.Size = New System.Drawing.Size(153, 25)
		Me.chkactDate.TabIndex = 8
		Me.chkactDate.Text = "Aktuelle Zeit"
		Me.chkactDate.UseVisualStyleBackColor = False
		Me.chkactDate.Visible = False
		'
		'cboTRange
		'
		Me.cboTRange.BackColor = System.Drawing.SystemColors.Window
		Me.cboTRange.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboTRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTRange.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboTRange.Items.AddRange(New Object(){"-25 -  60", "-25 -100", "-10 -  60", "  -5 -  35", "    0 -  24", "         frei"})
		Me.cboTRange.Location = New System.Drawing.Point(360, 48)
		Me.cboTRange.Name = "cboTRange"
		Me.cboTRange.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboTRange.Size = New System.Drawing.Size(105, 26)
		Me.cboTRange.TabIndex = 7
		Me.cboTRange.Tag = "TRANGE"
		Me.cboTRange.Visible = False
		'
		'cboRange
		'
		Me.cboRange.BackColor = System.Drawing.SystemColors.Window
		Me.cboRange.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboRange.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboRange.Location = New System.Drawing.Point(344, 48)
		Me.cboRange.Name = "cboRange"
		Me.cboRange.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboRange.Size = New System.Drawing.Size(121, 26)
		Me.cboRange.TabIndex = 6
		Me.cboRange.Tag = "PRANGE"
		Me.cboRange.Visible = False
		'
		'txtValue
		'
		Me.txtValue.AcceptsReturn = True
		Me.txtValue.BackColor = System.Drawing.SystemColors.Window
		Me.txtValue.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtValue.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtValue.Location = New System.Drawing.Point(144, 48)
		Me.txtValue.MaxLength = 0
		Me.txtValue.Name = "txtValue"
		Me.txtValue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtValue.Size = New System.Drawing.Size(353, 24)
		Me.txtValue.TabIndex = 0
		Me.txtValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtValue.Visible = False
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(232, 96)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(129, 33)
		Me.cmdOK.TabIndex = 2
		Me.cmdOK.Text = "OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.CausesValidation = False
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(376, 96)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(121, 33)
		Me.cmdCancel.TabIndex = 1
		Me.cmdCancel.Text = "Abbrechen"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'dtpDate
		'
		Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
		Me.dtpDate.Location = New System.Drawing.Point(282, 48)
		Me.dtpDate.Name = "dtpDate"
		Me.dtpDate.Size = New System.Drawing.Size(113, 24)
		Me.dtpDate.TabIndex = 5
		Me.dtpDate.Visible = False
		'
		'lblDescription
		'
		Me.lblDescription.BackColor = System.Drawing.SystemColors.Control
		Me.lblDescription.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDescription.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDescription.Location = New System.Drawing.Point(8, 16)
		Me.lblDescription.Name = "lblDescription"
		Me.lblDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDescription.Size = New System.Drawing.Size(449, 25)
		Me.lblDescription.TabIndex = 4
		'
		'lblValue
		'
		Me.lblValue.BackColor = System.Drawing.SystemColors.Control
		Me.lblValue.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblValue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblValue.Location = New System.Drawing.Point(8, 56)
		Me.lblValue.Name = "lblValue"
		Me.lblValue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblValue.Size = New System.Drawing.Size(105, 25)
		Me.lblValue.TabIndex = 3
		Me.lblValue.Text = "Wert:"
		'
		'frmParamEnter
		'
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(503, 138)
		Me.Controls.Add(Me.dtpDate)
		Me.Controls.Add(Me.dtpTime)
		Me.Controls.Add(Me.cboBaudrate)
		Me.Controls.Add(Me.chkValue)
		Me.Controls.Add(Me.cboImpulsionFunction)
		Me.Controls.Add(Me.cboImpulsionValue)
		Me.Controls.Add(Me.chkactDate)
		Me.Controls.Add(Me.cboTRange)
		Me.Controls.Add(Me.cboRange)
		Me.Controls.Add(Me.txtValue)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.lblDescription)
		Me.Controls.Add(Me.lblValue)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(4, 24)
		Me.Name = "frmParamEnter"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Parameter eintragen/ändern"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
