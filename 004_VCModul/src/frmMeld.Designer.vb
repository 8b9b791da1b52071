<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMeld
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		'Add any initialization after the InitializeComponent() call.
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
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents chkChange As System.Windows.Forms.CheckBox
	Public WithEvents lblMeldung As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMeld))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.chkChange = New System.Windows.Forms.CheckBox()
		Me.lblMeldung = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(160, 127)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(105, 33)
		Me.cmdOK.TabIndex = 1
		Me.cmdOK.Text = "OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'chkChange
		'
		Me.chkChange.BackColor = System.Drawing.Color.Transparent
		Me.chkChange.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkChange.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkChange.Location = New System.Drawing.Point(16, 80)
		Me.chkChange.Name = "chkChange"
		Me.chkChange.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkChange.Size = New System.Drawing.Size(405, 41)
		Me.chkChange.TabIndex = 0
		Me.chkChange.UseVisualStyleBackColor = False
		'
		'lblMeldung
		'
		Me.lblMeldung.BackColor = System.Drawing.Color.Transparent
		Me.lblMeldung.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMeldung.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMeldung.Location = New System.Drawing.Point(16, 24)
		Me.lblMeldung.Name = "lblMeldung"
		Me.lblMeldung.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMeldung.Size = New System.Drawing.Size(405, 41)
		Me.lblMeldung.TabIndex = 2
		'
		'frmMeld
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(435, 172)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.chkChange)
		Me.Controls.Add(Me.lblMeldung)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 23)
		Me.Name = "frmMeld"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "Meldung"
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
