<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMWSSave
#Region "Windows Form-Designer generierter Code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		InitControls()
        MdiParent = MymdiVC
        MymdiVC.Show()
    End Sub
	'Das Formular überschreibt den Löschvorgang der Basisklasse und reinigt die Komponentenliste.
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
	Public WithEvents txtSave As System.Windows.Forms.RichTextBox
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents lblIECModus As System.Windows.Forms.Label
	Public WithEvents lblBaudrate As System.Windows.Forms.Label
	Public WithEvents lblMeasurePlace As System.Windows.Forms.Label
	Public WithEvents lblIEC As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents lblBaud As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents chkDate As System.Windows.Forms.CheckBox
	Public WithEvents txtIECPassWord As System.Windows.Forms.TextBox
	Public WithEvents dtpVon As System.Windows.Forms.DateTimePicker
	Public WithEvents dtpBis As System.Windows.Forms.DateTimePicker
	Public WithEvents lblVon As System.Windows.Forms.Label
	Public WithEvents lblBis As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents cntOther As System.Windows.Forms.GroupBox
	Public WithEvents Label2 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMWSSave))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Shape1 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.txtSave = New System.Windows.Forms.RichTextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.lblIECModus = New System.Windows.Forms.Label()
        Me.lblBaudrate = New System.Windows.Forms.Label()
        Me.lblMeasurePlace = New System.Windows.Forms.Label()
        Me.lblIEC = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblBaud = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cntOther = New System.Windows.Forms.GroupBox()
        Me.chkDate = New System.Windows.Forms.CheckBox()
        Me.txtIECPassWord = New System.Windows.Forms.TextBox()
        Me.dtpVon = New System.Windows.Forms.DateTimePicker()
        Me.dtpBis = New System.Windows.Forms.DateTimePicker()
        Me.lblVon = New System.Windows.Forms.Label()
        Me.lblBis = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.cntOther.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Shape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(634, 570)
        Me.ShapeContainer1.TabIndex = 19
        Me.ShapeContainer1.TabStop = False
        '
        'Shape1
        '
        Me.Shape1.BackColor = System.Drawing.Color.Gray
        Me.Shape1.BorderColor = System.Drawing.SystemColors.WindowText
        Me.Shape1.FillColor = System.Drawing.SystemColors.ScrollBar
        Me.Shape1.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shape1.Location = New System.Drawing.Point(64, 532)
        Me.Shape1.Name = "Shape1"
        Me.Shape1.Size = New System.Drawing.Size(17, 17)
        '
        'txtSave
        '
        Me.txtSave.Enabled = False
        Me.txtSave.HideSelection = False
        Me.txtSave.Location = New System.Drawing.Point(8, 233)
        Me.txtSave.Name = "txtSave"
        Me.txtSave.RightMargin = 3704
        Me.txtSave.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.txtSave.Size = New System.Drawing.Size(617, 280)
        Me.txtSave.TabIndex = 18
        Me.txtSave.Text = ""
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.lblIECModus)
        Me.Frame1.Controls.Add(Me.lblBaudrate)
        Me.Frame1.Controls.Add(Me.lblMeasurePlace)
        Me.Frame1.Controls.Add(Me.lblIEC)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.lblBaud)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(614, 98)
        Me.Frame1.TabIndex = 5
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Einstellungen"
        '
        'lblIECModus
        '
        Me.lblIECModus.BackColor = System.Drawing.SystemColors.Control
        Me.lblIECModus.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIECModus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIECModus.Location = New System.Drawing.Point(224, 70)
        Me.lblIECModus.Name = "lblIECModus"
        Me.lblIECModus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIECModus.Size = New System.Drawing.Size(265, 25)
        Me.lblIECModus.TabIndex = 12
        '
        'lblBaudrate
        '
        Me.lblBaudrate.BackColor = System.Drawing.SystemColors.Control
        Me.lblBaudrate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBaudrate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBaudrate.Location = New System.Drawing.Point(224, 47)
        Me.lblBaudrate.Name = "lblBaudrate"
        Me.lblBaudrate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBaudrate.Size = New System.Drawing.Size(265, 25)
        Me.lblBaudrate.TabIndex = 11
        '
        'lblMeasurePlace
        '
        Me.lblMeasurePlace.BackColor = System.Drawing.SystemColors.Control
        Me.lblMeasurePlace.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMeasurePlace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMeasurePlace.Location = New System.Drawing.Point(224, 24)
        Me.lblMeasurePlace.Name = "lblMeasurePlace"
        Me.lblMeasurePlace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMeasurePlace.Size = New System.Drawing.Size(265, 25)
        Me.lblMeasurePlace.TabIndex = 10
        '
        'lblIEC
        '
        Me.lblIEC.BackColor = System.Drawing.SystemColors.Control
        Me.lblIEC.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIEC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIEC.Location = New System.Drawing.Point(16, 70)
        Me.lblIEC.Name = "lblIEC"
        Me.lblIEC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIEC.Size = New System.Drawing.Size(225, 25)
        Me.lblIEC.TabIndex = 9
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
        Me.Label3.Size = New System.Drawing.Size(201, 25)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Messstelle:"
        '
        'lblBaud
        '
        Me.lblBaud.BackColor = System.Drawing.SystemColors.Control
        Me.lblBaud.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBaud.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBaud.Location = New System.Drawing.Point(16, 47)
        Me.lblBaud.Name = "lblBaud"
        Me.lblBaud.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBaud.Size = New System.Drawing.Size(201, 25)
        Me.lblBaud.TabIndex = 7
        Me.lblBaud.Text = "Baudrate:"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(312, 528)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(145, 33)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Tag = "CLR"
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(472, 528)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(154, 33)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Tag = "CLR"
        Me.cmdCancel.Text = "&Abbrechen"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cntOther
        '
        Me.cntOther.BackColor = System.Drawing.SystemColors.Control
        Me.cntOther.Controls.Add(Me.chkDate)
        Me.cntOther.Controls.Add(Me.txtIECPassWord)
        Me.cntOther.Controls.Add(Me.dtpVon)
        Me.cntOther.Controls.Add(Me.dtpBis)
        Me.cntOther.Controls.Add(Me.lblVon)
        Me.cntOther.Controls.Add(Me.lblBis)
        Me.cntOther.Controls.Add(Me.Label1)
        Me.cntOther.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntOther.Location = New System.Drawing.Point(5, 112)
        Me.cntOther.Name = "cntOther"
        Me.cntOther.Padding = New System.Windows.Forms.Padding(0)
        Me.cntOther.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntOther.Size = New System.Drawing.Size(617, 115)
        Me.cntOther.TabIndex = 0
        Me.cntOther.TabStop = False
        Me.cntOther.Tag = "CLR"
        '
        'chkDate
        '
        Me.chkDate.BackColor = System.Drawing.SystemColors.Control
        Me.chkDate.Checked = True
        Me.chkDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDate.Location = New System.Drawing.Point(24, 50)
        Me.chkDate.Name = "chkDate"
        Me.chkDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDate.Size = New System.Drawing.Size(233, 25)
        Me.chkDate.TabIndex = 13
        Me.chkDate.Text = "Zeitraum einschränken"
        Me.chkDate.UseVisualStyleBackColor = False
        '
        'txtIECPassWord
        '
        Me.txtIECPassWord.AcceptsReturn = True
        Me.txtIECPassWord.BackColor = System.Drawing.SystemColors.Window
        Me.txtIECPassWord.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIECPassWord.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIECPassWord.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtIECPassWord.Location = New System.Drawing.Point(283, 19)
        Me.txtIECPassWord.MaxLength = 6
        Me.txtIECPassWord.Name = "txtIECPassWord"
        Me.txtIECPassWord.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIECPassWord.Size = New System.Drawing.Size(129, 24)
        Me.txtIECPassWord.TabIndex = 3
        Me.txtIECPassWord.Tag = "IECPASSWORD"
        '
        'dtpVon
        '
        Me.dtpVon.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpVon.Location = New System.Drawing.Point(62, 76)
        Me.dtpVon.Name = "dtpVon"
        Me.dtpVon.Size = New System.Drawing.Size(129, 24)
        Me.dtpVon.TabIndex = 14
        '
        'dtpBis
        '
        Me.dtpBis.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpBis.Location = New System.Drawing.Point(283, 76)
        Me.dtpBis.Name = "dtpBis"
        Me.dtpBis.Size = New System.Drawing.Size(129, 24)
        Me.dtpBis.TabIndex = 15
        '
        'lblVon
        '
        Me.lblVon.BackColor = System.Drawing.SystemColors.Control
        Me.lblVon.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVon.Location = New System.Drawing.Point(21, 81)
        Me.lblVon.Name = "lblVon"
        Me.lblVon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVon.Size = New System.Drawing.Size(89, 25)
        Me.lblVon.TabIndex = 17
        Me.lblVon.Text = "Von:"
        '
        'lblBis
        '
        Me.lblBis.BackColor = System.Drawing.SystemColors.Control
        Me.lblBis.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBis.Location = New System.Drawing.Point(209, 81)
        Me.lblBis.Name = "lblBis"
        Me.lblBis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBis.Size = New System.Drawing.Size(89, 25)
        Me.lblBis.TabIndex = 16
        Me.lblBis.Text = "Bis:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(19, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(233, 25)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Passwort für Abfrage:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(5, 535)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(49, 25)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "BCC:"
        '
        'frmMWSSave
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(634, 570)
        Me.Controls.Add(Me.txtSave)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cntOther)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(171, 177)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMWSSave"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "MWS-Daten lesen"
        Me.Frame1.ResumeLayout(False)
        Me.cntOther.ResumeLayout(False)
        Me.cntOther.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents Shape1 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
#End Region
End Class
