<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UsrCtrl_Betreiber
    Inherits UsrCtrlBase

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblZusatz = New System.Windows.Forms.Label()
        Me.txtZusatz = New System.Windows.Forms.TextBox()
        Me.lblStrasse = New System.Windows.Forms.Label()
        Me.txtStrasse = New System.Windows.Forms.TextBox()
        Me.lblPLZ = New System.Windows.Forms.Label()
        Me.txtPLZ = New System.Windows.Forms.TextBox()
        Me.lblOrt = New System.Windows.Forms.Label()
        Me.txtOrt = New System.Windows.Forms.TextBox()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(8, 11)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(150, 20)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(165, 8)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(240, 22)
        Me.txtName.TabIndex = 1
        '
        'lblZusatz
        '
        Me.lblZusatz.Location = New System.Drawing.Point(8, 39)
        Me.lblZusatz.Name = "lblZusatz"
        Me.lblZusatz.Size = New System.Drawing.Size(150, 20)
        Me.lblZusatz.TabIndex = 2
        Me.lblZusatz.Text = "Zusatz:"
        '
        'txtZusatz
        '
        Me.txtZusatz.Location = New System.Drawing.Point(165, 36)
        Me.txtZusatz.Name = "txtZusatz"
        Me.txtZusatz.Size = New System.Drawing.Size(240, 22)
        Me.txtZusatz.TabIndex = 3
        '
        'lblStrasse
        '
        Me.lblStrasse.Location = New System.Drawing.Point(8, 67)
        Me.lblStrasse.Name = "lblStrasse"
        Me.lblStrasse.Size = New System.Drawing.Size(150, 20)
        Me.lblStrasse.TabIndex = 4
        Me.lblStrasse.Text = "Straße:"
        '
        'txtStrasse
        '
        Me.txtStrasse.Location = New System.Drawing.Point(165, 64)
        Me.txtStrasse.Name = "txtStrasse"
        Me.txtStrasse.Size = New System.Drawing.Size(240, 22)
        Me.txtStrasse.TabIndex = 5
        '
        'lblPLZ
        '
        Me.lblPLZ.Location = New System.Drawing.Point(8, 95)
        Me.lblPLZ.Name = "lblPLZ"
        Me.lblPLZ.Size = New System.Drawing.Size(150, 20)
        Me.lblPLZ.TabIndex = 6
        Me.lblPLZ.Text = "PLZ:"
        '
        'txtPLZ
        '
        Me.txtPLZ.Location = New System.Drawing.Point(165, 92)
        Me.txtPLZ.Name = "txtPLZ"
        Me.txtPLZ.Size = New System.Drawing.Size(240, 22)
        Me.txtPLZ.TabIndex = 7
        '
        'lblOrt
        '
        Me.lblOrt.Location = New System.Drawing.Point(8, 123)
        Me.lblOrt.Name = "lblOrt"
        Me.lblOrt.Size = New System.Drawing.Size(150, 20)
        Me.lblOrt.TabIndex = 8
        Me.lblOrt.Text = "Ort:"
        '
        'txtOrt
        '
        Me.txtOrt.Location = New System.Drawing.Point(165, 120)
        Me.txtOrt.Name = "txtOrt"
        Me.txtOrt.Size = New System.Drawing.Size(240, 22)
        Me.txtOrt.TabIndex = 9
        '
        'lblPhone
        '
        Me.lblPhone.Location = New System.Drawing.Point(8, 151)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(150, 20)
        Me.lblPhone.TabIndex = 10
        Me.lblPhone.Text = "Telefon:"
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(165, 148)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(240, 22)
        Me.txtPhone.TabIndex = 11
        '
        'chkActive
        '
        Me.chkActive.Location = New System.Drawing.Point(165, 176)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(240, 22)
        Me.chkActive.TabIndex = 12
        Me.chkActive.Text = "aktiv"
        '
        'UsrCtrl_Betreiber
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblZusatz)
        Me.Controls.Add(Me.txtZusatz)
        Me.Controls.Add(Me.lblStrasse)
        Me.Controls.Add(Me.txtStrasse)
        Me.Controls.Add(Me.lblPLZ)
        Me.Controls.Add(Me.txtPLZ)
        Me.Controls.Add(Me.lblOrt)
        Me.Controls.Add(Me.txtOrt)
        Me.Controls.Add(Me.lblPhone)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.chkActive)
        Me.Name = "UsrCtrl_Betreiber"
        Me.Size = New System.Drawing.Size(415, 212)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblZusatz As System.Windows.Forms.Label
    Friend WithEvents txtZusatz As System.Windows.Forms.TextBox
    Friend WithEvents lblStrasse As System.Windows.Forms.Label
    Friend WithEvents txtStrasse As System.Windows.Forms.TextBox
    Friend WithEvents lblPLZ As System.Windows.Forms.Label
    Friend WithEvents txtPLZ As System.Windows.Forms.TextBox
    Friend WithEvents lblOrt As System.Windows.Forms.Label
    Friend WithEvents txtOrt As System.Windows.Forms.TextBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox

End Class
