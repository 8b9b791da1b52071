<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBatchDef
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		InitControls()
		MdiParent = MymdiVC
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
	Public WithEvents cmdFileOpen As System.Windows.Forms.Button
	Public WithEvents cmdSaveAs As System.Windows.Forms.Button
	Public WithEvents chkSorted As System.Windows.Forms.CheckBox
	Public WithEvents cmdDelete As System.Windows.Forms.Button
	Public WithEvents cmdChange As System.Windows.Forms.Button
	Public DialogOpen As System.Windows.Forms.OpenFileDialog
	Public DialogSave As System.Windows.Forms.SaveFileDialog
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents BlockNr As System.Windows.Forms.ColumnHeader
	Public WithEvents Description As System.Windows.Forms.ColumnHeader
	Public WithEvents Value As System.Windows.Forms.ColumnHeader
	Public WithEvents lvSelParams As System.Windows.Forms.ListView
	Public WithEvents cmdGetParam As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cboParam As System.Windows.Forms.ComboBox
	Public WithEvents lblFile As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdFileOpen = New System.Windows.Forms.Button
		Me.cmdSaveAs = New System.Windows.Forms.Button
		Me.chkSorted = New System.Windows.Forms.CheckBox
		Me.cmdDelete = New System.Windows.Forms.Button
		Me.cmdChange = New System.Windows.Forms.Button
		Me.DialogOpen = New System.Windows.Forms.OpenFileDialog
		Me.DialogSave = New System.Windows.Forms.SaveFileDialog
		Me.cmdSave = New System.Windows.Forms.Button
		Me.lvSelParams = New System.Windows.Forms.ListView
		Me.BlockNr = New System.Windows.Forms.ColumnHeader
		Me.Description = New System.Windows.Forms.ColumnHeader
		Me.Value = New System.Windows.Forms.ColumnHeader
		Me.cmdGetParam = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cboParam = New System.Windows.Forms.ComboBox
		Me.lblFile = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.cmdFileOpen.BackColor = System.Drawing.SystemColors.Control
		Me.cmdFileOpen.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFileOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 11!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdFileOpen.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFileOpen.Location = New System.Drawing.Point(8, 320)
		Me.cmdFileOpen.Name = "cmdFileOpen"
		Me.cmdFileOpen.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdFileOpen.Size = New System.Drawing.Size(121, 33)
		Me.cmdFileOpen.TabIndex = 6
		Me.cmdFileOpen.Tag = "CLR"
		Me.cmdFileOpen.Text = "&Öffnen"
		Me.cmdFileOpen.UseVisualStyleBackColor = False
		Me.cmdSaveAs.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSaveAs.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSaveAs.Font = New System.Drawing.Font("Microsoft Sans Serif", 11!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSaveAs.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSaveAs.Location = New System.Drawing.Point(262, 320)
		Me.cmdSaveAs.Name = "cmdSaveAs"
		Me.cmdSaveAs.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSaveAs.Size = New System.Drawing.Size(121, 33)
		Me.cmdSaveAs.TabIndex = 8
		Me.cmdSaveAs.Tag = "CLR"
		Me.cmdSaveAs.Text = "Speichern &unter"
		Me.cmdSaveAs.UseVisualStyleBackColor = False
		Me.chkSorted.BackColor = System.Drawing.SystemColors.Control
		Me.chkSorted.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSorted.Font = New System.Drawing.Font("Microsoft Sans Serif", 11!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSorted.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSorted.Location = New System.Drawing.Point(8, 9)
		Me.chkSorted.Name = "chkSorted"
		Me.chkSorted.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSorted.Size = New System.Drawing.Size(185, 25)
		Me.chkSorted.TabIndex = 1
		Me.chkSorted.Text = "Alphabetisch sortiert"
		Me.chkSorted.UseVisualStyleBackColor = False
		Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDelete.Enabled = False
		Me.cmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDelete.Location = New System.Drawing.Point(528, 256)
		Me.cmdDelete.Name = "cmdDelete"
		Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDelete.Size = New System.Drawing.Size(121, 33)
		Me.cmdDelete.TabIndex = 5
		Me.cmdDelete.Tag = "CLR"
		Me.cmdDelete.Text = "&Löschen"
		Me.cmdDelete.UseVisualStyleBackColor = False
		Me.cmdChange.BackColor = System.Drawing.SystemColors.Control
		Me.cmdChange.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdChange.Enabled = False
		Me.cmdChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdChange.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdChange.Location = New System.Drawing.Point(528, 217)
		Me.cmdChange.Name = "cmdChange"
		Me.cmdChange.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdChange.Size = New System.Drawing.Size(121, 33)
		Me.cmdChange.TabIndex = 4
		Me.cmdChange.Tag = "CLR"
		Me.cmdChange.Text = "&Ändern"
		Me.cmdChange.UseVisualStyleBackColor = False
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 11!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(135, 320)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(121, 33)
		Me.cmdSave.TabIndex = 7
		Me.cmdSave.Tag = "CLR"
		Me.cmdSave.Text = "&Speichern"
		Me.cmdSave.UseVisualStyleBackColor = False
		Me.lvSelParams.BackColor = System.Drawing.SystemColors.Window
		Me.lvSelParams.Columns.AddRange(New System.Windows.Forms.ColumnHeader(){Me.BlockNr, Me.Description, Me.Value})
		Me.lvSelParams.Font = New System.Drawing.Font("Microsoft Sans Serif", 11!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lvSelParams.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lvSelParams.FullRowSelect = True
		Me.lvSelParams.HideSelection = False
		Me.lvSelParams.LabelWrap = False
		Me.lvSelParams.Location = New System.Drawing.Point(8, 72)
		Me.lvSelParams.Name = "lvSelParams"
		Me.lvSelParams.Size = New System.Drawing.Size(505, 217)
		Me.lvSelParams.TabIndex = 3
		Me.lvSelParams.UseCompatibleStateImageBehavior = False
		Me.lvSelParams.View = System.Windows.Forms.View.Details
		Me.BlockNr.Text = "Block-Nr"
		Me.BlockNr.Width = 70
		Me.Description.Text = "Parameter-Beschreibung"
		Me.Description.Width = 281
		Me.Value.Text = "Wert"
		Me.Value.Width = 150
		Me.cmdGetParam.BackColor = System.Drawing.SystemColors.Control
		Me.cmdGetParam.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdGetParam.Enabled = False
		Me.cmdGetParam.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdGetParam.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdGetParam.Location = New System.Drawing.Point(528, 38)
		Me.cmdGetParam.Name = "cmdGetParam"
		Me.cmdGetParam.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdGetParam.Size = New System.Drawing.Size(121, 33)
		Me.cmdGetParam.TabIndex = 3
		Me.cmdGetParam.Tag = "CLR"
		Me.cmdGetParam.Text = "&Übernehmen"
		Me.cmdGetParam.UseVisualStyleBackColor = False
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(392, 320)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(121, 33)
		Me.cmdCancel.TabIndex = 9
		Me.cmdCancel.Tag = "CLR"
		Me.cmdCancel.Text = "&Abbrechen"
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.cboParam.BackColor = System.Drawing.SystemColors.Window
		Me.cboParam.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboParam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboParam.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboParam.Location = New System.Drawing.Point(8, 40)
		Me.cboParam.Name = "cboParam"
		Me.cboParam.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboParam.Size = New System.Drawing.Size(505, 26)
		Me.cboParam.TabIndex = 2
		Me.lblFile.BackColor = System.Drawing.SystemColors.Control
		Me.lblFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 11!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFile.Location = New System.Drawing.Point(8, 292)
		Me.lblFile.Name = "lblFile"
		Me.lblFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFile.Size = New System.Drawing.Size(641, 25)
		Me.lblFile.TabIndex = 9
		Me.lblFile.Text = "Keine Datei ausgewählt"
		Me.lblFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(654, 361)
		Me.Controls.Add(cmdFileOpen)
		Me.Controls.Add(cmdSaveAs)
		Me.Controls.Add(chkSorted)
		Me.Controls.Add(cmdDelete)
		Me.Controls.Add(cmdChange)
		Me.Controls.Add(cmdSave)
		Me.Controls.Add(cmdGetParam)
		Me.Controls.Add(cmdCancel)
		Me.Controls.Add(lblFile)
		Me.Controls.Add(lvSelParams)
		Me.Controls.Add(cboParam)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(2, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmBatchDef"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Text = "Batch-Auftrag erstellen"
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
