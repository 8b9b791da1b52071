<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDirectories
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
		InitializeComponent()
		InitControls()
	End Sub
	'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Wird vom Windows Form-Designer benötigt.
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdImport As System.Windows.Forms.Button
	Public WithEvents cboConfigx As System.Windows.Forms.ComboBox
	Public DialogOpen As System.Windows.Forms.OpenFileDialog
	Public WithEvents _cmdSearchPath_3 As System.Windows.Forms.Button
	Public WithEvents txtMWSSave As System.Windows.Forms.TextBox
	Public WithEvents _cmdSearchPath_2 As System.Windows.Forms.Button
	Public WithEvents txtKundenliste As System.Windows.Forms.TextBox
	Public WithEvents _cmdSearchPath_1 As System.Windows.Forms.Button
	Public WithEvents _cmdSearchPath_0 As System.Windows.Forms.Button
	Public WithEvents txtSensorPath As System.Windows.Forms.TextBox
	Public WithEvents txtProtPath As System.Windows.Forms.TextBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdSearchExport As System.Windows.Forms.Button
	Public WithEvents txtDBExp As System.Windows.Forms.TextBox
	Public WithEvents _cmdSearchDB_1 As System.Windows.Forms.Button
	Public WithEvents _cmdSearchDB_0 As System.Windows.Forms.Button
	Public WithEvents txtDBFirmware As System.Windows.Forms.TextBox
	Public WithEvents txtDBData As System.Windows.Forms.TextBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents lblDistributor As System.Windows.Forms.Label
	Public WithEvents lblData As System.Windows.Forms.Label
	Public WithEvents cntPasswordSet As System.Windows.Forms.GroupBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents lblConfig As System.Windows.Forms.Label
	'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
	'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
	'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDirectories))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboConfigx = New System.Windows.Forms.ComboBox()
        Me.cmdImport = New System.Windows.Forms.Button()
        Me.DialogOpen = New System.Windows.Forms.OpenFileDialog()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me._cmdSearchPath_3 = New System.Windows.Forms.Button()
        Me.txtMWSSave = New System.Windows.Forms.TextBox()
        Me._cmdSearchPath_2 = New System.Windows.Forms.Button()
        Me.txtKundenliste = New System.Windows.Forms.TextBox()
        Me._cmdSearchPath_1 = New System.Windows.Forms.Button()
        Me._cmdSearchPath_0 = New System.Windows.Forms.Button()
        Me.txtSensorPath = New System.Windows.Forms.TextBox()
        Me.txtProtPath = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cntPasswordSet = New System.Windows.Forms.GroupBox()
        Me.cmdSearchExport = New System.Windows.Forms.Button()
        Me.txtDBExp = New System.Windows.Forms.TextBox()
        Me._cmdSearchDB_1 = New System.Windows.Forms.Button()
        Me._cmdSearchDB_0 = New System.Windows.Forms.Button()
        Me.txtDBFirmware = New System.Windows.Forms.TextBox()
        Me.txtDBData = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblDistributor = New System.Windows.Forms.Label()
        Me.lblData = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblConfig = New System.Windows.Forms.Label()
        Me.lblOldDB = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.cntPasswordSet.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboConfigx
        '
        Me.cboConfigx.BackColor = System.Drawing.SystemColors.Window
        Me.cboConfigx.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboConfigx.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboConfigx.Location = New System.Drawing.Point(154, 384)
        Me.cboConfigx.Name = "cboConfigx"
        Me.cboConfigx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboConfigx.Size = New System.Drawing.Size(145, 26)
        Me.cboConfigx.TabIndex = 8
        Me.cboConfigx.Text = "Standard"
        Me.ToolTip1.SetToolTip(Me.cboConfigx, "Durch Eingabe einer neuen Bezeichnung können Sie eine spezifische Konfiguration s" &
        "peichern")
        Me.cboConfigx.Visible = False
        '
        'cmdImport
        '
        Me.cmdImport.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdImport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImport.Location = New System.Drawing.Point(389, 444)
        Me.cmdImport.Name = "cmdImport"
        Me.cmdImport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdImport.Size = New System.Drawing.Size(219, 33)
        Me.cmdImport.TabIndex = 27
        Me.cmdImport.Tag = "CLR"
        Me.cmdImport.Text = "Import"
        Me.cmdImport.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.Transparent
        Me.Frame1.Controls.Add(Me._cmdSearchPath_3)
        Me.Frame1.Controls.Add(Me.txtMWSSave)
        Me.Frame1.Controls.Add(Me._cmdSearchPath_2)
        Me.Frame1.Controls.Add(Me.txtKundenliste)
        Me.Frame1.Controls.Add(Me._cmdSearchPath_1)
        Me.Frame1.Controls.Add(Me._cmdSearchPath_0)
        Me.Frame1.Controls.Add(Me.txtSensorPath)
        Me.Frame1.Controls.Add(Me.txtProtPath)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(10, 171)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(604, 193)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Tag = "CLR"
        Me.Frame1.Text = "Verzeichnisse"
        '
        '_cmdSearchPath_3
        '
        Me._cmdSearchPath_3.BackColor = System.Drawing.SystemColors.Control
        Me._cmdSearchPath_3.CausesValidation = False
        Me._cmdSearchPath_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdSearchPath_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdSearchPath_3.Location = New System.Drawing.Point(485, 152)
        Me._cmdSearchPath_3.Name = "_cmdSearchPath_3"
        Me._cmdSearchPath_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdSearchPath_3.Size = New System.Drawing.Size(113, 33)
        Me._cmdSearchPath_3.TabIndex = 7
        Me._cmdSearchPath_3.Text = "Suchen"
        Me._cmdSearchPath_3.UseVisualStyleBackColor = False
        '
        'txtMWSSave
        '
        Me.txtMWSSave.AcceptsReturn = True
        Me.txtMWSSave.BackColor = System.Drawing.SystemColors.Window
        Me.txtMWSSave.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMWSSave.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMWSSave.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtMWSSave.Location = New System.Drawing.Point(149, 112)
        Me.txtMWSSave.MaxLength = 0
        Me.txtMWSSave.Name = "txtMWSSave"
        Me.txtMWSSave.ReadOnly = True
        Me.txtMWSSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMWSSave.Size = New System.Drawing.Size(321, 24)
        Me.txtMWSSave.TabIndex = 6
        Me.txtMWSSave.TabStop = False
        Me.txtMWSSave.Tag = "CLR"
        '
        '_cmdSearchPath_2
        '
        Me._cmdSearchPath_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdSearchPath_2.CausesValidation = False
        Me._cmdSearchPath_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdSearchPath_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdSearchPath_2.Location = New System.Drawing.Point(485, 112)
        Me._cmdSearchPath_2.Name = "_cmdSearchPath_2"
        Me._cmdSearchPath_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdSearchPath_2.Size = New System.Drawing.Size(113, 33)
        Me._cmdSearchPath_2.TabIndex = 6
        Me._cmdSearchPath_2.Text = "Suchen"
        Me._cmdSearchPath_2.UseVisualStyleBackColor = False
        '
        'txtKundenliste
        '
        Me.txtKundenliste.AcceptsReturn = True
        Me.txtKundenliste.BackColor = System.Drawing.SystemColors.Window
        Me.txtKundenliste.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKundenliste.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKundenliste.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtKundenliste.Location = New System.Drawing.Point(149, 152)
        Me.txtKundenliste.MaxLength = 0
        Me.txtKundenliste.Name = "txtKundenliste"
        Me.txtKundenliste.ReadOnly = True
        Me.txtKundenliste.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKundenliste.Size = New System.Drawing.Size(321, 24)
        Me.txtKundenliste.TabIndex = 7
        Me.txtKundenliste.TabStop = False
        Me.txtKundenliste.Tag = "CLR"
        '
        '_cmdSearchPath_1
        '
        Me._cmdSearchPath_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdSearchPath_1.CausesValidation = False
        Me._cmdSearchPath_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdSearchPath_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdSearchPath_1.Location = New System.Drawing.Point(485, 72)
        Me._cmdSearchPath_1.Name = "_cmdSearchPath_1"
        Me._cmdSearchPath_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdSearchPath_1.Size = New System.Drawing.Size(113, 33)
        Me._cmdSearchPath_1.TabIndex = 5
        Me._cmdSearchPath_1.Text = "Suchen"
        Me._cmdSearchPath_1.UseVisualStyleBackColor = False
        '
        '_cmdSearchPath_0
        '
        Me._cmdSearchPath_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdSearchPath_0.CausesValidation = False
        Me._cmdSearchPath_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdSearchPath_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdSearchPath_0.Location = New System.Drawing.Point(485, 32)
        Me._cmdSearchPath_0.Name = "_cmdSearchPath_0"
        Me._cmdSearchPath_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdSearchPath_0.Size = New System.Drawing.Size(113, 33)
        Me._cmdSearchPath_0.TabIndex = 4
        Me._cmdSearchPath_0.Text = "Suchen"
        Me._cmdSearchPath_0.UseVisualStyleBackColor = False
        '
        'txtSensorPath
        '
        Me.txtSensorPath.AcceptsReturn = True
        Me.txtSensorPath.BackColor = System.Drawing.SystemColors.Window
        Me.txtSensorPath.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSensorPath.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSensorPath.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSensorPath.Location = New System.Drawing.Point(149, 72)
        Me.txtSensorPath.MaxLength = 0
        Me.txtSensorPath.Name = "txtSensorPath"
        Me.txtSensorPath.ReadOnly = True
        Me.txtSensorPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSensorPath.Size = New System.Drawing.Size(321, 24)
        Me.txtSensorPath.TabIndex = 5
        Me.txtSensorPath.TabStop = False
        Me.txtSensorPath.Tag = "CLR"
        '
        'txtProtPath
        '
        Me.txtProtPath.AcceptsReturn = True
        Me.txtProtPath.BackColor = System.Drawing.SystemColors.Window
        Me.txtProtPath.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtProtPath.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtProtPath.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtProtPath.Location = New System.Drawing.Point(149, 32)
        Me.txtProtPath.MaxLength = 0
        Me.txtProtPath.Name = "txtProtPath"
        Me.txtProtPath.ReadOnly = True
        Me.txtProtPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtProtPath.Size = New System.Drawing.Size(321, 24)
        Me.txtProtPath.TabIndex = 4
        Me.txtProtPath.TabStop = False
        Me.txtProtPath.Tag = "CLR"
        '
        'Label5
        '
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(5, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(130, 25)
        Me.Label5.TabIndex = 23
        Me.Label5.Tag = "CLR"
        Me.Label5.Text = "MWS/Logs:"
        '
        'Label3
        '
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(5, 155)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(130, 25)
        Me.Label3.TabIndex = 19
        Me.Label3.Tag = "CLR"
        Me.Label3.Text = "Kundenliste:"
        '
        'Label2
        '
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(5, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(130, 25)
        Me.Label2.TabIndex = 14
        Me.Label2.Tag = "CLR"
        Me.Label2.Text = "Sensordaten:"
        '
        'Label1
        '
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(130, 25)
        Me.Label1.TabIndex = 13
        Me.Label1.Tag = "CLR"
        Me.Label1.Text = "Protokolle:"
        '
        'cntPasswordSet
        '
        Me.cntPasswordSet.BackColor = System.Drawing.Color.Transparent
        Me.cntPasswordSet.Controls.Add(Me.cmdSearchExport)
        Me.cntPasswordSet.Controls.Add(Me.txtDBExp)
        Me.cntPasswordSet.Controls.Add(Me._cmdSearchDB_1)
        Me.cntPasswordSet.Controls.Add(Me._cmdSearchDB_0)
        Me.cntPasswordSet.Controls.Add(Me.txtDBFirmware)
        Me.cntPasswordSet.Controls.Add(Me.txtDBData)
        Me.cntPasswordSet.Controls.Add(Me.Label4)
        Me.cntPasswordSet.Controls.Add(Me.lblDistributor)
        Me.cntPasswordSet.Controls.Add(Me.lblData)
        Me.cntPasswordSet.Dock = System.Windows.Forms.DockStyle.Top
        Me.cntPasswordSet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntPasswordSet.Location = New System.Drawing.Point(10, 10)
        Me.cntPasswordSet.Name = "cntPasswordSet"
        Me.cntPasswordSet.Padding = New System.Windows.Forms.Padding(0)
        Me.cntPasswordSet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntPasswordSet.Size = New System.Drawing.Size(604, 161)
        Me.cntPasswordSet.TabIndex = 1
        Me.cntPasswordSet.TabStop = False
        Me.cntPasswordSet.Tag = "CLR"
        Me.cntPasswordSet.Text = "Datenbanken"
        '
        'cmdSearchExport
        '
        Me.cmdSearchExport.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSearchExport.CausesValidation = False
        Me.cmdSearchExport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSearchExport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSearchExport.Location = New System.Drawing.Point(485, 112)
        Me.cmdSearchExport.Name = "cmdSearchExport"
        Me.cmdSearchExport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSearchExport.Size = New System.Drawing.Size(113, 33)
        Me.cmdSearchExport.TabIndex = 3
        Me.cmdSearchExport.Text = "Suchen"
        Me.cmdSearchExport.UseVisualStyleBackColor = False
        '
        'txtDBExp
        '
        Me.txtDBExp.AcceptsReturn = True
        Me.txtDBExp.BackColor = System.Drawing.SystemColors.Window
        Me.txtDBExp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDBExp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDBExp.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtDBExp.Location = New System.Drawing.Point(149, 112)
        Me.txtDBExp.MaxLength = 0
        Me.txtDBExp.Name = "txtDBExp"
        Me.txtDBExp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDBExp.Size = New System.Drawing.Size(321, 24)
        Me.txtDBExp.TabIndex = 3
        Me.txtDBExp.TabStop = False
        Me.txtDBExp.Tag = "CLR"
        '
        '_cmdSearchDB_1
        '
        Me._cmdSearchDB_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdSearchDB_1.CausesValidation = False
        Me._cmdSearchDB_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdSearchDB_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdSearchDB_1.Location = New System.Drawing.Point(485, 72)
        Me._cmdSearchDB_1.Name = "_cmdSearchDB_1"
        Me._cmdSearchDB_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdSearchDB_1.Size = New System.Drawing.Size(113, 33)
        Me._cmdSearchDB_1.TabIndex = 2
        Me._cmdSearchDB_1.Text = "Suchen"
        Me._cmdSearchDB_1.UseVisualStyleBackColor = False
        '
        '_cmdSearchDB_0
        '
        Me._cmdSearchDB_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdSearchDB_0.CausesValidation = False
        Me._cmdSearchDB_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdSearchDB_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdSearchDB_0.Location = New System.Drawing.Point(485, 32)
        Me._cmdSearchDB_0.Name = "_cmdSearchDB_0"
        Me._cmdSearchDB_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdSearchDB_0.Size = New System.Drawing.Size(113, 33)
        Me._cmdSearchDB_0.TabIndex = 1
        Me._cmdSearchDB_0.Text = "Suchen"
        Me._cmdSearchDB_0.UseVisualStyleBackColor = False
        Me._cmdSearchDB_0.Visible = False
        '
        'txtDBFirmware
        '
        Me.txtDBFirmware.AcceptsReturn = True
        Me.txtDBFirmware.BackColor = System.Drawing.SystemColors.Window
        Me.txtDBFirmware.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDBFirmware.Enabled = False
        Me.txtDBFirmware.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDBFirmware.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtDBFirmware.Location = New System.Drawing.Point(149, 32)
        Me.txtDBFirmware.MaxLength = 0
        Me.txtDBFirmware.Name = "txtDBFirmware"
        Me.txtDBFirmware.ReadOnly = True
        Me.txtDBFirmware.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDBFirmware.Size = New System.Drawing.Size(321, 24)
        Me.txtDBFirmware.TabIndex = 1
        Me.txtDBFirmware.TabStop = False
        Me.txtDBFirmware.Tag = "CLR"
        '
        'txtDBData
        '
        Me.txtDBData.AcceptsReturn = True
        Me.txtDBData.BackColor = System.Drawing.SystemColors.Window
        Me.txtDBData.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDBData.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDBData.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtDBData.Location = New System.Drawing.Point(149, 72)
        Me.txtDBData.MaxLength = 0
        Me.txtDBData.Name = "txtDBData"
        Me.txtDBData.ReadOnly = True
        Me.txtDBData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDBData.Size = New System.Drawing.Size(321, 24)
        Me.txtDBData.TabIndex = 2
        Me.txtDBData.TabStop = False
        Me.txtDBData.Tag = "CLR"
        '
        'Label4
        '
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(5, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(130, 25)
        Me.Label4.TabIndex = 21
        Me.Label4.Tag = "CLR"
        Me.Label4.Text = "Export/Import:"
        '
        'lblDistributor
        '
        Me.lblDistributor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDistributor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDistributor.Location = New System.Drawing.Point(5, 35)
        Me.lblDistributor.Name = "lblDistributor"
        Me.lblDistributor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDistributor.Size = New System.Drawing.Size(130, 25)
        Me.lblDistributor.TabIndex = 11
        Me.lblDistributor.Tag = "CLR"
        Me.lblDistributor.Text = "Firmware:"
        '
        'lblData
        '
        Me.lblData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblData.Location = New System.Drawing.Point(5, 78)
        Me.lblData.Name = "lblData"
        Me.lblData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblData.Size = New System.Drawing.Size(130, 25)
        Me.lblData.TabIndex = 10
        Me.lblData.Tag = "CLR"
        Me.lblData.Text = "Daten:"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(331, 381)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(137, 33)
        Me.cmdOK.TabIndex = 9
        Me.cmdOK.Tag = "CLR"
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.CausesValidation = False
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(475, 381)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(137, 33)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Tag = "CLR"
        Me.cmdCancel.Text = "&Abbrechen"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'lblConfig
        '
        Me.lblConfig.BackColor = System.Drawing.Color.Transparent
        Me.lblConfig.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblConfig.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConfig.Location = New System.Drawing.Point(15, 387)
        Me.lblConfig.Name = "lblConfig"
        Me.lblConfig.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblConfig.Size = New System.Drawing.Size(137, 25)
        Me.lblConfig.TabIndex = 26
        Me.lblConfig.Tag = "CLR"
        Me.lblConfig.Text = "Konfiguration:"
        Me.lblConfig.Visible = False
        '
        'lblOldDB
        '
        Me.lblOldDB.AutoSize = True
        Me.lblOldDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOldDB.Location = New System.Drawing.Point(24, 501)
        Me.lblOldDB.Name = "lblOldDB"
        Me.lblOldDB.Size = New System.Drawing.Size(45, 15)
        Me.lblOldDB.TabIndex = 28
        Me.lblOldDB.Text = "Label7"
        '
        'frmDirectories
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(624, 425)
        Me.Controls.Add(Me.lblOldDB)
        Me.Controls.Add(Me.cmdImport)
        Me.Controls.Add(Me.cboConfigx)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cntPasswordSet)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.lblConfig)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDirectories"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Datenbanken und Verzeichnisse"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.cntPasswordSet.ResumeLayout(False)
        Me.cntPasswordSet.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
    Friend WithEvents lblOldDB As Label
#End Region
End Class
