<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMWSStart
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		InitControls()
		'This form is an MDI child.
		'This code simulates the VB6 functionality of automatically
		' loading and showing an MDI child's parent.
		Me.MdiParent = basMain.MymdiVC
		basMain.MymdiVC.Show()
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
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents _lblRAMTestResult_4 As System.Windows.Forms.Label
	Public WithEvents _lblRAMTestResult_3 As System.Windows.Forms.Label
	Public WithEvents _lblRAMTestResult_2 As System.Windows.Forms.Label
	Public WithEvents _lblRAMTestResult_1 As System.Windows.Forms.Label
	Public WithEvents lblCaption As System.Windows.Forms.Label
	Public WithEvents _lblRAMTestResult_0 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me._lblRAMTestResult_4 = New System.Windows.Forms.Label()
        Me._lblRAMTestResult_3 = New System.Windows.Forms.Label()
        Me._lblRAMTestResult_2 = New System.Windows.Forms.Label()
        Me._lblRAMTestResult_1 = New System.Windows.Forms.Label()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me._lblRAMTestResult_0 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(249, 304)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(226, 33)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "&Abbrechen"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(17, 304)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(226, 33)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Tag = "CLR"
        Me.cmdOK.Text = "&Übertragen"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        '_lblRAMTestResult_4
        '
        Me._lblRAMTestResult_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblRAMTestResult_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRAMTestResult_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblRAMTestResult_4.Location = New System.Drawing.Point(24, 248)
        Me._lblRAMTestResult_4.Name = "_lblRAMTestResult_4"
        Me._lblRAMTestResult_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRAMTestResult_4.Size = New System.Drawing.Size(461, 33)
        Me._lblRAMTestResult_4.TabIndex = 6
        Me._lblRAMTestResult_4.Text = "- Der Tageswechsel wird auf 6.00 Uhr eingestellt"
        '
        '_lblRAMTestResult_3
        '
        Me._lblRAMTestResult_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblRAMTestResult_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRAMTestResult_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblRAMTestResult_3.Location = New System.Drawing.Point(24, 200)
        Me._lblRAMTestResult_3.Name = "_lblRAMTestResult_3"
        Me._lblRAMTestResult_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRAMTestResult_3.Size = New System.Drawing.Size(461, 33)
        Me._lblRAMTestResult_3.TabIndex = 5
        Me._lblRAMTestResult_3.Text = "- Beide Messperioden werden auf 60 Minuten eingestellt"
        '
        '_lblRAMTestResult_2
        '
        Me._lblRAMTestResult_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblRAMTestResult_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRAMTestResult_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblRAMTestResult_2.Location = New System.Drawing.Point(24, 152)
        Me._lblRAMTestResult_2.Name = "_lblRAMTestResult_2"
        Me._lblRAMTestResult_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRAMTestResult_2.Size = New System.Drawing.Size(461, 33)
        Me._lblRAMTestResult_2.TabIndex = 4
        Me._lblRAMTestResult_2.Text = "- Die Eingangsimpulswertigkeit beträgt:  1,000 m3 / Impuls"
        '
        '_lblRAMTestResult_1
        '
        Me._lblRAMTestResult_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblRAMTestResult_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRAMTestResult_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblRAMTestResult_1.Location = New System.Drawing.Point(20, 104)
        Me._lblRAMTestResult_1.Name = "_lblRAMTestResult_1"
        Me._lblRAMTestResult_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRAMTestResult_1.Size = New System.Drawing.Size(462, 33)
        Me._lblRAMTestResult_1.TabIndex = 3
        Me._lblRAMTestResult_1.Text = "- Der Messwertspeicher wird vorbesetzt"
        '
        'lblCaption
        '
        Me.lblCaption.BackColor = System.Drawing.SystemColors.Control
        Me.lblCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCaption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCaption.Location = New System.Drawing.Point(24, 8)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCaption.Size = New System.Drawing.Size(457, 33)
        Me.lblCaption.TabIndex = 2
        Me.lblCaption.Text = "Das Starten der MWS-Eichung hat folgende Auswirkungen:"
        '
        '_lblRAMTestResult_0
        '
        Me._lblRAMTestResult_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblRAMTestResult_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRAMTestResult_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblRAMTestResult_0.Location = New System.Drawing.Point(20, 56)
        Me._lblRAMTestResult_0.Name = "_lblRAMTestResult_0"
        Me._lblRAMTestResult_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRAMTestResult_0.Size = New System.Drawing.Size(462, 33)
        Me._lblRAMTestResult_0.TabIndex = 1
        Me._lblRAMTestResult_0.Text = "- Die Uhr des VC wird auf den 1. August 1996 eingestellt "
        '
        'frmMWSStart
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(491, 350)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me._lblRAMTestResult_4)
        Me.Controls.Add(Me._lblRAMTestResult_3)
        Me.Controls.Add(Me._lblRAMTestResult_2)
        Me.Controls.Add(Me._lblRAMTestResult_1)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me._lblRAMTestResult_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMWSStart"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "MWS-Prüfung vorbereiten"
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
