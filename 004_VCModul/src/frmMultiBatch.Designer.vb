<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMultiBatch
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
	Public WithEvents chkAuslesung As System.Windows.Forms.CheckBox
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents cmdBreak As System.Windows.Forms.Button
	Public WithEvents cmdSaveProt As System.Windows.Forms.Button
	Public WithEvents txtProtokoll As System.Windows.Forms.TextBox
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents cmdKundenListe As System.Windows.Forms.Button
	Public WithEvents _lvKu_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvKu_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
	Public WithEvents lvKu As System.Windows.Forms.ListView
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents txtFile As System.Windows.Forms.TextBox
	Public WithEvents cmdFile As System.Windows.Forms.Button
	Public WithEvents _lvSelParams_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvSelParams_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvSelParams_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
	Public WithEvents lvSelParams As System.Windows.Forms.ListView
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents txtSupplier As System.Windows.Forms.TextBox
	Public WithEvents txtCustomer As System.Windows.Forms.TextBox
	Public WithEvents txtFTL As System.Windows.Forms.TextBox
	Public WithEvents lblDistributor As System.Windows.Forms.Label
	Public WithEvents blbCustomer As System.Windows.Forms.Label
	Public WithEvents lblFTL As System.Windows.Forms.Label
	Public WithEvents cntPasswordSet As System.Windows.Forms.GroupBox
	Public DialogOpen As System.Windows.Forms.OpenFileDialog
	Public DialogSave As System.Windows.Forms.SaveFileDialog
	Public WithEvents cmdRun As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {""}, -1, System.Drawing.Color.DodgerBlue, System.Drawing.Color.Empty, Nothing)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.chkAuslesung = New System.Windows.Forms.CheckBox
        Me.cmdBreak = New System.Windows.Forms.Button
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.cmdSaveProt = New System.Windows.Forms.Button
        Me.txtProtokoll = New System.Windows.Forms.TextBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.cmdKundenListe = New System.Windows.Forms.Button
        Me.lvKu = New System.Windows.Forms.ListView
        Me._lvKu_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
        Me._lvKu_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.txtFile = New System.Windows.Forms.TextBox
        Me.cmdFile = New System.Windows.Forms.Button
        Me.lvSelParams = New System.Windows.Forms.ListView
        Me._lvSelParams_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
        Me._lvSelParams_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
        Me._lvSelParams_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader
        Me.cntPasswordSet = New System.Windows.Forms.GroupBox
        Me.txtSupplier = New System.Windows.Forms.TextBox
        Me.txtCustomer = New System.Windows.Forms.TextBox
        Me.txtFTL = New System.Windows.Forms.TextBox
        Me.lblDistributor = New System.Windows.Forms.Label
        Me.blbCustomer = New System.Windows.Forms.Label
        Me.lblFTL = New System.Windows.Forms.Label
        Me.DialogOpen = New System.Windows.Forms.OpenFileDialog
        Me.DialogSave = New System.Windows.Forms.SaveFileDialog
        Me.cmdRun = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.cntPasswordSet.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.chkAuslesung)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(600, 348)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(161, 57)
        Me.Frame4.TabIndex = 4
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Datensicherung"
        '
        'chkAuslesung
        '
        Me.chkAuslesung.BackColor = System.Drawing.SystemColors.Control
        Me.chkAuslesung.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAuslesung.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAuslesung.Location = New System.Drawing.Point(19, 20)
        Me.chkAuslesung.Name = "chkAuslesung"
        Me.chkAuslesung.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAuslesung.Size = New System.Drawing.Size(129, 33)
        Me.chkAuslesung.TabIndex = 6
        Me.chkAuslesung.Text = "Ausführen"
        Me.chkAuslesung.UseVisualStyleBackColor = False
        '
        'cmdBreak
        '
        Me.cmdBreak.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBreak.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBreak.Enabled = False
        Me.cmdBreak.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBreak.Location = New System.Drawing.Point(632, 499)
        Me.cmdBreak.Name = "cmdBreak"
        Me.cmdBreak.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBreak.Size = New System.Drawing.Size(121, 33)
        Me.cmdBreak.TabIndex = 8
        Me.cmdBreak.Tag = "CLR"
        Me.cmdBreak.Text = "An&halten"
        Me.cmdBreak.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.cmdSaveProt)
        Me.Frame3.Controls.Add(Me.txtProtokoll)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 408)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(586, 212)
        Me.Frame3.TabIndex = 18
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Protokoll"
        '
        'cmdSaveProt
        '
        Me.cmdSaveProt.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveProt.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveProt.Enabled = False
        Me.cmdSaveProt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveProt.Location = New System.Drawing.Point(457, 170)
        Me.cmdSaveProt.Name = "cmdSaveProt"
        Me.cmdSaveProt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveProt.Size = New System.Drawing.Size(121, 33)
        Me.cmdSaveProt.TabIndex = 7
        Me.cmdSaveProt.Tag = "CLR"
        Me.cmdSaveProt.Text = "S&peichern"
        Me.cmdSaveProt.UseVisualStyleBackColor = False
        '
        'txtProtokoll
        '
        Me.txtProtokoll.AcceptsReturn = True
        Me.txtProtokoll.BackColor = System.Drawing.SystemColors.Window
        Me.txtProtokoll.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtProtokoll.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtProtokoll.Location = New System.Drawing.Point(8, 20)
        Me.txtProtokoll.MaxLength = 0
        Me.txtProtokoll.Multiline = True
        Me.txtProtokoll.Name = "txtProtokoll"
        Me.txtProtokoll.ReadOnly = True
        Me.txtProtokoll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtProtokoll.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtProtokoll.Size = New System.Drawing.Size(570, 146)
        Me.txtProtokoll.TabIndex = 19
        Me.txtProtokoll.TabStop = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cmdKundenListe)
        Me.Frame2.Controls.Add(Me.lvKu)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 5)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(753, 169)
        Me.Frame2.TabIndex = 1
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Kundenliste"
        '
        'cmdKundenListe
        '
        Me.cmdKundenListe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKundenListe.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKundenListe.Enabled = False
        Me.cmdKundenListe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKundenListe.Location = New System.Drawing.Point(616, 128)
        Me.cmdKundenListe.Name = "cmdKundenListe"
        Me.cmdKundenListe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKundenListe.Size = New System.Drawing.Size(129, 33)
        Me.cmdKundenListe.TabIndex = 1
        Me.cmdKundenListe.Text = "&Einstellen"
        Me.cmdKundenListe.UseVisualStyleBackColor = False
        '
        'lvKu
        '
        Me.lvKu.BackColor = System.Drawing.SystemColors.Window
        Me.lvKu.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvKu_ColumnHeader_1, Me._lvKu_ColumnHeader_2})
        Me.lvKu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvKu.FullRowSelect = True
        Me.lvKu.HideSelection = False
        Me.lvKu.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.lvKu.LabelWrap = False
        Me.lvKu.Location = New System.Drawing.Point(8, 24)
        Me.lvKu.Name = "lvKu"
        Me.lvKu.Size = New System.Drawing.Size(570, 137)
        Me.lvKu.TabIndex = 15
        Me.lvKu.TabStop = False
        Me.lvKu.UseCompatibleStateImageBehavior = False
        Me.lvKu.View = System.Windows.Forms.View.Details
        '
        '_lvKu_ColumnHeader_1
        '
        Me._lvKu_ColumnHeader_1.Text = "Messstelle"
        Me._lvKu_ColumnHeader_1.Width = 337
        '
        '_lvKu_ColumnHeader_2
        '
        Me._lvKu_ColumnHeader_2.Text = "Telefon-Nummer/IP-Adresse"
        Me._lvKu_ColumnHeader_2.Width = 205
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtFile)
        Me.Frame1.Controls.Add(Me.cmdFile)
        Me.Frame1.Controls.Add(Me.lvSelParams)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 180)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(586, 225)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Batch-Datei"
        '
        'txtFile
        '
        Me.txtFile.AcceptsReturn = True
        Me.txtFile.BackColor = System.Drawing.SystemColors.Window
        Me.txtFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFile.Location = New System.Drawing.Point(8, 20)
        Me.txtFile.MaxLength = 0
        Me.txtFile.Name = "txtFile"
        Me.txtFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFile.Size = New System.Drawing.Size(448, 24)
        Me.txtFile.TabIndex = 13
        Me.txtFile.TabStop = False
        '
        'cmdFile
        '
        Me.cmdFile.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFile.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFile.Location = New System.Drawing.Point(462, 16)
        Me.cmdFile.Name = "cmdFile"
        Me.cmdFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFile.Size = New System.Drawing.Size(116, 33)
        Me.cmdFile.TabIndex = 2
        Me.cmdFile.Tag = "CLR"
        Me.cmdFile.Text = "Suchen"
        Me.cmdFile.UseVisualStyleBackColor = False
        '
        'lvSelParams
        '
        Me.lvSelParams.BackColor = System.Drawing.SystemColors.Window
        Me.lvSelParams.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvSelParams_ColumnHeader_1, Me._lvSelParams_ColumnHeader_2, Me._lvSelParams_ColumnHeader_3})
        Me.lvSelParams.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvSelParams.FullRowSelect = True
        Me.lvSelParams.HideSelection = False
        Me.lvSelParams.LabelWrap = False
        Me.lvSelParams.Location = New System.Drawing.Point(8, 54)
        Me.lvSelParams.Name = "lvSelParams"
        Me.lvSelParams.Size = New System.Drawing.Size(570, 162)
        Me.lvSelParams.TabIndex = 17
        Me.lvSelParams.TabStop = False
        Me.lvSelParams.UseCompatibleStateImageBehavior = False
        Me.lvSelParams.View = System.Windows.Forms.View.Details
        '
        '_lvSelParams_ColumnHeader_1
        '
        Me._lvSelParams_ColumnHeader_1.Text = "Block-Nr"
        Me._lvSelParams_ColumnHeader_1.Width = 75
        '
        '_lvSelParams_ColumnHeader_2
        '
        Me._lvSelParams_ColumnHeader_2.Text = "Parameter-Beschreibung"
        Me._lvSelParams_ColumnHeader_2.Width = 260
        '
        '_lvSelParams_ColumnHeader_3
        '
        Me._lvSelParams_ColumnHeader_3.Text = "Wert"
        Me._lvSelParams_ColumnHeader_3.Width = 235
        '
        'cntPasswordSet
        '
        Me.cntPasswordSet.BackColor = System.Drawing.SystemColors.Control
        Me.cntPasswordSet.Controls.Add(Me.txtSupplier)
        Me.cntPasswordSet.Controls.Add(Me.txtCustomer)
        Me.cntPasswordSet.Controls.Add(Me.txtFTL)
        Me.cntPasswordSet.Controls.Add(Me.lblDistributor)
        Me.cntPasswordSet.Controls.Add(Me.blbCustomer)
        Me.cntPasswordSet.Controls.Add(Me.lblFTL)
        Me.cntPasswordSet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntPasswordSet.Location = New System.Drawing.Point(600, 180)
        Me.cntPasswordSet.Name = "cntPasswordSet"
        Me.cntPasswordSet.Padding = New System.Windows.Forms.Padding(0)
        Me.cntPasswordSet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntPasswordSet.Size = New System.Drawing.Size(161, 118)
        Me.cntPasswordSet.TabIndex = 3
        Me.cntPasswordSet.TabStop = False
        Me.cntPasswordSet.Tag = "CLR"
        Me.cntPasswordSet.Text = "Passwörter"
        '
        'txtSupplier
        '
        Me.txtSupplier.AcceptsReturn = True
        Me.txtSupplier.BackColor = System.Drawing.SystemColors.Window
        Me.txtSupplier.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSupplier.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSupplier.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSupplier.Location = New System.Drawing.Point(88, 23)
        Me.txtSupplier.MaxLength = 4
        Me.txtSupplier.Name = "txtSupplier"
        Me.txtSupplier.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSupplier.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSupplier.Size = New System.Drawing.Size(65, 24)
        Me.txtSupplier.TabIndex = 3
        Me.txtSupplier.Tag = "CLR"
        Me.txtSupplier.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCustomer
        '
        Me.txtCustomer.AcceptsReturn = True
        Me.txtCustomer.BackColor = System.Drawing.SystemColors.Window
        Me.txtCustomer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCustomer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCustomer.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtCustomer.Location = New System.Drawing.Point(88, 54)
        Me.txtCustomer.MaxLength = 4
        Me.txtCustomer.Name = "txtCustomer"
        Me.txtCustomer.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtCustomer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCustomer.Size = New System.Drawing.Size(65, 24)
        Me.txtCustomer.TabIndex = 4
        Me.txtCustomer.Tag = "CLR"
        Me.txtCustomer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFTL
        '
        Me.txtFTL.AcceptsReturn = True
        Me.txtFTL.BackColor = System.Drawing.SystemColors.Window
        Me.txtFTL.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFTL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFTL.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtFTL.Location = New System.Drawing.Point(88, 84)
        Me.txtFTL.MaxLength = 4
        Me.txtFTL.Name = "txtFTL"
        Me.txtFTL.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtFTL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFTL.Size = New System.Drawing.Size(65, 24)
        Me.txtFTL.TabIndex = 5
        Me.txtFTL.Tag = "CLR"
        Me.txtFTL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDistributor
        '
        Me.lblDistributor.BackColor = System.Drawing.SystemColors.Control
        Me.lblDistributor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDistributor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDistributor.Location = New System.Drawing.Point(12, 23)
        Me.lblDistributor.Name = "lblDistributor"
        Me.lblDistributor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDistributor.Size = New System.Drawing.Size(129, 25)
        Me.lblDistributor.TabIndex = 10
        Me.lblDistributor.Tag = "CLR"
        Me.lblDistributor.Text = "&Lieferant:"
        '
        'blbCustomer
        '
        Me.blbCustomer.BackColor = System.Drawing.SystemColors.Control
        Me.blbCustomer.Cursor = System.Windows.Forms.Cursors.Default
        Me.blbCustomer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.blbCustomer.Location = New System.Drawing.Point(12, 57)
        Me.blbCustomer.Name = "blbCustomer"
        Me.blbCustomer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.blbCustomer.Size = New System.Drawing.Size(129, 25)
        Me.blbCustomer.TabIndex = 9
        Me.blbCustomer.Tag = "CLR"
        Me.blbCustomer.Text = "&Kunde:"
        '
        'lblFTL
        '
        Me.lblFTL.BackColor = System.Drawing.SystemColors.Control
        Me.lblFTL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFTL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFTL.Location = New System.Drawing.Point(12, 87)
        Me.lblFTL.Name = "lblFTL"
        Me.lblFTL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFTL.Size = New System.Drawing.Size(129, 25)
        Me.lblFTL.TabIndex = 8
        Me.lblFTL.Tag = "CLR"
        Me.lblFTL.Text = "&FTL:"
        '
        'cmdRun
        '
        Me.cmdRun.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRun.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRun.Enabled = False
        Me.cmdRun.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRun.Location = New System.Drawing.Point(632, 539)
        Me.cmdRun.Name = "cmdRun"
        Me.cmdRun.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRun.Size = New System.Drawing.Size(121, 33)
        Me.cmdRun.TabIndex = 9
        Me.cmdRun.Tag = "CLR"
        Me.cmdRun.Text = "&Starten"
        Me.cmdRun.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(632, 578)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(121, 33)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Tag = "CLR"
        Me.cmdCancel.Text = "&Abbrechen"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'frmMultiBatch
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(765, 622)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.cmdBreak)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cntPasswordSet)
        Me.Controls.Add(Me.cmdRun)
        Me.Controls.Add(Me.cmdCancel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(25, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMultiBatch"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Batch übertragen"
        Me.Frame4.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.cntPasswordSet.ResumeLayout(False)
        Me.cntPasswordSet.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
