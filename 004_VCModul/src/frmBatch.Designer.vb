<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBatch
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
    InitializeComponent()
		InitControls
        Me.MdiParent = MymdiVC
    MymdiVC.Show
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
	Public WithEvents cmdChange As System.Windows.Forms.Button
	Public WithEvents cmdDelete As System.Windows.Forms.Button
	Public WithEvents cmdFile As System.Windows.Forms.Button
	Public WithEvents txtFile As System.Windows.Forms.TextBox
	Public DialogOpen As System.Windows.Forms.OpenFileDialog
	Public WithEvents cmdSave As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    Public WithEvents _lvSelParams_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvSelParams_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvSelParams_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents lvSelParams As System.Windows.Forms.ListView
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdChange = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdFile = New System.Windows.Forms.Button()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.DialogOpen = New System.Windows.Forms.OpenFileDialog()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.lvSelParams = New System.Windows.Forms.ListView()
        Me._lvSelParams_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader()
        Me._lvSelParams_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader()
        Me._lvSelParams_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmdChange
        '
        Me.cmdChange.BackColor = System.Drawing.SystemColors.Control
        Me.cmdChange.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdChange.Enabled = False
        Me.cmdChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdChange.Location = New System.Drawing.Point(525, 229)
        Me.cmdChange.Name = "cmdChange"
        Me.cmdChange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdChange.Size = New System.Drawing.Size(121, 33)
        Me.cmdChange.TabIndex = 2
        Me.cmdChange.Tag = "CLR"
        Me.cmdChange.Text = "&Ändern"
        Me.cmdChange.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.Enabled = False
        Me.cmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(525, 268)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(121, 33)
        Me.cmdDelete.TabIndex = 3
        Me.cmdDelete.Tag = "CLR"
        Me.cmdDelete.Text = "&Löschen"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdFile
        '
        Me.cmdFile.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFile.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFile.Location = New System.Drawing.Point(525, 11)
        Me.cmdFile.Name = "cmdFile"
        Me.cmdFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFile.Size = New System.Drawing.Size(121, 33)
        Me.cmdFile.TabIndex = 1
        Me.cmdFile.Tag = "CLR"
        Me.cmdFile.Text = "&Datei wählen"
        Me.cmdFile.UseVisualStyleBackColor = False
        '
        'txtFile
        '
        Me.txtFile.AcceptsReturn = True
        Me.txtFile.BackColor = System.Drawing.SystemColors.Window
        Me.txtFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFile.Location = New System.Drawing.Point(8, 15)
        Me.txtFile.MaxLength = 0
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(505, 24)
        Me.txtFile.TabIndex = 1
        Me.txtFile.TabStop = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(265, 310)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(121, 33)
        Me.cmdSave.TabIndex = 4
        Me.cmdSave.Tag = "CLR"
        Me.cmdSave.Text = "&Übertragen"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'lvSelParams
        '
        Me.lvSelParams.BackColor = System.Drawing.SystemColors.Window
        Me.lvSelParams.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvSelParams_ColumnHeader_1, Me._lvSelParams_ColumnHeader_2, Me._lvSelParams_ColumnHeader_3})
        Me.lvSelParams.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvSelParams.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvSelParams.FullRowSelect = True
        Me.lvSelParams.HideSelection = False
        Me.lvSelParams.LabelWrap = False
        Me.lvSelParams.Location = New System.Drawing.Point(8, 51)
        Me.lvSelParams.Name = "lvSelParams"
        Me.lvSelParams.Size = New System.Drawing.Size(505, 250)
        Me.lvSelParams.TabIndex = 1
        Me.lvSelParams.UseCompatibleStateImageBehavior = False
        Me.lvSelParams.View = System.Windows.Forms.View.Details
        '
        '_lvSelParams_ColumnHeader_1
        '
        Me._lvSelParams_ColumnHeader_1.Text = "Block-Nr"
        Me._lvSelParams_ColumnHeader_1.Width = 78
        '
        '_lvSelParams_ColumnHeader_2
        '
        Me._lvSelParams_ColumnHeader_2.Text = "Parameter-Beschreibung"
        Me._lvSelParams_ColumnHeader_2.Width = 211
        '
        '_lvSelParams_ColumnHeader_3
        '
        Me._lvSelParams_ColumnHeader_3.Text = "Wert"
        Me._lvSelParams_ColumnHeader_3.Width = 211
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(392, 310)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(121, 33)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Tag = "CLR"
        Me.cmdCancel.Text = "&Abbrechen"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'frmBatch
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(658, 348)
        Me.Controls.Add(Me.cmdChange)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdFile)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.lvSelParams)
        Me.Controls.Add(Me.cmdCancel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(2, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBatch"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Batch übertragen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
