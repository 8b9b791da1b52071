<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UsrCTRL_Anlage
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
        Me.lblAnlagenNr = New System.Windows.Forms.Label()
        Me.txtAnlagenNr = New System.Windows.Forms.TextBox()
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
        Me.lblHoehe = New System.Windows.Forms.Label()
        Me.txtHoehe = New System.Windows.Forms.TextBox()
        Me.lblAirPressure = New System.Windows.Forms.Label()
        Me.txtAirPressure = New System.Windows.Forms.TextBox()
        Me.lblSicherung = New System.Windows.Forms.Label()
        Me.txtSicherung = New System.Windows.Forms.TextBox()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lblAnlagenNr
        '
        Me.lblAnlagenNr.Location = New System.Drawing.Point(8, 11)
        Me.lblAnlagenNr.Name = "lblAnlagenNr"
        Me.lblAnlagenNr.Size = New System.Drawing.Size(150, 20)
        Me.lblAnlagenNr.TabIndex = 0
        Me.lblAnlagenNr.Text = "Anlagen-Nr.:"
        '
        'txtAnlagenNr
        '
        Me.txtAnlagenNr.Location = New System.Drawing.Point(165, 8)
        Me.txtAnlagenNr.Name = "txtAnlagenNr"
        Me.txtAnlagenNr.Size = New System.Drawing.Size(240, 22)
        Me.txtAnlagenNr.TabIndex = 1
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(8, 39)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(150, 20)
        Me.lblName.TabIndex = 2
        Me.lblName.Text = "Name:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(165, 36)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(240, 22)
        Me.txtName.TabIndex = 3
        '
        'lblZusatz
        '
        Me.lblZusatz.Location = New System.Drawing.Point(8, 67)
        Me.lblZusatz.Name = "lblZusatz"
        Me.lblZusatz.Size = New System.Drawing.Size(150, 20)
        Me.lblZusatz.TabIndex = 4
        Me.lblZusatz.Text = "Zusatz:"
        '
        'txtZusatz
        '
        Me.txtZusatz.Location = New System.Drawing.Point(165, 64)
        Me.txtZusatz.Name = "txtZusatz"
        Me.txtZusatz.Size = New System.Drawing.Size(240, 22)
        Me.txtZusatz.TabIndex = 5
        '
        'lblStrasse
        '
        Me.lblStrasse.Location = New System.Drawing.Point(8, 95)
        Me.lblStrasse.Name = "lblStrasse"
        Me.lblStrasse.Size = New System.Drawing.Size(150, 20)
        Me.lblStrasse.TabIndex = 6
        Me.lblStrasse.Text = "Straße:"
        '
        'txtStrasse
        '
        Me.txtStrasse.Location = New System.Drawing.Point(165, 92)
        Me.txtStrasse.Name = "txtStrasse"
        Me.txtStrasse.Size = New System.Drawing.Size(240, 22)
        Me.txtStrasse.TabIndex = 7
        '
        'lblPLZ
        '
        Me.lblPLZ.Location = New System.Drawing.Point(8, 123)
        Me.lblPLZ.Name = "lblPLZ"
        Me.lblPLZ.Size = New System.Drawing.Size(150, 20)
        Me.lblPLZ.TabIndex = 8
        Me.lblPLZ.Text = "PLZ:"
        '
        'txtPLZ
        '
        Me.txtPLZ.Location = New System.Drawing.Point(165, 120)
        Me.txtPLZ.Name = "txtPLZ"
        Me.txtPLZ.Size = New System.Drawing.Size(240, 22)
        Me.txtPLZ.TabIndex = 9
        '
        'lblOrt
        '
        Me.lblOrt.Location = New System.Drawing.Point(8, 151)
        Me.lblOrt.Name = "lblOrt"
        Me.lblOrt.Size = New System.Drawing.Size(150, 20)
        Me.lblOrt.TabIndex = 10
        Me.lblOrt.Text = "Ort:"
        '
        'txtOrt
        '
        Me.txtOrt.Location = New System.Drawing.Point(165, 148)
        Me.txtOrt.Name = "txtOrt"
        Me.txtOrt.Size = New System.Drawing.Size(240, 22)
        Me.txtOrt.TabIndex = 11
        '
        'lblHoehe
        '
        Me.lblHoehe.Location = New System.Drawing.Point(8, 179)
        Me.lblHoehe.Name = "lblHoehe"
        Me.lblHoehe.Size = New System.Drawing.Size(150, 20)
        Me.lblHoehe.TabIndex = 12
        Me.lblHoehe.Text = "Höhe [m]:"
        '
        'txtHoehe
        '
        Me.txtHoehe.Location = New System.Drawing.Point(165, 176)
        Me.txtHoehe.Name = "txtHoehe"
        Me.txtHoehe.Size = New System.Drawing.Size(240, 22)
        Me.txtHoehe.TabIndex = 13
        '
        'lblAirPressure
        '
        Me.lblAirPressure.Location = New System.Drawing.Point(8, 207)
        Me.lblAirPressure.Name = "lblAirPressure"
        Me.lblAirPressure.Size = New System.Drawing.Size(150, 20)
        Me.lblAirPressure.TabIndex = 14
        Me.lblAirPressure.Text = "Luftdruck [mbar]:"
        '
        'txtAirPressure
        '
        Me.txtAirPressure.Location = New System.Drawing.Point(165, 204)
        Me.txtAirPressure.Name = "txtAirPressure"
        Me.txtAirPressure.Size = New System.Drawing.Size(240, 22)
        Me.txtAirPressure.TabIndex = 15
        '
        'lblSicherung
        '
        Me.lblSicherung.Location = New System.Drawing.Point(8, 235)
        Me.lblSicherung.Name = "lblSicherung"
        Me.lblSicherung.Size = New System.Drawing.Size(150, 20)
        Me.lblSicherung.TabIndex = 16
        Me.lblSicherung.Text = "Sicherung/Ausführung:"
        '
        'txtSicherung
        '
        Me.txtSicherung.Location = New System.Drawing.Point(165, 232)
        Me.txtSicherung.Name = "txtSicherung"
        Me.txtSicherung.Size = New System.Drawing.Size(240, 22)
        Me.txtSicherung.TabIndex = 17
        '
        'chkActive
        '
        Me.chkActive.Location = New System.Drawing.Point(165, 260)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(240, 22)
        Me.chkActive.TabIndex = 18
        Me.chkActive.Text = "aktiv"
        '
        'UsrCTRL_Anlage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblAnlagenNr)
        Me.Controls.Add(Me.txtAnlagenNr)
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
        Me.Controls.Add(Me.lblHoehe)
        Me.Controls.Add(Me.txtHoehe)
        Me.Controls.Add(Me.lblAirPressure)
        Me.Controls.Add(Me.txtAirPressure)
        Me.Controls.Add(Me.lblSicherung)
        Me.Controls.Add(Me.txtSicherung)
        Me.Controls.Add(Me.chkActive)
        Me.Name = "UsrCTRL_Anlage"
        Me.Size = New System.Drawing.Size(415, 296)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAnlagenNr As System.Windows.Forms.Label
    Friend WithEvents txtAnlagenNr As System.Windows.Forms.TextBox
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
    Friend WithEvents lblHoehe As System.Windows.Forms.Label
    Friend WithEvents txtHoehe As System.Windows.Forms.TextBox
    Friend WithEvents lblAirPressure As System.Windows.Forms.Label
    Friend WithEvents txtAirPressure As System.Windows.Forms.TextBox
    Friend WithEvents lblSicherung As System.Windows.Forms.Label
    Friend WithEvents txtSicherung As System.Windows.Forms.TextBox
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox

End Class
