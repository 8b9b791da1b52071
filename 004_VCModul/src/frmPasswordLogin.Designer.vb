<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPasswordLogin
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
    Public WithEvents cmdPasswordLoginCancel As System.Windows.Forms.Button
    Public WithEvents cmdPasswordLoginOK As System.Windows.Forms.Button
    Public WithEvents lblStateDistributor As Label
    Public WithEvents lblStateCustomer As Label
    Public WithEvents lblStateFTL As Label
    Public WithEvents cntLatestState As GroupBox
    Public WithEvents txtFTL As TextBox
    Public WithEvents txtCustomer As TextBox
    Public WithEvents txtSupplier As TextBox
    Public WithEvents lblFTL As Label
    Public WithEvents blbCustomer As Label
    Public WithEvents lblDistributor As Label
    Public WithEvents cntPasswordSet As GroupBox
    Private WithEvents shpStateDistributor As PowerPacks.OvalShape
    Private WithEvents shpStateCustomer As PowerPacks.OvalShape
    Private WithEvents shpStateFTL As PowerPacks.OvalShape
    Private WithEvents shpStateEichschalter As PowerPacks.OvalShape
    Private WithEvents ShapeContainer1 As PowerPacks.ShapeContainer
    Private WithEvents ShapeContainer2 As PowerPacks.ShapeContainer
    Friend WithEvents GroupBox1 As GroupBox
    Public WithEvents cmdCloseLeg As Button
    Public WithEvents lblStateEichschalter As Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPasswordLogin))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.shpStateDistributor = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.shpStateCustomer = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.shpStateFTL = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.shpStateEichschalter = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.cmdPasswordLoginCancel = New System.Windows.Forms.Button()
        Me.cmdPasswordLoginOK = New System.Windows.Forms.Button()
        Me.cntLatestState = New System.Windows.Forms.GroupBox()
        Me.lblStateDistributor = New System.Windows.Forms.Label()
        Me.lblStateCustomer = New System.Windows.Forms.Label()
        Me.lblStateFTL = New System.Windows.Forms.Label()
        Me.cntPasswordSet = New System.Windows.Forms.GroupBox()
        Me.txtFTL = New System.Windows.Forms.TextBox()
        Me.txtCustomer = New System.Windows.Forms.TextBox()
        Me.txtSupplier = New System.Windows.Forms.TextBox()
        Me.lblFTL = New System.Windows.Forms.Label()
        Me.blbCustomer = New System.Windows.Forms.Label()
        Me.lblDistributor = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdCloseLeg = New System.Windows.Forms.Button()
        Me.lblStateEichschalter = New System.Windows.Forms.Label()
        Me.cntLatestState.SuspendLayout()
        Me.cntPasswordSet.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 17)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer2"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.shpStateDistributor, Me.shpStateCustomer, Me.shpStateFTL})
        Me.ShapeContainer1.Size = New System.Drawing.Size(172, 138)
        Me.ShapeContainer1.TabIndex = 15
        Me.ShapeContainer1.TabStop = False
        '
        'shpStateDistributor
        '
        Me.shpStateDistributor.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.shpStateDistributor.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.shpStateDistributor.BorderColor = System.Drawing.SystemColors.WindowText
        Me.shpStateDistributor.FillColor = System.Drawing.Color.Black
        Me.shpStateDistributor.Location = New System.Drawing.Point(16, 21)
        Me.shpStateDistributor.Name = "shpStateDistributor"
        Me.shpStateDistributor.Size = New System.Drawing.Size(17, 17)
        Me.shpStateDistributor.Tag = "CLRT"
        '
        'shpStateCustomer
        '
        Me.shpStateCustomer.BackColor = System.Drawing.Color.Black
        Me.shpStateCustomer.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.shpStateCustomer.BorderColor = System.Drawing.SystemColors.WindowText
        Me.shpStateCustomer.FillColor = System.Drawing.Color.Black
        Me.shpStateCustomer.Location = New System.Drawing.Point(16, 61)
        Me.shpStateCustomer.Name = "shpStateCustomer"
        Me.shpStateCustomer.Size = New System.Drawing.Size(17, 17)
        Me.shpStateCustomer.Tag = "CLRT"
        '
        'shpStateFTL
        '
        Me.shpStateFTL.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.shpStateFTL.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.shpStateFTL.BorderColor = System.Drawing.SystemColors.WindowText
        Me.shpStateFTL.FillColor = System.Drawing.Color.Black
        Me.shpStateFTL.Location = New System.Drawing.Point(16, 101)
        Me.shpStateFTL.Name = "shpStateFTL"
        Me.shpStateFTL.Size = New System.Drawing.Size(17, 17)
        Me.shpStateFTL.Tag = "CLRT"
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(3, 20)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.shpStateEichschalter})
        Me.ShapeContainer2.Size = New System.Drawing.Size(353, 37)
        Me.ShapeContainer2.TabIndex = 17
        Me.ShapeContainer2.TabStop = False
        '
        'shpStateEichschalter
        '
        Me.shpStateEichschalter.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.shpStateEichschalter.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.shpStateEichschalter.BorderColor = System.Drawing.SystemColors.WindowText
        Me.shpStateEichschalter.FillColor = System.Drawing.Color.Black
        Me.shpStateEichschalter.Location = New System.Drawing.Point(155, 7)
        Me.shpStateEichschalter.Name = "shpStateEichschalter"
        Me.shpStateEichschalter.Size = New System.Drawing.Size(17, 17)
        Me.shpStateEichschalter.Tag = "CLRT"
        '
        'cmdPasswordLoginCancel
        '
        Me.cmdPasswordLoginCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPasswordLoginCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPasswordLoginCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdPasswordLoginCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPasswordLoginCancel.Location = New System.Drawing.Point(195, 235)
        Me.cmdPasswordLoginCancel.Name = "cmdPasswordLoginCancel"
        Me.cmdPasswordLoginCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPasswordLoginCancel.Size = New System.Drawing.Size(169, 33)
        Me.cmdPasswordLoginCancel.TabIndex = 4
        Me.cmdPasswordLoginCancel.Tag = "CLR"
        Me.cmdPasswordLoginCancel.Text = "&Abbrechen"
        Me.cmdPasswordLoginCancel.UseVisualStyleBackColor = False
        '
        'cmdPasswordLoginOK
        '
        Me.cmdPasswordLoginOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPasswordLoginOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPasswordLoginOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPasswordLoginOK.Location = New System.Drawing.Point(8, 235)
        Me.cmdPasswordLoginOK.Name = "cmdPasswordLoginOK"
        Me.cmdPasswordLoginOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPasswordLoginOK.Size = New System.Drawing.Size(169, 33)
        Me.cmdPasswordLoginOK.TabIndex = 3
        Me.cmdPasswordLoginOK.Tag = "CLR"
        Me.cmdPasswordLoginOK.Text = "&Übertragen"
        Me.cmdPasswordLoginOK.UseVisualStyleBackColor = False
        '
        'cntLatestState
        '
        Me.cntLatestState.BackColor = System.Drawing.Color.Transparent
        Me.cntLatestState.Controls.Add(Me.lblStateDistributor)
        Me.cntLatestState.Controls.Add(Me.lblStateCustomer)
        Me.cntLatestState.Controls.Add(Me.ShapeContainer1)
        Me.cntLatestState.Controls.Add(Me.lblStateFTL)
        Me.cntLatestState.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntLatestState.Location = New System.Drawing.Point(195, 8)
        Me.cntLatestState.Name = "cntLatestState"
        Me.cntLatestState.Padding = New System.Windows.Forms.Padding(0)
        Me.cntLatestState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntLatestState.Size = New System.Drawing.Size(172, 155)
        Me.cntLatestState.TabIndex = 9
        Me.cntLatestState.TabStop = False
        Me.cntLatestState.Tag = "CLR"
        Me.cntLatestState.Text = "Aktueller Status "
        '
        'lblStateDistributor
        '
        Me.lblStateDistributor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStateDistributor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStateDistributor.Location = New System.Drawing.Point(48, 31)
        Me.lblStateDistributor.Name = "lblStateDistributor"
        Me.lblStateDistributor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStateDistributor.Size = New System.Drawing.Size(161, 25)
        Me.lblStateDistributor.TabIndex = 13
        Me.lblStateDistributor.Tag = "CLR"
        Me.lblStateDistributor.Text = "Lieferant"
        Me.lblStateDistributor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStateCustomer
        '
        Me.lblStateCustomer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStateCustomer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStateCustomer.Location = New System.Drawing.Point(48, 71)
        Me.lblStateCustomer.Name = "lblStateCustomer"
        Me.lblStateCustomer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStateCustomer.Size = New System.Drawing.Size(161, 25)
        Me.lblStateCustomer.TabIndex = 12
        Me.lblStateCustomer.Tag = "CLR"
        Me.lblStateCustomer.Text = "Kunde"
        Me.lblStateCustomer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStateFTL
        '
        Me.lblStateFTL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStateFTL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStateFTL.Location = New System.Drawing.Point(48, 112)
        Me.lblStateFTL.Name = "lblStateFTL"
        Me.lblStateFTL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStateFTL.Size = New System.Drawing.Size(161, 25)
        Me.lblStateFTL.TabIndex = 11
        Me.lblStateFTL.Tag = "CLR"
        Me.lblStateFTL.Text = "RMA"
        Me.lblStateFTL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cntPasswordSet
        '
        Me.cntPasswordSet.BackColor = System.Drawing.Color.Transparent
        Me.cntPasswordSet.Controls.Add(Me.txtFTL)
        Me.cntPasswordSet.Controls.Add(Me.txtCustomer)
        Me.cntPasswordSet.Controls.Add(Me.txtSupplier)
        Me.cntPasswordSet.Controls.Add(Me.lblFTL)
        Me.cntPasswordSet.Controls.Add(Me.blbCustomer)
        Me.cntPasswordSet.Controls.Add(Me.lblDistributor)
        Me.cntPasswordSet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntPasswordSet.Location = New System.Drawing.Point(8, 8)
        Me.cntPasswordSet.Name = "cntPasswordSet"
        Me.cntPasswordSet.Padding = New System.Windows.Forms.Padding(0)
        Me.cntPasswordSet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntPasswordSet.Size = New System.Drawing.Size(181, 155)
        Me.cntPasswordSet.TabIndex = 2
        Me.cntPasswordSet.TabStop = False
        Me.cntPasswordSet.Tag = "CLR"
        Me.cntPasswordSet.Text = "Eingabe "
        '
        'txtFTL
        '
        Me.txtFTL.AcceptsReturn = True
        Me.txtFTL.BackColor = System.Drawing.SystemColors.Window
        Me.txtFTL.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFTL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFTL.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtFTL.Location = New System.Drawing.Point(104, 112)
        Me.txtFTL.MaxLength = 4
        Me.txtFTL.Name = "txtFTL"
        Me.txtFTL.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtFTL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFTL.Size = New System.Drawing.Size(65, 24)
        Me.txtFTL.TabIndex = 2
        Me.txtFTL.Tag = "CLR"
        Me.txtFTL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCustomer
        '
        Me.txtCustomer.AcceptsReturn = True
        Me.txtCustomer.BackColor = System.Drawing.SystemColors.Window
        Me.txtCustomer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCustomer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCustomer.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtCustomer.Location = New System.Drawing.Point(104, 72)
        Me.txtCustomer.MaxLength = 4
        Me.txtCustomer.Name = "txtCustomer"
        Me.txtCustomer.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtCustomer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCustomer.Size = New System.Drawing.Size(65, 24)
        Me.txtCustomer.TabIndex = 1
        Me.txtCustomer.Tag = "CLR"
        Me.txtCustomer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSupplier
        '
        Me.txtSupplier.AcceptsReturn = True
        Me.txtSupplier.BackColor = System.Drawing.SystemColors.Window
        Me.txtSupplier.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSupplier.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSupplier.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSupplier.Location = New System.Drawing.Point(104, 32)
        Me.txtSupplier.MaxLength = 4
        Me.txtSupplier.Name = "txtSupplier"
        Me.txtSupplier.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSupplier.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSupplier.Size = New System.Drawing.Size(65, 24)
        Me.txtSupplier.TabIndex = 0
        Me.txtSupplier.Tag = "CLR"
        Me.txtSupplier.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFTL
        '
        Me.lblFTL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFTL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFTL.Location = New System.Drawing.Point(17, 111)
        Me.lblFTL.Name = "lblFTL"
        Me.lblFTL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFTL.Size = New System.Drawing.Size(129, 25)
        Me.lblFTL.TabIndex = 7
        Me.lblFTL.Tag = "CLR"
        Me.lblFTL.Text = "&RMA:"
        Me.lblFTL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'blbCustomer
        '
        Me.blbCustomer.Cursor = System.Windows.Forms.Cursors.Default
        Me.blbCustomer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.blbCustomer.Location = New System.Drawing.Point(17, 71)
        Me.blbCustomer.Name = "blbCustomer"
        Me.blbCustomer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.blbCustomer.Size = New System.Drawing.Size(129, 25)
        Me.blbCustomer.TabIndex = 5
        Me.blbCustomer.Tag = "CLR"
        Me.blbCustomer.Text = "&Kunde:"
        Me.blbCustomer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDistributor
        '
        Me.lblDistributor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDistributor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDistributor.Location = New System.Drawing.Point(17, 31)
        Me.lblDistributor.Name = "lblDistributor"
        Me.lblDistributor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDistributor.Size = New System.Drawing.Size(129, 25)
        Me.lblDistributor.TabIndex = 3
        Me.lblDistributor.Tag = "CLR"
        Me.lblDistributor.Text = "&Lieferant:"
        Me.lblDistributor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cmdCloseLeg)
        Me.GroupBox1.Controls.Add(Me.lblStateEichschalter)
        Me.GroupBox1.Controls.Add(Me.ShapeContainer2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 169)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(359, 60)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        '
        'cmdCloseLeg
        '
        Me.cmdCloseLeg.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCloseLeg.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCloseLeg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCloseLeg.Location = New System.Drawing.Point(187, 18)
        Me.cmdCloseLeg.Name = "cmdCloseLeg"
        Me.cmdCloseLeg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCloseLeg.Size = New System.Drawing.Size(169, 33)
        Me.cmdCloseLeg.TabIndex = 15
        Me.cmdCloseLeg.Text = "Schliessen"
        Me.cmdCloseLeg.UseVisualStyleBackColor = False
        '
        'lblStateEichschalter
        '
        Me.lblStateEichschalter.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStateEichschalter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStateEichschalter.Location = New System.Drawing.Point(17, 21)
        Me.lblStateEichschalter.Name = "lblStateEichschalter"
        Me.lblStateEichschalter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStateEichschalter.Size = New System.Drawing.Size(137, 24)
        Me.lblStateEichschalter.TabIndex = 11
        Me.lblStateEichschalter.Tag = "CLR"
        Me.lblStateEichschalter.Text = "Eichschalter"
        Me.lblStateEichschalter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmPasswordLogin
        '
        Me.AcceptButton = Me.cmdPasswordLoginOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdPasswordLoginCancel
        Me.ClientSize = New System.Drawing.Size(372, 275)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdPasswordLoginCancel)
        Me.Controls.Add(Me.cmdPasswordLoginOK)
        Me.Controls.Add(Me.cntPasswordSet)
        Me.Controls.Add(Me.cntLatestState)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 11.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(244, 269)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPasswordLogin"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Passworteingabe"
        Me.cntLatestState.ResumeLayout(False)
        Me.cntPasswordSet.ResumeLayout(False)
        Me.cntPasswordSet.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
