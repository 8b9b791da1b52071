<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFitShow
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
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
    Public WithEvents txtOffset As System.Windows.Forms.TextBox
	Public WithEvents txtGain As System.Windows.Forms.TextBox
    Public WithEvents sliOffset As System.Windows.Forms.TrackBar
    Public WithEvents sliGain As System.Windows.Forms.TrackBar
    Public WithEvents lblOffset As System.Windows.Forms.Label
    Public WithEvents lblGain As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents cmdOk As System.Windows.Forms.Button
    Public WithEvents _Label8_3 As System.Windows.Forms.Label
    Public WithEvents _Label8_2 As System.Windows.Forms.Label
    Public WithEvents _Label8_1 As System.Windows.Forms.Label
    Public WithEvents _Label8_0 As System.Windows.Forms.Label
    Public WithEvents lblXAchse As System.Windows.Forms.Label
    Public WithEvents lblyFehler As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me._yMarker_5 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me._yMarker_4 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.yAchse = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me._yMarker_3 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me._yMarker_2 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me._yMarker_0 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me._yMarker_1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Line3 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Line2 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.lnKorr = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.xAchse = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.txtOffset = New System.Windows.Forms.TextBox
        Me.txtGain = New System.Windows.Forms.TextBox
        Me.sliOffset = New System.Windows.Forms.TrackBar
        Me.sliGain = New System.Windows.Forms.TrackBar
        Me.lblOffset = New System.Windows.Forms.Label
        Me.lblGain = New System.Windows.Forms.Label
        Me.cmdOk = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me._Label8_3 = New System.Windows.Forms.Label
        Me._Label8_2 = New System.Windows.Forms.Label
        Me._Label8_1 = New System.Windows.Forms.Label
        Me._Label8_0 = New System.Windows.Forms.Label
        Me.lblXAchse = New System.Windows.Forms.Label
        Me.lblyFehler = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Frame2.SuspendLayout()
        CType(Me.sliOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sliGain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 17)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._yMarker_5, Me._yMarker_4, Me.yAchse, Me._yMarker_3, Me._yMarker_2, Me._yMarker_0, Me._yMarker_1, Me.Line3, Me.Line2, Me.lnKorr, Me.xAchse})
        Me.ShapeContainer1.Size = New System.Drawing.Size(552, 400)
        Me.ShapeContainer1.TabIndex = 12
        Me.ShapeContainer1.TabStop = False
        '
        '_yMarker_5
        '
        Me._yMarker_5.BorderColor = System.Drawing.SystemColors.WindowText
        Me._yMarker_5.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Me._yMarker_5.Name = "_yMarker_5"
        Me._yMarker_5.X1 = 32
        Me._yMarker_5.X2 = 472
        Me._yMarker_5.Y1 = 231
        Me._yMarker_5.Y2 = 231
        '
        '_yMarker_4
        '
        Me._yMarker_4.BorderColor = System.Drawing.SystemColors.WindowText
        Me._yMarker_4.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Me._yMarker_4.Name = "_yMarker_4"
        Me._yMarker_4.X1 = 32
        Me._yMarker_4.X2 = 472
        Me._yMarker_4.Y1 = 159
        Me._yMarker_4.Y2 = 159
        '
        'yAchse
        '
        Me.yAchse.Name = "yAchse"
        Me.yAchse.X1 = 32
        Me.yAchse.X2 = 32
        Me.yAchse.Y1 = 11
        Me.yAchse.Y2 = 363
        '
        '_yMarker_3
        '
        Me._yMarker_3.BorderColor = System.Drawing.SystemColors.WindowText
        Me._yMarker_3.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Me._yMarker_3.Name = "_yMarker_3"
        Me._yMarker_3.X1 = 32
        Me._yMarker_3.X2 = 472
        Me._yMarker_3.Y1 = 339
        Me._yMarker_3.Y2 = 339
        '
        '_yMarker_2
        '
        Me._yMarker_2.BorderColor = System.Drawing.SystemColors.WindowText
        Me._yMarker_2.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Me._yMarker_2.Name = "_yMarker_2"
        Me._yMarker_2.X1 = 32
        Me._yMarker_2.X2 = 472
        Me._yMarker_2.Y1 = 267
        Me._yMarker_2.Y2 = 267
        '
        '_yMarker_0
        '
        Me._yMarker_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._yMarker_0.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Me._yMarker_0.Name = "_yMarker_0"
        Me._yMarker_0.X1 = 32
        Me._yMarker_0.X2 = 472
        Me._yMarker_0.Y1 = 51
        Me._yMarker_0.Y2 = 51
        '
        '_yMarker_1
        '
        Me._yMarker_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._yMarker_1.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Me._yMarker_1.Name = "_yMarker_1"
        Me._yMarker_1.X1 = 32
        Me._yMarker_1.X2 = 472
        Me._yMarker_1.Y1 = 123
        Me._yMarker_1.Y2 = 123
        '
        'Line3
        '
        Me.Line3.BorderColor = System.Drawing.SystemColors.WindowText
        Me.Line3.Name = "Line3"
        Me.Line3.X1 = 464
        Me.Line3.X2 = 472
        Me.Line3.Y1 = 187
        Me.Line3.Y2 = 195
        '
        'Line2
        '
        Me.Line2.BorderColor = System.Drawing.SystemColors.WindowText
        Me.Line2.Name = "Line2"
        Me.Line2.X1 = 464
        Me.Line2.X2 = 472
        Me.Line2.Y1 = 203
        Me.Line2.Y2 = 195
        '
        'lnKorr
        '
        Me.lnKorr.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnKorr.Name = "lnKorr"
        Me.lnKorr.Visible = False
        Me.lnKorr.X1 = 520
        Me.lnKorr.X2 = 488
        Me.lnKorr.Y1 = 19
        Me.lnKorr.Y2 = 11
        '
        'xAchse
        '
        Me.xAchse.BorderColor = System.Drawing.SystemColors.WindowText
        Me.xAchse.Name = "xAchse"
        Me.xAchse.X1 = 32
        Me.xAchse.X2 = 472
        Me.xAchse.Y1 = 195
        Me.xAchse.Y2 = 195
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.txtOffset)
        Me.Frame2.Controls.Add(Me.txtGain)
        Me.Frame2.Controls.Add(Me.sliOffset)
        Me.Frame2.Controls.Add(Me.sliGain)
        Me.Frame2.Controls.Add(Me.lblOffset)
        Me.Frame2.Controls.Add(Me.lblGain)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(11, 460)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(552, 107)
        Me.Frame2.TabIndex = 13
        Me.Frame2.TabStop = False
        '
        'txtOffset
        '
        Me.txtOffset.AcceptsReturn = True
        Me.txtOffset.BackColor = System.Drawing.SystemColors.Window
        Me.txtOffset.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOffset.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOffset.Location = New System.Drawing.Point(176, 29)
        Me.txtOffset.MaxLength = 0
        Me.txtOffset.Name = "txtOffset"
        Me.txtOffset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOffset.Size = New System.Drawing.Size(105, 24)
        Me.txtOffset.TabIndex = 14
        Me.txtOffset.Tag = "C"
        Me.txtOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGain
        '
        Me.txtGain.AcceptsReturn = True
        Me.txtGain.BackColor = System.Drawing.SystemColors.Window
        Me.txtGain.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGain.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGain.Location = New System.Drawing.Point(176, 70)
        Me.txtGain.MaxLength = 0
        Me.txtGain.Name = "txtGain"
        Me.txtGain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGain.Size = New System.Drawing.Size(105, 24)
        Me.txtGain.TabIndex = 16
        Me.txtGain.Tag = "C"
        Me.txtGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'sliOffset
        '
        Me.sliOffset.AutoSize = False
        Me.sliOffset.Location = New System.Drawing.Point(297, 18)
        Me.sliOffset.Maximum = 500
        Me.sliOffset.Minimum = -500
        Me.sliOffset.Name = "sliOffset"
        Me.sliOffset.Size = New System.Drawing.Size(233, 35)
        Me.sliOffset.TabIndex = 15
        Me.sliOffset.TickFrequency = 10
        '
        'sliGain
        '
        Me.sliGain.AutoSize = False
        Me.sliGain.BackColor = System.Drawing.SystemColors.Control
        Me.sliGain.Location = New System.Drawing.Point(297, 59)
        Me.sliGain.Maximum = 1025
        Me.sliGain.Minimum = 975
        Me.sliGain.Name = "sliGain"
        Me.sliGain.Size = New System.Drawing.Size(233, 35)
        Me.sliGain.TabIndex = 17
        Me.sliGain.Value = 1000
        '
        'lblOffset
        '
        Me.lblOffset.BackColor = System.Drawing.SystemColors.Control
        Me.lblOffset.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOffset.Location = New System.Drawing.Point(8, 32)
        Me.lblOffset.Name = "lblOffset"
        Me.lblOffset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOffset.Size = New System.Drawing.Size(177, 25)
        Me.lblOffset.TabIndex = 19
        Me.lblOffset.Text = "Offset: (mbar)"
        '
        'lblGain
        '
        Me.lblGain.BackColor = System.Drawing.SystemColors.Control
        Me.lblGain.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGain.Location = New System.Drawing.Point(5, 73)
        Me.lblGain.Name = "lblGain"
        Me.lblGain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGain.Size = New System.Drawing.Size(193, 25)
        Me.lblGain.TabIndex = 18
        Me.lblGain.Text = "Steigungsfaktor:"
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(12, 573)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(265, 33)
        Me.cmdOk.TabIndex = 18
        Me.cmdOk.Text = "Übernehmen"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me._Label8_3)
        Me.Frame1.Controls.Add(Me._Label8_2)
        Me.Frame1.Controls.Add(Me._Label8_1)
        Me.Frame1.Controls.Add(Me._Label8_0)
        Me.Frame1.Controls.Add(Me.lblXAchse)
        Me.Frame1.Controls.Add(Me.lblyFehler)
        Me.Frame1.Controls.Add(Me.ShapeContainer1)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(11, 12)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(552, 417)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Fehlerkorrektur"
        '
        '_Label8_3
        '
        Me._Label8_3.AutoSize = True
        Me._Label8_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label8_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label8_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label8_3.Location = New System.Drawing.Point(5, 264)
        Me._Label8_3.Name = "_Label8_3"
        Me._Label8_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label8_3.Size = New System.Drawing.Size(21, 18)
        Me._Label8_3.TabIndex = 11
        Me._Label8_3.Text = "-1"
        '
        '_Label8_2
        '
        Me._Label8_2.AutoSize = True
        Me._Label8_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label8_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label8_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label8_2.Location = New System.Drawing.Point(5, 336)
        Me._Label8_2.Name = "_Label8_2"
        Me._Label8_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label8_2.Size = New System.Drawing.Size(21, 18)
        Me._Label8_2.TabIndex = 10
        Me._Label8_2.Text = "-2"
        '
        '_Label8_1
        '
        Me._Label8_1.AutoSize = True
        Me._Label8_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label8_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label8_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label8_1.Location = New System.Drawing.Point(10, 48)
        Me._Label8_1.Name = "_Label8_1"
        Me._Label8_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label8_1.Size = New System.Drawing.Size(16, 18)
        Me._Label8_1.TabIndex = 9
        Me._Label8_1.Text = "2"
        '
        '_Label8_0
        '
        Me._Label8_0.AutoSize = True
        Me._Label8_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label8_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label8_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label8_0.Location = New System.Drawing.Point(10, 128)
        Me._Label8_0.Name = "_Label8_0"
        Me._Label8_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label8_0.Size = New System.Drawing.Size(16, 18)
        Me._Label8_0.TabIndex = 8
        Me._Label8_0.Text = "1"
        '
        'lblXAchse
        '
        Me.lblXAchse.BackColor = System.Drawing.SystemColors.Control
        Me.lblXAchse.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblXAchse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblXAchse.Location = New System.Drawing.Point(488, 96)
        Me.lblXAchse.Name = "lblXAchse"
        Me.lblXAchse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblXAchse.Size = New System.Drawing.Size(12, 292)
        Me.lblXAchse.TabIndex = 7
        Me.lblXAchse.Text = "Druck / bar"
        Me.lblXAchse.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblyFehler
        '
        Me.lblyFehler.BackColor = System.Drawing.SystemColors.Control
        Me.lblyFehler.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblyFehler.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblyFehler.Location = New System.Drawing.Point(40, 376)
        Me.lblyFehler.Name = "lblyFehler"
        Me.lblyFehler.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblyFehler.Size = New System.Drawing.Size(113, 25)
        Me.lblyFehler.TabIndex = 6
        Me.lblyFehler.Text = "P-Fehler [%]"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(298, 573)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(265, 33)
        Me.cmdCancel.TabIndex = 19
        Me.cmdCancel.Text = "&Abbruch"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(305, 432)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(257, 25)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Abweichung nach der Korrektur"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Red
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(287, 440)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(8, 8)
        Me.Label3.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(24, 432)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(257, 25)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Abweichung vor der Korrektur"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 440)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(7, 7)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Label1"
        '
        'frmFitShow
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(573, 611)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.SystemColors.ActiveBorder
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "frmFitShow"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Grafische Darstellung der Fehlerkorrektur"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.sliOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sliGain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents _yMarker_5 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents _yMarker_4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents yAchse As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents _yMarker_3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents _yMarker_2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents _yMarker_0 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents _yMarker_1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents Line3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents Line2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents lnKorr As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents xAchse As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
#End Region 
End Class
