<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStammdaten
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStammdaten))
        Me.pnlBtn = New System.Windows.Forms.Panel()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.pnlClient = New System.Windows.Forms.Panel()
        Me.cmTreeView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.miAddBetreiber = New System.Windows.Forms.ToolStripMenuItem()
        Me.miAddAnlage = New System.Windows.Forms.ToolStripMenuItem()
        Me.miAddDevice = New System.Windows.Forms.ToolStripMenuItem()
        Me.miAddNormale = New System.Windows.Forms.ToolStripMenuItem()
        Me.miDelItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._ctrlStammTree = New UsrCtrl_StammTree()
        Me.pnlBtn.SuspendLayout()
        Me.pnlLeft.SuspendLayout()
        Me.cmTreeView.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBtn
        '
        Me.pnlBtn.BackColor = System.Drawing.Color.Transparent
        Me.pnlBtn.Controls.Add(Me.btnDelete)
        Me.pnlBtn.Controls.Add(Me.Splitter2)
        Me.pnlBtn.Controls.Add(Me.btnNew)
        Me.pnlBtn.Controls.Add(Me.btnSave)
        Me.pnlBtn.Controls.Add(Me.Splitter1)
        Me.pnlBtn.Controls.Add(Me.btnCancel)
        Me.pnlBtn.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBtn.Location = New System.Drawing.Point(10, 413)
        Me.pnlBtn.Name = "pnlBtn"
        Me.pnlBtn.Padding = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.pnlBtn.Size = New System.Drawing.Size(916, 40)
        Me.pnlBtn.TabIndex = 0
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.SystemColors.Control
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDelete.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDelete.Location = New System.Drawing.Point(160, 10)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDelete.Size = New System.Drawing.Size(150, 30)
        Me.btnDelete.TabIndex = 13
        Me.btnDelete.Tag = "CLR"
        Me.btnDelete.Text = "&Löschen"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'Splitter2
        '
        Me.Splitter2.Enabled = False
        Me.Splitter2.Location = New System.Drawing.Point(150, 10)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(10, 30)
        Me.Splitter2.TabIndex = 12
        Me.Splitter2.TabStop = False
        '
        'btnNew
        '
        Me.btnNew.BackColor = System.Drawing.SystemColors.Control
        Me.btnNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnNew.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNew.Location = New System.Drawing.Point(0, 10)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnNew.Size = New System.Drawing.Size(150, 30)
        Me.btnNew.TabIndex = 11
        Me.btnNew.Tag = "CLR"
        Me.btnNew.Text = "&Neu"
        Me.btnNew.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.SystemColors.Control
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSave.Location = New System.Drawing.Point(606, 10)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSave.Size = New System.Drawing.Size(150, 30)
        Me.btnSave.TabIndex = 10
        Me.btnSave.Tag = "CLR"
        Me.btnSave.Text = "&Speichern"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter1.Enabled = False
        Me.Splitter1.Location = New System.Drawing.Point(756, 10)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(10, 30)
        Me.Splitter1.TabIndex = 9
        Me.Splitter1.TabStop = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(766, 10)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(150, 30)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Tag = "CLR"
        Me.btnCancel.Text = "&Beenden"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'pnlLeft
        '
        Me.pnlLeft.BackColor = System.Drawing.Color.Transparent
        Me.pnlLeft.Controls.Add(Me._ctrlStammTree)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlLeft.Location = New System.Drawing.Point(10, 10)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.pnlLeft.Size = New System.Drawing.Size(304, 403)
        Me.pnlLeft.TabIndex = 1
        '
        'pnlClient
        '
        Me.pnlClient.BackColor = System.Drawing.Color.Transparent
        Me.pnlClient.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlClient.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlClient.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlClient.Location = New System.Drawing.Point(314, 10)
        Me.pnlClient.Name = "pnlClient"
        Me.pnlClient.Size = New System.Drawing.Size(612, 403)
        Me.pnlClient.TabIndex = 2
        '
        'cmTreeView
        '
        Me.cmTreeView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miAddBetreiber, Me.miAddAnlage, Me.miAddDevice, Me.miAddNormale, Me.ToolStripSeparator1, Me.miDelItem})
        Me.cmTreeView.Name = "cmTreeView"
        Me.cmTreeView.Size = New System.Drawing.Size(191, 142)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(187, 6)
        '
        'miAddBetreiber
        '
        Me.miAddBetreiber.Image = My.Resources.Resources.AddUser_16x
        Me.miAddBetreiber.Name = "miAddBetreiber"
        Me.miAddBetreiber.Size = New System.Drawing.Size(190, 22)
        Me.miAddBetreiber.Text = "Betreiber hinzufügen"
        '
        'miAddAnlage
        '
        Me.miAddAnlage.Image = My.Resources.Resources.AddClass_16x
        Me.miAddAnlage.Name = "miAddAnlage"
        Me.miAddAnlage.Size = New System.Drawing.Size(190, 22)
        Me.miAddAnlage.Text = "Anlage hinzufügen"
        '
        'miAddDevice
        '
        Me.miAddDevice.Image = My.Resources.Resources.AddBottomFrame_16x
        Me.miAddDevice.Name = "miAddDevice"
        Me.miAddDevice.Size = New System.Drawing.Size(190, 22)
        Me.miAddDevice.Text = "Gerät hinzufügen"
        '
        'miAddNormale
        '
        Me.miAddNormale.Image = My.Resources.Resources.AddCalculate_16x
        Me.miAddNormale.Name = "miAddNormale"
        Me.miAddNormale.Size = New System.Drawing.Size(190, 22)
        Me.miAddNormale.Text = "Prüfmittel hinzufügen"
        '
        'miDelItem
        '
        Me.miDelItem.Image = My.Resources.Resources.Cancel_16xMD
        Me.miDelItem.Name = "miDelItem"
        Me.miDelItem.Size = New System.Drawing.Size(190, 22)
        Me.miDelItem.Text = "Eintrag löschen"
        '
        '_ctrlStammTree
        '
        Me._ctrlStammTree.ContextMenuStrip = Me.cmTreeView
        Me._ctrlStammTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me._ctrlStammTree.FSelectedItem = Nothing
        Me._ctrlStammTree.FType = Nothing
        Me._ctrlStammTree.Location = New System.Drawing.Point(0, 0)
        Me._ctrlStammTree.Name = "_ctrlStammTree"
        Me._ctrlStammTree.Size = New System.Drawing.Size(299, 403)
        Me._ctrlStammTree.TabIndex = 0
        '
        'frmStammdaten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(936, 463)
        Me.Controls.Add(Me.pnlClient)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.pnlBtn)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmStammdaten"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.Text = "frmStammdaten"
        Me.pnlBtn.ResumeLayout(False)
        Me.pnlLeft.ResumeLayout(False)
        Me.cmTreeView.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBtn As System.Windows.Forms.Panel
    Public WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents pnlClient As System.Windows.Forms.Panel
    Public WithEvents btnNew As System.Windows.Forms.Button
    Public WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents _ctrlStammTree As UsrCtrl_StammTree
    Friend WithEvents cmTreeView As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents miAddBetreiber As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miAddAnlage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miAddDevice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miAddNormale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miDelItem As System.Windows.Forms.ToolStripMenuItem
End Class
