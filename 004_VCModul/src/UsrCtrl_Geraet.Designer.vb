<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UsrCtrl_Geraet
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
        Me.lblGerTyp = New System.Windows.Forms.Label()
        Me.cboGerTyp = New System.Windows.Forms.ComboBox()
        Me.lblFabrikNr = New System.Windows.Forms.Label()
        Me.txtFabrikNr = New System.Windows.Forms.TextBox()
        Me.lblHersteller = New System.Windows.Forms.Label()
        Me.txtHersteller = New System.Windows.Forms.TextBox()
        Me.lblBaujahr = New System.Windows.Forms.Label()
        Me.txtBaujahr = New System.Windows.Forms.TextBox()
        Me.chkGeeicht = New System.Windows.Forms.CheckBox()
        Me.lblEichjahr = New System.Windows.Forms.Label()
        Me.txtEichjahr = New System.Windows.Forms.TextBox()
        Me.lblMBMin = New System.Windows.Forms.Label()
        Me.txtMBMin = New System.Windows.Forms.TextBox()
        Me.lblMBMax = New System.Windows.Forms.Label()
        Me.txtMBMax = New System.Windows.Forms.TextBox()
        Me.lblGerEigen1 = New System.Windows.Forms.Label()
        Me.txtGerEigen1 = New System.Windows.Forms.TextBox()
        Me.lblGerEigen2 = New System.Windows.Forms.Label()
        Me.txtGerEigen2 = New System.Windows.Forms.TextBox()
        Me.lblGerEigen3 = New System.Windows.Forms.Label()
        Me.txtGerEigen3 = New System.Windows.Forms.TextBox()
        Me.lblGerEigen4 = New System.Windows.Forms.Label()
        Me.txtGerEigen4 = New System.Windows.Forms.TextBox()
        Me.lblGerEigen5 = New System.Windows.Forms.Label()
        Me.txtGerEigen5 = New System.Windows.Forms.TextBox()
        Me.lblGerEigen6 = New System.Windows.Forms.Label()
        Me.txtGerEigen6 = New System.Windows.Forms.TextBox()
        Me.lblKommentar = New System.Windows.Forms.Label()
        Me.txtKommentar = New System.Windows.Forms.TextBox()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lblGerTyp
        '
        Me.lblGerTyp.Location = New System.Drawing.Point(8, 11)
        Me.lblGerTyp.Name = "lblGerTyp"
        Me.lblGerTyp.Size = New System.Drawing.Size(150, 20)
        Me.lblGerTyp.TabIndex = 0
        Me.lblGerTyp.Text = "Gerätetyp:"
        '
        'cboGerTyp
        '
        Me.cboGerTyp.Location = New System.Drawing.Point(165, 8)
        Me.cboGerTyp.Name = "cboGerTyp"
        Me.cboGerTyp.Size = New System.Drawing.Size(240, 22)
        Me.cboGerTyp.TabIndex = 1
        Me.cboGerTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblFabrikNr
        '
        Me.lblFabrikNr.Location = New System.Drawing.Point(8, 39)
        Me.lblFabrikNr.Name = "lblFabrikNr"
        Me.lblFabrikNr.Size = New System.Drawing.Size(150, 20)
        Me.lblFabrikNr.TabIndex = 2
        Me.lblFabrikNr.Text = "Fabriknummer:"
        '
        'txtFabrikNr
        '
        Me.txtFabrikNr.Location = New System.Drawing.Point(165, 36)
        Me.txtFabrikNr.Name = "txtFabrikNr"
        Me.txtFabrikNr.Size = New System.Drawing.Size(240, 22)
        Me.txtFabrikNr.TabIndex = 3
        '
        'lblHersteller
        '
        Me.lblHersteller.Location = New System.Drawing.Point(8, 67)
        Me.lblHersteller.Name = "lblHersteller"
        Me.lblHersteller.Size = New System.Drawing.Size(150, 20)
        Me.lblHersteller.TabIndex = 4
        Me.lblHersteller.Text = "Hersteller:"
        '
        'txtHersteller
        '
        Me.txtHersteller.Location = New System.Drawing.Point(165, 64)
        Me.txtHersteller.Name = "txtHersteller"
        Me.txtHersteller.Size = New System.Drawing.Size(240, 22)
        Me.txtHersteller.TabIndex = 5
        '
        'lblBaujahr
        '
        Me.lblBaujahr.Location = New System.Drawing.Point(8, 95)
        Me.lblBaujahr.Name = "lblBaujahr"
        Me.lblBaujahr.Size = New System.Drawing.Size(150, 20)
        Me.lblBaujahr.TabIndex = 6
        Me.lblBaujahr.Text = "Baujahr:"
        '
        'txtBaujahr
        '
        Me.txtBaujahr.Location = New System.Drawing.Point(165, 92)
        Me.txtBaujahr.Name = "txtBaujahr"
        Me.txtBaujahr.Size = New System.Drawing.Size(240, 22)
        Me.txtBaujahr.TabIndex = 7
        '
        'chkGeeicht
        '
        Me.chkGeeicht.Location = New System.Drawing.Point(165, 120)
        Me.chkGeeicht.Name = "chkGeeicht"
        Me.chkGeeicht.Size = New System.Drawing.Size(240, 22)
        Me.chkGeeicht.TabIndex = 8
        Me.chkGeeicht.Text = "geeicht"
        '
        'lblEichjahr
        '
        Me.lblEichjahr.Location = New System.Drawing.Point(8, 151)
        Me.lblEichjahr.Name = "lblEichjahr"
        Me.lblEichjahr.Size = New System.Drawing.Size(150, 20)
        Me.lblEichjahr.TabIndex = 9
        Me.lblEichjahr.Text = "Eichjahr:"
        '
        'txtEichjahr
        '
        Me.txtEichjahr.Location = New System.Drawing.Point(165, 148)
        Me.txtEichjahr.Name = "txtEichjahr"
        Me.txtEichjahr.Size = New System.Drawing.Size(240, 22)
        Me.txtEichjahr.TabIndex = 10
        '
        'lblMBMin
        '
        Me.lblMBMin.Location = New System.Drawing.Point(8, 179)
        Me.lblMBMin.Name = "lblMBMin"
        Me.lblMBMin.Size = New System.Drawing.Size(150, 20)
        Me.lblMBMin.TabIndex = 11
        Me.lblMBMin.Text = "Messbereich min:"
        '
        'txtMBMin
        '
        Me.txtMBMin.Location = New System.Drawing.Point(165, 176)
        Me.txtMBMin.Name = "txtMBMin"
        Me.txtMBMin.Size = New System.Drawing.Size(240, 22)
        Me.txtMBMin.TabIndex = 12
        '
        'lblMBMax
        '
        Me.lblMBMax.Location = New System.Drawing.Point(8, 207)
        Me.lblMBMax.Name = "lblMBMax"
        Me.lblMBMax.Size = New System.Drawing.Size(150, 20)
        Me.lblMBMax.TabIndex = 13
        Me.lblMBMax.Text = "Messbereich max:"
        '
        'txtMBMax
        '
        Me.txtMBMax.Location = New System.Drawing.Point(165, 204)
        Me.txtMBMax.Name = "txtMBMax"
        Me.txtMBMax.Size = New System.Drawing.Size(240, 22)
        Me.txtMBMax.TabIndex = 14
        '
        'lblGerEigen1
        '
        Me.lblGerEigen1.Location = New System.Drawing.Point(8, 235)
        Me.lblGerEigen1.Name = "lblGerEigen1"
        Me.lblGerEigen1.Size = New System.Drawing.Size(150, 20)
        Me.lblGerEigen1.TabIndex = 15
        Me.lblGerEigen1.Text = "Eigenschaft 1:"
        '
        'txtGerEigen1
        '
        Me.txtGerEigen1.Location = New System.Drawing.Point(165, 232)
        Me.txtGerEigen1.Name = "txtGerEigen1"
        Me.txtGerEigen1.Size = New System.Drawing.Size(240, 22)
        Me.txtGerEigen1.TabIndex = 16
        '
        'lblGerEigen2
        '
        Me.lblGerEigen2.Location = New System.Drawing.Point(8, 263)
        Me.lblGerEigen2.Name = "lblGerEigen2"
        Me.lblGerEigen2.Size = New System.Drawing.Size(150, 20)
        Me.lblGerEigen2.TabIndex = 17
        Me.lblGerEigen2.Text = "Eigenschaft 2:"
        '
        'txtGerEigen2
        '
        Me.txtGerEigen2.Location = New System.Drawing.Point(165, 260)
        Me.txtGerEigen2.Name = "txtGerEigen2"
        Me.txtGerEigen2.Size = New System.Drawing.Size(240, 22)
        Me.txtGerEigen2.TabIndex = 18
        '
        'lblGerEigen3
        '
        Me.lblGerEigen3.Location = New System.Drawing.Point(8, 291)
        Me.lblGerEigen3.Name = "lblGerEigen3"
        Me.lblGerEigen3.Size = New System.Drawing.Size(150, 20)
        Me.lblGerEigen3.TabIndex = 19
        Me.lblGerEigen3.Text = "Eigenschaft 3:"
        '
        'txtGerEigen3
        '
        Me.txtGerEigen3.Location = New System.Drawing.Point(165, 288)
        Me.txtGerEigen3.Name = "txtGerEigen3"
        Me.txtGerEigen3.Size = New System.Drawing.Size(240, 22)
        Me.txtGerEigen3.TabIndex = 20
        '
        'lblGerEigen4
        '
        Me.lblGerEigen4.Location = New System.Drawing.Point(8, 319)
        Me.lblGerEigen4.Name = "lblGerEigen4"
        Me.lblGerEigen4.Size = New System.Drawing.Size(150, 20)
        Me.lblGerEigen4.TabIndex = 21
        Me.lblGerEigen4.Text = "Eigenschaft 4:"
        '
        'txtGerEigen4
        '
        Me.txtGerEigen4.Location = New System.Drawing.Point(165, 316)
        Me.txtGerEigen4.Name = "txtGerEigen4"
        Me.txtGerEigen4.Size = New System.Drawing.Size(240, 22)
        Me.txtGerEigen4.TabIndex = 22
        '
        'lblGerEigen5
        '
        Me.lblGerEigen5.Location = New System.Drawing.Point(8, 347)
        Me.lblGerEigen5.Name = "lblGerEigen5"
        Me.lblGerEigen5.Size = New System.Drawing.Size(150, 20)
        Me.lblGerEigen5.TabIndex = 23
        Me.lblGerEigen5.Text = "Eigenschaft 5:"
        '
        'txtGerEigen5
        '
        Me.txtGerEigen5.Location = New System.Drawing.Point(165, 344)
        Me.txtGerEigen5.Name = "txtGerEigen5"
        Me.txtGerEigen5.Size = New System.Drawing.Size(240, 22)
        Me.txtGerEigen5.TabIndex = 24
        '
        'lblGerEigen6
        '
        Me.lblGerEigen6.Location = New System.Drawing.Point(8, 375)
        Me.lblGerEigen6.Name = "lblGerEigen6"
        Me.lblGerEigen6.Size = New System.Drawing.Size(150, 20)
        Me.lblGerEigen6.TabIndex = 25
        Me.lblGerEigen6.Text = "Eigenschaft 6:"
        '
        'txtGerEigen6
        '
        Me.txtGerEigen6.Location = New System.Drawing.Point(165, 372)
        Me.txtGerEigen6.Name = "txtGerEigen6"
        Me.txtGerEigen6.Size = New System.Drawing.Size(240, 22)
        Me.txtGerEigen6.TabIndex = 26
        '
        'lblKommentar
        '
        Me.lblKommentar.Location = New System.Drawing.Point(8, 403)
        Me.lblKommentar.Name = "lblKommentar"
        Me.lblKommentar.Size = New System.Drawing.Size(150, 20)
        Me.lblKommentar.TabIndex = 27
        Me.lblKommentar.Text = "Kommentar:"
        '
        'txtKommentar
        '
        Me.txtKommentar.Location = New System.Drawing.Point(165, 400)
        Me.txtKommentar.Name = "txtKommentar"
        Me.txtKommentar.Size = New System.Drawing.Size(240, 22)
        Me.txtKommentar.TabIndex = 28
        '
        'chkActive
        '
        Me.chkActive.Location = New System.Drawing.Point(165, 428)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(240, 22)
        Me.chkActive.TabIndex = 29
        Me.chkActive.Text = "aktiv"
        '
        'UsrCtrl_Geraet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblGerTyp)
        Me.Controls.Add(Me.cboGerTyp)
        Me.Controls.Add(Me.lblFabrikNr)
        Me.Controls.Add(Me.txtFabrikNr)
        Me.Controls.Add(Me.lblHersteller)
        Me.Controls.Add(Me.txtHersteller)
        Me.Controls.Add(Me.lblBaujahr)
        Me.Controls.Add(Me.txtBaujahr)
        Me.Controls.Add(Me.chkGeeicht)
        Me.Controls.Add(Me.lblEichjahr)
        Me.Controls.Add(Me.txtEichjahr)
        Me.Controls.Add(Me.lblMBMin)
        Me.Controls.Add(Me.txtMBMin)
        Me.Controls.Add(Me.lblMBMax)
        Me.Controls.Add(Me.txtMBMax)
        Me.Controls.Add(Me.lblGerEigen1)
        Me.Controls.Add(Me.txtGerEigen1)
        Me.Controls.Add(Me.lblGerEigen2)
        Me.Controls.Add(Me.txtGerEigen2)
        Me.Controls.Add(Me.lblGerEigen3)
        Me.Controls.Add(Me.txtGerEigen3)
        Me.Controls.Add(Me.lblGerEigen4)
        Me.Controls.Add(Me.txtGerEigen4)
        Me.Controls.Add(Me.lblGerEigen5)
        Me.Controls.Add(Me.txtGerEigen5)
        Me.Controls.Add(Me.lblGerEigen6)
        Me.Controls.Add(Me.txtGerEigen6)
        Me.Controls.Add(Me.lblKommentar)
        Me.Controls.Add(Me.txtKommentar)
        Me.Controls.Add(Me.chkActive)
        Me.Name = "UsrCtrl_Geraet"
        Me.Size = New System.Drawing.Size(415, 464)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblGerTyp As System.Windows.Forms.Label
    Friend WithEvents cboGerTyp As System.Windows.Forms.ComboBox
    Friend WithEvents lblFabrikNr As System.Windows.Forms.Label
    Friend WithEvents txtFabrikNr As System.Windows.Forms.TextBox
    Friend WithEvents lblHersteller As System.Windows.Forms.Label
    Friend WithEvents txtHersteller As System.Windows.Forms.TextBox
    Friend WithEvents lblBaujahr As System.Windows.Forms.Label
    Friend WithEvents txtBaujahr As System.Windows.Forms.TextBox
    Friend WithEvents chkGeeicht As System.Windows.Forms.CheckBox
    Friend WithEvents lblEichjahr As System.Windows.Forms.Label
    Friend WithEvents txtEichjahr As System.Windows.Forms.TextBox
    Friend WithEvents lblMBMin As System.Windows.Forms.Label
    Friend WithEvents txtMBMin As System.Windows.Forms.TextBox
    Friend WithEvents lblMBMax As System.Windows.Forms.Label
    Friend WithEvents txtMBMax As System.Windows.Forms.TextBox
    Friend WithEvents lblGerEigen1 As System.Windows.Forms.Label
    Friend WithEvents txtGerEigen1 As System.Windows.Forms.TextBox
    Friend WithEvents lblGerEigen2 As System.Windows.Forms.Label
    Friend WithEvents txtGerEigen2 As System.Windows.Forms.TextBox
    Friend WithEvents lblGerEigen3 As System.Windows.Forms.Label
    Friend WithEvents txtGerEigen3 As System.Windows.Forms.TextBox
    Friend WithEvents lblGerEigen4 As System.Windows.Forms.Label
    Friend WithEvents txtGerEigen4 As System.Windows.Forms.TextBox
    Friend WithEvents lblGerEigen5 As System.Windows.Forms.Label
    Friend WithEvents txtGerEigen5 As System.Windows.Forms.TextBox
    Friend WithEvents lblGerEigen6 As System.Windows.Forms.Label
    Friend WithEvents txtGerEigen6 As System.Windows.Forms.TextBox
    Friend WithEvents lblKommentar As System.Windows.Forms.Label
    Friend WithEvents txtKommentar As System.Windows.Forms.TextBox
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox

End Class
