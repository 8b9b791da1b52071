<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMeldList
#Region "Windows-Formular-Designer generierter Code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'Dieser Aufruf ist für den Windows-Formular-Designer erforderlich.
        InitializeComponent()
        InitControls()
        Me.MdiParent = basMain.MymdiVC
        basMain.MymdiVC.Show()
    End Sub
    'Die Form überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Wird vom Windows-Formular-Designer benötigt.
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents cmdMeldstatisticDelete As System.Windows.Forms.Button
    Public WithEvents cmdMeldlistDelete As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdNew As System.Windows.Forms.Button
    Public WithEvents txtMeldstatistic As System.Windows.Forms.TextBox
    Public WithEvents cntMeldstatistic As System.Windows.Forms.GroupBox
    Public WithEvents txtMeldlist As System.Windows.Forms.TextBox
    Public WithEvents cntMeldlist As System.Windows.Forms.GroupBox
    Public WithEvents ShpDisturbationState As Microsoft.VisualBasic.PowerPacks.OvalShape
    Public WithEvents lblDisturbationState As System.Windows.Forms.Label
    Public WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    'Hinweis: Die folgende Prozedur ist für den Windows-Formular-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows-Formular-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMeldList))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.ShpDisturbationState = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.cmdMeldstatisticDelete = New System.Windows.Forms.Button()
        Me.cmdMeldlistDelete = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.cntMeldstatistic = New System.Windows.Forms.GroupBox()
        Me.txtMeldstatistic = New System.Windows.Forms.TextBox()
        Me.cntMeldlist = New System.Windows.Forms.GroupBox()
        Me.txtMeldlist = New System.Windows.Forms.TextBox()
        Me.lblDisturbationState = New System.Windows.Forms.Label()
        Me.cntMeldstatistic.SuspendLayout()
        Me.cntMeldlist.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.ShpDisturbationState})
        Me.ShapeContainer1.Size = New System.Drawing.Size(910, 436)
        Me.ShapeContainer1.TabIndex = 10
        Me.ShapeContainer1.TabStop = False
        '
        'ShpDisturbationState
        '
        Me.ShpDisturbationState.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.ShpDisturbationState.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.ShpDisturbationState.BorderColor = System.Drawing.SystemColors.WindowText
        Me.ShpDisturbationState.BorderWidth = 3
        Me.ShpDisturbationState.FillColor = System.Drawing.Color.Black
        Me.ShpDisturbationState.Location = New System.Drawing.Point(24, 32)
        Me.ShpDisturbationState.Name = "ShpDisturbationState"
        Me.ShpDisturbationState.Size = New System.Drawing.Size(17, 17)
        Me.ShpDisturbationState.Tag = "CLRT"
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(928, 168)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(89, 25)
        Me.Command1.TabIndex = 6
        Me.Command1.Text = "Text Kyrillisch"
        Me.Command1.UseVisualStyleBackColor = False
        Me.Command1.Visible = False
        '
        'cmdMeldstatisticDelete
        '
        Me.cmdMeldstatisticDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMeldstatisticDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMeldstatisticDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMeldstatisticDelete.Location = New System.Drawing.Point(472, 392)
        Me.cmdMeldstatisticDelete.Name = "cmdMeldstatisticDelete"
        Me.cmdMeldstatisticDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMeldstatisticDelete.Size = New System.Drawing.Size(201, 33)
        Me.cmdMeldstatisticDelete.TabIndex = 5
        Me.cmdMeldstatisticDelete.Tag = "CLR"
        Me.cmdMeldstatisticDelete.Text = "Melde&statistik löschen"
        Me.cmdMeldstatisticDelete.UseVisualStyleBackColor = False
        '
        'cmdMeldlistDelete
        '
        Me.cmdMeldlistDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMeldlistDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMeldlistDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMeldlistDelete.Location = New System.Drawing.Point(240, 392)
        Me.cmdMeldlistDelete.Name = "cmdMeldlistDelete"
        Me.cmdMeldlistDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMeldlistDelete.Size = New System.Drawing.Size(209, 33)
        Me.cmdMeldlistDelete.TabIndex = 4
        Me.cmdMeldlistDelete.Tag = "CLR"
        Me.cmdMeldlistDelete.Text = "Melde&liste löschen"
        Me.cmdMeldlistDelete.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(696, 392)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(201, 33)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Tag = "CLR"
        Me.cmdCancel.Text = "&Abbrechen"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdNew
        '
        Me.cmdNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNew.Location = New System.Drawing.Point(16, 392)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNew.Size = New System.Drawing.Size(201, 33)
        Me.cmdNew.TabIndex = 2
        Me.cmdNew.Tag = "CLR"
        Me.cmdNew.Text = "&Neu Lesen"
        Me.cmdNew.UseVisualStyleBackColor = False
        '
        'cntMeldstatistic
        '
        Me.cntMeldstatistic.BackColor = System.Drawing.SystemColors.Control
        Me.cntMeldstatistic.Controls.Add(Me.txtMeldstatistic)
        Me.cntMeldstatistic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntMeldstatistic.Location = New System.Drawing.Point(568, 64)
        Me.cntMeldstatistic.Name = "cntMeldstatistic"
        Me.cntMeldstatistic.Padding = New System.Windows.Forms.Padding(0)
        Me.cntMeldstatistic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntMeldstatistic.Size = New System.Drawing.Size(337, 313)
        Me.cntMeldstatistic.TabIndex = 1
        Me.cntMeldstatistic.TabStop = False
        Me.cntMeldstatistic.Tag = "CLR"
        Me.cntMeldstatistic.Text = "Einträge der Meldestatistik VC2 "
        '
        'txtMeldstatistic
        '
        Me.txtMeldstatistic.AcceptsReturn = True
        Me.txtMeldstatistic.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtMeldstatistic.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMeldstatistic.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeldstatistic.Location = New System.Drawing.Point(16, 32)
        Me.txtMeldstatistic.MaxLength = 0
        Me.txtMeldstatistic.Multiline = True
        Me.txtMeldstatistic.Name = "txtMeldstatistic"
        Me.txtMeldstatistic.ReadOnly = True
        Me.txtMeldstatistic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMeldstatistic.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMeldstatistic.Size = New System.Drawing.Size(313, 273)
        Me.txtMeldstatistic.TabIndex = 8
        Me.txtMeldstatistic.Tag = "CLR"
        '
        'cntMeldlist
        '
        Me.cntMeldlist.BackColor = System.Drawing.SystemColors.Control
        Me.cntMeldlist.Controls.Add(Me.txtMeldlist)
        Me.cntMeldlist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntMeldlist.Location = New System.Drawing.Point(0, 64)
        Me.cntMeldlist.Name = "cntMeldlist"
        Me.cntMeldlist.Padding = New System.Windows.Forms.Padding(0)
        Me.cntMeldlist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntMeldlist.Size = New System.Drawing.Size(561, 313)
        Me.cntMeldlist.TabIndex = 0
        Me.cntMeldlist.TabStop = False
        Me.cntMeldlist.Tag = "CLR"
        Me.cntMeldlist.Text = "Einträge der Meldeliste VC2 "
        '
        'txtMeldlist
        '
        Me.txtMeldlist.AcceptsReturn = True
        Me.txtMeldlist.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtMeldlist.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMeldlist.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeldlist.Location = New System.Drawing.Point(8, 32)
        Me.txtMeldlist.MaxLength = 0
        Me.txtMeldlist.Multiline = True
        Me.txtMeldlist.Name = "txtMeldlist"
        Me.txtMeldlist.ReadOnly = True
        Me.txtMeldlist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMeldlist.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMeldlist.Size = New System.Drawing.Size(545, 273)
        Me.txtMeldlist.TabIndex = 7
        Me.txtMeldlist.Tag = "CLR"
        '
        'lblDisturbationState
        '
        Me.lblDisturbationState.BackColor = System.Drawing.SystemColors.Control
        Me.lblDisturbationState.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDisturbationState.Font = New System.Drawing.Font("Arial", 14.4!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDisturbationState.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDisturbationState.Location = New System.Drawing.Point(56, 29)
        Me.lblDisturbationState.Name = "lblDisturbationState"
        Me.lblDisturbationState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDisturbationState.Size = New System.Drawing.Size(313, 25)
        Me.lblDisturbationState.TabIndex = 9
        Me.lblDisturbationState.Tag = "CLR"
        Me.lblDisturbationState.Text = "Störung aktiv"
        '
        'frmMeldList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(910, 436)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.cmdMeldstatisticDelete)
        Me.Controls.Add(Me.cmdMeldlistDelete)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdNew)
        Me.Controls.Add(Me.cntMeldstatistic)
        Me.Controls.Add(Me.cntMeldlist)
        Me.Controls.Add(Me.lblDisturbationState)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(72, 84)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMeldList"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Aktuelle Werte"
        Me.cntMeldstatistic.ResumeLayout(False)
        Me.cntMeldstatistic.PerformLayout()
        Me.cntMeldlist.ResumeLayout(False)
        Me.cntMeldlist.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
