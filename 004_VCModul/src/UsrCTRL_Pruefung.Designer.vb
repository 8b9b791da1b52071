<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UsrCTRL_Pruefung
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
        Me.lblFabrikNr = New System.Windows.Forms.Label()
        Me.txtFabrikNr = New System.Windows.Forms.TextBox()
        Me.lblIDMessung = New System.Windows.Forms.Label()
        Me.txtIDMessung = New System.Windows.Forms.TextBox()
        Me.lblPruefstelle = New System.Windows.Forms.Label()
        Me.txtPruefstelle = New System.Windows.Forms.TextBox()
        Me.lblTaetigkeit = New System.Windows.Forms.Label()
        Me.txtTaetigkeit = New System.Windows.Forms.TextBox()
        Me.lblTestResult = New System.Windows.Forms.Label()
        Me.txtTestResult = New System.Windows.Forms.TextBox()
        Me.lblHumidity = New System.Windows.Forms.Label()
        Me.txtHumidity = New System.Windows.Forms.TextBox()
        Me.lblKommentar = New System.Windows.Forms.Label()
        Me.txtKommentar = New System.Windows.Forms.TextBox()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lblFabrikNr
        '
        Me.lblFabrikNr.Location = New System.Drawing.Point(8, 11)
        Me.lblFabrikNr.Name = "lblFabrikNr"
        Me.lblFabrikNr.Size = New System.Drawing.Size(150, 20)
        Me.lblFabrikNr.TabIndex = 0
        Me.lblFabrikNr.Text = "Fabriknummer:"
        '
        'txtFabrikNr
        '
        Me.txtFabrikNr.Location = New System.Drawing.Point(165, 8)
        Me.txtFabrikNr.Name = "txtFabrikNr"
        Me.txtFabrikNr.Size = New System.Drawing.Size(240, 22)
        Me.txtFabrikNr.TabIndex = 1
        Me.txtFabrikNr.ReadOnly = True
        '
        'lblIDMessung
        '
        Me.lblIDMessung.Location = New System.Drawing.Point(8, 39)
        Me.lblIDMessung.Name = "lblIDMessung"
        Me.lblIDMessung.Size = New System.Drawing.Size(150, 20)
        Me.lblIDMessung.TabIndex = 2
        Me.lblIDMessung.Text = "Messung:"
        '
        'txtIDMessung
        '
        Me.txtIDMessung.Location = New System.Drawing.Point(165, 36)
        Me.txtIDMessung.Name = "txtIDMessung"
        Me.txtIDMessung.Size = New System.Drawing.Size(240, 22)
        Me.txtIDMessung.TabIndex = 3
        Me.txtIDMessung.ReadOnly = True
        '
        'lblPruefstelle
        '
        Me.lblPruefstelle.Location = New System.Drawing.Point(8, 67)
        Me.lblPruefstelle.Name = "lblPruefstelle"
        Me.lblPruefstelle.Size = New System.Drawing.Size(150, 20)
        Me.lblPruefstelle.TabIndex = 4
        Me.lblPruefstelle.Text = "Prüfstelle:"
        '
        'txtPruefstelle
        '
        Me.txtPruefstelle.Location = New System.Drawing.Point(165, 64)
        Me.txtPruefstelle.Name = "txtPruefstelle"
        Me.txtPruefstelle.Size = New System.Drawing.Size(240, 22)
        Me.txtPruefstelle.TabIndex = 5
        '
        'lblTaetigkeit
        '
        Me.lblTaetigkeit.Location = New System.Drawing.Point(8, 95)
        Me.lblTaetigkeit.Name = "lblTaetigkeit"
        Me.lblTaetigkeit.Size = New System.Drawing.Size(150, 20)
        Me.lblTaetigkeit.TabIndex = 6
        Me.lblTaetigkeit.Text = "Tätigkeit:"
        '
        'txtTaetigkeit
        '
        Me.txtTaetigkeit.Location = New System.Drawing.Point(165, 92)
        Me.txtTaetigkeit.Name = "txtTaetigkeit"
        Me.txtTaetigkeit.Size = New System.Drawing.Size(240, 22)
        Me.txtTaetigkeit.TabIndex = 7
        '
        'lblTestResult
        '
        Me.lblTestResult.Location = New System.Drawing.Point(8, 123)
        Me.lblTestResult.Name = "lblTestResult"
        Me.lblTestResult.Size = New System.Drawing.Size(150, 20)
        Me.lblTestResult.TabIndex = 8
        Me.lblTestResult.Text = "Ergebnis:"
        '
        'txtTestResult
        '
        Me.txtTestResult.Location = New System.Drawing.Point(165, 120)
        Me.txtTestResult.Name = "txtTestResult"
        Me.txtTestResult.Size = New System.Drawing.Size(240, 22)
        Me.txtTestResult.TabIndex = 9
        '
        'lblHumidity
        '
        Me.lblHumidity.Location = New System.Drawing.Point(8, 151)
        Me.lblHumidity.Name = "lblHumidity"
        Me.lblHumidity.Size = New System.Drawing.Size(150, 20)
        Me.lblHumidity.TabIndex = 10
        Me.lblHumidity.Text = "Luftfeuchte [%]:"
        '
        'txtHumidity
        '
        Me.txtHumidity.Location = New System.Drawing.Point(165, 148)
        Me.txtHumidity.Name = "txtHumidity"
        Me.txtHumidity.Size = New System.Drawing.Size(240, 22)
        Me.txtHumidity.TabIndex = 11
        '
        'lblKommentar
        '
        Me.lblKommentar.Location = New System.Drawing.Point(8, 179)
        Me.lblKommentar.Name = "lblKommentar"
        Me.lblKommentar.Size = New System.Drawing.Size(150, 20)
        Me.lblKommentar.TabIndex = 12
        Me.lblKommentar.Text = "Kommentar:"
        '
        'txtKommentar
        '
        Me.txtKommentar.Location = New System.Drawing.Point(165, 176)
        Me.txtKommentar.Name = "txtKommentar"
        Me.txtKommentar.Size = New System.Drawing.Size(240, 22)
        Me.txtKommentar.TabIndex = 13
        '
        'chkActive
        '
        Me.chkActive.Location = New System.Drawing.Point(165, 204)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(240, 22)
        Me.chkActive.TabIndex = 14
        Me.chkActive.Text = "aktiv"
        '
        'UsrCTRL_Pruefung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblFabrikNr)
        Me.Controls.Add(Me.txtFabrikNr)
        Me.Controls.Add(Me.lblIDMessung)
        Me.Controls.Add(Me.txtIDMessung)
        Me.Controls.Add(Me.lblPruefstelle)
        Me.Controls.Add(Me.txtPruefstelle)
        Me.Controls.Add(Me.lblTaetigkeit)
        Me.Controls.Add(Me.txtTaetigkeit)
        Me.Controls.Add(Me.lblTestResult)
        Me.Controls.Add(Me.txtTestResult)
        Me.Controls.Add(Me.lblHumidity)
        Me.Controls.Add(Me.txtHumidity)
        Me.Controls.Add(Me.lblKommentar)
        Me.Controls.Add(Me.txtKommentar)
        Me.Controls.Add(Me.chkActive)
        Me.Name = "UsrCTRL_Pruefung"
        Me.Size = New System.Drawing.Size(415, 240)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFabrikNr As System.Windows.Forms.Label
    Friend WithEvents txtFabrikNr As System.Windows.Forms.TextBox
    Friend WithEvents lblIDMessung As System.Windows.Forms.Label
    Friend WithEvents txtIDMessung As System.Windows.Forms.TextBox
    Friend WithEvents lblPruefstelle As System.Windows.Forms.Label
    Friend WithEvents txtPruefstelle As System.Windows.Forms.TextBox
    Friend WithEvents lblTaetigkeit As System.Windows.Forms.Label
    Friend WithEvents txtTaetigkeit As System.Windows.Forms.TextBox
    Friend WithEvents lblTestResult As System.Windows.Forms.Label
    Friend WithEvents txtTestResult As System.Windows.Forms.TextBox
    Friend WithEvents lblHumidity As System.Windows.Forms.Label
    Friend WithEvents txtHumidity As System.Windows.Forms.TextBox
    Friend WithEvents lblKommentar As System.Windows.Forms.Label
    Friend WithEvents txtKommentar As System.Windows.Forms.TextBox
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox

End Class
