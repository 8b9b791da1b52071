<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmError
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
    Public WithEvents _cmdnext_1 As System.Windows.Forms.Button
    Public WithEvents _cmdnext_0 As System.Windows.Forms.Button
	'UPGRADE_NOTE: The ShapeContainer, ShapeContainer3, was upgraded to ShapeContainer. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A87DED71-DAB4-4417-9FD0-EB4A5062D701"'
	Public WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
	Public WithEvents shpStateFTL As Microsoft.VisualBasic.PowerPacks.OvalShape
	Public WithEvents shpStateCustomer As Microsoft.VisualBasic.PowerPacks.OvalShape
	Public WithEvents shpStateSupplier As Microsoft.VisualBasic.PowerPacks.OvalShape
	'UPGRADE_NOTE: The ShapeContainer, ShapeContainer2, was upgraded to ShapeContainer. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A87DED71-DAB4-4417-9FD0-EB4A5062D701"'
	Public WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
	Public WithEvents shpStateEichschalter As Microsoft.VisualBasic.PowerPacks.OvalShape
	Public WithEvents shpStateMWS As Microsoft.VisualBasic.PowerPacks.OvalShape
    Public WithEvents txtBlocReceived As System.Windows.Forms.TextBox
    Public WithEvents txtBlocSend As System.Windows.Forms.TextBox
    Public WithEvents cntVC2State As System.Windows.Forms.GroupBox
    Public WithEvents txtErrorCause As System.Windows.Forms.TextBox
    Public WithEvents txtErrorMessage As System.Windows.Forms.TextBox
    Public WithEvents lblErrorCause As System.Windows.Forms.Label
    Public WithEvents lblErrorMessage As System.Windows.Forms.Label
    Public WithEvents cntError As System.Windows.Forms.GroupBox
    Public WithEvents cntPasswordState As System.Windows.Forms.GroupBox
    Public WithEvents cmdErrorCancel As System.Windows.Forms.Button
    'UPGRADE_NOTE: The Label label was upgraded to the Label control. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C28E8852-CB20-475D-9EDD-9F1EFA975B8B"'
    Public WithEvents lblBlocReceived As System.Windows.Forms.Label
    'UPGRADE_NOTE: The Label label was upgraded to the Label control. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C28E8852-CB20-475D-9EDD-9F1EFA975B8B"'
    Public WithEvents lblBlocSend As System.Windows.Forms.Label
    'UPGRADE_NOTE: The Label label was upgraded to the Label control. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C28E8852-CB20-475D-9EDD-9F1EFA975B8B"'
    Public WithEvents lblStateFTL As System.Windows.Forms.Label
    'UPGRADE_NOTE: The Label label was upgraded to the Label control. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C28E8852-CB20-475D-9EDD-9F1EFA975B8B"'
    Public WithEvents lblStateCustomer As System.Windows.Forms.Label
    'UPGRADE_NOTE: The Label label was upgraded to the Label control. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C28E8852-CB20-475D-9EDD-9F1EFA975B8B"'
    Public WithEvents lblStateSupplier As System.Windows.Forms.Label
    'UPGRADE_NOTE: The Label label was upgraded to the Label control. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C28E8852-CB20-475D-9EDD-9F1EFA975B8B"'
    Public WithEvents lblStateEichschalter As System.Windows.Forms.Label
    'UPGRADE_NOTE: The Label label was upgraded to the Label control. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C28E8852-CB20-475D-9EDD-9F1EFA975B8B"'
    Public WithEvents lblStateMWS As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmError))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.shpStateFTL = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.shpStateCustomer = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.shpStateSupplier = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.shpStateEichschalter = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.shpStateMWS = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me._cmdnext_1 = New System.Windows.Forms.Button()
        Me._cmdnext_0 = New System.Windows.Forms.Button()
        Me.txtBlocReceived = New System.Windows.Forms.TextBox()
        Me.txtBlocSend = New System.Windows.Forms.TextBox()
        Me.cntVC2State = New System.Windows.Forms.GroupBox()
        Me.lblStateEichschalter = New System.Windows.Forms.Label()
        Me.lblStateMWS = New System.Windows.Forms.Label()
        Me.cntError = New System.Windows.Forms.GroupBox()
        Me.txtErrorCause = New System.Windows.Forms.TextBox()
        Me.txtErrorMessage = New System.Windows.Forms.TextBox()
        Me.lblErrorCause = New System.Windows.Forms.Label()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.cntPasswordState = New System.Windows.Forms.GroupBox()
        Me.lblStateFTL = New System.Windows.Forms.Label()
        Me.lblStateCustomer = New System.Windows.Forms.Label()
        Me.lblStateSupplier = New System.Windows.Forms.Label()
        Me.cmdErrorCancel = New System.Windows.Forms.Button()
        Me.lblBlocReceived = New System.Windows.Forms.Label()
        Me.lblBlocSend = New System.Windows.Forms.Label()
        Me.cntVC2State.SuspendLayout()
        Me.cntError.SuspendLayout()
        Me.cntPasswordState.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 23)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.shpStateFTL, Me.shpStateCustomer, Me.shpStateSupplier})
        Me.ShapeContainer2.Size = New System.Drawing.Size(216, 130)
        Me.ShapeContainer2.TabIndex = 5
        Me.ShapeContainer2.TabStop = False
        '
        'shpStateFTL
        '
        Me.shpStateFTL.BackColor = System.Drawing.Color.Lime
        Me.shpStateFTL.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.shpStateFTL.BorderColor = System.Drawing.SystemColors.WindowText
        Me.shpStateFTL.FillColor = System.Drawing.Color.Black
        Me.shpStateFTL.Location = New System.Drawing.Point(16, 102)
        Me.shpStateFTL.Name = "shpStateFTL"
        Me.shpStateFTL.Size = New System.Drawing.Size(17, 17)
        Me.shpStateFTL.Tag = "CLRT"
        '
        'shpStateCustomer
        '
        Me.shpStateCustomer.BackColor = System.Drawing.Color.Lime
        Me.shpStateCustomer.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.shpStateCustomer.BorderColor = System.Drawing.SystemColors.WindowText
        Me.shpStateCustomer.FillColor = System.Drawing.Color.Black
        Me.shpStateCustomer.Location = New System.Drawing.Point(16, 62)
        Me.shpStateCustomer.Name = "shpStateCustomer"
        Me.shpStateCustomer.Size = New System.Drawing.Size(17, 17)
        Me.shpStateCustomer.Tag = "CLRT"
        '
        'shpStateSupplier
        '
        Me.shpStateSupplier.BackColor = System.Drawing.Color.Lime
        Me.shpStateSupplier.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.shpStateSupplier.BorderColor = System.Drawing.SystemColors.WindowText
        Me.shpStateSupplier.FillColor = System.Drawing.Color.Black
        Me.shpStateSupplier.Location = New System.Drawing.Point(16, 22)
        Me.shpStateSupplier.Name = "shpStateSupplier"
        Me.shpStateSupplier.Size = New System.Drawing.Size(17, 17)
        Me.shpStateSupplier.Tag = "CLRT"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 23)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.shpStateEichschalter, Me.shpStateMWS})
        Me.ShapeContainer1.Size = New System.Drawing.Size(290, 130)
        Me.ShapeContainer1.TabIndex = 11
        Me.ShapeContainer1.TabStop = False
        '
        'shpStateEichschalter
        '
        Me.shpStateEichschalter.BackColor = System.Drawing.Color.Lime
        Me.shpStateEichschalter.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.shpStateEichschalter.BorderColor = System.Drawing.SystemColors.WindowText
        Me.shpStateEichschalter.FillColor = System.Drawing.Color.Black
        Me.shpStateEichschalter.Location = New System.Drawing.Point(16, 62)
        Me.shpStateEichschalter.Name = "shpStateEichschalter"
        Me.shpStateEichschalter.Size = New System.Drawing.Size(17, 17)
        Me.shpStateEichschalter.Tag = "CLRT"
        '
        'shpStateMWS
        '
        Me.shpStateMWS.BackColor = System.Drawing.Color.Lime
        Me.shpStateMWS.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.shpStateMWS.BorderColor = System.Drawing.SystemColors.WindowText
        Me.shpStateMWS.FillColor = System.Drawing.Color.Black
        Me.shpStateMWS.Location = New System.Drawing.Point(16, 22)
        Me.shpStateMWS.Name = "shpStateMWS"
        Me.shpStateMWS.Size = New System.Drawing.Size(17, 17)
        Me.shpStateMWS.Tag = "CLRT"
        '
        '_cmdnext_1
        '
        Me._cmdnext_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdnext_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdnext_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdnext_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdnext_1.Location = New System.Drawing.Point(268, 289)
        Me._cmdnext_1.Name = "_cmdnext_1"
        Me._cmdnext_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdnext_1.Size = New System.Drawing.Size(124, 33)
        Me._cmdnext_1.TabIndex = 19
        Me._cmdnext_1.Text = "voriger Fehler"
        Me._cmdnext_1.UseVisualStyleBackColor = False
        '
        '_cmdnext_0
        '
        Me._cmdnext_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdnext_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdnext_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdnext_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdnext_0.Location = New System.Drawing.Point(138, 289)
        Me._cmdnext_0.Name = "_cmdnext_0"
        Me._cmdnext_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdnext_0.Size = New System.Drawing.Size(124, 33)
        Me._cmdnext_0.TabIndex = 18
        Me._cmdnext_0.Text = "nächster Fehler"
        Me._cmdnext_0.UseVisualStyleBackColor = False
        '
        'txtBlocReceived
        '
        Me.txtBlocReceived.AcceptsReturn = True
        Me.txtBlocReceived.BackColor = System.Drawing.SystemColors.Window
        Me.txtBlocReceived.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBlocReceived.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBlocReceived.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBlocReceived.Location = New System.Drawing.Point(152, 378)
        Me.txtBlocReceived.MaxLength = 0
        Me.txtBlocReceived.Name = "txtBlocReceived"
        Me.txtBlocReceived.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBlocReceived.Size = New System.Drawing.Size(370, 24)
        Me.txtBlocReceived.TabIndex = 17
        Me.txtBlocReceived.Tag = "CLR"
        Me.txtBlocReceived.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBlocSend
        '
        Me.txtBlocSend.AcceptsReturn = True
        Me.txtBlocSend.BackColor = System.Drawing.SystemColors.Window
        Me.txtBlocSend.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBlocSend.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBlocSend.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBlocSend.Location = New System.Drawing.Point(152, 338)
        Me.txtBlocSend.MaxLength = 0
        Me.txtBlocSend.Name = "txtBlocSend"
        Me.txtBlocSend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBlocSend.Size = New System.Drawing.Size(370, 24)
        Me.txtBlocSend.TabIndex = 16
        Me.txtBlocSend.Tag = "CLR"
        Me.txtBlocSend.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cntVC2State
        '
        Me.cntVC2State.BackColor = System.Drawing.SystemColors.Control
        Me.cntVC2State.Controls.Add(Me.lblStateEichschalter)
        Me.cntVC2State.Controls.Add(Me.lblStateMWS)
        Me.cntVC2State.Controls.Add(Me.ShapeContainer1)
        Me.cntVC2State.Font = New System.Drawing.Font("Arial", 14.4!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntVC2State.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntVC2State.Location = New System.Drawing.Point(232, 8)
        Me.cntVC2State.Name = "cntVC2State"
        Me.cntVC2State.Padding = New System.Windows.Forms.Padding(0)
        Me.cntVC2State.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntVC2State.Size = New System.Drawing.Size(290, 153)
        Me.cntVC2State.TabIndex = 8
        Me.cntVC2State.TabStop = False
        Me.cntVC2State.Tag = "CLR"
        Me.cntVC2State.Text = "VC-Status"
        '
        'lblStateEichschalter
        '
        Me.lblStateEichschalter.BackColor = System.Drawing.SystemColors.Control
        Me.lblStateEichschalter.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStateEichschalter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStateEichschalter.Location = New System.Drawing.Point(48, 77)
        Me.lblStateEichschalter.Name = "lblStateEichschalter"
        Me.lblStateEichschalter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStateEichschalter.Size = New System.Drawing.Size(161, 25)
        Me.lblStateEichschalter.TabIndex = 10
        Me.lblStateEichschalter.Tag = "CLR"
        Me.lblStateEichschalter.Text = "Eichschalter"
        '
        'lblStateMWS
        '
        Me.lblStateMWS.BackColor = System.Drawing.SystemColors.Control
        Me.lblStateMWS.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStateMWS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStateMWS.Location = New System.Drawing.Point(48, 36)
        Me.lblStateMWS.Name = "lblStateMWS"
        Me.lblStateMWS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStateMWS.Size = New System.Drawing.Size(161, 25)
        Me.lblStateMWS.TabIndex = 9
        Me.lblStateMWS.Tag = "CLR"
        Me.lblStateMWS.Text = "MWS-Aktivität"
        '
        'cntError
        '
        Me.cntError.BackColor = System.Drawing.SystemColors.Control
        Me.cntError.Controls.Add(Me.txtErrorCause)
        Me.cntError.Controls.Add(Me.txtErrorMessage)
        Me.cntError.Controls.Add(Me.lblErrorCause)
        Me.cntError.Controls.Add(Me.lblErrorMessage)
        Me.cntError.Font = New System.Drawing.Font("Arial", 14.4!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntError.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntError.Location = New System.Drawing.Point(8, 168)
        Me.cntError.Name = "cntError"
        Me.cntError.Padding = New System.Windows.Forms.Padding(0)
        Me.cntError.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntError.Size = New System.Drawing.Size(514, 113)
        Me.cntError.TabIndex = 5
        Me.cntError.TabStop = False
        Me.cntError.Tag = "CLR"
        Me.cntError.Text = "Fehler"
        '
        'txtErrorCause
        '
        Me.txtErrorCause.AcceptsReturn = True
        Me.txtErrorCause.BackColor = System.Drawing.SystemColors.Window
        Me.txtErrorCause.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtErrorCause.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtErrorCause.Location = New System.Drawing.Point(405, 69)
        Me.txtErrorCause.MaxLength = 0
        Me.txtErrorCause.Name = "txtErrorCause"
        Me.txtErrorCause.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtErrorCause.Size = New System.Drawing.Size(97, 30)
        Me.txtErrorCause.TabIndex = 15
        Me.txtErrorCause.Tag = "CLR"
        Me.txtErrorCause.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtErrorMessage
        '
        Me.txtErrorMessage.AcceptsReturn = True
        Me.txtErrorMessage.BackColor = System.Drawing.SystemColors.Window
        Me.txtErrorMessage.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtErrorMessage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtErrorMessage.Location = New System.Drawing.Point(157, 26)
        Me.txtErrorMessage.MaxLength = 0
        Me.txtErrorMessage.Name = "txtErrorMessage"
        Me.txtErrorMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtErrorMessage.Size = New System.Drawing.Size(345, 30)
        Me.txtErrorMessage.TabIndex = 14
        Me.txtErrorMessage.Tag = "CLR"
        Me.txtErrorMessage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblErrorCause
        '
        Me.lblErrorCause.BackColor = System.Drawing.SystemColors.Control
        Me.lblErrorCause.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblErrorCause.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblErrorCause.Location = New System.Drawing.Point(16, 72)
        Me.lblErrorCause.Name = "lblErrorCause"
        Me.lblErrorCause.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblErrorCause.Size = New System.Drawing.Size(393, 23)
        Me.lblErrorCause.TabIndex = 13
        Me.lblErrorCause.Tag = "CLR"
        Me.lblErrorCause.Text = "fehlerverursachende Blocknummer:"
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.BackColor = System.Drawing.SystemColors.Control
        Me.lblErrorMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblErrorMessage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblErrorMessage.Location = New System.Drawing.Point(16, 30)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblErrorMessage.Size = New System.Drawing.Size(193, 23)
        Me.lblErrorMessage.TabIndex = 6
        Me.lblErrorMessage.Tag = "CLR"
        Me.lblErrorMessage.Text = "Fehlermeldung:"
        '
        'cntPasswordState
        '
        Me.cntPasswordState.BackColor = System.Drawing.SystemColors.Control
        Me.cntPasswordState.Controls.Add(Me.lblStateFTL)
        Me.cntPasswordState.Controls.Add(Me.lblStateCustomer)
        Me.cntPasswordState.Controls.Add(Me.lblStateSupplier)
        Me.cntPasswordState.Controls.Add(Me.ShapeContainer2)
        Me.cntPasswordState.Font = New System.Drawing.Font("Arial", 14.4!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntPasswordState.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntPasswordState.Location = New System.Drawing.Point(8, 8)
        Me.cntPasswordState.Name = "cntPasswordState"
        Me.cntPasswordState.Padding = New System.Windows.Forms.Padding(0)
        Me.cntPasswordState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntPasswordState.Size = New System.Drawing.Size(216, 153)
        Me.cntPasswordState.TabIndex = 1
        Me.cntPasswordState.TabStop = False
        Me.cntPasswordState.Tag = "CLR"
        Me.cntPasswordState.Text = "Passwort-Status"
        '
        'lblStateFTL
        '
        Me.lblStateFTL.BackColor = System.Drawing.SystemColors.Control
        Me.lblStateFTL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStateFTL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStateFTL.Location = New System.Drawing.Point(48, 117)
        Me.lblStateFTL.Name = "lblStateFTL"
        Me.lblStateFTL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStateFTL.Size = New System.Drawing.Size(161, 25)
        Me.lblStateFTL.TabIndex = 4
        Me.lblStateFTL.Tag = "CLR"
        Me.lblStateFTL.Text = "RMA"
        '
        'lblStateCustomer
        '
        Me.lblStateCustomer.BackColor = System.Drawing.SystemColors.Control
        Me.lblStateCustomer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStateCustomer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStateCustomer.Location = New System.Drawing.Point(48, 77)
        Me.lblStateCustomer.Name = "lblStateCustomer"
        Me.lblStateCustomer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStateCustomer.Size = New System.Drawing.Size(161, 25)
        Me.lblStateCustomer.TabIndex = 3
        Me.lblStateCustomer.Tag = "CLR"
        Me.lblStateCustomer.Text = "Kunde"
        '
        'lblStateSupplier
        '
        Me.lblStateSupplier.BackColor = System.Drawing.SystemColors.Control
        Me.lblStateSupplier.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStateSupplier.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStateSupplier.Location = New System.Drawing.Point(48, 36)
        Me.lblStateSupplier.Name = "lblStateSupplier"
        Me.lblStateSupplier.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStateSupplier.Size = New System.Drawing.Size(161, 25)
        Me.lblStateSupplier.TabIndex = 2
        Me.lblStateSupplier.Tag = "CLR"
        Me.lblStateSupplier.Text = "Lieferant"
        '
        'cmdErrorCancel
        '
        Me.cmdErrorCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdErrorCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdErrorCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdErrorCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.cmdErrorCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdErrorCancel.Location = New System.Drawing.Point(398, 289)
        Me.cmdErrorCancel.Name = "cmdErrorCancel"
        Me.cmdErrorCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdErrorCancel.Size = New System.Drawing.Size(124, 33)
        Me.cmdErrorCancel.TabIndex = 0
        Me.cmdErrorCancel.Tag = "CLR"
        Me.cmdErrorCancel.Text = "&Abbrechen"
        Me.cmdErrorCancel.UseVisualStyleBackColor = False
        '
        'lblBlocReceived
        '
        Me.lblBlocReceived.BackColor = System.Drawing.SystemColors.Control
        Me.lblBlocReceived.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBlocReceived.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBlocReceived.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBlocReceived.Location = New System.Drawing.Point(16, 381)
        Me.lblBlocReceived.Name = "lblBlocReceived"
        Me.lblBlocReceived.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBlocReceived.Size = New System.Drawing.Size(201, 25)
        Me.lblBlocReceived.TabIndex = 12
        Me.lblBlocReceived.Tag = "CLR"
        Me.lblBlocReceived.Text = "erhaltene Antwort:"
        '
        'lblBlocSend
        '
        Me.lblBlocSend.BackColor = System.Drawing.SystemColors.Control
        Me.lblBlocSend.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBlocSend.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBlocSend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBlocSend.Location = New System.Drawing.Point(16, 341)
        Me.lblBlocSend.Name = "lblBlocSend"
        Me.lblBlocSend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBlocSend.Size = New System.Drawing.Size(201, 25)
        Me.lblBlocSend.TabIndex = 11
        Me.lblBlocSend.Tag = "CLR"
        Me.lblBlocSend.Text = "geschickte Anfrage:"
        '
        'frmError
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdErrorCancel
        Me.ClientSize = New System.Drawing.Size(528, 417)
        Me.Controls.Add(Me._cmdnext_1)
        Me.Controls.Add(Me._cmdnext_0)
        Me.Controls.Add(Me.txtBlocReceived)
        Me.Controls.Add(Me.txtBlocSend)
        Me.Controls.Add(Me.cntVC2State)
        Me.Controls.Add(Me.cntError)
        Me.Controls.Add(Me.cntPasswordState)
        Me.Controls.Add(Me.cmdErrorCancel)
        Me.Controls.Add(Me.lblBlocReceived)
        Me.Controls.Add(Me.lblBlocSend)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(140, 236)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmError"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Fehlerbehandlung"
        Me.cntVC2State.ResumeLayout(False)
        Me.cntError.ResumeLayout(False)
        Me.cntError.PerformLayout()
        Me.cntPasswordState.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
