<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmBeamex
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

	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.txtAnswer = New System.Windows.Forms.TextBox()
        Me.txtKorrAnswer = New System.Windows.Forms.TextBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(382, 33)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Werte der Normale werden eingelesen - Bitte warten!"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(137, 24)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Antwort:"
        '
        'txtAnswer
        '
        Me.txtAnswer.Location = New System.Drawing.Point(156, 49)
        Me.txtAnswer.Name = "txtAnswer"
        Me.txtAnswer.ReadOnly = True
        Me.txtAnswer.Size = New System.Drawing.Size(233, 24)
        Me.txtAnswer.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(137, 24)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Antwort korrig.:"
        '
        'txtKorrAnswer
        '
        Me.txtKorrAnswer.Location = New System.Drawing.Point(156, 83)
        Me.txtKorrAnswer.Name = "txtKorrAnswer"
        Me.txtKorrAnswer.ReadOnly = True
        Me.txtKorrAnswer.Size = New System.Drawing.Size(233, 24)
        Me.txtKorrAnswer.TabIndex = 4
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(268, 120)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(121, 33)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "Abbrechen"
        '
        'frmBeamex
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(401, 165)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtAnswer)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtKorrAnswer)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmBeamex"
        Me.ShowInTaskbar = False
        Me.Text = "Kontrollanzeige Beamex MC5"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents txtAnswer As System.Windows.Forms.TextBox
    Public WithEvents txtKorrAnswer As System.Windows.Forms.TextBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
#End Region
End Class
