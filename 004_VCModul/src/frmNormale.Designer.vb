<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Friend Partial Class frmNormale
#Region "Windows Form Designer generated code "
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
	Public WithEvents txtdeviceID As System.Windows.Forms.TextBox
	Public WithEvents txtTestResult As System.Windows.Forms.TextBox
	Public WithEvents _cmdAuto_1 As System.Windows.Forms.Button
	Public WithEvents _cmdAuto_0 As System.Windows.Forms.Button
	Public WithEvents _cmdAuto_2 As System.Windows.Forms.Button
	Public WithEvents _cboBaudrate_3 As System.Windows.Forms.ComboBox
	Public WithEvents _cboInterface_3 As System.Windows.Forms.ComboBox
	Public WithEvents _cboBaudrate_2 As System.Windows.Forms.ComboBox
	Public WithEvents _cboInterface_2 As System.Windows.Forms.ComboBox
	Public WithEvents _cboBaudrate_1 As System.Windows.Forms.ComboBox
	Public WithEvents _cboInterface_1 As System.Windows.Forms.ComboBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents _cboNormal_3 As System.Windows.Forms.ComboBox
	Public WithEvents _cboNormal_2 As System.Windows.Forms.ComboBox
	Public WithEvents _cboNormal_1 As System.Windows.Forms.ComboBox
	Public WithEvents lblEinheit As System.Windows.Forms.Label
	Public WithEvents lbldeviceID As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblTest As System.Windows.Forms.Label
	Public WithEvents _lblInterface_3 As System.Windows.Forms.Label
	Public WithEvents _lblBaudrate_3 As System.Windows.Forms.Label
	Public WithEvents _lblInterface_2 As System.Windows.Forms.Label
	Public WithEvents _lblBaudrate_2 As System.Windows.Forms.Label
	Public WithEvents _lblInterface_1 As System.Windows.Forms.Label
	Public WithEvents _lblBaudrate_1 As System.Windows.Forms.Label
	Public WithEvents _lblNormal_3 As System.Windows.Forms.Label
	Public WithEvents _lblNormal_2 As System.Windows.Forms.Label
	Public WithEvents _lblNormal_1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtdeviceID = New System.Windows.Forms.TextBox()
        Me.txtTestResult = New System.Windows.Forms.TextBox()
        Me._cmdAuto_1 = New System.Windows.Forms.Button()
        Me._cmdAuto_0 = New System.Windows.Forms.Button()
        Me._cmdAuto_2 = New System.Windows.Forms.Button()
        Me._cboBaudrate_3 = New System.Windows.Forms.ComboBox()
        Me._cboInterface_3 = New System.Windows.Forms.ComboBox()
        Me._cboBaudrate_2 = New System.Windows.Forms.ComboBox()
        Me._cboInterface_2 = New System.Windows.Forms.ComboBox()
        Me._cboBaudrate_1 = New System.Windows.Forms.ComboBox()
        Me._cboInterface_1 = New System.Windows.Forms.ComboBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me._cboNormal_3 = New System.Windows.Forms.ComboBox()
        Me._cboNormal_2 = New System.Windows.Forms.ComboBox()
        Me._cboNormal_1 = New System.Windows.Forms.ComboBox()
        Me.lblEinheit = New System.Windows.Forms.Label()
        Me.lbldeviceID = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTest = New System.Windows.Forms.Label()
        Me._lblInterface_3 = New System.Windows.Forms.Label()
        Me._lblBaudrate_3 = New System.Windows.Forms.Label()
        Me._lblInterface_2 = New System.Windows.Forms.Label()
        Me._lblBaudrate_2 = New System.Windows.Forms.Label()
        Me._lblInterface_1 = New System.Windows.Forms.Label()
        Me._lblBaudrate_1 = New System.Windows.Forms.Label()
        Me._lblNormal_3 = New System.Windows.Forms.Label()
        Me._lblNormal_2 = New System.Windows.Forms.Label()
        Me._lblNormal_1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtdeviceID
        '
        Me.txtdeviceID.AcceptsReturn = True
        Me.txtdeviceID.BackColor = System.Drawing.SystemColors.Window
        Me.txtdeviceID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtdeviceID.Enabled = False
        Me.txtdeviceID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtdeviceID.Location = New System.Drawing.Point(115, 285)
        Me.txtdeviceID.MaxLength = 0
        Me.txtdeviceID.Name = "txtdeviceID"
        Me.txtdeviceID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtdeviceID.Size = New System.Drawing.Size(121, 24)
        Me.txtdeviceID.TabIndex = 26
        '
        'txtTestResult
        '
        Me.txtTestResult.AcceptsReturn = True
        Me.txtTestResult.BackColor = System.Drawing.SystemColors.Window
        Me.txtTestResult.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTestResult.Enabled = False
        Me.txtTestResult.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTestResult.Location = New System.Drawing.Point(115, 253)
        Me.txtTestResult.MaxLength = 0
        Me.txtTestResult.Name = "txtTestResult"
        Me.txtTestResult.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTestResult.Size = New System.Drawing.Size(121, 24)
        Me.txtTestResult.TabIndex = 24
        '
        ' _cmdAuto_1
        '
        Me._cmdAuto_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdAuto_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdAuto_1.Enabled = False
        Me._cmdAuto_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdAuto_1.Location = New System.Drawing.Point(32, 133)
        Me._cmdAuto_1.Name = "_cmdAuto_1"
        Me._cmdAuto_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAuto_1.Size = New System.Drawing.Size(25, 25)
        Me._cmdAuto_1.TabIndex = 6
        Me._cmdAuto_1.Text = "A"
        Me._cmdAuto_1.UseVisualStyleBackColor = False
        '
        ' _cmdAuto_0
        '
        Me._cmdAuto_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdAuto_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdAuto_0.Enabled = False
        Me._cmdAuto_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdAuto_0.Location = New System.Drawing.Point(32, 53)
        Me._cmdAuto_0.Name = "_cmdAuto_0"
        Me._cmdAuto_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAuto_0.Size = New System.Drawing.Size(25, 25)
        Me._cmdAuto_0.TabIndex = 2
        Me._cmdAuto_0.Text = "A"
        Me._cmdAuto_0.UseVisualStyleBackColor = False
        '
        ' _cmdAuto_2
        '
        Me._cmdAuto_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdAuto_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdAuto_2.Enabled = False
        Me._cmdAuto_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdAuto_2.Location = New System.Drawing.Point(32, 213)
        Me._cmdAuto_2.Name = "_cmdAuto_2"
        Me._cmdAuto_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAuto_2.Size = New System.Drawing.Size(25, 25)
        Me._cmdAuto_2.TabIndex = 10
        Me._cmdAuto_2.Text = "A"
        Me._cmdAuto_2.UseVisualStyleBackColor = False
        '
        ' _cboBaudrate_3
        '
        Me._cboBaudrate_3.BackColor = System.Drawing.SystemColors.Window
        Me._cboBaudrate_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboBaudrate_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboBaudrate_3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboBaudrate_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboBaudrate_3.Location = New System.Drawing.Point(496, 216)
        Me._cboBaudrate_3.Name = "_cboBaudrate_3"
        Me._cboBaudrate_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboBaudrate_3.Size = New System.Drawing.Size(113, 30)
        Me._cboBaudrate_3.TabIndex = 12
        Me._cboBaudrate_3.Tag = "CLRH"
        '
        ' _cboInterface_3
        '
        Me._cboInterface_3.BackColor = System.Drawing.SystemColors.Window
        Me._cboInterface_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboInterface_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboInterface_3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboInterface_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboInterface_3.Location = New System.Drawing.Point(256, 216)
        Me._cboInterface_3.Name = "_cboInterface_3"
        Me._cboInterface_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboInterface_3.Size = New System.Drawing.Size(97, 30)
        Me._cboInterface_3.TabIndex = 11
        Me._cboInterface_3.Tag = "CLRH"
        '
        ' _cboBaudrate_2
        '
        Me._cboBaudrate_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboBaudrate_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboBaudrate_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboBaudrate_2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboBaudrate_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboBaudrate_2.Location = New System.Drawing.Point(496, 136)
        Me._cboBaudrate_2.Name = "_cboBaudrate_2"
        Me._cboBaudrate_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboBaudrate_2.Size = New System.Drawing.Size(113, 30)
        Me._cboBaudrate_2.TabIndex = 8
        Me._cboBaudrate_2.Tag = "CLRH"
        '
        ' _cboInterface_2
        '
        Me._cboInterface_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboInterface_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboInterface_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboInterface_2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboInterface_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboInterface_2.Location = New System.Drawing.Point(256, 136)
        Me._cboInterface_2.Name = "_cboInterface_2"
        Me._cboInterface_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboInterface_2.Size = New System.Drawing.Size(97, 30)
        Me._cboInterface_2.TabIndex = 7
        Me._cboInterface_2.Tag = "CLRH"
        '
        ' _cboBaudrate_1
        '
        Me._cboBaudrate_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboBaudrate_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboBaudrate_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboBaudrate_1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboBaudrate_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboBaudrate_1.Location = New System.Drawing.Point(496, 56)
        Me._cboBaudrate_1.Name = "_cboBaudrate_1"
        Me._cboBaudrate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboBaudrate_1.Size = New System.Drawing.Size(113, 30)
        Me._cboBaudrate_1.TabIndex = 4
        Me._cboBaudrate_1.Tag = "CLRH"
        '
        ' _cboInterface_1
        '
        Me._cboInterface_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboInterface_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboInterface_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboInterface_1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboInterface_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboInterface_1.Location = New System.Drawing.Point(256, 56)
        Me._cboInterface_1.Name = "_cboInterface_1"
        Me._cboInterface_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboInterface_1.Size = New System.Drawing.Size(97, 30)
        Me._cboInterface_1.TabIndex = 3
        Me._cboInterface_1.Tag = "CLRH"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(484, 276)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(125, 33)
        Me.cmdCancel.TabIndex = 14
        Me.cmdCancel.Tag = "CLR"
        Me.cmdCancel.Text = "&Abbrechen"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(356, 276)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(117, 33)
        Me.cmdOK.TabIndex = 13
        Me.cmdOK.Tag = "CLR"
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        ' _cboNormal_3
        '
        Me._cboNormal_3.BackColor = System.Drawing.SystemColors.Window
        Me._cboNormal_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboNormal_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboNormal_3.Location = New System.Drawing.Point(256, 176)
        Me._cboNormal_3.Name = "_cboNormal_3"
        Me._cboNormal_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboNormal_3.Size = New System.Drawing.Size(353, 26)
        Me._cboNormal_3.TabIndex = 9
        '
        ' _cboNormal_2
        '
        Me._cboNormal_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboNormal_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboNormal_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboNormal_2.Location = New System.Drawing.Point(256, 96)
        Me._cboNormal_2.Name = "_cboNormal_2"
        Me._cboNormal_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboNormal_2.Size = New System.Drawing.Size(353, 26)
        Me._cboNormal_2.TabIndex = 5
        '
        ' _cboNormal_1
        '
        Me._cboNormal_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboNormal_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboNormal_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboNormal_1.Location = New System.Drawing.Point(256, 16)
        Me._cboNormal_1.Name = "_cboNormal_1"
        Me._cboNormal_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboNormal_1.Size = New System.Drawing.Size(353, 26)
        Me._cboNormal_1.TabIndex = 1
        '
        'lblEinheit
        '
        Me.lblEinheit.BackColor = System.Drawing.Color.Transparent
        Me.lblEinheit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEinheit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEinheit.Location = New System.Drawing.Point(280, 256)
        Me.lblEinheit.Name = "lblEinheit"
        Me.lblEinheit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEinheit.Size = New System.Drawing.Size(57, 25)
        Me.lblEinheit.TabIndex = 28
        Me.lblEinheit.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbldeviceID
        '
        Me.lbldeviceID.BackColor = System.Drawing.Color.Transparent
        Me.lbldeviceID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbldeviceID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbldeviceID.Location = New System.Drawing.Point(8, 288)
        Me.lbldeviceID.Name = "lbldeviceID"
        Me.lbldeviceID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbldeviceID.Size = New System.Drawing.Size(137, 25)
        Me.lbldeviceID.TabIndex = 27
        Me.lbldeviceID.Text = "Geräte-ID:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 256)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(137, 25)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Testergebnis:"
        '
        'lblTest
        '
        Me.lblTest.BackColor = System.Drawing.Color.Transparent
        Me.lblTest.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTest.Location = New System.Drawing.Point(0, 16)
        Me.lblTest.Name = "lblTest"
        Me.lblTest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTest.Size = New System.Drawing.Size(89, 25)
        Me.lblTest.TabIndex = 23
        Me.lblTest.Text = "Test"
        Me.lblTest.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        ' _lblInterface_3
        '
        Me._lblInterface_3.BackColor = System.Drawing.Color.Transparent
        Me._lblInterface_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInterface_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblInterface_3.Location = New System.Drawing.Point(112, 216)
        Me._lblInterface_3.Name = "_lblInterface_3"
        Me._lblInterface_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInterface_3.Size = New System.Drawing.Size(145, 25)
        Me._lblInterface_3.TabIndex = 22
        Me._lblInterface_3.Text = "Schnittstelle:"
        '
        ' _lblBaudrate_3
        '
        Me._lblBaudrate_3.BackColor = System.Drawing.Color.Transparent
        Me._lblBaudrate_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBaudrate_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblBaudrate_3.Location = New System.Drawing.Point(360, 216)
        Me._lblBaudrate_3.Name = "_lblBaudrate_3"
        Me._lblBaudrate_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBaudrate_3.Size = New System.Drawing.Size(137, 25)
        Me._lblBaudrate_3.TabIndex = 21
        Me._lblBaudrate_3.Text = "Baudrate:"
        '
        ' _lblInterface_2
        '
        Me._lblInterface_2.BackColor = System.Drawing.Color.Transparent
        Me._lblInterface_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInterface_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblInterface_2.Location = New System.Drawing.Point(112, 136)
        Me._lblInterface_2.Name = "_lblInterface_2"
        Me._lblInterface_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInterface_2.Size = New System.Drawing.Size(145, 25)
        Me._lblInterface_2.TabIndex = 20
        Me._lblInterface_2.Text = "Schnittstelle:"
        '
        ' _lblBaudrate_2
        '
        Me._lblBaudrate_2.BackColor = System.Drawing.Color.Transparent
        Me._lblBaudrate_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBaudrate_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblBaudrate_2.Location = New System.Drawing.Point(360, 136)
        Me._lblBaudrate_2.Name = "_lblBaudrate_2"
        Me._lblBaudrate_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBaudrate_2.Size = New System.Drawing.Size(137, 25)
        Me._lblBaudrate_2.TabIndex = 19
        Me._lblBaudrate_2.Text = "Baudrate:"
        '
        ' _lblInterface_1
        '
        Me._lblInterface_1.BackColor = System.Drawing.Color.Transparent
        Me._lblInterface_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInterface_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblInterface_1.Location = New System.Drawing.Point(112, 56)
        Me._lblInterface_1.Name = "_lblInterface_1"
        Me._lblInterface_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInterface_1.Size = New System.Drawing.Size(145, 25)
        Me._lblInterface_1.TabIndex = 18
        Me._lblInterface_1.Text = "Schnittstelle:"
        '
        ' _lblBaudrate_1
        '
        Me._lblBaudrate_1.BackColor = System.Drawing.Color.Transparent
        Me._lblBaudrate_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBaudrate_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblBaudrate_1.Location = New System.Drawing.Point(360, 56)
        Me._lblBaudrate_1.Name = "_lblBaudrate_1"
        Me._lblBaudrate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBaudrate_1.Size = New System.Drawing.Size(137, 25)
        Me._lblBaudrate_1.TabIndex = 17
        Me._lblBaudrate_1.Text = "Baudrate:"
        '
        ' _lblNormal_3
        '
        Me._lblNormal_3.BackColor = System.Drawing.Color.Transparent
        Me._lblNormal_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNormal_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblNormal_3.Location = New System.Drawing.Point(112, 176)
        Me._lblNormal_3.Name = "_lblNormal_3"
        Me._lblNormal_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNormal_3.Size = New System.Drawing.Size(129, 25)
        Me._lblNormal_3.TabIndex = 16
        Me._lblNormal_3.Text = "Temperatur:"
        '
        ' _lblNormal_2
        '
        Me._lblNormal_2.BackColor = System.Drawing.Color.Transparent
        Me._lblNormal_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNormal_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblNormal_2.Location = New System.Drawing.Point(112, 96)
        Me._lblNormal_2.Name = "_lblNormal_2"
        Me._lblNormal_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNormal_2.Size = New System.Drawing.Size(137, 25)
        Me._lblNormal_2.TabIndex = 15
        Me._lblNormal_2.Text = "Druck:"
        '
        ' _lblNormal_1
        '
        Me._lblNormal_1.BackColor = System.Drawing.Color.Transparent
        Me._lblNormal_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNormal_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblNormal_1.Location = New System.Drawing.Point(112, 16)
        Me._lblNormal_1.Name = "_lblNormal_1"
        Me._lblNormal_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNormal_1.Size = New System.Drawing.Size(137, 25)
        Me._lblNormal_1.TabIndex = 0
        Me._lblNormal_1.Text = "Luftdruck:"
        '
        'frmNormale
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(624, 314)
        Me.Controls.Add(Me.txtdeviceID)
        Me.Controls.Add(Me.txtTestResult)
        Me.Controls.Add(Me._cmdAuto_1)
        Me.Controls.Add(Me._cmdAuto_0)
        Me.Controls.Add(Me._cmdAuto_2)
        Me.Controls.Add(Me._cboBaudrate_3)
        Me.Controls.Add(Me._cboInterface_3)
        Me.Controls.Add(Me._cboBaudrate_2)
        Me.Controls.Add(Me._cboInterface_2)
        Me.Controls.Add(Me._cboBaudrate_1)
        Me.Controls.Add(Me._cboInterface_1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me._cboNormal_3)
        Me.Controls.Add(Me._cboNormal_2)
        Me.Controls.Add(Me._cboNormal_1)
        Me.Controls.Add(Me.lblEinheit)
        Me.Controls.Add(Me.lbldeviceID)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTest)
        Me.Controls.Add(Me._lblInterface_3)
        Me.Controls.Add(Me._lblBaudrate_3)
        Me.Controls.Add(Me._lblInterface_2)
        Me.Controls.Add(Me._lblBaudrate_2)
        Me.Controls.Add(Me._lblInterface_1)
        Me.Controls.Add(Me._lblBaudrate_1)
        Me.Controls.Add(Me._lblNormal_3)
        Me.Controls.Add(Me._lblNormal_2)
        Me.Controls.Add(Me._lblNormal_1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNormale"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Zuordnung der Normale"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
