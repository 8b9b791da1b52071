<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UsrCtrl_Normale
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
        Me.lblSensor = New System.Windows.Forms.Label()
        Me.txtSensor = New System.Windows.Forms.TextBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.lblFabNo = New System.Windows.Forms.Label()
        Me.txtFabNo = New System.Windows.Forms.TextBox()
        Me.lblHersteller = New System.Windows.Forms.Label()
        Me.txtHersteller = New System.Windows.Forms.TextBox()
        Me.lblBaujahr = New System.Windows.Forms.Label()
        Me.txtBaujahr = New System.Windows.Forms.TextBox()
        Me.lblInterface = New System.Windows.Forms.Label()
        Me.cboInterface = New System.Windows.Forms.ComboBox()
        Me.lblBaud = New System.Windows.Forms.Label()
        Me.cboBaud = New System.Windows.Forms.ComboBox()
        Me.chkNormal1 = New System.Windows.Forms.CheckBox()
        Me.chkNormal2 = New System.Windows.Forms.CheckBox()
        Me.chkNormal3 = New System.Windows.Forms.CheckBox()
        Me.optPressureAbs = New System.Windows.Forms.RadioButton()
        Me.optPressureRel = New System.Windows.Forms.RadioButton()
        Me.chkKorrTab = New System.Windows.Forms.CheckBox()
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
        'lblSensor
        '
        Me.lblSensor.Location = New System.Drawing.Point(8, 39)
        Me.lblSensor.Name = "lblSensor"
        Me.lblSensor.Size = New System.Drawing.Size(150, 20)
        Me.lblSensor.TabIndex = 2
        Me.lblSensor.Text = "Sensor-Nr.:"
        '
        'txtSensor
        '
        Me.txtSensor.Location = New System.Drawing.Point(165, 36)
        Me.txtSensor.Name = "txtSensor"
        Me.txtSensor.Size = New System.Drawing.Size(240, 22)
        Me.txtSensor.TabIndex = 3
        '
        'lblType
        '
        Me.lblType.Location = New System.Drawing.Point(8, 67)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(150, 20)
        Me.lblType.TabIndex = 4
        Me.lblType.Text = "Gerätetyp:"
        '
        'cboType
        '
        Me.cboType.Location = New System.Drawing.Point(165, 64)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(240, 22)
        Me.cboType.TabIndex = 5
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblFabNo
        '
        Me.lblFabNo.Location = New System.Drawing.Point(8, 95)
        Me.lblFabNo.Name = "lblFabNo"
        Me.lblFabNo.Size = New System.Drawing.Size(150, 20)
        Me.lblFabNo.TabIndex = 6
        Me.lblFabNo.Text = "Fabriknummer:"
        '
        'txtFabNo
        '
        Me.txtFabNo.Location = New System.Drawing.Point(165, 92)
        Me.txtFabNo.Name = "txtFabNo"
        Me.txtFabNo.Size = New System.Drawing.Size(240, 22)
        Me.txtFabNo.TabIndex = 7
        '
        'lblHersteller
        '
        Me.lblHersteller.Location = New System.Drawing.Point(8, 123)
        Me.lblHersteller.Name = "lblHersteller"
        Me.lblHersteller.Size = New System.Drawing.Size(150, 20)
        Me.lblHersteller.TabIndex = 8
        Me.lblHersteller.Text = "Hersteller:"
        '
        'txtHersteller
        '
        Me.txtHersteller.Location = New System.Drawing.Point(165, 120)
        Me.txtHersteller.Name = "txtHersteller"
        Me.txtHersteller.Size = New System.Drawing.Size(240, 22)
        Me.txtHersteller.TabIndex = 9
        '
        'lblBaujahr
        '
        Me.lblBaujahr.Location = New System.Drawing.Point(8, 151)
        Me.lblBaujahr.Name = "lblBaujahr"
        Me.lblBaujahr.Size = New System.Drawing.Size(150, 20)
        Me.lblBaujahr.TabIndex = 10
        Me.lblBaujahr.Text = "Baujahr:"
        '
        'txtBaujahr
        '
        Me.txtBaujahr.Location = New System.Drawing.Point(165, 148)
        Me.txtBaujahr.Name = "txtBaujahr"
        Me.txtBaujahr.Size = New System.Drawing.Size(240, 22)
        Me.txtBaujahr.TabIndex = 11
        '
        'lblInterface
        '
        Me.lblInterface.Location = New System.Drawing.Point(8, 179)
        Me.lblInterface.Name = "lblInterface"
        Me.lblInterface.Size = New System.Drawing.Size(150, 20)
        Me.lblInterface.TabIndex = 12
        Me.lblInterface.Text = "Schnittstelle:"
        '
        'cboInterface
        '
        Me.cboInterface.Location = New System.Drawing.Point(165, 176)
        Me.cboInterface.Name = "cboInterface"
        Me.cboInterface.Size = New System.Drawing.Size(240, 22)
        Me.cboInterface.TabIndex = 13
        '
        'lblBaud
        '
        Me.lblBaud.Location = New System.Drawing.Point(8, 207)
        Me.lblBaud.Name = "lblBaud"
        Me.lblBaud.Size = New System.Drawing.Size(150, 20)
        Me.lblBaud.TabIndex = 14
        Me.lblBaud.Text = "Baudrate:"
        '
        'cboBaud
        '
        Me.cboBaud.Location = New System.Drawing.Point(165, 204)
        Me.cboBaud.Name = "cboBaud"
        Me.cboBaud.Size = New System.Drawing.Size(240, 22)
        Me.cboBaud.TabIndex = 15
        '
        'chkNormal1
        '
        Me.chkNormal1.Location = New System.Drawing.Point(165, 232)
        Me.chkNormal1.Name = "chkNormal1"
        Me.chkNormal1.Size = New System.Drawing.Size(240, 22)
        Me.chkNormal1.TabIndex = 16
        Me.chkNormal1.Text = "Luftdruck"
        '
        'chkNormal2
        '
        Me.chkNormal2.Location = New System.Drawing.Point(165, 260)
        Me.chkNormal2.Name = "chkNormal2"
        Me.chkNormal2.Size = New System.Drawing.Size(240, 22)
        Me.chkNormal2.TabIndex = 17
        Me.chkNormal2.Text = "Druck"
        '
        'chkNormal3
        '
        Me.chkNormal3.Location = New System.Drawing.Point(165, 288)
        Me.chkNormal3.Name = "chkNormal3"
        Me.chkNormal3.Size = New System.Drawing.Size(240, 22)
        Me.chkNormal3.TabIndex = 18
        Me.chkNormal3.Text = "Temperatur"
        '
        'optPressureAbs
        '
        Me.optPressureAbs.Location = New System.Drawing.Point(165, 316)
        Me.optPressureAbs.Name = "optPressureAbs"
        Me.optPressureAbs.Size = New System.Drawing.Size(240, 22)
        Me.optPressureAbs.TabIndex = 19
        Me.optPressureAbs.Text = "P abs"
        '
        'optPressureRel
        '
        Me.optPressureRel.Location = New System.Drawing.Point(165, 344)
        Me.optPressureRel.Name = "optPressureRel"
        Me.optPressureRel.Size = New System.Drawing.Size(240, 22)
        Me.optPressureRel.TabIndex = 20
        Me.optPressureRel.Text = "P Über"
        '
        'chkKorrTab
        '
        Me.chkKorrTab.Location = New System.Drawing.Point(165, 372)
        Me.chkKorrTab.Name = "chkKorrTab"
        Me.chkKorrTab.Size = New System.Drawing.Size(240, 22)
        Me.chkKorrTab.TabIndex = 21
        Me.chkKorrTab.Text = "Korrekturtabelle"
        '
        'UsrCtrl_Normale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblSensor)
        Me.Controls.Add(Me.txtSensor)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.cboType)
        Me.Controls.Add(Me.lblFabNo)
        Me.Controls.Add(Me.txtFabNo)
        Me.Controls.Add(Me.lblHersteller)
        Me.Controls.Add(Me.txtHersteller)
        Me.Controls.Add(Me.lblBaujahr)
        Me.Controls.Add(Me.txtBaujahr)
        Me.Controls.Add(Me.lblInterface)
        Me.Controls.Add(Me.cboInterface)
        Me.Controls.Add(Me.lblBaud)
        Me.Controls.Add(Me.cboBaud)
        Me.Controls.Add(Me.chkNormal1)
        Me.Controls.Add(Me.chkNormal2)
        Me.Controls.Add(Me.chkNormal3)
        Me.Controls.Add(Me.optPressureAbs)
        Me.Controls.Add(Me.optPressureRel)
        Me.Controls.Add(Me.chkKorrTab)
        Me.Name = "UsrCtrl_Normale"
        Me.Size = New System.Drawing.Size(415, 408)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblSensor As System.Windows.Forms.Label
    Friend WithEvents txtSensor As System.Windows.Forms.TextBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents lblFabNo As System.Windows.Forms.Label
    Friend WithEvents txtFabNo As System.Windows.Forms.TextBox
    Friend WithEvents lblHersteller As System.Windows.Forms.Label
    Friend WithEvents txtHersteller As System.Windows.Forms.TextBox
    Friend WithEvents lblBaujahr As System.Windows.Forms.Label
    Friend WithEvents txtBaujahr As System.Windows.Forms.TextBox
    Friend WithEvents lblInterface As System.Windows.Forms.Label
    Friend WithEvents cboInterface As System.Windows.Forms.ComboBox
    Friend WithEvents lblBaud As System.Windows.Forms.Label
    Friend WithEvents cboBaud As System.Windows.Forms.ComboBox
    Friend WithEvents chkNormal1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkNormal2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkNormal3 As System.Windows.Forms.CheckBox
    Friend WithEvents optPressureAbs As System.Windows.Forms.RadioButton
    Friend WithEvents optPressureRel As System.Windows.Forms.RadioButton
    Friend WithEvents chkKorrTab As System.Windows.Forms.CheckBox

End Class
