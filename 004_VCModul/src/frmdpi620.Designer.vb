<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmdpi620
#Region "Windows-Form-Designer"
	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	' Das Windows Form-Design unterstützt das Erzeugen mit dem Formular-Designer erzeugten Codes nicht -
	' Sie können es weiterhin mit dem Code-Editor ändern.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.TextInASC = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Command3 = New System.Windows.Forms.Button()
        Me.txtKorrektur = New System.Windows.Forms.TextBox()
        Me.txtAbwDiff = New System.Windows.Forms.TextBox()
        Me.txtKorrAnswer = New System.Windows.Forms.TextBox()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.txtRequest = New System.Windows.Forms.TextBox()
        Me.txtAnswer = New System.Windows.Forms.TextBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Timer2
        '
        Me.Timer2.Interval = 1
        '
        'TextInASC
        '
        Me.TextInASC.AcceptsReturn = True
        Me.TextInASC.BackColor = System.Drawing.SystemColors.Window
        Me.TextInASC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextInASC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextInASC.Location = New System.Drawing.Point(16, 432)
        Me.TextInASC.MaxLength = 0
        Me.TextInASC.Name = "TextInASC"
        Me.TextInASC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextInASC.Size = New System.Drawing.Size(617, 24)
        Me.TextInASC.TabIndex = 14
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(16, 352)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(57, 33)
        Me.Command3.TabIndex = 13
        Me.Command3.Text = "T"
        Me.Command3.UseVisualStyleBackColor = False
        '
        'txtKorrektur
        '
        Me.txtKorrektur.AcceptsReturn = True
        Me.txtKorrektur.BackColor = System.Drawing.SystemColors.Window
        Me.txtKorrektur.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKorrektur.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKorrektur.Location = New System.Drawing.Point(272, 304)
        Me.txtKorrektur.MaxLength = 0
        Me.txtKorrektur.Name = "txtKorrektur"
        Me.txtKorrektur.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKorrektur.Size = New System.Drawing.Size(137, 24)
        Me.txtKorrektur.TabIndex = 12
        '
        'txtAbwDiff
        '
        Me.txtAbwDiff.AcceptsReturn = True
        Me.txtAbwDiff.BackColor = System.Drawing.SystemColors.Window
        Me.txtAbwDiff.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAbwDiff.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAbwDiff.Location = New System.Drawing.Point(272, 256)
        Me.txtAbwDiff.MaxLength = 0
        Me.txtAbwDiff.Name = "txtAbwDiff"
        Me.txtAbwDiff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAbwDiff.Size = New System.Drawing.Size(137, 24)
        Me.txtAbwDiff.TabIndex = 10
        '
        'txtKorrAnswer
        '
        Me.txtKorrAnswer.AcceptsReturn = True
        Me.txtKorrAnswer.BackColor = System.Drawing.SystemColors.Window
        Me.txtKorrAnswer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKorrAnswer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKorrAnswer.Location = New System.Drawing.Point(168, 200)
        Me.txtKorrAnswer.MaxLength = 0
        Me.txtKorrAnswer.Name = "txtKorrAnswer"
        Me.txtKorrAnswer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKorrAnswer.Size = New System.Drawing.Size(233, 24)
        Me.txtKorrAnswer.TabIndex = 7
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(8, 296)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(57, 33)
        Me.Command2.TabIndex = 6
        Me.Command2.Text = "Ü"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(8, 248)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(57, 33)
        Me.Command1.TabIndex = 5
        Me.Command1.Text = "B"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'txtRequest
        '
        Me.txtRequest.AcceptsReturn = True
        Me.txtRequest.BackColor = System.Drawing.SystemColors.Window
        Me.txtRequest.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRequest.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRequest.Location = New System.Drawing.Point(168, 120)
        Me.txtRequest.MaxLength = 0
        Me.txtRequest.Name = "txtRequest"
        Me.txtRequest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRequest.Size = New System.Drawing.Size(233, 24)
        Me.txtRequest.TabIndex = 4
        '
        'txtAnswer
        '
        Me.txtAnswer.AcceptsReturn = True
        Me.txtAnswer.BackColor = System.Drawing.SystemColors.Window
        Me.txtAnswer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAnswer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAnswer.Location = New System.Drawing.Point(168, 160)
        Me.txtAnswer.MaxLength = 0
        Me.txtAnswer.Name = "txtAnswer"
        Me.txtAnswer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAnswer.Size = New System.Drawing.Size(233, 24)
        Me.txtAnswer.TabIndex = 2
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(328, 384)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(121, 33)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Abbrechen"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(200, 384)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(89, 33)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(382, 33)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Werte der Normale werden eingelesen - Bitte warten!"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(104, 304)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(137, 33)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Korrektur"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(104, 256)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(137, 33)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "AbweichDiff"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(24, 160)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(137, 33)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Antwort:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(24, 200)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(137, 33)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Antwort korrig.:"
        '
        'frmdpi620
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(387, 42)
        Me.Controls.Add(Me.TextInASC)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.txtKorrektur)
        Me.Controls.Add(Me.txtAbwDiff)
        Me.Controls.Add(Me.txtKorrAnswer)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.txtRequest)
        Me.Controls.Add(Me.txtAnswer)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmdpi620"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Kontrollanzeige dpi620G"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Timer2 As System.Windows.Forms.Timer
    Public WithEvents TextInASC As System.Windows.Forms.TextBox
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents txtKorrektur As System.Windows.Forms.TextBox
    Public WithEvents txtAbwDiff As System.Windows.Forms.TextBox
    Public WithEvents txtKorrAnswer As System.Windows.Forms.TextBox
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents txtRequest As System.Windows.Forms.TextBox
    Public WithEvents txtAnswer As System.Windows.Forms.TextBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
#End Region
End Class
