<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmKofferConfig
	Inherits System.Windows.Forms.Form

	'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ' Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    ' Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    ' Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbNormal = New System.Windows.Forms.GroupBox()
        Me.gbKorrTabelle = New System.Windows.Forms.GroupBox()
        Me.lvKorr1 = New System.Windows.Forms.ListView()
        Me._lvKorr1_ColumnHeader_1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._lvKorr1_ColumnHeader_2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._lvKorr1_ColumnHeader_3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.cmdDel = New System.Windows.Forms.Button()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.cmdChange = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.gpPruefAngaben = New System.Windows.Forms.GroupBox()
        Me.pnlCalCycle = New System.Windows.Forms.Panel()
        Me.dtpNextCal = New System.Windows.Forms.DateTimePicker()
        Me.lblNextCal = New System.Windows.Forms.Label()
        Me.dtpLastCal = New System.Windows.Forms.DateTimePicker()
        Me.lblLastCal = New System.Windows.Forms.Label()
        Me.nudCalCycle = New System.Windows.Forms.NumericUpDown()
        Me.lblCalCycle = New System.Windows.Forms.Label()
        Me.pnlCalCertNo = New System.Windows.Forms.Panel()
        Me.tbCalCertNo = New System.Windows.Forms.TextBox()
        Me.lblCalCertNo = New System.Windows.Forms.Label()
        Me.gbAllgemein = New System.Windows.Forms.GroupBox()
        Me.pnlHersteller = New System.Windows.Forms.Panel()
        Me.tbHersteller = New System.Windows.Forms.TextBox()
        Me.lblHersteller = New System.Windows.Forms.Label()
        Me.tbName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.pnlFabrikNr = New System.Windows.Forms.Panel()
        Me.nudBaujahr = New System.Windows.Forms.NumericUpDown()
        Me.lblBaujahr = New System.Windows.Forms.Label()
        Me.tbFabrikNr = New System.Windows.Forms.TextBox()
        Me.lblFabrikNr = New System.Windows.Forms.Label()
        Me.gbBereichstyp = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cboEinheit = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.txtBis = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.txtVon = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.cboNormaleBez = New System.Windows.Forms.ComboBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.gpKorrekturbereiche = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmdDelBereich = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmdNeuBereich = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cboBereich = New System.Windows.Forms.ComboBox()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.gbNormal.SuspendLayout()
        Me.gbKorrTabelle.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.gpPruefAngaben.SuspendLayout()
        Me.pnlCalCycle.SuspendLayout()
        CType(Me.nudCalCycle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCalCertNo.SuspendLayout()
        Me.gbAllgemein.SuspendLayout()
        Me.pnlHersteller.SuspendLayout()
        Me.pnlFabrikNr.SuspendLayout()
        CType(Me.nudBaujahr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbBereichstyp.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.gpKorrekturbereiche.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbNormal
        '
        Me.gbNormal.BackColor = System.Drawing.Color.Transparent
        Me.gbNormal.Controls.Add(Me.gbKorrTabelle)
        Me.gbNormal.Controls.Add(Me.gpPruefAngaben)
        Me.gbNormal.Controls.Add(Me.gbAllgemein)
        Me.gbNormal.Controls.Add(Me.gbBereichstyp)
        Me.gbNormal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbNormal.Location = New System.Drawing.Point(5, 65)
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.Padding = New System.Windows.Forms.Padding(5)
        Me.gbNormal.Size = New System.Drawing.Size(654, 566)
        Me.gbNormal.TabIndex = 2
        Me.gbNormal.TabStop = False
        Me.gbNormal.Text = "Normal"
        '
        'gbKorrTabelle
        '
        Me.gbKorrTabelle.BackColor = System.Drawing.SystemColors.Control
        Me.gbKorrTabelle.Controls.Add(Me.lvKorr1)
        Me.gbKorrTabelle.Controls.Add(Me.Panel5)
        Me.gbKorrTabelle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbKorrTabelle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbKorrTabelle.Location = New System.Drawing.Point(5, 221)
        Me.gbKorrTabelle.Name = "gbKorrTabelle"
        Me.gbKorrTabelle.Padding = New System.Windows.Forms.Padding(5)
        Me.gbKorrTabelle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.gbKorrTabelle.Size = New System.Drawing.Size(644, 340)
        Me.gbKorrTabelle.TabIndex = 4
        Me.gbKorrTabelle.TabStop = False
        Me.gbKorrTabelle.Text = "Korrekturtabelle"
        '
        'lvKorr1
        '
        Me.lvKorr1.BackColor = System.Drawing.SystemColors.Window
        Me.lvKorr1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvKorr1_ColumnHeader_1, Me._lvKorr1_ColumnHeader_2, Me._lvKorr1_ColumnHeader_3})
        Me.lvKorr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvKorr1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvKorr1.FullRowSelect = True
        Me.lvKorr1.GridLines = True
        Me.lvKorr1.HideSelection = False
        Me.lvKorr1.Location = New System.Drawing.Point(5, 18)
        Me.lvKorr1.Name = "lvKorr1"
        Me.lvKorr1.Size = New System.Drawing.Size(483, 317)
        Me.lvKorr1.TabIndex = 1
        Me.lvKorr1.UseCompatibleStateImageBehavior = False
        Me.lvKorr1.View = System.Windows.Forms.View.Details
        '
        '_lvKorr1_ColumnHeader_1
        '
        Me._lvKorr1_ColumnHeader_1.Text = "Nr."
        Me._lvKorr1_ColumnHeader_1.Width = 66
        '
        '_lvKorr1_ColumnHeader_2
        '
        Me._lvKorr1_ColumnHeader_2.Text = "Wert"
        Me._lvKorr1_ColumnHeader_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._lvKorr1_ColumnHeader_2.Width = 134
        '
        '_lvKorr1_ColumnHeader_3
        '
        Me._lvKorr1_ColumnHeader_3.Text = "Abweichung"
        Me._lvKorr1_ColumnHeader_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._lvKorr1_ColumnHeader_3.Width = 208
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Panel10)
        Me.Panel5.Controls.Add(Me.Panel9)
        Me.Panel5.Controls.Add(Me.Panel8)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel5.Location = New System.Drawing.Point(488, 18)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.Panel5.Size = New System.Drawing.Size(151, 317)
        Me.Panel5.TabIndex = 2
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.cmdDel)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.Location = New System.Drawing.Point(5, 76)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Padding = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.Panel10.Size = New System.Drawing.Size(146, 38)
        Me.Panel10.TabIndex = 3
        '
        'cmdDel
        '
        Me.cmdDel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDel.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdDel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdDel.Enabled = False
        Me.cmdDel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDel.Location = New System.Drawing.Point(0, 0)
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDel.Size = New System.Drawing.Size(146, 33)
        Me.cmdDel.TabIndex = 9
        Me.cmdDel.Tag = "CLR"
        Me.cmdDel.Text = "Löschen"
        Me.cmdDel.UseVisualStyleBackColor = False
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.cmdChange)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(5, 38)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Padding = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.Panel9.Size = New System.Drawing.Size(146, 38)
        Me.Panel9.TabIndex = 2
        '
        'cmdChange
        '
        Me.cmdChange.BackColor = System.Drawing.SystemColors.Control
        Me.cmdChange.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdChange.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdChange.Enabled = False
        Me.cmdChange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdChange.Location = New System.Drawing.Point(0, 0)
        Me.cmdChange.Name = "cmdChange"
        Me.cmdChange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdChange.Size = New System.Drawing.Size(146, 33)
        Me.cmdChange.TabIndex = 8
        Me.cmdChange.Tag = "CLR"
        Me.cmdChange.Text = "Ändern"
        Me.cmdChange.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.cmdAdd)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(5, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Padding = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.Panel8.Size = New System.Drawing.Size(146, 38)
        Me.Panel8.TabIndex = 1
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdd.Location = New System.Drawing.Point(0, 0)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAdd.Size = New System.Drawing.Size(146, 33)
        Me.cmdAdd.TabIndex = 7
        Me.cmdAdd.Tag = "CLR"
        Me.cmdAdd.Text = "&Hinzufügen"
        Me.cmdAdd.UseVisualStyleBackColor = False
        '
        'gpPruefAngaben
        '
        Me.gpPruefAngaben.AutoSize = True
        Me.gpPruefAngaben.Controls.Add(Me.pnlCalCycle)
        Me.gpPruefAngaben.Controls.Add(Me.pnlCalCertNo)
        Me.gpPruefAngaben.Dock = System.Windows.Forms.DockStyle.Top
        Me.gpPruefAngaben.Location = New System.Drawing.Point(5, 142)
        Me.gpPruefAngaben.Name = "gpPruefAngaben"
        Me.gpPruefAngaben.Size = New System.Drawing.Size(644, 79)
        Me.gpPruefAngaben.TabIndex = 3
        Me.gpPruefAngaben.TabStop = False
        Me.gpPruefAngaben.Text = "Prüfangaben"
        '
        'pnlCalCycle
        '
        Me.pnlCalCycle.Controls.Add(Me.dtpNextCal)
        Me.pnlCalCycle.Controls.Add(Me.lblNextCal)
        Me.pnlCalCycle.Controls.Add(Me.dtpLastCal)
        Me.pnlCalCycle.Controls.Add(Me.lblLastCal)
        Me.pnlCalCycle.Controls.Add(Me.nudCalCycle)
        Me.pnlCalCycle.Controls.Add(Me.lblCalCycle)
        Me.pnlCalCycle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCalCycle.Location = New System.Drawing.Point(3, 46)
        Me.pnlCalCycle.Name = "pnlCalCycle"
        Me.pnlCalCycle.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlCalCycle.Size = New System.Drawing.Size(638, 30)
        Me.pnlCalCycle.TabIndex = 2
        '
        'dtpNextCal
        '
        Me.dtpNextCal.Dock = System.Windows.Forms.DockStyle.Left
        Me.dtpNextCal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNextCal.Location = New System.Drawing.Point(439, 5)
        Me.dtpNextCal.Margin = New System.Windows.Forms.Padding(2)
        Me.dtpNextCal.MaxDate = New Date(2050, 12, 31, 0, 0, 0, 0)
        Me.dtpNextCal.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.dtpNextCal.Name = "dtpNextCal"
        Me.dtpNextCal.Size = New System.Drawing.Size(100, 20)
        Me.dtpNextCal.TabIndex = 2
        '
        'lblNextCal
        '
        Me.lblNextCal.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblNextCal.Location = New System.Drawing.Point(359, 5)
        Me.lblNextCal.Name = "lblNextCal"
        Me.lblNextCal.Size = New System.Drawing.Size(80, 20)
        Me.lblNextCal.TabIndex = 60
        Me.lblNextCal.Text = "Nächste:"
        Me.lblNextCal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpLastCal
        '
        Me.dtpLastCal.Dock = System.Windows.Forms.DockStyle.Left
        Me.dtpLastCal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpLastCal.Location = New System.Drawing.Point(259, 5)
        Me.dtpLastCal.Margin = New System.Windows.Forms.Padding(2)
        Me.dtpLastCal.MaxDate = New Date(2050, 12, 31, 0, 0, 0, 0)
        Me.dtpLastCal.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.dtpLastCal.Name = "dtpLastCal"
        Me.dtpLastCal.Size = New System.Drawing.Size(100, 20)
        Me.dtpLastCal.TabIndex = 3
        '
        'lblLastCal
        '
        Me.lblLastCal.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblLastCal.Location = New System.Drawing.Point(179, 5)
        Me.lblLastCal.Name = "lblLastCal"
        Me.lblLastCal.Size = New System.Drawing.Size(80, 20)
        Me.lblLastCal.TabIndex = 58
        Me.lblLastCal.Text = "Letzte:"
        Me.lblLastCal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudCalCycle
        '
        Me.nudCalCycle.Dock = System.Windows.Forms.DockStyle.Left
        Me.nudCalCycle.Location = New System.Drawing.Point(119, 5)
        Me.nudCalCycle.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.nudCalCycle.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCalCycle.Name = "nudCalCycle"
        Me.nudCalCycle.Size = New System.Drawing.Size(60, 20)
        Me.nudCalCycle.TabIndex = 1
        Me.nudCalCycle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudCalCycle.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'lblCalCycle
        '
        Me.lblCalCycle.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblCalCycle.Location = New System.Drawing.Point(5, 5)
        Me.lblCalCycle.Name = "lblCalCycle"
        Me.lblCalCycle.Size = New System.Drawing.Size(114, 20)
        Me.lblCalCycle.TabIndex = 54
        Me.lblCalCycle.Text = "Prüffrist [Mon]:"
        Me.lblCalCycle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlCalCertNo
        '
        Me.pnlCalCertNo.Controls.Add(Me.tbCalCertNo)
        Me.pnlCalCertNo.Controls.Add(Me.lblCalCertNo)
        Me.pnlCalCertNo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCalCertNo.Location = New System.Drawing.Point(3, 16)
        Me.pnlCalCertNo.Name = "pnlCalCertNo"
        Me.pnlCalCertNo.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlCalCertNo.Size = New System.Drawing.Size(638, 30)
        Me.pnlCalCertNo.TabIndex = 1
        '
        'tbCalCertNo
        '
        Me.tbCalCertNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbCalCertNo.Location = New System.Drawing.Point(119, 5)
        Me.tbCalCertNo.Name = "tbCalCertNo"
        Me.tbCalCertNo.Size = New System.Drawing.Size(514, 20)
        Me.tbCalCertNo.TabIndex = 55
        '
        'lblCalCertNo
        '
        Me.lblCalCertNo.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblCalCertNo.Location = New System.Drawing.Point(5, 5)
        Me.lblCalCertNo.Name = "lblCalCertNo"
        Me.lblCalCertNo.Size = New System.Drawing.Size(114, 20)
        Me.lblCalCertNo.TabIndex = 54
        Me.lblCalCertNo.Text = "Kalibrierschein:"
        Me.lblCalCertNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbAllgemein
        '
        Me.gbAllgemein.AutoSize = True
        Me.gbAllgemein.Controls.Add(Me.pnlHersteller)
        Me.gbAllgemein.Controls.Add(Me.pnlFabrikNr)
        Me.gbAllgemein.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbAllgemein.Location = New System.Drawing.Point(5, 63)
        Me.gbAllgemein.Name = "gbAllgemein"
        Me.gbAllgemein.Size = New System.Drawing.Size(644, 79)
        Me.gbAllgemein.TabIndex = 2
        Me.gbAllgemein.TabStop = False
        Me.gbAllgemein.Text = "Allgemein"
        '
        'pnlHersteller
        '
        Me.pnlHersteller.Controls.Add(Me.tbHersteller)
        Me.pnlHersteller.Controls.Add(Me.lblHersteller)
        Me.pnlHersteller.Controls.Add(Me.tbName)
        Me.pnlHersteller.Controls.Add(Me.lblName)
        Me.pnlHersteller.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHersteller.Location = New System.Drawing.Point(3, 46)
        Me.pnlHersteller.Name = "pnlHersteller"
        Me.pnlHersteller.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlHersteller.Size = New System.Drawing.Size(638, 30)
        Me.pnlHersteller.TabIndex = 2
        '
        'tbHersteller
        '
        Me.tbHersteller.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbHersteller.Location = New System.Drawing.Point(318, 5)
        Me.tbHersteller.Name = "tbHersteller"
        Me.tbHersteller.Size = New System.Drawing.Size(315, 20)
        Me.tbHersteller.TabIndex = 2
        '
        'lblHersteller
        '
        Me.lblHersteller.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblHersteller.Location = New System.Drawing.Point(238, 5)
        Me.lblHersteller.Name = "lblHersteller"
        Me.lblHersteller.Size = New System.Drawing.Size(80, 20)
        Me.lblHersteller.TabIndex = 58
        Me.lblHersteller.Text = "Hersteller:"
        Me.lblHersteller.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbName
        '
        Me.tbName.Dock = System.Windows.Forms.DockStyle.Left
        Me.tbName.Location = New System.Drawing.Point(116, 5)
        Me.tbName.Name = "tbName"
        Me.tbName.Size = New System.Drawing.Size(122, 20)
        Me.tbName.TabIndex = 1
        '
        'lblName
        '
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblName.Location = New System.Drawing.Point(5, 5)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(111, 20)
        Me.lblName.TabIndex = 62
        Me.lblName.Text = "Name:"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlFabrikNr
        '
        Me.pnlFabrikNr.Controls.Add(Me.nudBaujahr)
        Me.pnlFabrikNr.Controls.Add(Me.lblBaujahr)
        Me.pnlFabrikNr.Controls.Add(Me.tbFabrikNr)
        Me.pnlFabrikNr.Controls.Add(Me.lblFabrikNr)
        Me.pnlFabrikNr.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFabrikNr.Location = New System.Drawing.Point(3, 16)
        Me.pnlFabrikNr.Name = "pnlFabrikNr"
        Me.pnlFabrikNr.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlFabrikNr.Size = New System.Drawing.Size(638, 30)
        Me.pnlFabrikNr.TabIndex = 1
        '
        'nudBaujahr
        '
        Me.nudBaujahr.Dock = System.Windows.Forms.DockStyle.Left
        Me.nudBaujahr.Location = New System.Drawing.Point(318, 5)
        Me.nudBaujahr.Maximum = New Decimal(New Integer() {2200, 0, 0, 0})
        Me.nudBaujahr.Minimum = New Decimal(New Integer() {1990, 0, 0, 0})
        Me.nudBaujahr.Name = "nudBaujahr"
        Me.nudBaujahr.Size = New System.Drawing.Size(60, 20)
        Me.nudBaujahr.TabIndex = 2
        Me.nudBaujahr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudBaujahr.Value = New Decimal(New Integer() {1990, 0, 0, 0})
        '
        'lblBaujahr
        '
        Me.lblBaujahr.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblBaujahr.Location = New System.Drawing.Point(238, 5)
        Me.lblBaujahr.Name = "lblBaujahr"
        Me.lblBaujahr.Size = New System.Drawing.Size(80, 20)
        Me.lblBaujahr.TabIndex = 57
        Me.lblBaujahr.Text = "Baujahr:"
        Me.lblBaujahr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbFabrikNr
        '
        Me.tbFabrikNr.Dock = System.Windows.Forms.DockStyle.Left
        Me.tbFabrikNr.Location = New System.Drawing.Point(116, 5)
        Me.tbFabrikNr.Name = "tbFabrikNr"
        Me.tbFabrikNr.Size = New System.Drawing.Size(122, 20)
        Me.tbFabrikNr.TabIndex = 1
        '
        'lblFabrikNr
        '
        Me.lblFabrikNr.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblFabrikNr.Location = New System.Drawing.Point(5, 5)
        Me.lblFabrikNr.Name = "lblFabrikNr"
        Me.lblFabrikNr.Size = New System.Drawing.Size(111, 20)
        Me.lblFabrikNr.TabIndex = 54
        Me.lblFabrikNr.Text = "FabrikNr:"
        Me.lblFabrikNr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbBereichstyp
        '
        Me.gbBereichstyp.BackColor = System.Drawing.SystemColors.Control
        Me.gbBereichstyp.Controls.Add(Me.Panel1)
        Me.gbBereichstyp.Controls.Add(Me.Panel13)
        Me.gbBereichstyp.Controls.Add(Me.Panel12)
        Me.gbBereichstyp.Controls.Add(Me.Panel11)
        Me.gbBereichstyp.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbBereichstyp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbBereichstyp.Location = New System.Drawing.Point(5, 18)
        Me.gbBereichstyp.Name = "gbBereichstyp"
        Me.gbBereichstyp.Padding = New System.Windows.Forms.Padding(0)
        Me.gbBereichstyp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.gbBereichstyp.Size = New System.Drawing.Size(644, 45)
        Me.gbBereichstyp.TabIndex = 1
        Me.gbBereichstyp.TabStop = False
        Me.gbBereichstyp.Text = "Bereichstyp:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cboEinheit)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(491, 13)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel1.Size = New System.Drawing.Size(153, 32)
        Me.Panel1.TabIndex = 4
        '
        'cboEinheit
        '
        Me.cboEinheit.BackColor = System.Drawing.SystemColors.Window
        Me.cboEinheit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEinheit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboEinheit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEinheit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEinheit.Location = New System.Drawing.Point(65, 5)
        Me.cboEinheit.Name = "cboEinheit"
        Me.cboEinheit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEinheit.Size = New System.Drawing.Size(83, 21)
        Me.cboEinheit.TabIndex = 6
        Me.cboEinheit.Tag = "CLRH"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(5, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(60, 22)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Einheit:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.txtBis)
        Me.Panel13.Controls.Add(Me.Label2)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel13.Location = New System.Drawing.Point(321, 13)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel13.Size = New System.Drawing.Size(170, 32)
        Me.Panel13.TabIndex = 3
        '
        'txtBis
        '
        Me.txtBis.AcceptsReturn = True
        Me.txtBis.BackColor = System.Drawing.SystemColors.Window
        Me.txtBis.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBis.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBis.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBis.Location = New System.Drawing.Point(45, 5)
        Me.txtBis.MaxLength = 0
        Me.txtBis.Name = "txtBis"
        Me.txtBis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBis.Size = New System.Drawing.Size(120, 20)
        Me.txtBis.TabIndex = 5
        Me.txtBis.Tag = "CLR"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(5, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(40, 22)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Bis:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.txtVon)
        Me.Panel12.Controls.Add(Me.Label1)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel12.Location = New System.Drawing.Point(151, 13)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel12.Size = New System.Drawing.Size(170, 32)
        Me.Panel12.TabIndex = 2
        '
        'txtVon
        '
        Me.txtVon.AcceptsReturn = True
        Me.txtVon.BackColor = System.Drawing.SystemColors.Window
        Me.txtVon.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtVon.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVon.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtVon.Location = New System.Drawing.Point(45, 5)
        Me.txtVon.MaxLength = 0
        Me.txtVon.Name = "txtVon"
        Me.txtVon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVon.Size = New System.Drawing.Size(120, 20)
        Me.txtVon.TabIndex = 4
        Me.txtVon.Tag = "CLR"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(40, 22)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Von:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.cboNormaleBez)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel11.Location = New System.Drawing.Point(0, 13)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel11.Size = New System.Drawing.Size(151, 32)
        Me.Panel11.TabIndex = 1
        '
        'cboNormaleBez
        '
        Me.cboNormaleBez.BackColor = System.Drawing.SystemColors.Window
        Me.cboNormaleBez.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboNormaleBez.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboNormaleBez.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNormaleBez.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboNormaleBez.Location = New System.Drawing.Point(5, 5)
        Me.cboNormaleBez.Name = "cboNormaleBez"
        Me.cboNormaleBez.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboNormaleBez.Size = New System.Drawing.Size(141, 21)
        Me.cboNormaleBez.TabIndex = 3
        Me.cboNormaleBez.Tag = "CLRH"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(5, 5)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(141, 35)
        Me.cmdOK.TabIndex = 10
        Me.cmdOK.Tag = "CLR"
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.CausesValidation = False
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(5, 5)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(141, 35)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Tag = "CLR"
        Me.cmdCancel.Text = "&Abbrechen"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'gpKorrekturbereiche
        '
        Me.gpKorrekturbereiche.BackColor = System.Drawing.Color.Transparent
        Me.gpKorrekturbereiche.Controls.Add(Me.Panel4)
        Me.gpKorrekturbereiche.Controls.Add(Me.Panel3)
        Me.gpKorrekturbereiche.Controls.Add(Me.Panel2)
        Me.gpKorrekturbereiche.Dock = System.Windows.Forms.DockStyle.Top
        Me.gpKorrekturbereiche.Location = New System.Drawing.Point(5, 5)
        Me.gpKorrekturbereiche.Name = "gpKorrekturbereiche"
        Me.gpKorrekturbereiche.Padding = New System.Windows.Forms.Padding(5)
        Me.gpKorrekturbereiche.Size = New System.Drawing.Size(654, 60)
        Me.gpKorrekturbereiche.TabIndex = 1
        Me.gpKorrekturbereiche.TabStop = False
        Me.gpKorrekturbereiche.Text = "Korrekturbereiche"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.cmdDelBereich)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(325, 18)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel4.Size = New System.Drawing.Size(160, 37)
        Me.Panel4.TabIndex = 3
        '
        'cmdDelBereich
        '
        Me.cmdDelBereich.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelBereich.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelBereich.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdDelBereich.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelBereich.Location = New System.Drawing.Point(5, 5)
        Me.cmdDelBereich.Name = "cmdDelBereich"
        Me.cmdDelBereich.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelBereich.Size = New System.Drawing.Size(150, 27)
        Me.cmdDelBereich.TabIndex = 8
        Me.cmdDelBereich.Text = "Bereich löschen"
        Me.cmdDelBereich.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.cmdNeuBereich)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(165, 18)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel3.Size = New System.Drawing.Size(160, 37)
        Me.Panel3.TabIndex = 2
        '
        'cmdNeuBereich
        '
        Me.cmdNeuBereich.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNeuBereich.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNeuBereich.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdNeuBereich.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNeuBereich.Location = New System.Drawing.Point(5, 5)
        Me.cmdNeuBereich.Name = "cmdNeuBereich"
        Me.cmdNeuBereich.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNeuBereich.Size = New System.Drawing.Size(150, 27)
        Me.cmdNeuBereich.TabIndex = 7
        Me.cmdNeuBereich.Text = "Neuer Bereich"
        Me.cmdNeuBereich.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cboBereich)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(5, 18)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(5, 8, 5, 5)
        Me.Panel2.Size = New System.Drawing.Size(160, 37)
        Me.Panel2.TabIndex = 1
        '
        'cboBereich
        '
        Me.cboBereich.BackColor = System.Drawing.SystemColors.Window
        Me.cboBereich.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboBereich.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboBereich.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBereich.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBereich.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBereich.Location = New System.Drawing.Point(5, 8)
        Me.cboBereich.Name = "cboBereich"
        Me.cboBereich.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboBereich.Size = New System.Drawing.Size(150, 21)
        Me.cboBereich.TabIndex = 6
        Me.cboBereich.Tag = "CLRH"
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.Panel7)
        Me.pnlBottom.Controls.Add(Me.Panel6)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(5, 631)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(654, 45)
        Me.pnlBottom.TabIndex = 3
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.cmdOK)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(352, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel7.Size = New System.Drawing.Size(151, 45)
        Me.Panel7.TabIndex = 1
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.cmdCancel)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel6.Location = New System.Drawing.Point(503, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel6.Size = New System.Drawing.Size(151, 45)
        Me.Panel6.TabIndex = 2
        '
        'frmKofferConfig
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(664, 681)
        Me.Controls.Add(Me.gbNormal)
        Me.Controls.Add(Me.gpKorrekturbereiche)
        Me.Controls.Add(Me.pnlBottom)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKofferConfig"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Einstellungen der Prüfmittel"
        Me.gbNormal.ResumeLayout(False)
        Me.gbNormal.PerformLayout()
        Me.gbKorrTabelle.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.gpPruefAngaben.ResumeLayout(False)
        Me.pnlCalCycle.ResumeLayout(False)
        CType(Me.nudCalCycle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCalCertNo.ResumeLayout(False)
        Me.pnlCalCertNo.PerformLayout()
        Me.gbAllgemein.ResumeLayout(False)
        Me.pnlHersteller.ResumeLayout(False)
        Me.pnlHersteller.PerformLayout()
        Me.pnlFabrikNr.ResumeLayout(False)
        Me.pnlFabrikNr.PerformLayout()
        CType(Me.nudBaujahr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbBereichstyp.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.gpKorrekturbereiche.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gpPruefAngaben As System.Windows.Forms.GroupBox
	Friend WithEvents pnlCalCycle As System.Windows.Forms.Panel
	Friend WithEvents dtpLastCal As System.Windows.Forms.DateTimePicker
	Friend WithEvents lblLastCal As System.Windows.Forms.Label
	Friend WithEvents dtpNextCal As System.Windows.Forms.DateTimePicker
	Friend WithEvents lblNextCal As System.Windows.Forms.Label
	Friend WithEvents nudCalCycle As System.Windows.Forms.NumericUpDown
	Friend WithEvents lblCalCycle As System.Windows.Forms.Label
	Friend WithEvents pnlCalCertNo As System.Windows.Forms.Panel
	Friend WithEvents tbCalCertNo As System.Windows.Forms.TextBox
	Friend WithEvents lblCalCertNo As System.Windows.Forms.Label
	Friend WithEvents gbNormal As System.Windows.Forms.GroupBox
	Friend WithEvents gbAllgemein As System.Windows.Forms.GroupBox
	Friend WithEvents pnlHersteller As System.Windows.Forms.Panel
	Friend WithEvents tbHersteller As System.Windows.Forms.TextBox
	Friend WithEvents lblHersteller As System.Windows.Forms.Label
	Friend WithEvents tbName As System.Windows.Forms.TextBox
	Friend WithEvents lblName As System.Windows.Forms.Label
	Friend WithEvents pnlFabrikNr As System.Windows.Forms.Panel
	Friend WithEvents nudBaujahr As System.Windows.Forms.NumericUpDown
	Friend WithEvents lblBaujahr As System.Windows.Forms.Label
	Friend WithEvents tbFabrikNr As System.Windows.Forms.TextBox
	Friend WithEvents lblFabrikNr As System.Windows.Forms.Label
    Public WithEvents gbBereichstyp As System.Windows.Forms.GroupBox
    Public WithEvents cboNormaleBez As System.Windows.Forms.ComboBox
    Public WithEvents cboEinheit As System.Windows.Forms.ComboBox
    Public WithEvents txtVon As System.Windows.Forms.TextBox
    Public WithEvents txtBis As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents gpKorrekturbereiche As System.Windows.Forms.GroupBox
    Public WithEvents cmdDelBereich As System.Windows.Forms.Button
    Public WithEvents cmdNeuBereich As System.Windows.Forms.Button
    Public WithEvents cboBereich As System.Windows.Forms.ComboBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdDel As System.Windows.Forms.Button
	Public WithEvents cmdChange As System.Windows.Forms.Button
	Public WithEvents cmdAdd As System.Windows.Forms.Button
	Public WithEvents _lvKorr1_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvKorr1_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvKorr1_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents lvKorr1 As System.Windows.Forms.ListView
	Public WithEvents gbKorrTabelle As System.Windows.Forms.GroupBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
End Class
