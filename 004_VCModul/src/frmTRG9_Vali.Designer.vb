<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTRG9_Vali
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        InitControls()
        Me.MdiParent = MymdiVC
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
    Public WithEvents lblInfo As System.Windows.Forms.Label
    Public WithEvents lvResults As System.Windows.Forms.ListView
    Public WithEvents _lvResults_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvResults_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvResults_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvResults_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvResults_ColumnHeader_5 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvResults_ColumnHeader_6 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvResults_ColumnHeader_7 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvResults_ColumnHeader_8 As System.Windows.Forms.ColumnHeader
    Public WithEvents pnlButtons As System.Windows.Forms.FlowLayoutPanel
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdRead As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.lvResults = New System.Windows.Forms.ListView()
        Me._lvResults_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader()
        Me._lvResults_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader()
        Me._lvResults_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader()
        Me._lvResults_ColumnHeader_4 = New System.Windows.Forms.ColumnHeader()
        Me._lvResults_ColumnHeader_5 = New System.Windows.Forms.ColumnHeader()
        Me._lvResults_ColumnHeader_6 = New System.Windows.Forms.ColumnHeader()
        Me._lvResults_ColumnHeader_7 = New System.Windows.Forms.ColumnHeader()
        Me._lvResults_ColumnHeader_8 = New System.Windows.Forms.ColumnHeader()
        Me.pnlButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdRead = New System.Windows.Forms.Button()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblInfo
        '
        Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblInfo.Location = New System.Drawing.Point(10, 10)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(764, 44)
        Me.lblInfo.TabIndex = 0
        Me.lblInfo.Text = "Zustandszahl Z = (p / pn) * (Tn / T) / K"
        '
        'lvResults
        '
        Me.lvResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvResults_ColumnHeader_1, Me._lvResults_ColumnHeader_2, Me._lvResults_ColumnHeader_3, Me._lvResults_ColumnHeader_4, Me._lvResults_ColumnHeader_5, Me._lvResults_ColumnHeader_6, Me._lvResults_ColumnHeader_7, Me._lvResults_ColumnHeader_8})
        Me.lvResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvResults.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvResults.FullRowSelect = True
        Me.lvResults.Location = New System.Drawing.Point(10, 54)
        Me.lvResults.Name = "lvResults"
        Me.lvResults.Size = New System.Drawing.Size(764, 250)
        Me.lvResults.TabIndex = 1
        Me.lvResults.UseCompatibleStateImageBehavior = False
        Me.lvResults.View = System.Windows.Forms.View.Details
        '
        '_lvResults_ColumnHeader_1
        '
        Me._lvResults_ColumnHeader_1.Text = "Zeit"
        Me._lvResults_ColumnHeader_1.Width = 90
        '
        '_lvResults_ColumnHeader_2
        '
        Me._lvResults_ColumnHeader_2.Text = "Druck [bar]"
        Me._lvResults_ColumnHeader_2.Width = 95
        '
        '_lvResults_ColumnHeader_3
        '
        Me._lvResults_ColumnHeader_3.Text = "Temperatur [°C]"
        Me._lvResults_ColumnHeader_3.Width = 110
        '
        '_lvResults_ColumnHeader_4
        '
        Me._lvResults_ColumnHeader_4.Text = "K-Zahl"
        Me._lvResults_ColumnHeader_4.Width = 80
        '
        '_lvResults_ColumnHeader_5
        '
        Me._lvResults_ColumnHeader_5.Text = "Z (VC)"
        Me._lvResults_ColumnHeader_5.Width = 90
        '
        '_lvResults_ColumnHeader_6
        '
        Me._lvResults_ColumnHeader_6.Text = "Z (berechnet)"
        Me._lvResults_ColumnHeader_6.Width = 100
        '
        '_lvResults_ColumnHeader_7
        '
        Me._lvResults_ColumnHeader_7.Text = "Abweichung [%]"
        Me._lvResults_ColumnHeader_7.Width = 110
        '
        '_lvResults_ColumnHeader_8
        '
        Me._lvResults_ColumnHeader_8.Text = "Ergebnis"
        Me._lvResults_ColumnHeader_8.Width = 80
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.cmdCancel)
        Me.pnlButtons.Controls.Add(Me.cmdRead)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.pnlButtons.Location = New System.Drawing.Point(10, 304)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.pnlButtons.Size = New System.Drawing.Size(764, 48)
        Me.pnlButtons.TabIndex = 2
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(130, 35)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Tag = "CLR"
        Me.cmdCancel.Text = "&Schließen"
        '
        'cmdRead
        '
        Me.cmdRead.Name = "cmdRead"
        Me.cmdRead.Size = New System.Drawing.Size(130, 35)
        Me.cmdRead.TabIndex = 0
        Me.cmdRead.Tag = "CLR"
        Me.cmdRead.Text = "&Lesen"
        '
        'frmTRG9_Vali
        '
        Me.AcceptButton = Me.cmdRead
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(784, 362)
        Me.Controls.Add(Me.lvResults)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.pnlButtons)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimizeBox = False
        Me.Name = "frmTRG9_Vali"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.ShowInTaskbar = False
        Me.Text = "Validierung nach TR-G9"
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
