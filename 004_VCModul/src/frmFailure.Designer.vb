<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFailure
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
	Public WithEvents _chkFailMask_7 As System.Windows.Forms.CheckBox
	Public WithEvents _chkFailMask_6 As System.Windows.Forms.CheckBox
	Public WithEvents _chkFailMask_5 As System.Windows.Forms.CheckBox
	Public WithEvents _chkFailMask_4 As System.Windows.Forms.CheckBox
	Public WithEvents _chkFailMask_3 As System.Windows.Forms.CheckBox
	Public WithEvents _chkFailMask_2 As System.Windows.Forms.CheckBox
	Public WithEvents _chkFailMask_1 As System.Windows.Forms.CheckBox
	Public WithEvents _chkFailMask_0 As System.Windows.Forms.CheckBox
    Public WithEvents cmdOK As Button
    Public WithEvents cmdCancel As Button
    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFailure))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._chkFailMask_7 = New System.Windows.Forms.CheckBox()
        Me._chkFailMask_6 = New System.Windows.Forms.CheckBox()
        Me._chkFailMask_5 = New System.Windows.Forms.CheckBox()
        Me._chkFailMask_4 = New System.Windows.Forms.CheckBox()
        Me._chkFailMask_3 = New System.Windows.Forms.CheckBox()
        Me._chkFailMask_2 = New System.Windows.Forms.CheckBox()
        Me._chkFailMask_1 = New System.Windows.Forms.CheckBox()
        Me._chkFailMask_0 = New System.Windows.Forms.CheckBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.udnVBDiff = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblm3 = New System.Windows.Forms.Label()
        Me.lblResult = New System.Windows.Forms.Label()
        Me.txtResult = New System.Windows.Forms.TextBox()
        DirectCast(Me.udnVBDiff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        '_chkFailMask_7
        '
        Me._chkFailMask_7.BackColor = System.Drawing.SystemColors.Control
        Me._chkFailMask_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkFailMask_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkFailMask_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkFailMask_7.Location = New System.Drawing.Point(6, 185)
        Me._chkFailMask_7.Name = "_chkFailMask_7"
        Me._chkFailMask_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkFailMask_7.Size = New System.Drawing.Size(369, 25)
        Me._chkFailMask_7.TabIndex = 10
        Me._chkFailMask_7.Text = " 7 : Externe Spannung fehlt"
        Me._chkFailMask_7.UseVisualStyleBackColor = False
        '
        '_chkFailMask_6
        '
        Me._chkFailMask_6.BackColor = System.Drawing.SystemColors.Control
        Me._chkFailMask_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkFailMask_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkFailMask_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkFailMask_6.Location = New System.Drawing.Point(6, 161)
        Me._chkFailMask_6.Name = "_chkFailMask_6"
        Me._chkFailMask_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkFailMask_6.Size = New System.Drawing.Size(369, 25)
        Me._chkFailMask_6.TabIndex = 9
        Me._chkFailMask_6.Text = " 6 : Hon ausgefallen (nur VCC)"
        Me._chkFailMask_6.UseVisualStyleBackColor = False
        '
        '_chkFailMask_5
        '
        Me._chkFailMask_5.BackColor = System.Drawing.SystemColors.Control
        Me._chkFailMask_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkFailMask_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkFailMask_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkFailMask_5.Location = New System.Drawing.Point(6, 137)
        Me._chkFailMask_5.Name = "_chkFailMask_5"
        Me._chkFailMask_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkFailMask_5.Size = New System.Drawing.Size(369, 25)
        Me._chkFailMask_5.TabIndex = 8
        Me._chkFailMask_5.Text = " 5 : System-Sammelalarm"
        Me._chkFailMask_5.UseVisualStyleBackColor = False
        '
        '_chkFailMask_4
        '
        Me._chkFailMask_4.BackColor = System.Drawing.SystemColors.Control
        Me._chkFailMask_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkFailMask_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkFailMask_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkFailMask_4.Location = New System.Drawing.Point(6, 113)
        Me._chkFailMask_4.Name = "_chkFailMask_4"
        Me._chkFailMask_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkFailMask_4.Size = New System.Drawing.Size(305, 25)
        Me._chkFailMask_4.TabIndex = 7
        Me._chkFailMask_4.Text = " 4 : Bei |Vb - Vref| > :"
        Me._chkFailMask_4.UseVisualStyleBackColor = False
        '
        '_chkFailMask_3
        '
        Me._chkFailMask_3.BackColor = System.Drawing.SystemColors.Control
        Me._chkFailMask_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkFailMask_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkFailMask_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkFailMask_3.Location = New System.Drawing.Point(6, 89)
        Me._chkFailMask_3.Name = "_chkFailMask_3"
        Me._chkFailMask_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkFailMask_3.Size = New System.Drawing.Size(369, 25)
        Me._chkFailMask_3.TabIndex = 6
        Me._chkFailMask_3.Text = " 3 : DSfG-Stopp"
        Me._chkFailMask_3.UseVisualStyleBackColor = False
        '
        '_chkFailMask_2
        '
        Me._chkFailMask_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkFailMask_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkFailMask_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkFailMask_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkFailMask_2.Location = New System.Drawing.Point(6, 65)
        Me._chkFailMask_2.Name = "_chkFailMask_2"
        Me._chkFailMask_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkFailMask_2.Size = New System.Drawing.Size(369, 25)
        Me._chkFailMask_2.TabIndex = 5
        Me._chkFailMask_2.Text = " 2 : Batteriespannung/Restkapazität"
        Me._chkFailMask_2.UseVisualStyleBackColor = False
        '
        '_chkFailMask_1
        '
        Me._chkFailMask_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkFailMask_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkFailMask_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkFailMask_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkFailMask_1.Location = New System.Drawing.Point(6, 41)
        Me._chkFailMask_1.Name = "_chkFailMask_1"
        Me._chkFailMask_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkFailMask_1.Size = New System.Drawing.Size(369, 25)
        Me._chkFailMask_1.TabIndex = 4
        Me._chkFailMask_1.Text = " 1 : Sensordefekt P/T"
        Me._chkFailMask_1.UseVisualStyleBackColor = False
        '
        '_chkFailMask_0
        '
        Me._chkFailMask_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkFailMask_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkFailMask_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkFailMask_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkFailMask_0.Location = New System.Drawing.Point(6, 17)
        Me._chkFailMask_0.Name = "_chkFailMask_0"
        Me._chkFailMask_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkFailMask_0.Size = New System.Drawing.Size(369, 25)
        Me._chkFailMask_0.TabIndex = 3
        Me._chkFailMask_0.Text = " 0 : Bereichsverletzung P/T"
        Me._chkFailMask_0.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(164, 225)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(127, 33)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Tag = "CLR"
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(307, 225)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(127, 33)
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.Tag = "CLR"
        Me.cmdCancel.Text = "&Abbrechen"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'udnVBDiff
        '
        Me.udnVBDiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.udnVBDiff.Location = New System.Drawing.Point(168, 113)
        Me.udnVBDiff.Name = "udnVBDiff"
        Me.udnVBDiff.Size = New System.Drawing.Size(58, 24)
        Me.udnVBDiff.TabIndex = 17
        Me.udnVBDiff.Tag = "C THRESHOLDVBALARM"
        Me.udnVBDiff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblm3)
        Me.GroupBox1.Controls.Add(Me.lblResult)
        Me.GroupBox1.Controls.Add(Me.udnVBDiff)
        Me.GroupBox1.Controls.Add(Me._chkFailMask_7)
        Me.GroupBox1.Controls.Add(Me._chkFailMask_6)
        Me.GroupBox1.Controls.Add(Me._chkFailMask_5)
        Me.GroupBox1.Controls.Add(Me._chkFailMask_4)
        Me.GroupBox1.Controls.Add(Me._chkFailMask_3)
        Me.GroupBox1.Controls.Add(Me._chkFailMask_2)
        Me.GroupBox1.Controls.Add(Me._chkFailMask_1)
        Me.GroupBox1.Controls.Add(Me._chkFailMask_0)
        Me.GroupBox1.Controls.Add(Me.txtResult)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(426, 218)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        '
        'lblm3
        '
        Me.lblm3.AutoSize = True
        Me.lblm3.Location = New System.Drawing.Point(232, 114)
        Me.lblm3.Name = "lblm3"
        Me.lblm3.Size = New System.Drawing.Size(29, 18)
        Me.lblm3.TabIndex = 19
        Me.lblm3.Text = "m3"
        '
        'lblResult
        '
        Me.lblResult.AutoSize = True
        Me.lblResult.Location = New System.Drawing.Point(6, 215)
        Me.lblResult.Name = "lblResult"
        Me.lblResult.Size = New System.Drawing.Size(93, 18)
        Me.lblResult.TabIndex = 18
        Me.lblResult.Text = "Maskenwert:"
        '
        'txtResult
        '
        Me.txtResult.AcceptsReturn = True
        Me.txtResult.BackColor = System.Drawing.SystemColors.Window
        Me.txtResult.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResult.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResult.Location = New System.Drawing.Point(105, 212)
        Me.txtResult.MaxLength = 0
        Me.txtResult.Name = "txtResult"
        Me.txtResult.ReadOnly = True
        Me.txtResult.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtResult.Size = New System.Drawing.Size(57, 24)
        Me.txtResult.TabIndex = 15
        '
        'frmFailure
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(446, 269)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(171, 177)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFailure"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Alarmmaske"
        DirectCast(Me.udnVBDiff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents udnVBDiff As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents lblm3 As Label
    Friend WithEvents lblResult As Label
    Public WithEvents txtResult As System.Windows.Forms.TextBox
#End Region
End Class
