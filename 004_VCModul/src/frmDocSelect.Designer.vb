<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmDocSelect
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
	Public WithEvents cmdManagerCancel As System.Windows.Forms.Button
	Public WithEvents cmdSelect As System.Windows.Forms.Button
	Public WithEvents _lsvProc_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lsvProc_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
	Public WithEvents lsvProc As System.Windows.Forms.ListView
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmdManagerCancel = New System.Windows.Forms.Button
		Me.cmdSelect = New System.Windows.Forms.Button
		Me.lsvProc = New System.Windows.Forms.ListView
		Me._lsvProc_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
		Me._lsvProc_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.Panel3 = New System.Windows.Forms.Panel
		Me.Panel2 = New System.Windows.Forms.Panel
		Me.Panel1.SuspendLayout()
		Me.Panel3.SuspendLayout()
		Me.Panel2.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdManagerCancel
		'
		Me.cmdManagerCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdManagerCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdManagerCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdManagerCancel.Dock = System.Windows.Forms.DockStyle.Fill
		Me.cmdManagerCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdManagerCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdManagerCancel.Location = New System.Drawing.Point(10, 0)
		Me.cmdManagerCancel.Name = "cmdManagerCancel"
		Me.cmdManagerCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdManagerCancel.Size = New System.Drawing.Size(170, 35)
		Me.cmdManagerCancel.TabIndex = 2
		Me.cmdManagerCancel.Tag = "CLR"
		Me.cmdManagerCancel.Text = "&Abbrechen"
		Me.cmdManagerCancel.UseVisualStyleBackColor = False
		'
		'cmdSelect
		'
		Me.cmdSelect.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSelect.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSelect.Dock = System.Windows.Forms.DockStyle.Fill
		Me.cmdSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 11!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSelect.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSelect.Location = New System.Drawing.Point(10, 0)
		Me.cmdSelect.Name = "cmdSelect"
		Me.cmdSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSelect.Size = New System.Drawing.Size(170, 35)
		Me.cmdSelect.TabIndex = 1
		Me.cmdSelect.Tag = "CLR"
		Me.cmdSelect.Text = "Aus&wählen"
		Me.cmdSelect.UseVisualStyleBackColor = False
		'
		'lsvProc
		'
		Me.lsvProc.BackColor = System.Drawing.SystemColors.Window
		Me.lsvProc.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lsvProc_ColumnHeader_1, Me._lsvProc_ColumnHeader_2})
		Me.lsvProc.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lsvProc.Font = New System.Drawing.Font("Microsoft Sans Serif", 11!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lsvProc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lsvProc.FullRowSelect = True
		Me.lsvProc.HideSelection = False
		Me.lsvProc.LabelEdit = True
		Me.lsvProc.Location = New System.Drawing.Point(10, 10)
		Me.lsvProc.Name = "lsvProc"
		Me.lsvProc.Size = New System.Drawing.Size(392, 351)
		Me.lsvProc.Sorting = System.Windows.Forms.SortOrder.Descending
		Me.lsvProc.TabIndex = 0
		Me.lsvProc.UseCompatibleStateImageBehavior = False
		Me.lsvProc.View = System.Windows.Forms.View.Details
		'
		'_lsvProc_ColumnHeader_1
		'
		Me._lsvProc_ColumnHeader_1.Text = "Vom (Datum, Uhrzeit)"
		Me._lsvProc_ColumnHeader_1.Width = 194
		'
		'_lsvProc_ColumnHeader_2
		'
		Me._lsvProc_ColumnHeader_2.Text = "Art"
		Me._lsvProc_ColumnHeader_2.Width = 194
		'
		'Panel1
		'
		Me.Panel1.Controls.Add(Me.Panel3)
		Me.Panel1.Controls.Add(Me.Panel2)
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.Panel1.Location = New System.Drawing.Point(10, 361)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Padding = New System.Windows.Forms.Padding(0, 10, 0, 0)
		Me.Panel1.Size = New System.Drawing.Size(392, 45)
		Me.Panel1.TabIndex = 3
		'
		'Panel3
		'
		Me.Panel3.Controls.Add(Me.cmdSelect)
		Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
		Me.Panel3.Location = New System.Drawing.Point(32, 10)
		Me.Panel3.Name = "Panel3"
		Me.Panel3.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
		Me.Panel3.Size = New System.Drawing.Size(180, 35)
		Me.Panel3.TabIndex = 1
		'
		'Panel2
		'
		Me.Panel2.Controls.Add(Me.cmdManagerCancel)
		Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
		Me.Panel2.Location = New System.Drawing.Point(212, 10)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
		Me.Panel2.Size = New System.Drawing.Size(180, 35)
		Me.Panel2.TabIndex = 0
		'
		'frmDocSelect
		'
		Me.AcceptButton = Me.cmdSelect
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdManagerCancel
		Me.ClientSize = New System.Drawing.Size(412, 416)
		Me.Controls.Add(Me.lsvProc)
		Me.Controls.Add(Me.Panel1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(4, 23)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmDocSelect"
		Me.Padding = New System.Windows.Forms.Padding(10)
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.Text = "Auswahl der Eichdatei"
		Me.Panel1.ResumeLayout(False)
		Me.Panel3.ResumeLayout(False)
		Me.Panel2.ResumeLayout(False)
		Me.ResumeLayout(False)
	End Sub
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents Panel3 As System.Windows.Forms.Panel
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
#End Region 
End Class
