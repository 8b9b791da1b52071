<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClockFast
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		'Add any initialization after the InitializeComponent() call
		InitControls()
		Me.MdiParent = MymdiVC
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
	Public WithEvents lblGetTime As System.Windows.Forms.Label
	Public WithEvents lblGetdate As System.Windows.Forms.Label
	Public WithEvents lblTimeVC2 As System.Windows.Forms.Label
	Public WithEvents lblDateVC2 As System.Windows.Forms.Label
	Public WithEvents lblVCTimezone As System.Windows.Forms.Label
	Public WithEvents cntTimeVC2 As System.Windows.Forms.GroupBox
	Public WithEvents _optClockisFast_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optClockisFast_0 As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClockFast))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cntTimeVC2 = New System.Windows.Forms.GroupBox
		Me.lblGetTime = New System.Windows.Forms.Label
		Me.lblGetdate = New System.Windows.Forms.Label
		Me.lblTimeVC2 = New System.Windows.Forms.Label
		Me.lblDateVC2 = New System.Windows.Forms.Label
		Me.lblVCTimezone = New System.Windows.Forms.Label
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me._optClockisFast_1 = New System.Windows.Forms.RadioButton
		Me._optClockisFast_0 = New System.Windows.Forms.RadioButton
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cntTimeVC2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		Me.cntTimeVC2.BackColor = System.Drawing.SystemColors.Control
		Me.cntTimeVC2.Controls.Add(lblGetTime)
		Me.cntTimeVC2.Controls.Add(lblGetdate)
		Me.cntTimeVC2.Controls.Add(lblTimeVC2)
		Me.cntTimeVC2.Controls.Add(lblDateVC2)
		Me.cntTimeVC2.Controls.Add(lblVCTimezone)
		Me.cntTimeVC2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cntTimeVC2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cntTimeVC2.Location = New System.Drawing.Point(12, 62)
		Me.cntTimeVC2.Name = "cntTimeVC2"
		Me.cntTimeVC2.Padding = New System.Windows.Forms.Padding(0)
		Me.cntTimeVC2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cntTimeVC2.Size = New System.Drawing.Size(463, 61)
		Me.cntTimeVC2.TabIndex = 5
		Me.cntTimeVC2.TabStop = False
		Me.cntTimeVC2.Tag = "CLR"
		Me.cntTimeVC2.Text = "aktuelle Zeit VC"
		Me.lblGetTime.BackColor = System.Drawing.SystemColors.Control
		Me.lblGetTime.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblGetTime.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblGetTime.Location = New System.Drawing.Point(312, 26)
		Me.lblGetTime.Name = "lblGetTime"
		Me.lblGetTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblGetTime.Size = New System.Drawing.Size(81, 25)
		Me.lblGetTime.TabIndex = 10
		Me.lblGetTime.Tag = "GETTIME"
		Me.lblGetTime.Text = "Zeit im VC:"
		Me.lblGetdate.BackColor = System.Drawing.SystemColors.Control
		Me.lblGetdate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblGetdate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblGetdate.Location = New System.Drawing.Point(119, 26)
		Me.lblGetdate.Name = "lblGetdate"
		Me.lblGetdate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblGetdate.Size = New System.Drawing.Size(102, 25)
		Me.lblGetdate.TabIndex = 9
		Me.lblGetdate.Tag = "GETDATE"
		Me.lblGetdate.Text = "Datum im VC:"
		Me.lblTimeVC2.BackColor = System.Drawing.SystemColors.Control
		Me.lblTimeVC2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTimeVC2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTimeVC2.Location = New System.Drawing.Point(227, 26)
		Me.lblTimeVC2.Name = "lblTimeVC2"
		Me.lblTimeVC2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTimeVC2.Size = New System.Drawing.Size(87, 25)
		Me.lblTimeVC2.TabIndex = 8
		Me.lblTimeVC2.Tag = "CLR"
		Me.lblTimeVC2.Text = "Zeit im VC:"
		Me.lblDateVC2.BackColor = System.Drawing.SystemColors.Control
		Me.lblDateVC2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDateVC2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDateVC2.Location = New System.Drawing.Point(15, 26)
		Me.lblDateVC2.Name = "lblDateVC2"
		Me.lblDateVC2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDateVC2.Size = New System.Drawing.Size(145, 25)
		Me.lblDateVC2.TabIndex = 7
		Me.lblDateVC2.Tag = "CLR"
		Me.lblDateVC2.Text = "Datum im VC:"
		Me.lblVCTimezone.BackColor = System.Drawing.SystemColors.Control
		Me.lblVCTimezone.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblVCTimezone.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblVCTimezone.Location = New System.Drawing.Point(399, 26)
		Me.lblVCTimezone.Name = "lblVCTimezone"
		Me.lblVCTimezone.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblVCTimezone.Size = New System.Drawing.Size(61, 25)
		Me.lblVCTimezone.TabIndex = 6
		Me.lblVCTimezone.Text = "MEZ"
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(_optClockisFast_1)
		Me.Frame1.Controls.Add(_optClockisFast_0)
		Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(12, 12)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(463, 42)
		Me.Frame1.TabIndex = 2
		Me.Frame1.TabStop = False
		Me._optClockisFast_1.BackColor = System.Drawing.SystemColors.Control
		Me._optClockisFast_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optClockisFast_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optClockisFast_1.Location = New System.Drawing.Point(230, 11)
		Me._optClockisFast_1.Name = "_optClockisFast_1"
		Me._optClockisFast_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optClockisFast_1.Size = New System.Drawing.Size(233, 33)
		Me._optClockisFast_1.TabIndex = 4
		Me._optClockisFast_1.TabStop = True
		Me._optClockisFast_1.Text = "Schnelllauf"
		Me._optClockisFast_1.UseVisualStyleBackColor = False
		Me._optClockisFast_0.BackColor = System.Drawing.SystemColors.Control
		Me._optClockisFast_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optClockisFast_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optClockisFast_0.Location = New System.Drawing.Point(18, 11)
		Me._optClockisFast_0.Name = "_optClockisFast_0"
		Me._optClockisFast_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optClockisFast_0.Size = New System.Drawing.Size(289, 33)
		Me._optClockisFast_0.TabIndex = 3
		Me._optClockisFast_0.TabStop = True
		Me._optClockisFast_0.Text = "Normalmodus"
		Me._optClockisFast_0.UseVisualStyleBackColor = False
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(170, 129)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(145, 33)
		Me.cmdOK.TabIndex = 1
		Me.cmdOK.Tag = "CLR"
		Me.cmdOK.Text = "&Übertragen"
		Me.cmdOK.UseVisualStyleBackColor = False
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(321, 129)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(154, 33)
		Me.cmdCancel.TabIndex = 0
		Me.cmdCancel.Tag = "CLR"
		Me.cmdCancel.Text = "&Abbrechen"
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(479, 169)
		Me.Controls.Add(cntTimeVC2)
		Me.Controls.Add(Frame1)
		Me.Controls.Add(cmdOK)
		Me.Controls.Add(cmdCancel)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(171, 177)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmClockFast"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Tag = "1111"
		Me.Text = "Uhrenschnelllauf"
		Me.cntTimeVC2.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
