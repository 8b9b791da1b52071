<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPWAendern
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        'This form is an MDI child.
        InitControls()
        'This code simulates the loading of forms into the MDI parent
        'when the Application is started with Main procedure. It prevents
        'the display of the form's caption bar when the form is non-MDI.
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
	Public WithEvents _txtPW_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtPW_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtPW_1 As System.Windows.Forms.TextBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents _lblPW_2 As System.Windows.Forms.Label
	Public WithEvents _lblPW_1 As System.Windows.Forms.Label
	Public WithEvents _lblPW_0 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPWAendern))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me._txtPW_0 = New System.Windows.Forms.TextBox
		Me._txtPW_2 = New System.Windows.Forms.TextBox
		Me._txtPW_1 = New System.Windows.Forms.TextBox
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me._lblPW_2 = New System.Windows.Forms.Label
		Me._lblPW_1 = New System.Windows.Forms.Label
		Me._lblPW_0 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me._txtPW_0.AcceptsReturn = True
		Me._txtPW_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtPW_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtPW_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtPW_0.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtPW_0.Location = New System.Drawing.Point(169, 16)
		Me._txtPW_0.MaxLength = 0
		Me._txtPW_0.Name = "_txtPW_0"
		Me._txtPW_0.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me._txtPW_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtPW_0.Size = New System.Drawing.Size(167, 24)
		Me._txtPW_0.TabIndex = 0
		Me._txtPW_2.AcceptsReturn = True
		Me._txtPW_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtPW_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtPW_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtPW_2.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtPW_2.Location = New System.Drawing.Point(169, 81)
		Me._txtPW_2.MaxLength = 0
		Me._txtPW_2.Name = "_txtPW_2"
		Me._txtPW_2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me._txtPW_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtPW_2.Size = New System.Drawing.Size(167, 24)
		Me._txtPW_2.TabIndex = 2
		Me._txtPW_1.AcceptsReturn = True
		Me._txtPW_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtPW_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtPW_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtPW_1.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me._txtPW_1.Location = New System.Drawing.Point(169, 48)
		Me._txtPW_1.MaxLength = 0
		Me._txtPW_1.Name = "_txtPW_1"
		Me._txtPW_1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me._txtPW_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtPW_1.Size = New System.Drawing.Size(167, 24)
		Me._txtPW_1.TabIndex = 1
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(169, 120)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(167, 33)
		Me.cmdCancel.TabIndex = 4
		Me.cmdCancel.Tag = "CLR"
		Me.cmdCancel.Text = "&Abbrechen"
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(12, 120)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(143, 33)
		Me.cmdOK.TabIndex = 3
		Me.cmdOK.Tag = "CLR"
		Me.cmdOK.Text = "&OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		Me._lblPW_2.BackColor = System.Drawing.Color.Transparent
		Me._lblPW_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPW_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblPW_2.Location = New System.Drawing.Point(9, 16)
		Me._lblPW_2.Name = "_lblPW_2"
		Me._lblPW_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPW_2.Size = New System.Drawing.Size(217, 25)
		Me._lblPW_2.TabIndex = 7
		Me._lblPW_2.Tag = "CLR"
		Me._lblPW_2.Text = "Passwort:"
		Me._lblPW_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._lblPW_1.BackColor = System.Drawing.Color.Transparent
		Me._lblPW_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPW_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblPW_1.Location = New System.Drawing.Point(9, 81)
		Me._lblPW_1.Name = "_lblPW_1"
		Me._lblPW_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPW_1.Size = New System.Drawing.Size(217, 25)
		Me._lblPW_1.TabIndex = 6
		Me._lblPW_1.Tag = "CLR"
		Me._lblPW_1.Text = "Wiederholung:"
		Me._lblPW_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._lblPW_0.BackColor = System.Drawing.Color.Transparent
		Me._lblPW_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPW_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblPW_0.Location = New System.Drawing.Point(9, 48)
		Me._lblPW_0.Name = "_lblPW_0"
		Me._lblPW_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPW_0.Size = New System.Drawing.Size(209, 25)
		Me._lblPW_0.TabIndex = 5
		Me._lblPW_0.Tag = "CLR"
		Me._lblPW_0.Text = "Neues Passwort:"
		Me._lblPW_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(349, 166)
		Me.Controls.Add(_txtPW_0)
		Me.Controls.Add(_txtPW_2)
		Me.Controls.Add(_txtPW_1)
		Me.Controls.Add(cmdCancel)
		Me.Controls.Add(cmdOK)
		Me.Controls.Add(_lblPW_2)
		Me.Controls.Add(_lblPW_1)
		Me.Controls.Add(_lblPW_0)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(217, 241)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPWAendern"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Text = "Passwort ändern"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
