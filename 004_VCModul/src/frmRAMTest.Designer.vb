<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRAMTest
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		InitControls()
		MdiParent = MymdiVC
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
    Public WithEvents cmdRAMTestOK As System.Windows.Forms.Button
    Public WithEvents lblCaption As System.Windows.Forms.Label
    Public WithEvents lblRAMTestResult As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdRAMTestOK = New System.Windows.Forms.Button()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.lblRAMTestResult = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdRAMTestOK
        '
        Me.cmdRAMTestOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRAMTestOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRAMTestOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdRAMTestOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRAMTestOK.Location = New System.Drawing.Point(112, 184)
        Me.cmdRAMTestOK.Name = "cmdRAMTestOK"
        Me.cmdRAMTestOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRAMTestOK.Size = New System.Drawing.Size(161, 33)
        Me.cmdRAMTestOK.TabIndex = 0
        Me.cmdRAMTestOK.Tag = "CLR"
        Me.cmdRAMTestOK.Text = "&OK"
        Me.cmdRAMTestOK.UseVisualStyleBackColor = False
        '
        'lblCaption
        '
        Me.lblCaption.BackColor = System.Drawing.SystemColors.Control
        Me.lblCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCaption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCaption.Location = New System.Drawing.Point(8, 8)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCaption.Size = New System.Drawing.Size(377, 33)
        Me.lblCaption.TabIndex = 2
        Me.lblCaption.Text = "Ergebnis:"
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRAMTestResult
        '
        Me.lblRAMTestResult.BackColor = System.Drawing.SystemColors.Control
        Me.lblRAMTestResult.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRAMTestResult.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRAMTestResult.Location = New System.Drawing.Point(8, 56)
        Me.lblRAMTestResult.Name = "lblRAMTestResult"
        Me.lblRAMTestResult.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRAMTestResult.Size = New System.Drawing.Size(377, 105)
        Me.lblRAMTestResult.TabIndex = 1
        Me.lblRAMTestResult.Text = "Nicht ermittelt"
        Me.lblRAMTestResult.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmRAMTest
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdRAMTestOK
        Me.ClientSize = New System.Drawing.Size(393, 228)
        Me.Controls.Add(Me.cmdRAMTestOK)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.lblRAMTestResult)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(4, 24)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRAMTest"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "RAM Test"
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
