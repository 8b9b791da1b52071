<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPCInterfaces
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
	Public WithEvents lblHonReceiveValue As System.Windows.Forms.Label
	Public WithEvents lblHonReceive As System.Windows.Forms.Label
	Public WithEvents lblHonSendValue As System.Windows.Forms.Label
	Public WithEvents lblHonSend As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents _lblNormalValue_3 As System.Windows.Forms.Label
	Public WithEvents _lblNormal_3 As System.Windows.Forms.Label
	Public WithEvents _lblNormalValue_2 As System.Windows.Forms.Label
	Public WithEvents _lblNormal_2 As System.Windows.Forms.Label
	Public WithEvents _lblNormal_1 As System.Windows.Forms.Label
	Public WithEvents _lblNormalValue_1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents OKButton As System.Windows.Forms.Button
	Public WithEvents lblEncSend As System.Windows.Forms.Label
	Public WithEvents lblEncSendValue As System.Windows.Forms.Label
	Public WithEvents lblModemInterfaceValue As System.Windows.Forms.Label
	Public WithEvents lblModemInterface As System.Windows.Forms.Label
	Public WithEvents lblPCInterfaceValue As System.Windows.Forms.Label
	Public WithEvents lblPCInterface As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.lblHonReceiveValue = New System.Windows.Forms.Label()
        Me.lblHonReceive = New System.Windows.Forms.Label()
        Me.lblHonSendValue = New System.Windows.Forms.Label()
        Me.lblHonSend = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me._lblNormalValue_3 = New System.Windows.Forms.Label()
        Me._lblNormal_3 = New System.Windows.Forms.Label()
        Me._lblNormalValue_2 = New System.Windows.Forms.Label()
        Me._lblNormal_2 = New System.Windows.Forms.Label()
        Me._lblNormal_1 = New System.Windows.Forms.Label()
        Me._lblNormalValue_1 = New System.Windows.Forms.Label()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.lblEncSend = New System.Windows.Forms.Label()
        Me.lblEncSendValue = New System.Windows.Forms.Label()
        Me.lblModemInterfaceValue = New System.Windows.Forms.Label()
        Me.lblModemInterface = New System.Windows.Forms.Label()
        Me.lblPCInterfaceValue = New System.Windows.Forms.Label()
        Me.lblPCInterface = New System.Windows.Forms.Label()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.lblHonReceiveValue)
        Me.Frame2.Controls.Add(Me.lblHonReceive)
        Me.Frame2.Controls.Add(Me.lblHonSendValue)
        Me.Frame2.Controls.Add(Me.lblHonSend)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(16, 152)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(385, 105)
        Me.Frame2.TabIndex = 14
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Brennwert-Telegramm"
        '
        'lblHonReceiveValue
        '
        Me.lblHonReceiveValue.BackColor = System.Drawing.SystemColors.Control
        Me.lblHonReceiveValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHonReceiveValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHonReceiveValue.Location = New System.Drawing.Point(272, 64)
        Me.lblHonReceiveValue.Name = "lblHonReceiveValue"
        Me.lblHonReceiveValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHonReceiveValue.Size = New System.Drawing.Size(81, 25)
        Me.lblHonReceiveValue.TabIndex = 18
        Me.lblHonReceiveValue.Text = "n/a"
        '
        'lblHonReceive
        '
        Me.lblHonReceive.BackColor = System.Drawing.SystemColors.Control
        Me.lblHonReceive.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHonReceive.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHonReceive.Location = New System.Drawing.Point(16, 32)
        Me.lblHonReceive.Name = "lblHonReceive"
        Me.lblHonReceive.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHonReceive.Size = New System.Drawing.Size(153, 25)
        Me.lblHonReceive.TabIndex = 17
        Me.lblHonReceive.Text = "Senden:"
        '
        'lblHonSendValue
        '
        Me.lblHonSendValue.BackColor = System.Drawing.SystemColors.Control
        Me.lblHonSendValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHonSendValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHonSendValue.Location = New System.Drawing.Point(272, 32)
        Me.lblHonSendValue.Name = "lblHonSendValue"
        Me.lblHonSendValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHonSendValue.Size = New System.Drawing.Size(89, 25)
        Me.lblHonSendValue.TabIndex = 16
        Me.lblHonSendValue.Text = "n/a"
        '
        'lblHonSend
        '
        Me.lblHonSend.BackColor = System.Drawing.SystemColors.Control
        Me.lblHonSend.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHonSend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHonSend.Location = New System.Drawing.Point(16, 64)
        Me.lblHonSend.Name = "lblHonSend"
        Me.lblHonSend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHonSend.Size = New System.Drawing.Size(169, 25)
        Me.lblHonSend.TabIndex = 15
        Me.lblHonSend.Text = "Empfangen:"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me._lblNormalValue_3)
        Me.Frame1.Controls.Add(Me._lblNormal_3)
        Me.Frame1.Controls.Add(Me._lblNormalValue_2)
        Me.Frame1.Controls.Add(Me._lblNormal_2)
        Me.Frame1.Controls.Add(Me._lblNormal_1)
        Me.Frame1.Controls.Add(Me._lblNormalValue_1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(16, 272)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(385, 137)
        Me.Frame1.TabIndex = 7
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Normale"
        '
        '_lblNormalValue_3
        '
        Me._lblNormalValue_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblNormalValue_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNormalValue_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblNormalValue_3.Location = New System.Drawing.Point(272, 88)
        Me._lblNormalValue_3.Name = "_lblNormalValue_3"
        Me._lblNormalValue_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNormalValue_3.Size = New System.Drawing.Size(86, 25)
        Me._lblNormalValue_3.TabIndex = 13
        Me._lblNormalValue_3.Text = "n/a"
        '
        '_lblNormal_3
        '
        Me._lblNormal_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblNormal_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNormal_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblNormal_3.Location = New System.Drawing.Point(16, 96)
        Me._lblNormal_3.Name = "_lblNormal_3"
        Me._lblNormal_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNormal_3.Size = New System.Drawing.Size(225, 25)
        Me._lblNormal_3.TabIndex = 12
        Me._lblNormal_3.Text = "Temperatur:"
        '
        '_lblNormalValue_2
        '
        Me._lblNormalValue_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblNormalValue_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNormalValue_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblNormalValue_2.Location = New System.Drawing.Point(272, 56)
        Me._lblNormalValue_2.Name = "_lblNormalValue_2"
        Me._lblNormalValue_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNormalValue_2.Size = New System.Drawing.Size(102, 25)
        Me._lblNormalValue_2.TabIndex = 11
        Me._lblNormalValue_2.Text = "n/a"
        '
        '_lblNormal_2
        '
        Me._lblNormal_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblNormal_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNormal_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblNormal_2.Location = New System.Drawing.Point(16, 64)
        Me._lblNormal_2.Name = "_lblNormal_2"
        Me._lblNormal_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNormal_2.Size = New System.Drawing.Size(209, 25)
        Me._lblNormal_2.TabIndex = 10
        Me._lblNormal_2.Text = "Druck:"
        '
        '_lblNormal_1
        '
        Me._lblNormal_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblNormal_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNormal_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblNormal_1.Location = New System.Drawing.Point(16, 32)
        Me._lblNormal_1.Name = "_lblNormal_1"
        Me._lblNormal_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNormal_1.Size = New System.Drawing.Size(209, 25)
        Me._lblNormal_1.TabIndex = 9
        Me._lblNormal_1.Text = "Luftdruck:"
        '
        '_lblNormalValue_1
        '
        Me._lblNormalValue_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblNormalValue_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNormalValue_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblNormalValue_1.Location = New System.Drawing.Point(272, 24)
        Me._lblNormalValue_1.Name = "_lblNormalValue_1"
        Me._lblNormalValue_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNormalValue_1.Size = New System.Drawing.Size(86, 25)
        Me._lblNormalValue_1.TabIndex = 8
        Me._lblNormalValue_1.Text = "n/a"
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(160, 424)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(105, 33)
        Me.OKButton.TabIndex = 2
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'lblEncSend
        '
        Me.lblEncSend.BackColor = System.Drawing.SystemColors.Control
        Me.lblEncSend.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEncSend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEncSend.Location = New System.Drawing.Point(24, 104)
        Me.lblEncSend.Name = "lblEncSend"
        Me.lblEncSend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEncSend.Size = New System.Drawing.Size(249, 25)
        Me.lblEncSend.TabIndex = 6
        Me.lblEncSend.Text = "S1 Encoder-Telegramm"
        '
        'lblEncSendValue
        '
        Me.lblEncSendValue.BackColor = System.Drawing.SystemColors.Control
        Me.lblEncSendValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEncSendValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEncSendValue.Location = New System.Drawing.Point(288, 104)
        Me.lblEncSendValue.Name = "lblEncSendValue"
        Me.lblEncSendValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEncSendValue.Size = New System.Drawing.Size(89, 25)
        Me.lblEncSendValue.TabIndex = 5
        Me.lblEncSendValue.Text = "n/a"
        '
        'lblModemInterfaceValue
        '
        Me.lblModemInterfaceValue.BackColor = System.Drawing.SystemColors.Control
        Me.lblModemInterfaceValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModemInterfaceValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblModemInterfaceValue.Location = New System.Drawing.Point(288, 64)
        Me.lblModemInterfaceValue.Name = "lblModemInterfaceValue"
        Me.lblModemInterfaceValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModemInterfaceValue.Size = New System.Drawing.Size(89, 25)
        Me.lblModemInterfaceValue.TabIndex = 4
        Me.lblModemInterfaceValue.Text = "n/a"
        '
        'lblModemInterface
        '
        Me.lblModemInterface.BackColor = System.Drawing.SystemColors.Control
        Me.lblModemInterface.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModemInterface.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblModemInterface.Location = New System.Drawing.Point(24, 64)
        Me.lblModemInterface.Name = "lblModemInterface"
        Me.lblModemInterface.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModemInterface.Size = New System.Drawing.Size(241, 25)
        Me.lblModemInterface.TabIndex = 3
        Me.lblModemInterface.Text = "Modem:"
        '
        'lblPCInterfaceValue
        '
        Me.lblPCInterfaceValue.BackColor = System.Drawing.SystemColors.Control
        Me.lblPCInterfaceValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPCInterfaceValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPCInterfaceValue.Location = New System.Drawing.Point(288, 24)
        Me.lblPCInterfaceValue.Name = "lblPCInterfaceValue"
        Me.lblPCInterfaceValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPCInterfaceValue.Size = New System.Drawing.Size(89, 25)
        Me.lblPCInterfaceValue.TabIndex = 1
        Me.lblPCInterfaceValue.Text = "n/a"
        '
        'lblPCInterface
        '
        Me.lblPCInterface.BackColor = System.Drawing.SystemColors.Control
        Me.lblPCInterface.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPCInterface.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPCInterface.Location = New System.Drawing.Point(24, 24)
        Me.lblPCInterface.Name = "lblPCInterface"
        Me.lblPCInterface.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPCInterface.Size = New System.Drawing.Size(249, 25)
        Me.lblPCInterface.TabIndex = 0
        Me.lblPCInterface.Text = "PC-Schnittstelle:"
        '
        'frmPCInterfaces
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(412, 461)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.lblEncSend)
        Me.Controls.Add(Me.lblEncSendValue)
        Me.Controls.Add(Me.lblModemInterfaceValue)
        Me.Controls.Add(Me.lblModemInterface)
        Me.Controls.Add(Me.lblPCInterfaceValue)
        Me.Controls.Add(Me.lblPCInterface)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 25)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPCInterfaces"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.Text = "Schnittstellen - Übersicht"
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
