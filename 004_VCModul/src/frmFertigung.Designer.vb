<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFertigung
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		InitControls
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
	Public WithEvents cmdDel As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdNew As System.Windows.Forms.Button
    Public WithEvents _cmdNav_3 As System.Windows.Forms.Button
    Public WithEvents _cmdNav_2 As System.Windows.Forms.Button
    Public WithEvents _cmdNav_1 As System.Windows.Forms.Button
    Public WithEvents _cmdNav_0 As System.Windows.Forms.Button
    Public WithEvents txtPSensGNr As System.Windows.Forms.TextBox
    Public WithEvents txtBatteriesatzNr As System.Windows.Forms.TextBox
    Public WithEvents txtDatum As System.Windows.Forms.TextBox
    Public WithEvents txtBemerkung As System.Windows.Forms.TextBox
    Public WithEvents lblPSensGNr As System.Windows.Forms.Label
    Public WithEvents lblBatteriesatzNr As System.Windows.Forms.Label
    Public WithEvents lblDatum As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents txtProtokoll As System.Windows.Forms.TextBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.cmdDel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdNew = New System.Windows.Forms.Button()
        Me._cmdNav_3 = New System.Windows.Forms.Button()
        Me._cmdNav_2 = New System.Windows.Forms.Button()
        Me._cmdNav_1 = New System.Windows.Forms.Button()
        Me._cmdNav_0 = New System.Windows.Forms.Button()
        Me.txtPSensGNr = New System.Windows.Forms.TextBox()
        Me.txtBatteriesatzNr = New System.Windows.Forms.TextBox()
        Me.txtDatum = New System.Windows.Forms.TextBox()
        Me.txtBemerkung = New System.Windows.Forms.TextBox()
        Me.lblPSensGNr = New System.Windows.Forms.Label()
        Me.lblBatteriesatzNr = New System.Windows.Forms.Label()
        Me.lblDatum = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.txtProtokoll = New System.Windows.Forms.TextBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cmdDel)
        Me.Frame2.Controls.Add(Me.cmdSave)
        Me.Frame2.Controls.Add(Me.cmdNew)
        Me.Frame2.Controls.Add(Me._cmdNav_3)
        Me.Frame2.Controls.Add(Me._cmdNav_2)
        Me.Frame2.Controls.Add(Me._cmdNav_1)
        Me.Frame2.Controls.Add(Me._cmdNav_0)
        Me.Frame2.Controls.Add(Me.txtPSensGNr)
        Me.Frame2.Controls.Add(Me.txtBatteriesatzNr)
        Me.Frame2.Controls.Add(Me.txtDatum)
        Me.Frame2.Controls.Add(Me.txtBemerkung)
        Me.Frame2.Controls.Add(Me.lblPSensGNr)
        Me.Frame2.Controls.Add(Me.lblBatteriesatzNr)
        Me.Frame2.Controls.Add(Me.lblDatum)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 8)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(585, 274)
        Me.Frame2.TabIndex = 3
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Aktuelle Daten"
        '
        'cmdDel
        '
        Me.cmdDel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.cmdDel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDel.Location = New System.Drawing.Point(466, 220)
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDel.Size = New System.Drawing.Size(113, 33)
        Me.cmdDel.TabIndex = 17
        Me.cmdDel.Tag = "CLR"
        Me.cmdDel.Text = "&Löschen"
        Me.cmdDel.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(347, 220)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(113, 33)
        Me.cmdSave.TabIndex = 16
        Me.cmdSave.Tag = "CLR"
        Me.cmdSave.Text = "&Speichern"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdNew
        '
        Me.cmdNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.cmdNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNew.Location = New System.Drawing.Point(228, 220)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNew.Size = New System.Drawing.Size(113, 33)
        Me.cmdNew.TabIndex = 15
        Me.cmdNew.Tag = "CLR"
        Me.cmdNew.Text = "&Neu"
        Me.cmdNew.UseVisualStyleBackColor = False
        '
        '_cmdNav_3
        '
        Me._cmdNav_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me._cmdNav_3.BackColor = System.Drawing.SystemColors.Control
        Me._cmdNav_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdNav_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdNav_3.Location = New System.Drawing.Point(104, 220)
        Me._cmdNav_3.Name = "_cmdNav_3"
        Me._cmdNav_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdNav_3.Size = New System.Drawing.Size(33, 33)
        Me._cmdNav_3.TabIndex = 14
        Me._cmdNav_3.Text = ">I"
        Me._cmdNav_3.UseVisualStyleBackColor = False
        '
        '_cmdNav_2
        '
        Me._cmdNav_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me._cmdNav_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdNav_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdNav_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdNav_2.Location = New System.Drawing.Point(72, 220)
        Me._cmdNav_2.Name = "_cmdNav_2"
        Me._cmdNav_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdNav_2.Size = New System.Drawing.Size(33, 33)
        Me._cmdNav_2.TabIndex = 13
        Me._cmdNav_2.Text = ">"
        Me._cmdNav_2.UseVisualStyleBackColor = False
        '
        '_cmdNav_1
        '
        Me._cmdNav_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me._cmdNav_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdNav_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdNav_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdNav_1.Location = New System.Drawing.Point(40, 220)
        Me._cmdNav_1.Name = "_cmdNav_1"
        Me._cmdNav_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdNav_1.Size = New System.Drawing.Size(33, 33)
        Me._cmdNav_1.TabIndex = 12
        Me._cmdNav_1.Text = "<"
        Me._cmdNav_1.UseVisualStyleBackColor = False
        '
        '_cmdNav_0
        '
        Me._cmdNav_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me._cmdNav_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdNav_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdNav_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdNav_0.Location = New System.Drawing.Point(8, 220)
        Me._cmdNav_0.Name = "_cmdNav_0"
        Me._cmdNav_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdNav_0.Size = New System.Drawing.Size(33, 33)
        Me._cmdNav_0.TabIndex = 11
        Me._cmdNav_0.Text = "I<"
        Me._cmdNav_0.UseVisualStyleBackColor = False
        '
        'txtPSensGNr
        '
        Me.txtPSensGNr.AcceptsReturn = True
        Me.txtPSensGNr.BackColor = System.Drawing.SystemColors.Window
        Me.txtPSensGNr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPSensGNr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPSensGNr.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPSensGNr.Location = New System.Drawing.Point(228, 67)
        Me.txtPSensGNr.MaxLength = 0
        Me.txtPSensGNr.Name = "txtPSensGNr"
        Me.txtPSensGNr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPSensGNr.Size = New System.Drawing.Size(249, 24)
        Me.txtPSensGNr.TabIndex = 9
        Me.txtPSensGNr.Tag = "CLR"
        '
        'txtBatteriesatzNr
        '
        Me.txtBatteriesatzNr.AcceptsReturn = True
        Me.txtBatteriesatzNr.BackColor = System.Drawing.SystemColors.Window
        Me.txtBatteriesatzNr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBatteriesatzNr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBatteriesatzNr.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBatteriesatzNr.Location = New System.Drawing.Point(228, 107)
        Me.txtBatteriesatzNr.MaxLength = 0
        Me.txtBatteriesatzNr.Name = "txtBatteriesatzNr"
        Me.txtBatteriesatzNr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBatteriesatzNr.Size = New System.Drawing.Size(249, 24)
        Me.txtBatteriesatzNr.TabIndex = 7
        Me.txtBatteriesatzNr.Tag = "CLR"
        '
        'txtDatum
        '
        Me.txtDatum.AcceptsReturn = True
        Me.txtDatum.BackColor = System.Drawing.SystemColors.Window
        Me.txtDatum.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDatum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDatum.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtDatum.Location = New System.Drawing.Point(228, 29)
        Me.txtDatum.MaxLength = 0
        Me.txtDatum.Name = "txtDatum"
        Me.txtDatum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDatum.Size = New System.Drawing.Size(161, 24)
        Me.txtDatum.TabIndex = 5
        Me.txtDatum.Tag = "CLR"
        '
        'txtBemerkung
        '
        Me.txtBemerkung.AcceptsReturn = True
        Me.txtBemerkung.BackColor = System.Drawing.SystemColors.Window
        Me.txtBemerkung.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBemerkung.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBemerkung.Location = New System.Drawing.Point(8, 147)
        Me.txtBemerkung.MaxLength = 0
        Me.txtBemerkung.Multiline = True
        Me.txtBemerkung.Name = "txtBemerkung"
        Me.txtBemerkung.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBemerkung.Size = New System.Drawing.Size(569, 65)
        Me.txtBemerkung.TabIndex = 4
        '
        'lblPSensGNr
        '
        Me.lblPSensGNr.BackColor = System.Drawing.SystemColors.Control
        Me.lblPSensGNr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPSensGNr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPSensGNr.Location = New System.Drawing.Point(16, 70)
        Me.lblPSensGNr.Name = "lblPSensGNr"
        Me.lblPSensGNr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPSensGNr.Size = New System.Drawing.Size(297, 25)
        Me.lblPSensGNr.TabIndex = 10
        Me.lblPSensGNr.Text = "Drucksensor-Gehäuse Nr.:"
        '
        'lblBatteriesatzNr
        '
        Me.lblBatteriesatzNr.BackColor = System.Drawing.SystemColors.Control
        Me.lblBatteriesatzNr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBatteriesatzNr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBatteriesatzNr.Location = New System.Drawing.Point(16, 110)
        Me.lblBatteriesatzNr.Name = "lblBatteriesatzNr"
        Me.lblBatteriesatzNr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBatteriesatzNr.Size = New System.Drawing.Size(289, 25)
        Me.lblBatteriesatzNr.TabIndex = 8
        Me.lblBatteriesatzNr.Text = "Batteriesatz-Nr.:"
        '
        'lblDatum
        '
        Me.lblDatum.BackColor = System.Drawing.SystemColors.Control
        Me.lblDatum.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDatum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDatum.Location = New System.Drawing.Point(16, 32)
        Me.lblDatum.Name = "lblDatum"
        Me.lblDatum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDatum.Size = New System.Drawing.Size(145, 25)
        Me.lblDatum.TabIndex = 6
        Me.lblDatum.Text = "Datum:"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtProtokoll)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 288)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(585, 257)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Protokoll"
        '
        'txtProtokoll
        '
        Me.txtProtokoll.AcceptsReturn = True
        Me.txtProtokoll.BackColor = System.Drawing.SystemColors.Window
        Me.txtProtokoll.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtProtokoll.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtProtokoll.Location = New System.Drawing.Point(8, 24)
        Me.txtProtokoll.MaxLength = 0
        Me.txtProtokoll.Multiline = True
        Me.txtProtokoll.Name = "txtProtokoll"
        Me.txtProtokoll.ReadOnly = True
        Me.txtProtokoll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtProtokoll.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtProtokoll.Size = New System.Drawing.Size(569, 225)
        Me.txtProtokoll.TabIndex = 2
        Me.txtProtokoll.WordWrap = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(432, 552)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(153, 33)
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.Tag = "CLR"
        Me.cmdCancel.Text = "&Abbrechen"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'frmFertigung
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(597, 595)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFertigung"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "History für Fabriknummer: "
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
