<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSend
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
    Public WithEvents cmdFix As System.Windows.Forms.Button
    Public WithEvents tmrVC As System.Windows.Forms.Timer
    Public WithEvents chkStatusChangeSize As System.Windows.Forms.CheckBox
    Public WithEvents lblCommandNumber As System.Windows.Forms.TextBox
    Public WithEvents lblStatus As System.Windows.Forms.TextBox
    Public WithEvents lblFunction As System.Windows.Forms.TextBox
    Public WithEvents cntCommunicationPhase As System.Windows.Forms.GroupBox
    Public WithEvents tmrDelay As System.Windows.Forms.Timer
    Public WithEvents lblBaudrateValue As System.Windows.Forms.TextBox
    Public WithEvents lblInterfaceValue As System.Windows.Forms.TextBox
    Public WithEvents gtmrRxd As System.Windows.Forms.Timer
    Public WithEvents gtmrTxd As System.Windows.Forms.Timer
    Public WithEvents lblBaudrate As System.Windows.Forms.Label
    Public WithEvents lblInterface As System.Windows.Forms.Label
    Public WithEvents lblRxD As System.Windows.Forms.Label
    Public WithEvents lblTxd As System.Windows.Forms.Label
    Public WithEvents cntInterfaceActivity As System.Windows.Forms.GroupBox
    Public WithEvents cmdStatusCancel As System.Windows.Forms.Button
    Public WithEvents prbStatus As System.Windows.Forms.ProgressBar
    Private WithEvents shpTxd As Microsoft.VisualBasic.PowerPacks.OvalShape
    Private WithEvents shpRxd As Microsoft.VisualBasic.PowerPacks.OvalShape
    Private WithEvents shpStatus As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Private WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSend))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.shpTxd = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.shpRxd = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.shpStatus = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.cmdFix = New System.Windows.Forms.Button()
        Me.tmrVC = New System.Windows.Forms.Timer(Me.components)
        Me.chkStatusChangeSize = New System.Windows.Forms.CheckBox()
        Me.cntCommunicationPhase = New System.Windows.Forms.GroupBox()
        Me.lblCommandNumber = New System.Windows.Forms.TextBox()
        Me.lblStatus = New System.Windows.Forms.TextBox()
        Me.lblFunction = New System.Windows.Forms.TextBox()
        Me.cntInterfaceActivity = New System.Windows.Forms.GroupBox()
        Me.lblBaudrateValue = New System.Windows.Forms.TextBox()
        Me.lblInterfaceValue = New System.Windows.Forms.TextBox()
        Me.lblBaudrate = New System.Windows.Forms.Label()
        Me.lblInterface = New System.Windows.Forms.Label()
        Me.lblRxD = New System.Windows.Forms.Label()
        Me.lblTxd = New System.Windows.Forms.Label()
        Me.tmrDelay = New System.Windows.Forms.Timer(Me.components)
        Me.gtmrRxd = New System.Windows.Forms.Timer(Me.components)
        Me.gtmrTxd = New System.Windows.Forms.Timer(Me.components)
        Me.cmdStatusCancel = New System.Windows.Forms.Button()
        Me.prbStatus = New System.Windows.Forms.ProgressBar()
        Me.cntCommunicationPhase.SuspendLayout()
        Me.cntInterfaceActivity.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 22)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.shpTxd, Me.shpRxd})
        Me.ShapeContainer2.Size = New System.Drawing.Size(297, 85)
        Me.ShapeContainer2.TabIndex = 14
        Me.ShapeContainer2.TabStop = False
        '
        'shpTxd
        '
        Me.shpTxd.BackColor = System.Drawing.Color.Red
        Me.shpTxd.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.shpTxd.BorderColor = System.Drawing.SystemColors.WindowText
        Me.shpTxd.BorderWidth = 2
        Me.shpTxd.FillColor = System.Drawing.Color.Black
        Me.shpTxd.Location = New System.Drawing.Point(16, 11)
        Me.shpTxd.Name = "shpTxd"
        Me.shpTxd.Size = New System.Drawing.Size(17, 17)
        '
        'shpRxd
        '
        Me.shpRxd.BackColor = System.Drawing.Color.Lime
        Me.shpRxd.BorderColor = System.Drawing.SystemColors.WindowText
        Me.shpRxd.BorderWidth = 2
        Me.shpRxd.FillColor = System.Drawing.Color.Black
        Me.shpRxd.Location = New System.Drawing.Point(16, 50)
        Me.shpRxd.Name = "shpRxd"
        Me.shpRxd.Size = New System.Drawing.Size(17, 17)
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.shpStatus})
        Me.ShapeContainer1.Size = New System.Drawing.Size(565, 219)
        Me.ShapeContainer1.TabIndex = 15
        Me.ShapeContainer1.TabStop = False
        '
        'shpStatus
        '
        Me.shpStatus.BackColor = System.Drawing.Color.Green
        Me.shpStatus.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.shpStatus.BorderColor = System.Drawing.SystemColors.WindowText
        Me.shpStatus.CornerRadius = 4
        Me.shpStatus.FillColor = System.Drawing.Color.Black
        Me.shpStatus.Location = New System.Drawing.Point(16, 16)
        Me.shpStatus.Name = "shpStatus"
        Me.shpStatus.Size = New System.Drawing.Size(33, 33)
        '
        'cmdFix
        '
        Me.cmdFix.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFix.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFix.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFix.Image = CType(resources.GetObject("cmdFix.Image"), System.Drawing.Image)
        Me.cmdFix.Location = New System.Drawing.Point(16, 55)
        Me.cmdFix.Name = "cmdFix"
        Me.cmdFix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFix.Size = New System.Drawing.Size(33, 33)
        Me.cmdFix.TabIndex = 14
        Me.cmdFix.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdFix.UseVisualStyleBackColor = False
        '
        'tmrVC
        '
        Me.tmrVC.Interval = 1
        '
        'chkStatusChangeSize
        '
        Me.chkStatusChangeSize.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkStatusChangeSize.BackColor = System.Drawing.SystemColors.Control
        Me.chkStatusChangeSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkStatusChangeSize.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStatusChangeSize.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkStatusChangeSize.Location = New System.Drawing.Point(522, 55)
        Me.chkStatusChangeSize.Name = "chkStatusChangeSize"
        Me.chkStatusChangeSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkStatusChangeSize.Size = New System.Drawing.Size(31, 33)
        Me.chkStatusChangeSize.TabIndex = 4
        Me.chkStatusChangeSize.Tag = "LR"
        Me.chkStatusChangeSize.Text = ">>"
        Me.chkStatusChangeSize.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkStatusChangeSize.UseVisualStyleBackColor = False
        '
        'cntCommunicationPhase
        '
        Me.cntCommunicationPhase.BackColor = System.Drawing.SystemColors.Control
        Me.cntCommunicationPhase.Controls.Add(Me.lblCommandNumber)
        Me.cntCommunicationPhase.Controls.Add(Me.lblStatus)
        Me.cntCommunicationPhase.Controls.Add(Me.lblFunction)
        Me.cntCommunicationPhase.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntCommunicationPhase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntCommunicationPhase.Location = New System.Drawing.Point(326, 106)
        Me.cntCommunicationPhase.Name = "cntCommunicationPhase"
        Me.cntCommunicationPhase.Padding = New System.Windows.Forms.Padding(0)
        Me.cntCommunicationPhase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntCommunicationPhase.Size = New System.Drawing.Size(233, 107)
        Me.cntCommunicationPhase.TabIndex = 3
        Me.cntCommunicationPhase.TabStop = False
        Me.cntCommunicationPhase.Tag = "LR"
        Me.cntCommunicationPhase.Text = "Kommunikationsphase"
        '
        'lblCommandNumber
        '
        Me.lblCommandNumber.AcceptsReturn = True
        Me.lblCommandNumber.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.lblCommandNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblCommandNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCommandNumber.Location = New System.Drawing.Point(152, 24)
        Me.lblCommandNumber.MaxLength = 0
        Me.lblCommandNumber.Name = "lblCommandNumber"
        Me.lblCommandNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCommandNumber.Size = New System.Drawing.Size(73, 29)
        Me.lblCommandNumber.TabIndex = 12
        Me.lblCommandNumber.Tag = "CLR"
        '
        'lblStatus
        '
        Me.lblStatus.AcceptsReturn = True
        Me.lblStatus.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.lblStatus.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblStatus.Location = New System.Drawing.Point(8, 64)
        Me.lblStatus.MaxLength = 0
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatus.Size = New System.Drawing.Size(217, 29)
        Me.lblStatus.TabIndex = 11
        Me.lblStatus.Tag = "CLR"
        '
        'lblFunction
        '
        Me.lblFunction.AcceptsReturn = True
        Me.lblFunction.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.lblFunction.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblFunction.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFunction.Location = New System.Drawing.Point(8, 24)
        Me.lblFunction.MaxLength = 0
        Me.lblFunction.Name = "lblFunction"
        Me.lblFunction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFunction.Size = New System.Drawing.Size(137, 29)
        Me.lblFunction.TabIndex = 10
        Me.lblFunction.Tag = "CLR"
        '
        'cntInterfaceActivity
        '
        Me.cntInterfaceActivity.BackColor = System.Drawing.SystemColors.Control
        Me.cntInterfaceActivity.Controls.Add(Me.lblBaudrateValue)
        Me.cntInterfaceActivity.Controls.Add(Me.lblInterfaceValue)
        Me.cntInterfaceActivity.Controls.Add(Me.lblBaudrate)
        Me.cntInterfaceActivity.Controls.Add(Me.lblInterface)
        Me.cntInterfaceActivity.Controls.Add(Me.lblRxD)
        Me.cntInterfaceActivity.Controls.Add(Me.lblTxd)
        Me.cntInterfaceActivity.Controls.Add(Me.ShapeContainer2)
        Me.cntInterfaceActivity.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntInterfaceActivity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntInterfaceActivity.Location = New System.Drawing.Point(16, 106)
        Me.cntInterfaceActivity.Name = "cntInterfaceActivity"
        Me.cntInterfaceActivity.Padding = New System.Windows.Forms.Padding(0)
        Me.cntInterfaceActivity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntInterfaceActivity.Size = New System.Drawing.Size(297, 107)
        Me.cntInterfaceActivity.TabIndex = 2
        Me.cntInterfaceActivity.TabStop = False
        Me.cntInterfaceActivity.Tag = "LR"
        Me.cntInterfaceActivity.Text = "Schnittstellen-Aktivität"
        '
        'lblBaudrateValue
        '
        Me.lblBaudrateValue.AcceptsReturn = True
        Me.lblBaudrateValue.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.lblBaudrateValue.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblBaudrateValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblBaudrateValue.Location = New System.Drawing.Point(216, 24)
        Me.lblBaudrateValue.MaxLength = 0
        Me.lblBaudrateValue.Name = "lblBaudrateValue"
        Me.lblBaudrateValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBaudrateValue.Size = New System.Drawing.Size(73, 29)
        Me.lblBaudrateValue.TabIndex = 13
        Me.lblBaudrateValue.Tag = "CLR"
        Me.lblBaudrateValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblInterfaceValue
        '
        Me.lblInterfaceValue.AcceptsReturn = True
        Me.lblInterfaceValue.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.lblInterfaceValue.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblInterfaceValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblInterfaceValue.Location = New System.Drawing.Point(216, 64)
        Me.lblInterfaceValue.MaxLength = 0
        Me.lblInterfaceValue.Name = "lblInterfaceValue"
        Me.lblInterfaceValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInterfaceValue.Size = New System.Drawing.Size(73, 29)
        Me.lblInterfaceValue.TabIndex = 9
        Me.lblInterfaceValue.Tag = "CLR"
        Me.lblInterfaceValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBaudrate
        '
        Me.lblBaudrate.BackColor = System.Drawing.SystemColors.Control
        Me.lblBaudrate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBaudrate.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaudrate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBaudrate.Location = New System.Drawing.Point(96, 28)
        Me.lblBaudrate.Name = "lblBaudrate"
        Me.lblBaudrate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBaudrate.Size = New System.Drawing.Size(113, 25)
        Me.lblBaudrate.TabIndex = 8
        Me.lblBaudrate.Tag = "CLR"
        Me.lblBaudrate.Text = "Baudrate:"
        Me.lblBaudrate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblInterface
        '
        Me.lblInterface.BackColor = System.Drawing.SystemColors.Control
        Me.lblInterface.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInterface.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterface.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInterface.Location = New System.Drawing.Point(96, 67)
        Me.lblInterface.Name = "lblInterface"
        Me.lblInterface.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInterface.Size = New System.Drawing.Size(113, 25)
        Me.lblInterface.TabIndex = 7
        Me.lblInterface.Tag = "CLR"
        Me.lblInterface.Text = "Schnittstelle:"
        Me.lblInterface.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRxD
        '
        Me.lblRxD.BackColor = System.Drawing.SystemColors.Control
        Me.lblRxD.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRxD.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRxD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRxD.Location = New System.Drawing.Point(40, 67)
        Me.lblRxD.Name = "lblRxD"
        Me.lblRxD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRxD.Size = New System.Drawing.Size(57, 25)
        Me.lblRxD.TabIndex = 6
        Me.lblRxD.Tag = "CLR"
        Me.lblRxD.Text = "Rxd"
        '
        'lblTxd
        '
        Me.lblTxd.BackColor = System.Drawing.SystemColors.Control
        Me.lblTxd.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTxd.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTxd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTxd.Location = New System.Drawing.Point(40, 28)
        Me.lblTxd.Name = "lblTxd"
        Me.lblTxd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTxd.Size = New System.Drawing.Size(57, 25)
        Me.lblTxd.TabIndex = 5
        Me.lblTxd.Tag = "CLR"
        Me.lblTxd.Text = "Txd"
        '
        'tmrDelay
        '
        Me.tmrDelay.Interval = 1200
        '
        'gtmrRxd
        '
        Me.gtmrRxd.Interval = 1
        '
        'gtmrTxd
        '
        Me.gtmrTxd.Interval = 1
        '
        'cmdStatusCancel
        '
        Me.cmdStatusCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStatusCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStatusCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdStatusCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusCancel.Location = New System.Drawing.Point(64, 55)
        Me.cmdStatusCancel.Name = "cmdStatusCancel"
        Me.cmdStatusCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStatusCancel.Size = New System.Drawing.Size(433, 33)
        Me.cmdStatusCancel.TabIndex = 1
        Me.cmdStatusCancel.Tag = "LR"
        Me.cmdStatusCancel.Text = "&Abbrechen"
        Me.cmdStatusCancel.UseVisualStyleBackColor = False
        '
        'prbStatus
        '
        Me.prbStatus.Location = New System.Drawing.Point(64, 19)
        Me.prbStatus.Maximum = 2
        Me.prbStatus.Minimum = 1
        Me.prbStatus.Name = "prbStatus"
        Me.prbStatus.Size = New System.Drawing.Size(489, 29)
        Me.prbStatus.TabIndex = 0
        Me.prbStatus.Value = 1
        '
        'frmSend
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdStatusCancel
        Me.ClientSize = New System.Drawing.Size(565, 219)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdFix)
        Me.Controls.Add(Me.chkStatusChangeSize)
        Me.Controls.Add(Me.cntCommunicationPhase)
        Me.Controls.Add(Me.cntInterfaceActivity)
        Me.Controls.Add(Me.cmdStatusCancel)
        Me.Controls.Add(Me.prbStatus)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(143, 277)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSend"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Datentransfer läuft..."
        Me.cntCommunicationPhase.ResumeLayout(False)
        Me.cntCommunicationPhase.PerformLayout()
        Me.cntInterfaceActivity.ResumeLayout(False)
        Me.cntInterfaceActivity.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
