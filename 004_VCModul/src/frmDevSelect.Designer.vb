<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDevSelect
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
	Public WithEvents cmdSelect As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents _lsvDevice_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lsvDevice_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lsvDevice_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents lsvDevice As System.Windows.Forms.ListView
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lsvDevice = New System.Windows.Forms.ListView
        Me._lsvDevice_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
        Me._lsvDevice_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
        Me._lsvDevice_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader
        Me.cmdSelect = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.pnlBtn = New System.Windows.Forms.Panel
        Me.lSearch = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.tbSearch = New System.Windows.Forms.TextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.pnlBtn.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lsvDevice
        '
        Me.lsvDevice.BackColor = System.Drawing.SystemColors.Window
        Me.lsvDevice.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lsvDevice_ColumnHeader_1, Me._lsvDevice_ColumnHeader_2, Me._lsvDevice_ColumnHeader_3})
        Me.lsvDevice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvDevice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsvDevice.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lsvDevice.FullRowSelect = True
        Me.lsvDevice.GridLines = True
        Me.lsvDevice.HideSelection = False
        Me.lsvDevice.LabelWrap = False
        Me.lsvDevice.Location = New System.Drawing.Point(10, 10)
        Me.lsvDevice.Name = "lsvDevice"
        Me.lsvDevice.Size = New System.Drawing.Size(469, 326)
        Me.lsvDevice.Sorting = System.Windows.Forms.SortOrder.Descending
        Me.lsvDevice.TabIndex = 3
        Me.lsvDevice.UseCompatibleStateImageBehavior = False
        Me.lsvDevice.View = System.Windows.Forms.View.Details
        '
        '_lsvDevice_ColumnHeader_1
        '
        Me._lsvDevice_ColumnHeader_1.Text = "Fabriknummer"
        Me._lsvDevice_ColumnHeader_1.Width = 106
        '
        '_lsvDevice_ColumnHeader_2
        '
        Me._lsvDevice_ColumnHeader_2.Text = "Kunde"
        Me._lsvDevice_ColumnHeader_2.Width = 144
        '
        '_lsvDevice_ColumnHeader_3
        '
        Me._lsvDevice_ColumnHeader_3.Text = "Messstelle"
        Me._lsvDevice_ColumnHeader_3.Width = 144
        '
        'cmdSelect
        '
        Me.cmdSelect.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelect.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdSelect.Enabled = False
        Me.cmdSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelect.Location = New System.Drawing.Point(263, 10)
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelect.Size = New System.Drawing.Size(97, 30)
        Me.cmdSelect.TabIndex = 2
        Me.cmdSelect.Text = "&OK"
        Me.cmdSelect.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(380, 10)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(89, 30)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "&Abbruch"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'pnlBtn
        '
        Me.pnlBtn.BackColor = System.Drawing.Color.Transparent
        Me.pnlBtn.Controls.Add(Me.Panel2)
        Me.pnlBtn.Controls.Add(Me.lSearch)
        Me.pnlBtn.Controls.Add(Me.cmdSelect)
        Me.pnlBtn.Controls.Add(Me.Panel1)
        Me.pnlBtn.Controls.Add(Me.cmdCancel)
        Me.pnlBtn.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBtn.Location = New System.Drawing.Point(10, 336)
        Me.pnlBtn.Name = "pnlBtn"
        Me.pnlBtn.Padding = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.pnlBtn.Size = New System.Drawing.Size(469, 40)
        Me.pnlBtn.TabIndex = 1
        '
        'lSearch
        '
        Me.lSearch.BackColor = System.Drawing.Color.Transparent
        Me.lSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.lSearch.Dock = System.Windows.Forms.DockStyle.Left
        Me.lSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lSearch.Location = New System.Drawing.Point(0, 10)
        Me.lSearch.Name = "lSearch"
        Me.lSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lSearch.Size = New System.Drawing.Size(50, 30)
        Me.lSearch.TabIndex = 26
        Me.lSearch.Text = "Suche:"
        Me.lSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(360, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(20, 30)
        Me.Panel1.TabIndex = 2
        '
        'tbSearch
        '
        Me.tbSearch.Dock = System.Windows.Forms.DockStyle.Left
        Me.tbSearch.Location = New System.Drawing.Point(0, 5)
        Me.tbSearch.Name = "tbSearch"
        Me.tbSearch.Size = New System.Drawing.Size(120, 20)
        Me.tbSearch.TabIndex = 27
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.tbSearch)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(50, 10)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        Me.Panel2.Size = New System.Drawing.Size(213, 30)
        Me.Panel2.TabIndex = 28
        '
        'frmDevSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(489, 386)
        Me.Controls.Add(Me.lsvDevice)
        Me.Controls.Add(Me.pnlBtn)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDevSelect"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Messgerät auswählen"
        Me.pnlBtn.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBtn As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents lSearch As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tbSearch As System.Windows.Forms.TextBox
#End Region 
End Class
