Partial Friend Class frmLogs
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogs))
		Me.cmdDelAll = New System.Windows.Forms.Button
		Me.dtpBis = New System.Windows.Forms.DateTimePicker
		Me.lblIECModus = New System.Windows.Forms.Label
		Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me._shpBCC_2 = New Microsoft.VisualBasic.PowerPacks.OvalShape
		Me._shpBCC_1 = New Microsoft.VisualBasic.PowerPacks.OvalShape
		Me._shpBCC_0 = New Microsoft.VisualBasic.PowerPacks.OvalShape
		Me.DialogSave = New System.Windows.Forms.SaveFileDialog
		Me.cmdDel = New System.Windows.Forms.Button
		Me.cmdAck = New System.Windows.Forms.Button
		Me.cmdReadLog = New System.Windows.Forms.Button
		Me.cmdSave = New System.Windows.Forms.Button
		Me._optShowType_1 = New System.Windows.Forms.RadioButton
		Me._optShowType_0 = New System.Windows.Forms.RadioButton
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.lblBaudrate = New System.Windows.Forms.Label
		Me.lblMeasurePlace = New System.Windows.Forms.Label
		Me.chkDate = New System.Windows.Forms.CheckBox
		Me.txtIECPassWord = New System.Windows.Forms.TextBox
		Me.dtpVon = New System.Windows.Forms.DateTimePicker
		Me.lblVon = New System.Windows.Forms.Label
		Me.lblBis = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.lblIEC = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.lblBaud = New System.Windows.Forms.Label
		Me.Tab1 = New System.Windows.Forms.TabControl
		Me._Tab1_TabPage0 = New System.Windows.Forms.TabPage
		Me._fraParams_1 = New System.Windows.Forms.GroupBox
		Me._txtOrdNrNew_0 = New System.Windows.Forms.TextBox
		Me._txtOrdNrOld_0 = New System.Windows.Forms.TextBox
		Me._txtTimeOld_0 = New System.Windows.Forms.TextBox
		Me._txtTimeNew_0 = New System.Windows.Forms.TextBox
		Me._txtContent_0 = New System.Windows.Forms.TextBox
		Me._txtSize_0 = New System.Windows.Forms.TextBox
		Me._txtNotAck_0 = New System.Windows.Forms.TextBox
		Me._txtAcknowledged_0 = New System.Windows.Forms.TextBox
		Me._lblOldest_0 = New System.Windows.Forms.Label
		Me._lblNewest_0 = New System.Windows.Forms.Label
		Me._Label5_1 = New System.Windows.Forms.Label
		Me._Label10_1 = New System.Windows.Forms.Label
		Me._Label11_1 = New System.Windows.Forms.Label
		Me._Label12_1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me._lvLog_0 = New System.Windows.Forms.ListView
		Me.__lvLog_0_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_0_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_0_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_0_ColumnHeader_4 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_0_ColumnHeader_5 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_0_ColumnHeader_6 = New System.Windows.Forms.ColumnHeader
		Me._txtOrigTel_0 = New System.Windows.Forms.RichTextBox
		Me._Tab1_TabPage1 = New System.Windows.Forms.TabPage
		Me._fraParams_0 = New System.Windows.Forms.GroupBox
		Me._txtAcknowledged_1 = New System.Windows.Forms.TextBox
		Me._txtNotAck_1 = New System.Windows.Forms.TextBox
		Me._txtSize_1 = New System.Windows.Forms.TextBox
		Me._txtContent_1 = New System.Windows.Forms.TextBox
		Me._txtTimeNew_1 = New System.Windows.Forms.TextBox
		Me._txtTimeOld_1 = New System.Windows.Forms.TextBox
		Me._txtOrdNrOld_1 = New System.Windows.Forms.TextBox
		Me._txtOrdNrNew_1 = New System.Windows.Forms.TextBox
		Me._Label12_0 = New System.Windows.Forms.Label
		Me._Label11_0 = New System.Windows.Forms.Label
		Me._Label10_0 = New System.Windows.Forms.Label
		Me._Label5_0 = New System.Windows.Forms.Label
		Me._lblNewest_1 = New System.Windows.Forms.Label
		Me._lblOldest_1 = New System.Windows.Forms.Label
		Me._lvLog_1 = New System.Windows.Forms.ListView
		Me.__lvLog_1_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_1_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_1_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_1_ColumnHeader_4 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_1_ColumnHeader_5 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_1_ColumnHeader_6 = New System.Windows.Forms.ColumnHeader
		Me._txtOrigTel_1 = New System.Windows.Forms.RichTextBox
		Me._Tab1_TabPage2 = New System.Windows.Forms.TabPage
		Me._fraParams_2 = New System.Windows.Forms.GroupBox
		Me._txtOrdNrNew_2 = New System.Windows.Forms.TextBox
		Me._txtOrdNrOld_2 = New System.Windows.Forms.TextBox
		Me._txtTimeOld_2 = New System.Windows.Forms.TextBox
		Me._txtTimeNew_2 = New System.Windows.Forms.TextBox
		Me._txtContent_2 = New System.Windows.Forms.TextBox
		Me._txtSize_2 = New System.Windows.Forms.TextBox
		Me._lblOldest_2 = New System.Windows.Forms.Label
		Me._lblNewest_2 = New System.Windows.Forms.Label
		Me._Label5_2 = New System.Windows.Forms.Label
		Me._Label10_2 = New System.Windows.Forms.Label
		Me._lvLog_2 = New System.Windows.Forms.ListView
		Me.__lvLog_2_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_2_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_2_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_2_ColumnHeader_4 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_2_ColumnHeader_5 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_2_ColumnHeader_6 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_2_ColumnHeader_7 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_2_ColumnHeader_8 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_2_ColumnHeader_9 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_2_ColumnHeader_10 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_2_ColumnHeader_11 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_2_ColumnHeader_12 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_2_ColumnHeader_13 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_2_ColumnHeader_14 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_2_ColumnHeader_15 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_2_ColumnHeader_16 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_2_ColumnHeader_17 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_2_ColumnHeader_18 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_2_ColumnHeader_19 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_2_ColumnHeader_20 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_2_ColumnHeader_21 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_2_ColumnHeader_22 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_2_ColumnHeader_23 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_2_ColumnHeader_24 = New System.Windows.Forms.ColumnHeader
		Me.__lvLog_2_ColumnHeader_25 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
		Me._txtOrigTel_2 = New System.Windows.Forms.RichTextBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.tmrFade = New System.Windows.Forms.Timer(Me.components)
		Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Panel12 = New System.Windows.Forms.Panel
		Me.Frame1.SuspendLayout()
		Me.Tab1.SuspendLayout()
		Me._Tab1_TabPage0.SuspendLayout()
		Me._fraParams_1.SuspendLayout()
		Me._Tab1_TabPage1.SuspendLayout()
		Me._fraParams_0.SuspendLayout()
		Me._Tab1_TabPage2.SuspendLayout()
		Me._fraParams_2.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdDelAll
		'
		Me.cmdDelAll.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDelAll.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDelAll.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdDelAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDelAll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDelAll.Location = New System.Drawing.Point(264, 621)
		Me.cmdDelAll.Name = "cmdDelAll"
		Me.cmdDelAll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDelAll.Size = New System.Drawing.Size(115, 33)
		Me.cmdDelAll.TabIndex = 29
		Me.cmdDelAll.Tag = "CLR"
		Me.cmdDelAll.Text = "Clear  All"
		Me.cmdDelAll.UseVisualStyleBackColor = False
		'
		'dtpBis
		'
		Me.dtpBis.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
		Me.dtpBis.Location = New System.Drawing.Point(456, 115)
		Me.dtpBis.Name = "dtpBis"
		Me.dtpBis.Size = New System.Drawing.Size(129, 24)
		Me.dtpBis.TabIndex = 23
		'
		'lblIECModus
		'
		Me.lblIECModus.BackColor = System.Drawing.SystemColors.Control
		Me.lblIECModus.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblIECModus.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblIECModus.Location = New System.Drawing.Point(453, 48)
		Me.lblIECModus.Name = "lblIECModus"
		Me.lblIECModus.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblIECModus.Size = New System.Drawing.Size(113, 25)
		Me.lblIECModus.TabIndex = 5
		'
		'ShapeContainer1
		'
		Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
		Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer1.Name = "ShapeContainer1"
		Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpBCC_2, Me._shpBCC_1, Me._shpBCC_0})
		Me.ShapeContainer1.Size = New System.Drawing.Size(644, 667)
		Me.ShapeContainer1.TabIndex = 73
		Me.ShapeContainer1.TabStop = False
		'
		'_shpBCC_2
		'
		Me._shpBCC_2.BackColor = System.Drawing.SystemColors.Window
		Me._shpBCC_2.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpBCC_2.FillColor = System.Drawing.SystemColors.Window
		Me._shpBCC_2.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
		Me._shpBCC_2.Location = New System.Drawing.Point(576, 588)
		Me._shpBCC_2.Name = "_shpBCC_2"
		Me._shpBCC_2.Size = New System.Drawing.Size(17, 17)
		Me._shpBCC_2.Visible = False
		'
		'_shpBCC_1
		'
		Me._shpBCC_1.BackColor = System.Drawing.SystemColors.Window
		Me._shpBCC_1.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpBCC_1.FillColor = System.Drawing.SystemColors.Window
		Me._shpBCC_1.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
		Me._shpBCC_1.Location = New System.Drawing.Point(576, 588)
		Me._shpBCC_1.Name = "_shpBCC_1"
		Me._shpBCC_1.Size = New System.Drawing.Size(17, 17)
		Me._shpBCC_1.Visible = False
		'
		'_shpBCC_0
		'
		Me._shpBCC_0.BackColor = System.Drawing.SystemColors.Window
		Me._shpBCC_0.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpBCC_0.FillColor = System.Drawing.SystemColors.Window
		Me._shpBCC_0.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
		Me._shpBCC_0.Location = New System.Drawing.Point(576, 588)
		Me._shpBCC_0.Name = "_shpBCC_0"
		Me._shpBCC_0.Size = New System.Drawing.Size(17, 17)
		'
		'cmdDel
		'
		Me.cmdDel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDel.Location = New System.Drawing.Point(264, 584)
		Me.cmdDel.Name = "cmdDel"
		Me.cmdDel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDel.Size = New System.Drawing.Size(113, 33)
		Me.cmdDel.TabIndex = 26
		Me.cmdDel.Tag = "CLR"
		Me.cmdDel.Text = "L&öschen"
		Me.cmdDel.UseVisualStyleBackColor = False
		'
		'cmdAck
		'
		Me.cmdAck.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAck.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAck.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAck.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAck.Location = New System.Drawing.Point(136, 584)
		Me.cmdAck.Name = "cmdAck"
		Me.cmdAck.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAck.Size = New System.Drawing.Size(113, 33)
		Me.cmdAck.TabIndex = 25
		Me.cmdAck.Tag = "CLR"
		Me.cmdAck.Text = "&Quittieren"
		Me.cmdAck.UseVisualStyleBackColor = False
		'
		'cmdReadLog
		'
		Me.cmdReadLog.BackColor = System.Drawing.SystemColors.Control
		Me.cmdReadLog.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdReadLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdReadLog.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdReadLog.Location = New System.Drawing.Point(8, 584)
		Me.cmdReadLog.Name = "cmdReadLog"
		Me.cmdReadLog.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdReadLog.Size = New System.Drawing.Size(113, 33)
		Me.cmdReadLog.TabIndex = 24
		Me.cmdReadLog.Tag = "CLR"
		Me.cmdReadLog.Text = "&Lesen"
		Me.cmdReadLog.UseVisualStyleBackColor = False
		'
		'cmdSave
		'
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.Enabled = False
		Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(388, 621)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(110, 33)
		Me.cmdSave.TabIndex = 30
		Me.cmdSave.Tag = "CLR"
		Me.cmdSave.Text = "&Speichern"
		Me.cmdSave.UseVisualStyleBackColor = False
		'
		'_optShowType_1
		'
		Me._optShowType_1.BackColor = System.Drawing.SystemColors.Control
		Me._optShowType_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optShowType_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optShowType_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optShowType_1.Location = New System.Drawing.Point(128, 624)
		Me._optShowType_1.Name = "_optShowType_1"
		Me._optShowType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optShowType_1.Size = New System.Drawing.Size(121, 27)
		Me._optShowType_1.TabIndex = 28
		Me._optShowType_1.TabStop = True
		Me._optShowType_1.Text = "Orig. Tel"
		Me._optShowType_1.UseVisualStyleBackColor = False
		'
		'_optShowType_0
		'
		Me._optShowType_0.BackColor = System.Drawing.SystemColors.Control
		Me._optShowType_0.Checked = True
		Me._optShowType_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optShowType_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optShowType_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optShowType_0.Location = New System.Drawing.Point(16, 624)
		Me._optShowType_0.Name = "_optShowType_0"
		Me._optShowType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optShowType_0.Size = New System.Drawing.Size(113, 25)
		Me._optShowType_0.TabIndex = 27
		Me._optShowType_0.TabStop = True
		Me._optShowType_0.Text = "Liste"
		Me._optShowType_0.UseVisualStyleBackColor = False
		'
		'Timer1
		'
		Me.Timer1.Interval = 1
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(505, 620)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(121, 33)
		Me.cmdCancel.TabIndex = 31
		Me.cmdCancel.Tag = "CLR"
		Me.cmdCancel.Text = "&Abbrechen"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.lblBaudrate)
		Me.Frame1.Controls.Add(Me.lblMeasurePlace)
		Me.Frame1.Controls.Add(Me.chkDate)
		Me.Frame1.Controls.Add(Me.txtIECPassWord)
		Me.Frame1.Controls.Add(Me.dtpVon)
		Me.Frame1.Controls.Add(Me.dtpBis)
		Me.Frame1.Controls.Add(Me.lblVon)
		Me.Frame1.Controls.Add(Me.lblBis)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Controls.Add(Me.lblIECModus)
		Me.Frame1.Controls.Add(Me.lblIEC)
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.Controls.Add(Me.lblBaud)
		Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 8)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(627, 153)
		Me.Frame1.TabIndex = 1
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Einstellungen"
		'
		'lblBaudrate
		'
		Me.lblBaudrate.AutoSize = True
		Me.lblBaudrate.Location = New System.Drawing.Point(241, 48)
		Me.lblBaudrate.Name = "lblBaudrate"
		Me.lblBaudrate.Size = New System.Drawing.Size(88, 18)
		Me.lblBaudrate.TabIndex = 58
		Me.lblBaudrate.Tag = "BAUDRATE"
		Me.lblBaudrate.Text = "BAUDRATE"
		'
		'lblMeasurePlace
		'
		Me.lblMeasurePlace.AutoSize = True
		Me.lblMeasurePlace.Location = New System.Drawing.Point(241, 24)
		Me.lblMeasurePlace.Name = "lblMeasurePlace"
		Me.lblMeasurePlace.Size = New System.Drawing.Size(130, 18)
		Me.lblMeasurePlace.TabIndex = 57
		Me.lblMeasurePlace.Tag = "MEASUREPLACE"
		Me.lblMeasurePlace.Text = "MEASUREPLACE"
		'
		'chkDate
		'
		Me.chkDate.BackColor = System.Drawing.SystemColors.Control
		Me.chkDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDate.Location = New System.Drawing.Point(19, 118)
		Me.chkDate.Name = "chkDate"
		Me.chkDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDate.Size = New System.Drawing.Size(137, 25)
		Me.chkDate.TabIndex = 21
		Me.chkDate.Text = "Zeitraum:"
		Me.chkDate.UseVisualStyleBackColor = False
		'
		'txtIECPassWord
		'
		Me.txtIECPassWord.AcceptsReturn = True
		Me.txtIECPassWord.BackColor = System.Drawing.SystemColors.Window
		Me.txtIECPassWord.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtIECPassWord.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtIECPassWord.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtIECPassWord.Location = New System.Drawing.Point(240, 85)
		Me.txtIECPassWord.MaxLength = 6
		Me.txtIECPassWord.Name = "txtIECPassWord"
		Me.txtIECPassWord.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtIECPassWord.Size = New System.Drawing.Size(129, 24)
		Me.txtIECPassWord.TabIndex = 20
		Me.txtIECPassWord.Tag = "IECPASSWORD"
		'
		'dtpVon
		'
		Me.dtpVon.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
		Me.dtpVon.Location = New System.Drawing.Point(240, 115)
		Me.dtpVon.Name = "dtpVon"
		Me.dtpVon.Size = New System.Drawing.Size(129, 24)
		Me.dtpVon.TabIndex = 22
		'
		'lblVon
		'
		Me.lblVon.BackColor = System.Drawing.SystemColors.Control
		Me.lblVon.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblVon.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblVon.Location = New System.Drawing.Point(180, 120)
		Me.lblVon.Name = "lblVon"
		Me.lblVon.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblVon.Size = New System.Drawing.Size(73, 25)
		Me.lblVon.TabIndex = 26
		Me.lblVon.Text = "Von:"
		'
		'lblBis
		'
		Me.lblBis.BackColor = System.Drawing.SystemColors.Control
		Me.lblBis.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBis.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBis.Location = New System.Drawing.Point(386, 120)
		Me.lblBis.Name = "lblBis"
		Me.lblBis.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBis.Size = New System.Drawing.Size(73, 25)
		Me.lblBis.TabIndex = 25
		Me.lblBis.Text = "Bis:"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(16, 88)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(225, 25)
		Me.Label1.TabIndex = 24
		Me.Label1.Text = "Passwort für Abfrage:"
		'
		'lblIEC
		'
		Me.lblIEC.BackColor = System.Drawing.SystemColors.Control
		Me.lblIEC.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblIEC.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblIEC.Location = New System.Drawing.Point(344, 48)
		Me.lblIEC.Name = "lblIEC"
		Me.lblIEC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblIEC.Size = New System.Drawing.Size(153, 25)
		Me.lblIEC.TabIndex = 4
		Me.lblIEC.Text = "IEC-Modus:"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(16, 24)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(209, 25)
		Me.Label3.TabIndex = 3
		Me.Label3.Text = "Messstelle:"
		'
		'lblBaud
		'
		Me.lblBaud.BackColor = System.Drawing.SystemColors.Control
		Me.lblBaud.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBaud.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBaud.Location = New System.Drawing.Point(16, 48)
		Me.lblBaud.Name = "lblBaud"
		Me.lblBaud.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBaud.Size = New System.Drawing.Size(209, 25)
		Me.lblBaud.TabIndex = 2
		Me.lblBaud.Text = "Baudrate:"
		'
		'Tab1
		'
		Me.Tab1.Controls.Add(Me._Tab1_TabPage0)
		Me.Tab1.Controls.Add(Me._Tab1_TabPage1)
		Me.Tab1.Controls.Add(Me._Tab1_TabPage2)
		Me.Tab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Tab1.ItemSize = New System.Drawing.Size(42, 22)
		Me.Tab1.Location = New System.Drawing.Point(8, 167)
		Me.Tab1.Name = "Tab1"
		Me.Tab1.SelectedIndex = 1
		Me.Tab1.Size = New System.Drawing.Size(627, 400)
		Me.Tab1.TabIndex = 6
		'
		'_Tab1_TabPage0
		'
		Me._Tab1_TabPage0.Controls.Add(Me._fraParams_1)
		Me._Tab1_TabPage0.Controls.Add(Me.Label2)
		Me._Tab1_TabPage0.Controls.Add(Me._lvLog_0)
		Me._Tab1_TabPage0.Controls.Add(Me._txtOrigTel_0)
		Me._Tab1_TabPage0.Location = New System.Drawing.Point(4, 26)
		Me._Tab1_TabPage0.Name = "_Tab1_TabPage0"
		Me._Tab1_TabPage0.Size = New System.Drawing.Size(619, 370)
		Me._Tab1_TabPage0.TabIndex = 0
		Me._Tab1_TabPage0.Text = "eLog"
		'
		'_fraParams_1
		'
		Me._fraParams_1.BackColor = System.Drawing.Color.Transparent
		Me._fraParams_1.Controls.Add(Me._txtOrdNrNew_0)
		Me._fraParams_1.Controls.Add(Me._txtOrdNrOld_0)
		Me._fraParams_1.Controls.Add(Me._txtTimeOld_0)
		Me._fraParams_1.Controls.Add(Me._txtTimeNew_0)
		Me._fraParams_1.Controls.Add(Me._txtContent_0)
		Me._fraParams_1.Controls.Add(Me._txtSize_0)
		Me._fraParams_1.Controls.Add(Me._txtNotAck_0)
		Me._fraParams_1.Controls.Add(Me._txtAcknowledged_0)
		Me._fraParams_1.Controls.Add(Me._lblOldest_0)
		Me._fraParams_1.Controls.Add(Me._lblNewest_0)
		Me._fraParams_1.Controls.Add(Me._Label5_1)
		Me._fraParams_1.Controls.Add(Me._Label10_1)
		Me._fraParams_1.Controls.Add(Me._Label11_1)
		Me._fraParams_1.Controls.Add(Me._Label12_1)
		Me._fraParams_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._fraParams_1.Location = New System.Drawing.Point(8, 14)
		Me._fraParams_1.Name = "_fraParams_1"
		Me._fraParams_1.Padding = New System.Windows.Forms.Padding(0)
		Me._fraParams_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraParams_1.Size = New System.Drawing.Size(601, 153)
		Me._fraParams_1.TabIndex = 37
		Me._fraParams_1.TabStop = False
		'
		'_txtOrdNrNew_0
		'
		Me._txtOrdNrNew_0.AcceptsReturn = True
		Me._txtOrdNrNew_0.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me._txtOrdNrNew_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtOrdNrNew_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtOrdNrNew_0.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtOrdNrNew_0.Location = New System.Drawing.Point(232, 112)
		Me._txtOrdNrNew_0.MaxLength = 6
		Me._txtOrdNrNew_0.Name = "_txtOrdNrNew_0"
		Me._txtOrdNrNew_0.ReadOnly = True
		Me._txtOrdNrNew_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtOrdNrNew_0.Size = New System.Drawing.Size(73, 24)
		Me._txtOrdNrNew_0.TabIndex = 45
		Me._txtOrdNrNew_0.TabStop = False
		Me._txtOrdNrNew_0.Tag = "ORDNRELOGNEW"
		Me._txtOrdNrNew_0.Visible = False
		'
		'_txtOrdNrOld_0
		'
		Me._txtOrdNrOld_0.AcceptsReturn = True
		Me._txtOrdNrOld_0.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me._txtOrdNrOld_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtOrdNrOld_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtOrdNrOld_0.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtOrdNrOld_0.Location = New System.Drawing.Point(232, 88)
		Me._txtOrdNrOld_0.MaxLength = 6
		Me._txtOrdNrOld_0.Name = "_txtOrdNrOld_0"
		Me._txtOrdNrOld_0.ReadOnly = True
		Me._txtOrdNrOld_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtOrdNrOld_0.Size = New System.Drawing.Size(73, 24)
		Me._txtOrdNrOld_0.TabIndex = 44
		Me._txtOrdNrOld_0.TabStop = False
		Me._txtOrdNrOld_0.Tag = "ORDNRELOGOLD"
		Me._txtOrdNrOld_0.Visible = False
		'
		'_txtTimeOld_0
		'
		Me._txtTimeOld_0.AcceptsReturn = True
		Me._txtTimeOld_0.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me._txtTimeOld_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTimeOld_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtTimeOld_0.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtTimeOld_0.Location = New System.Drawing.Point(368, 88)
		Me._txtTimeOld_0.MaxLength = 0
		Me._txtTimeOld_0.Name = "_txtTimeOld_0"
		Me._txtTimeOld_0.ReadOnly = True
		Me._txtTimeOld_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTimeOld_0.Size = New System.Drawing.Size(209, 24)
		Me._txtTimeOld_0.TabIndex = 43
		Me._txtTimeOld_0.TabStop = False
		Me._txtTimeOld_0.Tag = "TIMEELOGOLD"
		Me._txtTimeOld_0.Visible = False
		'
		'_txtTimeNew_0
		'
		Me._txtTimeNew_0.AcceptsReturn = True
		Me._txtTimeNew_0.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me._txtTimeNew_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTimeNew_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtTimeNew_0.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtTimeNew_0.Location = New System.Drawing.Point(368, 104)
		Me._txtTimeNew_0.MaxLength = 0
		Me._txtTimeNew_0.Name = "_txtTimeNew_0"
		Me._txtTimeNew_0.ReadOnly = True
		Me._txtTimeNew_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTimeNew_0.Size = New System.Drawing.Size(209, 24)
		Me._txtTimeNew_0.TabIndex = 42
		Me._txtTimeNew_0.TabStop = False
		Me._txtTimeNew_0.Tag = "TIMEELOGNEW"
		Me._txtTimeNew_0.Visible = False
		'
		'_txtContent_0
		'
		Me._txtContent_0.AcceptsReturn = True
		Me._txtContent_0.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me._txtContent_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtContent_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtContent_0.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtContent_0.Location = New System.Drawing.Point(87, 24)
		Me._txtContent_0.MaxLength = 6
		Me._txtContent_0.Name = "_txtContent_0"
		Me._txtContent_0.ReadOnly = True
		Me._txtContent_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtContent_0.Size = New System.Drawing.Size(54, 24)
		Me._txtContent_0.TabIndex = 41
		Me._txtContent_0.TabStop = False
		Me._txtContent_0.Tag = "ORDNRELOGNEW"
		Me._txtContent_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_txtSize_0
		'
		Me._txtSize_0.AcceptsReturn = True
		Me._txtSize_0.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me._txtSize_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtSize_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtSize_0.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtSize_0.Location = New System.Drawing.Point(228, 24)
		Me._txtSize_0.MaxLength = 6
		Me._txtSize_0.Name = "_txtSize_0"
		Me._txtSize_0.ReadOnly = True
		Me._txtSize_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtSize_0.Size = New System.Drawing.Size(54, 24)
		Me._txtSize_0.TabIndex = 40
		Me._txtSize_0.TabStop = False
		Me._txtSize_0.Tag = "ELOGSIZE"
		Me._txtSize_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_txtNotAck_0
		'
		Me._txtNotAck_0.AcceptsReturn = True
		Me._txtNotAck_0.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me._txtNotAck_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtNotAck_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtNotAck_0.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtNotAck_0.Location = New System.Drawing.Point(87, 54)
		Me._txtNotAck_0.MaxLength = 6
		Me._txtNotAck_0.Name = "_txtNotAck_0"
		Me._txtNotAck_0.ReadOnly = True
		Me._txtNotAck_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtNotAck_0.Size = New System.Drawing.Size(54, 24)
		Me._txtNotAck_0.TabIndex = 39
		Me._txtNotAck_0.TabStop = False
		Me._txtNotAck_0.Tag = "ELOGNOTACK"
		Me._txtNotAck_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_txtAcknowledged_0
		'
		Me._txtAcknowledged_0.AcceptsReturn = True
		Me._txtAcknowledged_0.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me._txtAcknowledged_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAcknowledged_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtAcknowledged_0.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtAcknowledged_0.Location = New System.Drawing.Point(228, 54)
		Me._txtAcknowledged_0.MaxLength = 6
		Me._txtAcknowledged_0.Name = "_txtAcknowledged_0"
		Me._txtAcknowledged_0.ReadOnly = True
		Me._txtAcknowledged_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAcknowledged_0.Size = New System.Drawing.Size(54, 24)
		Me._txtAcknowledged_0.TabIndex = 38
		Me._txtAcknowledged_0.TabStop = False
		Me._txtAcknowledged_0.Tag = "ELOGACKNOWLEDGED"
		Me._txtAcknowledged_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_lblOldest_0
		'
		Me._lblOldest_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblOldest_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblOldest_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblOldest_0.Location = New System.Drawing.Point(8, 96)
		Me._lblOldest_0.Name = "_lblOldest_0"
		Me._lblOldest_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblOldest_0.Size = New System.Drawing.Size(577, 25)
		Me._lblOldest_0.TabIndex = 51
		Me._lblOldest_0.Text = "Ältester Eintrag: Ordnungsnummer: "
		'
		'_lblNewest_0
		'
		Me._lblNewest_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblNewest_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNewest_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblNewest_0.Location = New System.Drawing.Point(8, 120)
		Me._lblNewest_0.Name = "_lblNewest_0"
		Me._lblNewest_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNewest_0.Size = New System.Drawing.Size(569, 25)
		Me._lblNewest_0.TabIndex = 50
		Me._lblNewest_0.Text = "Neuster Eintrag: Ordnungsnummer: "
		'
		'_Label5_1
		'
		Me._Label5_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label5_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label5_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label5_1.Location = New System.Drawing.Point(168, 27)
		Me._Label5_1.Name = "_Label5_1"
		Me._Label5_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label5_1.Size = New System.Drawing.Size(57, 25)
		Me._Label5_1.TabIndex = 49
		Me._Label5_1.Text = "Von:"
		'
		'_Label10_1
		'
		Me._Label10_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label10_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label10_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label10_1.Location = New System.Drawing.Point(8, 27)
		Me._Label10_1.Name = "_Label10_1"
		Me._Label10_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label10_1.Size = New System.Drawing.Size(121, 25)
		Me._Label10_1.TabIndex = 48
		Me._Label10_1.Text = "Füllstand:"
		'
		'_Label11_1
		'
		Me._Label11_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label11_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label11_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label11_1.Location = New System.Drawing.Point(8, 57)
		Me._Label11_1.Name = "_Label11_1"
		Me._Label11_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label11_1.Size = New System.Drawing.Size(121, 25)
		Me._Label11_1.TabIndex = 47
		Me._Label11_1.Text = "unquittiert:"
		'
		'_Label12_1
		'
		Me._Label12_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label12_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label12_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label12_1.Location = New System.Drawing.Point(168, 57)
		Me._Label12_1.Name = "_Label12_1"
		Me._Label12_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label12_1.Size = New System.Drawing.Size(121, 25)
		Me._Label12_1.TabIndex = 46
		Me._Label12_1.Text = "quittiert:"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(528, 480)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(49, 25)
		Me.Label2.TabIndex = 7
		Me.Label2.Text = "BCC:"
		'
		'_lvLog_0
		'
		Me._lvLog_0.BackColor = System.Drawing.SystemColors.Window
		Me._lvLog_0.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.__lvLog_0_ColumnHeader_1, Me.__lvLog_0_ColumnHeader_2, Me.__lvLog_0_ColumnHeader_3, Me.__lvLog_0_ColumnHeader_4, Me.__lvLog_0_ColumnHeader_5, Me.__lvLog_0_ColumnHeader_6})
		Me._lvLog_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lvLog_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lvLog_0.FullRowSelect = True
		Me._lvLog_0.HideSelection = False
		Me._lvLog_0.LabelWrap = False
		Me._lvLog_0.Location = New System.Drawing.Point(5, 170)
		Me._lvLog_0.Name = "_lvLog_0"
		Me._lvLog_0.Size = New System.Drawing.Size(608, 195)
		Me._lvLog_0.Sorting = System.Windows.Forms.SortOrder.Descending
		Me._lvLog_0.TabIndex = 52
		Me._lvLog_0.UseCompatibleStateImageBehavior = False
		Me._lvLog_0.View = System.Windows.Forms.View.Details
		'
		'__lvLog_0_ColumnHeader_1
		'
		Me.__lvLog_0_ColumnHeader_1.Text = "ONr"
		Me.__lvLog_0_ColumnHeader_1.Width = 50
		'
		'__lvLog_0_ColumnHeader_2
		'
		Me.__lvLog_0_ColumnHeader_2.Text = "Datum/Zeit"
		Me.__lvLog_0_ColumnHeader_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.__lvLog_0_ColumnHeader_2.Width = 150
		'
		'__lvLog_0_ColumnHeader_3
		'
		Me.__lvLog_0_ColumnHeader_3.Text = "Meld.Nr."
		Me.__lvLog_0_ColumnHeader_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.__lvLog_0_ColumnHeader_3.Width = 80
		'
		'__lvLog_0_ColumnHeader_4
		'
		Me.__lvLog_0_ColumnHeader_4.Text = "Kanal"
		Me.__lvLog_0_ColumnHeader_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.__lvLog_0_ColumnHeader_4.Width = 65
		'
		'__lvLog_0_ColumnHeader_5
		'
		Me.__lvLog_0_ColumnHeader_5.Text = "ONr ZST-Archiv"
		Me.__lvLog_0_ColumnHeader_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.__lvLog_0_ColumnHeader_5.Width = 119
		'
		'__lvLog_0_ColumnHeader_6
		'
		Me.__lvLog_0_ColumnHeader_6.Text = "Meldungstext"
		Me.__lvLog_0_ColumnHeader_6.Width = 341
		'
		'_txtOrigTel_0
		'
		Me._txtOrigTel_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtOrigTel_0.Location = New System.Drawing.Point(5, 170)
		Me._txtOrigTel_0.Name = "_txtOrigTel_0"
		Me._txtOrigTel_0.ReadOnly = True
		Me._txtOrigTel_0.Size = New System.Drawing.Size(609, 187)
		Me._txtOrigTel_0.TabIndex = 71
		Me._txtOrigTel_0.TabStop = False
		Me._txtOrigTel_0.Text = ""
		'
		'_Tab1_TabPage1
		'
		Me._Tab1_TabPage1.Controls.Add(Me._fraParams_0)
		Me._Tab1_TabPage1.Controls.Add(Me._lvLog_1)
		Me._Tab1_TabPage1.Controls.Add(Me._txtOrigTel_1)
		Me._Tab1_TabPage1.Location = New System.Drawing.Point(4, 26)
		Me._Tab1_TabPage1.Name = "_Tab1_TabPage1"
		Me._Tab1_TabPage1.Size = New System.Drawing.Size(619, 370)
		Me._Tab1_TabPage1.TabIndex = 1
		Me._Tab1_TabPage1.Text = "neLog"
		'
		'_fraParams_0
		'
		Me._fraParams_0.BackColor = System.Drawing.SystemColors.Control
		Me._fraParams_0.Controls.Add(Me._txtAcknowledged_1)
		Me._fraParams_0.Controls.Add(Me._txtNotAck_1)
		Me._fraParams_0.Controls.Add(Me._txtSize_1)
		Me._fraParams_0.Controls.Add(Me._txtContent_1)
		Me._fraParams_0.Controls.Add(Me._txtTimeNew_1)
		Me._fraParams_0.Controls.Add(Me._txtTimeOld_1)
		Me._fraParams_0.Controls.Add(Me._txtOrdNrOld_1)
		Me._fraParams_0.Controls.Add(Me._txtOrdNrNew_1)
		Me._fraParams_0.Controls.Add(Me._Label12_0)
		Me._fraParams_0.Controls.Add(Me._Label11_0)
		Me._fraParams_0.Controls.Add(Me._Label10_0)
		Me._fraParams_0.Controls.Add(Me._Label5_0)
		Me._fraParams_0.Controls.Add(Me._lblNewest_1)
		Me._fraParams_0.Controls.Add(Me._lblOldest_1)
		Me._fraParams_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._fraParams_0.Location = New System.Drawing.Point(8, 14)
		Me._fraParams_0.Name = "_fraParams_0"
		Me._fraParams_0.Padding = New System.Windows.Forms.Padding(0)
		Me._fraParams_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraParams_0.Size = New System.Drawing.Size(601, 153)
		Me._fraParams_0.TabIndex = 13
		Me._fraParams_0.TabStop = False
		'
		'_txtAcknowledged_1
		'
		Me._txtAcknowledged_1.AcceptsReturn = True
		Me._txtAcknowledged_1.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me._txtAcknowledged_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAcknowledged_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtAcknowledged_1.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtAcknowledged_1.Location = New System.Drawing.Point(228, 54)
		Me._txtAcknowledged_1.MaxLength = 6
		Me._txtAcknowledged_1.Name = "_txtAcknowledged_1"
		Me._txtAcknowledged_1.ReadOnly = True
		Me._txtAcknowledged_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAcknowledged_1.Size = New System.Drawing.Size(54, 24)
		Me._txtAcknowledged_1.TabIndex = 33
		Me._txtAcknowledged_1.TabStop = False
		Me._txtAcknowledged_1.Tag = "NELOGACKNOWLEDGED"
		Me._txtAcknowledged_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_txtNotAck_1
		'
		Me._txtNotAck_1.AcceptsReturn = True
		Me._txtNotAck_1.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me._txtNotAck_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtNotAck_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtNotAck_1.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtNotAck_1.Location = New System.Drawing.Point(87, 54)
		Me._txtNotAck_1.MaxLength = 6
		Me._txtNotAck_1.Name = "_txtNotAck_1"
		Me._txtNotAck_1.ReadOnly = True
		Me._txtNotAck_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtNotAck_1.Size = New System.Drawing.Size(54, 24)
		Me._txtNotAck_1.TabIndex = 31
		Me._txtNotAck_1.TabStop = False
		Me._txtNotAck_1.Tag = "NELOGNOTACK"
		Me._txtNotAck_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_txtSize_1
		'
		Me._txtSize_1.AcceptsReturn = True
		Me._txtSize_1.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me._txtSize_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtSize_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtSize_1.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtSize_1.Location = New System.Drawing.Point(228, 24)
		Me._txtSize_1.MaxLength = 6
		Me._txtSize_1.Name = "_txtSize_1"
		Me._txtSize_1.ReadOnly = True
		Me._txtSize_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtSize_1.Size = New System.Drawing.Size(54, 24)
		Me._txtSize_1.TabIndex = 28
		Me._txtSize_1.TabStop = False
		Me._txtSize_1.Tag = "NELOGSIZE"
		Me._txtSize_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_txtContent_1
		'
		Me._txtContent_1.AcceptsReturn = True
		Me._txtContent_1.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me._txtContent_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtContent_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtContent_1.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtContent_1.Location = New System.Drawing.Point(87, 24)
		Me._txtContent_1.MaxLength = 6
		Me._txtContent_1.Name = "_txtContent_1"
		Me._txtContent_1.ReadOnly = True
		Me._txtContent_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtContent_1.Size = New System.Drawing.Size(54, 24)
		Me._txtContent_1.TabIndex = 27
		Me._txtContent_1.TabStop = False
		Me._txtContent_1.Tag = "ORDNRNELOGNEW"
		Me._txtContent_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_txtTimeNew_1
		'
		Me._txtTimeNew_1.AcceptsReturn = True
		Me._txtTimeNew_1.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me._txtTimeNew_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTimeNew_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtTimeNew_1.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtTimeNew_1.Location = New System.Drawing.Point(368, 104)
		Me._txtTimeNew_1.MaxLength = 0
		Me._txtTimeNew_1.Name = "_txtTimeNew_1"
		Me._txtTimeNew_1.ReadOnly = True
		Me._txtTimeNew_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTimeNew_1.Size = New System.Drawing.Size(209, 24)
		Me._txtTimeNew_1.TabIndex = 17
		Me._txtTimeNew_1.TabStop = False
		Me._txtTimeNew_1.Tag = "TIMENELOGNEW"
		Me._txtTimeNew_1.Visible = False
		'
		'_txtTimeOld_1
		'
		Me._txtTimeOld_1.AcceptsReturn = True
		Me._txtTimeOld_1.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me._txtTimeOld_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTimeOld_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtTimeOld_1.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtTimeOld_1.Location = New System.Drawing.Point(368, 88)
		Me._txtTimeOld_1.MaxLength = 0
		Me._txtTimeOld_1.Name = "_txtTimeOld_1"
		Me._txtTimeOld_1.ReadOnly = True
		Me._txtTimeOld_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTimeOld_1.Size = New System.Drawing.Size(209, 24)
		Me._txtTimeOld_1.TabIndex = 16
		Me._txtTimeOld_1.TabStop = False
		Me._txtTimeOld_1.Tag = "TIMENELOGOLD"
		Me._txtTimeOld_1.Visible = False
		'
		'_txtOrdNrOld_1
		'
		Me._txtOrdNrOld_1.AcceptsReturn = True
		Me._txtOrdNrOld_1.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me._txtOrdNrOld_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtOrdNrOld_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtOrdNrOld_1.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtOrdNrOld_1.Location = New System.Drawing.Point(232, 88)
		Me._txtOrdNrOld_1.MaxLength = 6
		Me._txtOrdNrOld_1.Name = "_txtOrdNrOld_1"
		Me._txtOrdNrOld_1.ReadOnly = True
		Me._txtOrdNrOld_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtOrdNrOld_1.Size = New System.Drawing.Size(73, 24)
		Me._txtOrdNrOld_1.TabIndex = 15
		Me._txtOrdNrOld_1.TabStop = False
		Me._txtOrdNrOld_1.Tag = "ORDNRNELOGOLD"
		Me._txtOrdNrOld_1.Visible = False
		'
		'_txtOrdNrNew_1
		'
		Me._txtOrdNrNew_1.AcceptsReturn = True
		Me._txtOrdNrNew_1.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me._txtOrdNrNew_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtOrdNrNew_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtOrdNrNew_1.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtOrdNrNew_1.Location = New System.Drawing.Point(232, 112)
		Me._txtOrdNrNew_1.MaxLength = 6
		Me._txtOrdNrNew_1.Name = "_txtOrdNrNew_1"
		Me._txtOrdNrNew_1.ReadOnly = True
		Me._txtOrdNrNew_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtOrdNrNew_1.Size = New System.Drawing.Size(73, 24)
		Me._txtOrdNrNew_1.TabIndex = 18
		Me._txtOrdNrNew_1.TabStop = False
		Me._txtOrdNrNew_1.Tag = "ORDNRNELOGNEW"
		Me._txtOrdNrNew_1.Visible = False
		'
		'_Label12_0
		'
		Me._Label12_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label12_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label12_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label12_0.Location = New System.Drawing.Point(168, 57)
		Me._Label12_0.Name = "_Label12_0"
		Me._Label12_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label12_0.Size = New System.Drawing.Size(113, 25)
		Me._Label12_0.TabIndex = 34
		Me._Label12_0.Text = "quittiert:"
		'
		'_Label11_0
		'
		Me._Label11_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label11_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label11_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label11_0.Location = New System.Drawing.Point(8, 57)
		Me._Label11_0.Name = "_Label11_0"
		Me._Label11_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label11_0.Size = New System.Drawing.Size(121, 25)
		Me._Label11_0.TabIndex = 32
		Me._Label11_0.Text = "unquittiert:"
		'
		'_Label10_0
		'
		Me._Label10_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label10_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label10_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label10_0.Location = New System.Drawing.Point(8, 27)
		Me._Label10_0.Name = "_Label10_0"
		Me._Label10_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label10_0.Size = New System.Drawing.Size(121, 25)
		Me._Label10_0.TabIndex = 30
		Me._Label10_0.Text = "Füllstand:"
		'
		'_Label5_0
		'
		Me._Label5_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label5_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label5_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label5_0.Location = New System.Drawing.Point(168, 27)
		Me._Label5_0.Name = "_Label5_0"
		Me._Label5_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label5_0.Size = New System.Drawing.Size(57, 25)
		Me._Label5_0.TabIndex = 29
		Me._Label5_0.Text = "Von:"
		'
		'_lblNewest_1
		'
		Me._lblNewest_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblNewest_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNewest_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblNewest_1.Location = New System.Drawing.Point(8, 120)
		Me._lblNewest_1.Name = "_lblNewest_1"
		Me._lblNewest_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNewest_1.Size = New System.Drawing.Size(569, 25)
		Me._lblNewest_1.TabIndex = 19
		Me._lblNewest_1.Text = "Neuster Eintrag: Ordnungsnummer: "
		'
		'_lblOldest_1
		'
		Me._lblOldest_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblOldest_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblOldest_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblOldest_1.Location = New System.Drawing.Point(8, 96)
		Me._lblOldest_1.Name = "_lblOldest_1"
		Me._lblOldest_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblOldest_1.Size = New System.Drawing.Size(577, 25)
		Me._lblOldest_1.TabIndex = 14
		Me._lblOldest_1.Text = "Ältester Eintrag: Ordnungsnummer: "
		'
		'_lvLog_1
		'
		Me._lvLog_1.BackColor = System.Drawing.SystemColors.Window
		Me._lvLog_1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.__lvLog_1_ColumnHeader_1, Me.__lvLog_1_ColumnHeader_2, Me.__lvLog_1_ColumnHeader_3, Me.__lvLog_1_ColumnHeader_4, Me.__lvLog_1_ColumnHeader_5, Me.__lvLog_1_ColumnHeader_6})
		Me._lvLog_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lvLog_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lvLog_1.FullRowSelect = True
		Me._lvLog_1.HideSelection = False
		Me._lvLog_1.LabelWrap = False
		Me._lvLog_1.Location = New System.Drawing.Point(5, 170)
		Me._lvLog_1.Name = "_lvLog_1"
		Me._lvLog_1.Size = New System.Drawing.Size(601, 195)
		Me._lvLog_1.Sorting = System.Windows.Forms.SortOrder.Descending
		Me._lvLog_1.TabIndex = 8
		Me._lvLog_1.UseCompatibleStateImageBehavior = False
		Me._lvLog_1.View = System.Windows.Forms.View.Details
		'
		'__lvLog_1_ColumnHeader_1
		'
		Me.__lvLog_1_ColumnHeader_1.Text = "ONr"
		Me.__lvLog_1_ColumnHeader_1.Width = 49
		'
		'__lvLog_1_ColumnHeader_2
		'
		Me.__lvLog_1_ColumnHeader_2.Text = "Datum/Zeit"
		Me.__lvLog_1_ColumnHeader_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.__lvLog_1_ColumnHeader_2.Width = 158
		'
		'__lvLog_1_ColumnHeader_3
		'
		Me.__lvLog_1_ColumnHeader_3.Text = "Meld.Nr."
		Me.__lvLog_1_ColumnHeader_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.__lvLog_1_ColumnHeader_3.Width = 74
		'
		'__lvLog_1_ColumnHeader_4
		'
		Me.__lvLog_1_ColumnHeader_4.Text = "Kanal"
		Me.__lvLog_1_ColumnHeader_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'__lvLog_1_ColumnHeader_5
		'
		Me.__lvLog_1_ColumnHeader_5.Text = "ONr ZST-Archiv"
		Me.__lvLog_1_ColumnHeader_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.__lvLog_1_ColumnHeader_5.Width = 123
		'
		'__lvLog_1_ColumnHeader_6
		'
		Me.__lvLog_1_ColumnHeader_6.Text = "Meldungstext"
		Me.__lvLog_1_ColumnHeader_6.Width = 356
		'
		'_txtOrigTel_1
		'
		Me._txtOrigTel_1.DetectUrls = False
		Me._txtOrigTel_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtOrigTel_1.Location = New System.Drawing.Point(5, 170)
		Me._txtOrigTel_1.Name = "_txtOrigTel_1"
		Me._txtOrigTel_1.ReadOnly = True
		Me._txtOrigTel_1.Size = New System.Drawing.Size(601, 195)
		Me._txtOrigTel_1.TabIndex = 70
		Me._txtOrigTel_1.Text = ""
		'
		'_Tab1_TabPage2
		'
		Me._Tab1_TabPage2.Controls.Add(Me._fraParams_2)
		Me._Tab1_TabPage2.Controls.Add(Me._lvLog_2)
		Me._Tab1_TabPage2.Controls.Add(Me._txtOrigTel_2)
		Me._Tab1_TabPage2.Location = New System.Drawing.Point(4, 26)
		Me._Tab1_TabPage2.Name = "_Tab1_TabPage2"
		Me._Tab1_TabPage2.Size = New System.Drawing.Size(619, 370)
		Me._Tab1_TabPage2.TabIndex = 2
		Me._Tab1_TabPage2.Text = "Zählerstandsarchiv"
		'
		'_fraParams_2
		'
		Me._fraParams_2.BackColor = System.Drawing.SystemColors.Control
		Me._fraParams_2.Controls.Add(Me._txtOrdNrNew_2)
		Me._fraParams_2.Controls.Add(Me._txtOrdNrOld_2)
		Me._fraParams_2.Controls.Add(Me._txtTimeOld_2)
		Me._fraParams_2.Controls.Add(Me._txtTimeNew_2)
		Me._fraParams_2.Controls.Add(Me._txtContent_2)
		Me._fraParams_2.Controls.Add(Me._txtSize_2)
		Me._fraParams_2.Controls.Add(Me._lblOldest_2)
		Me._fraParams_2.Controls.Add(Me._lblNewest_2)
		Me._fraParams_2.Controls.Add(Me._Label5_2)
		Me._fraParams_2.Controls.Add(Me._Label10_2)
		Me._fraParams_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._fraParams_2.Location = New System.Drawing.Point(8, 14)
		Me._fraParams_2.Name = "_fraParams_2"
		Me._fraParams_2.Padding = New System.Windows.Forms.Padding(0)
		Me._fraParams_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraParams_2.Size = New System.Drawing.Size(601, 153)
		Me._fraParams_2.TabIndex = 57
		Me._fraParams_2.TabStop = False
		'
		'_txtOrdNrNew_2
		'
		Me._txtOrdNrNew_2.AcceptsReturn = True
		Me._txtOrdNrNew_2.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me._txtOrdNrNew_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtOrdNrNew_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtOrdNrNew_2.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtOrdNrNew_2.Location = New System.Drawing.Point(232, 112)
		Me._txtOrdNrNew_2.MaxLength = 6
		Me._txtOrdNrNew_2.Name = "_txtOrdNrNew_2"
		Me._txtOrdNrNew_2.ReadOnly = True
		Me._txtOrdNrNew_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtOrdNrNew_2.Size = New System.Drawing.Size(73, 24)
		Me._txtOrdNrNew_2.TabIndex = 63
		Me._txtOrdNrNew_2.TabStop = False
		Me._txtOrdNrNew_2.Tag = "ORDNRZSTNEW"
		Me._txtOrdNrNew_2.Visible = False
		'
		'_txtOrdNrOld_2
		'
		Me._txtOrdNrOld_2.AcceptsReturn = True
		Me._txtOrdNrOld_2.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me._txtOrdNrOld_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtOrdNrOld_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtOrdNrOld_2.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtOrdNrOld_2.Location = New System.Drawing.Point(232, 88)
		Me._txtOrdNrOld_2.MaxLength = 6
		Me._txtOrdNrOld_2.Name = "_txtOrdNrOld_2"
		Me._txtOrdNrOld_2.ReadOnly = True
		Me._txtOrdNrOld_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtOrdNrOld_2.Size = New System.Drawing.Size(73, 24)
		Me._txtOrdNrOld_2.TabIndex = 62
		Me._txtOrdNrOld_2.TabStop = False
		Me._txtOrdNrOld_2.Tag = "ORDNRZSTOLD"
		Me._txtOrdNrOld_2.Visible = False
		'
		'_txtTimeOld_2
		'
		Me._txtTimeOld_2.AcceptsReturn = True
		Me._txtTimeOld_2.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me._txtTimeOld_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTimeOld_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtTimeOld_2.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtTimeOld_2.Location = New System.Drawing.Point(368, 88)
		Me._txtTimeOld_2.MaxLength = 0
		Me._txtTimeOld_2.Name = "_txtTimeOld_2"
		Me._txtTimeOld_2.ReadOnly = True
		Me._txtTimeOld_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTimeOld_2.Size = New System.Drawing.Size(209, 24)
		Me._txtTimeOld_2.TabIndex = 61
		Me._txtTimeOld_2.TabStop = False
		Me._txtTimeOld_2.Tag = "TIMEZSTOLD"
		Me._txtTimeOld_2.Visible = False
		'
		'_txtTimeNew_2
		'
		Me._txtTimeNew_2.AcceptsReturn = True
		Me._txtTimeNew_2.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me._txtTimeNew_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTimeNew_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtTimeNew_2.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtTimeNew_2.Location = New System.Drawing.Point(368, 104)
		Me._txtTimeNew_2.MaxLength = 0
		Me._txtTimeNew_2.Name = "_txtTimeNew_2"
		Me._txtTimeNew_2.ReadOnly = True
		Me._txtTimeNew_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTimeNew_2.Size = New System.Drawing.Size(209, 24)
		Me._txtTimeNew_2.TabIndex = 60
		Me._txtTimeNew_2.TabStop = False
		Me._txtTimeNew_2.Tag = "TIMEZSTNEW"
		Me._txtTimeNew_2.Visible = False
		'
		'_txtContent_2
		'
		Me._txtContent_2.AcceptsReturn = True
		Me._txtContent_2.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me._txtContent_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtContent_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtContent_2.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtContent_2.Location = New System.Drawing.Point(87, 24)
		Me._txtContent_2.MaxLength = 6
		Me._txtContent_2.Name = "_txtContent_2"
		Me._txtContent_2.ReadOnly = True
		Me._txtContent_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtContent_2.ShortcutsEnabled = False
		Me._txtContent_2.Size = New System.Drawing.Size(54, 24)
		Me._txtContent_2.TabIndex = 59
		Me._txtContent_2.TabStop = False
		Me._txtContent_2.Tag = "ORDNRZSTNEW"
		Me._txtContent_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_txtSize_2
		'
		Me._txtSize_2.AcceptsReturn = True
		Me._txtSize_2.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me._txtSize_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtSize_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtSize_2.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtSize_2.Location = New System.Drawing.Point(228, 24)
		Me._txtSize_2.MaxLength = 6
		Me._txtSize_2.Name = "_txtSize_2"
		Me._txtSize_2.ReadOnly = True
		Me._txtSize_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtSize_2.ShortcutsEnabled = False
		Me._txtSize_2.Size = New System.Drawing.Size(54, 24)
		Me._txtSize_2.TabIndex = 58
		Me._txtSize_2.TabStop = False
		Me._txtSize_2.Tag = "ZSTSIZE"
		Me._txtSize_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_lblOldest_2
		'
		Me._lblOldest_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblOldest_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblOldest_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblOldest_2.Location = New System.Drawing.Point(8, 96)
		Me._lblOldest_2.Name = "_lblOldest_2"
		Me._lblOldest_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblOldest_2.Size = New System.Drawing.Size(577, 25)
		Me._lblOldest_2.TabIndex = 67
		Me._lblOldest_2.Text = "Ältester Eintrag: Ordnungsnummer: "
		'
		'_lblNewest_2
		'
		Me._lblNewest_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblNewest_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNewest_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblNewest_2.Location = New System.Drawing.Point(8, 120)
		Me._lblNewest_2.Name = "_lblNewest_2"
		Me._lblNewest_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNewest_2.Size = New System.Drawing.Size(569, 25)
		Me._lblNewest_2.TabIndex = 66
		Me._lblNewest_2.Text = "Neuster Eintrag: Ordnungsnummer: "
		'
		'_Label5_2
		'
		Me._Label5_2.BackColor = System.Drawing.SystemColors.Control
		Me._Label5_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label5_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label5_2.Location = New System.Drawing.Point(168, 27)
		Me._Label5_2.Name = "_Label5_2"
		Me._Label5_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label5_2.Size = New System.Drawing.Size(57, 25)
		Me._Label5_2.TabIndex = 65
		Me._Label5_2.Text = "Von:"
		'
		'_Label10_2
		'
		Me._Label10_2.BackColor = System.Drawing.SystemColors.Control
		Me._Label10_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label10_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label10_2.Location = New System.Drawing.Point(8, 27)
		Me._Label10_2.Name = "_Label10_2"
		Me._Label10_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label10_2.Size = New System.Drawing.Size(121, 25)
		Me._Label10_2.TabIndex = 64
		Me._Label10_2.Text = "Füllstand:"
		'
		'_lvLog_2
		'
		Me._lvLog_2.BackColor = System.Drawing.SystemColors.Window
		Me._lvLog_2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.__lvLog_2_ColumnHeader_1, Me.__lvLog_2_ColumnHeader_2, Me.__lvLog_2_ColumnHeader_3, Me.__lvLog_2_ColumnHeader_4, Me.__lvLog_2_ColumnHeader_5, Me.__lvLog_2_ColumnHeader_6, Me.__lvLog_2_ColumnHeader_7, Me.__lvLog_2_ColumnHeader_8, Me.__lvLog_2_ColumnHeader_9, Me.__lvLog_2_ColumnHeader_10, Me.__lvLog_2_ColumnHeader_11, Me.__lvLog_2_ColumnHeader_12, Me.__lvLog_2_ColumnHeader_13, Me.__lvLog_2_ColumnHeader_14, Me.__lvLog_2_ColumnHeader_15, Me.__lvLog_2_ColumnHeader_16, Me.__lvLog_2_ColumnHeader_17, Me.__lvLog_2_ColumnHeader_18, Me.__lvLog_2_ColumnHeader_19, Me.__lvLog_2_ColumnHeader_20, Me.__lvLog_2_ColumnHeader_21, Me.__lvLog_2_ColumnHeader_22, Me.__lvLog_2_ColumnHeader_23, Me.__lvLog_2_ColumnHeader_24, Me.__lvLog_2_ColumnHeader_25, Me.ColumnHeader1})
		Me._lvLog_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lvLog_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lvLog_2.FullRowSelect = True
		Me._lvLog_2.HideSelection = False
		Me._lvLog_2.LabelWrap = False
		Me._lvLog_2.Location = New System.Drawing.Point(5, 170)
		Me._lvLog_2.Name = "_lvLog_2"
		Me._lvLog_2.Size = New System.Drawing.Size(601, 195)
		Me._lvLog_2.Sorting = System.Windows.Forms.SortOrder.Descending
		Me._lvLog_2.TabIndex = 68
		Me._lvLog_2.UseCompatibleStateImageBehavior = False
		Me._lvLog_2.View = System.Windows.Forms.View.Details
		'
		'__lvLog_2_ColumnHeader_1
		'
		Me.__lvLog_2_ColumnHeader_1.Text = "ONr"
		Me.__lvLog_2_ColumnHeader_1.Width = 50
		'
		'__lvLog_2_ColumnHeader_2
		'
		Me.__lvLog_2_ColumnHeader_2.Text = "Gesamtatus(unsichtbar)"
		Me.__lvLog_2_ColumnHeader_2.Width = 0
		'
		'__lvLog_2_ColumnHeader_3
		'
		Me.__lvLog_2_ColumnHeader_3.Text = "Datum/Zeit"
		Me.__lvLog_2_ColumnHeader_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.__lvLog_2_ColumnHeader_3.Width = 150
		'
		'__lvLog_2_ColumnHeader_4
		'
		Me.__lvLog_2_ColumnHeader_4.Text = "Kanalstatus Vn"
		Me.__lvLog_2_ColumnHeader_4.Width = 0
		'
		'__lvLog_2_ColumnHeader_5
		'
		Me.__lvLog_2_ColumnHeader_5.Text = "Vn"
		Me.__lvLog_2_ColumnHeader_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.__lvLog_2_ColumnHeader_5.Width = 87
		'
		'__lvLog_2_ColumnHeader_6
		'
		Me.__lvLog_2_ColumnHeader_6.Text = "Kanalstatus Vn-Stör"
		Me.__lvLog_2_ColumnHeader_6.Width = 0
		'
		'__lvLog_2_ColumnHeader_7
		'
		Me.__lvLog_2_ColumnHeader_7.Text = "Vn-Stör"
		Me.__lvLog_2_ColumnHeader_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.__lvLog_2_ColumnHeader_7.Width = 100
		'
		'__lvLog_2_ColumnHeader_8
		'
		Me.__lvLog_2_ColumnHeader_8.Text = "Kanalstatus Vb"
		Me.__lvLog_2_ColumnHeader_8.Width = 0
		'
		'__lvLog_2_ColumnHeader_9
		'
		Me.__lvLog_2_ColumnHeader_9.Text = "Vb"
		Me.__lvLog_2_ColumnHeader_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.__lvLog_2_ColumnHeader_9.Width = 100
		'
		'__lvLog_2_ColumnHeader_10
		'
		Me.__lvLog_2_ColumnHeader_10.Text = "Kanalstatus Vb-Stör"
		Me.__lvLog_2_ColumnHeader_10.Width = 0
		'
		'__lvLog_2_ColumnHeader_11
		'
		Me.__lvLog_2_ColumnHeader_11.Text = "Vb-Stör"
		Me.__lvLog_2_ColumnHeader_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.__lvLog_2_ColumnHeader_11.Width = 100
		'
		'__lvLog_2_ColumnHeader_12
		'
		Me.__lvLog_2_ColumnHeader_12.Text = "Kanalstatus Vb-Orig"
		Me.__lvLog_2_ColumnHeader_12.Width = 0
		'
		'__lvLog_2_ColumnHeader_13
		'
		Me.__lvLog_2_ColumnHeader_13.Text = "Vb-Orig"
		Me.__lvLog_2_ColumnHeader_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.__lvLog_2_ColumnHeader_13.Width = 100
		'
		'__lvLog_2_ColumnHeader_14
		'
		Me.__lvLog_2_ColumnHeader_14.Text = "Kanalstatus Vref"
		Me.__lvLog_2_ColumnHeader_14.Width = 0
		'
		'__lvLog_2_ColumnHeader_15
		'
		Me.__lvLog_2_ColumnHeader_15.Text = "Vref"
		Me.__lvLog_2_ColumnHeader_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.__lvLog_2_ColumnHeader_15.Width = 100
		'
		'__lvLog_2_ColumnHeader_16
		'
		Me.__lvLog_2_ColumnHeader_16.Text = "Kanalstatus Vref-Orig"
		Me.__lvLog_2_ColumnHeader_16.Width = 0
		'
		'__lvLog_2_ColumnHeader_17
		'
		Me.__lvLog_2_ColumnHeader_17.Text = "Vref-Orig"
		Me.__lvLog_2_ColumnHeader_17.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.__lvLog_2_ColumnHeader_17.Width = 100
		'
		'__lvLog_2_ColumnHeader_18
		'
		Me.__lvLog_2_ColumnHeader_18.Text = "Kanalstatus Druck"
		Me.__lvLog_2_ColumnHeader_18.Width = 0
		'
		'__lvLog_2_ColumnHeader_19
		'
		Me.__lvLog_2_ColumnHeader_19.Text = "Druck /bar.abs"
		Me.__lvLog_2_ColumnHeader_19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.__lvLog_2_ColumnHeader_19.Width = 100
		'
		'__lvLog_2_ColumnHeader_20
		'
		Me.__lvLog_2_ColumnHeader_20.Text = "Kanalstatus Temperatur"
		Me.__lvLog_2_ColumnHeader_20.Width = 0
		'
		'__lvLog_2_ColumnHeader_21
		'
		Me.__lvLog_2_ColumnHeader_21.Text = "Temperatur/K"
		Me.__lvLog_2_ColumnHeader_21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.__lvLog_2_ColumnHeader_21.Width = 100
		'
		'__lvLog_2_ColumnHeader_22
		'
		Me.__lvLog_2_ColumnHeader_22.Text = "Kanalstatus Zustandszahl"
		Me.__lvLog_2_ColumnHeader_22.Width = 0
		'
		'__lvLog_2_ColumnHeader_23
		'
		Me.__lvLog_2_ColumnHeader_23.Text = "Zustandszahl"
		Me.__lvLog_2_ColumnHeader_23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.__lvLog_2_ColumnHeader_23.Width = 100
		'
		'__lvLog_2_ColumnHeader_24
		'
		Me.__lvLog_2_ColumnHeader_24.Text = "Kanalstatus Rho"
		Me.__lvLog_2_ColumnHeader_24.Width = 0
		'
		'__lvLog_2_ColumnHeader_25
		'
		Me.__lvLog_2_ColumnHeader_25.Text = "Rho,n"
		Me.__lvLog_2_ColumnHeader_25.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.__lvLog_2_ColumnHeader_25.Width = 70
		'
		'_txtOrigTel_2
		'
		Me._txtOrigTel_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtOrigTel_2.HideSelection = False
		Me._txtOrigTel_2.Location = New System.Drawing.Point(5, 170)
		Me._txtOrigTel_2.Name = "_txtOrigTel_2"
		Me._txtOrigTel_2.ReadOnly = True
		Me._txtOrigTel_2.Size = New System.Drawing.Size(601, 195)
		Me._txtOrigTel_2.TabIndex = 69
		Me._txtOrigTel_2.Text = ""
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(504, 591)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(49, 25)
		Me.Label4.TabIndex = 53
		Me.Label4.Text = "BCC:"
		'
		'Panel12
		'
		Me.Panel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.Panel12.Location = New System.Drawing.Point(258, 165)
		Me.Panel12.Name = "Panel12"
		Me.Panel12.Size = New System.Drawing.Size(377, 27)
		Me.Panel12.TabIndex = 98
		'
		'frmLogs
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(644, 667)
		Me.Controls.Add(Me.Panel12)
		Me.Controls.Add(Me.cmdDelAll)
		Me.Controls.Add(Me.cmdDel)
		Me.Controls.Add(Me.cmdAck)
		Me.Controls.Add(Me.cmdReadLog)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me._optShowType_1)
		Me.Controls.Add(Me._optShowType_0)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Tab1)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.ShapeContainer1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(171, 177)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmLogs"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Text = "Logbücher und Zählerstandsarchiv"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.Tab1.ResumeLayout(False)
		Me._Tab1_TabPage0.ResumeLayout(False)
		Me._fraParams_1.ResumeLayout(False)
		Me._fraParams_1.PerformLayout()
		Me._Tab1_TabPage1.ResumeLayout(False)
		Me._fraParams_0.ResumeLayout(False)
		Me._fraParams_0.PerformLayout()
		Me._Tab1_TabPage2.ResumeLayout(False)
		Me._fraParams_2.ResumeLayout(False)
		Me._fraParams_2.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
