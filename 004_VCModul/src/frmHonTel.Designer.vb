<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHonTel
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        InitControls()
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
    Public WithEvents fraSettings As System.Windows.Forms.GroupBox
    Public WithEvents lblCOMPort As System.Windows.Forms.Label
    Public WithEvents cboInterface As System.Windows.Forms.ComboBox
    Public WithEvents lblReceive As System.Windows.Forms.Label
    Public WithEvents cboReceiveInterface As System.Windows.Forms.ComboBox
    Public WithEvents lblSendRate As System.Windows.Forms.Label
    Public WithEvents cboSendRate As System.Windows.Forms.ComboBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents fraVorgaben As System.Windows.Forms.GroupBox
    Public WithEvents optBrennwert As System.Windows.Forms.RadioButton
    Public WithEvents optGBH As System.Windows.Forms.RadioButton
    Public WithEvents lblHonVal As System.Windows.Forms.Label
    Public WithEvents lblRhon As System.Windows.Forms.Label
    Public WithEvents lblCO2 As System.Windows.Forms.Label
    Public WithEvents lblH2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents udnHon As System.Windows.Forms.NumericUpDown
    Friend WithEvents udnRhon As System.Windows.Forms.NumericUpDown
    Friend WithEvents udnCO2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udnH2 As System.Windows.Forms.NumericUpDown
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents lblTel As System.Windows.Forms.Label
    Public WithEvents lblHexTel As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents lblReceived As System.Windows.Forms.Label
    Public WithEvents cmdStart As System.Windows.Forms.Button
    Public WithEvents cmdStop As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraSettings = New System.Windows.Forms.GroupBox()
        Me.lblCOMPort = New System.Windows.Forms.Label()
        Me.cboInterface = New System.Windows.Forms.ComboBox()
        Me.lblReceive = New System.Windows.Forms.Label()
        Me.cboReceiveInterface = New System.Windows.Forms.ComboBox()
        Me.lblSendRate = New System.Windows.Forms.Label()
        Me.cboSendRate = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.fraVorgaben = New System.Windows.Forms.GroupBox()
        Me.optBrennwert = New System.Windows.Forms.RadioButton()
        Me.optGBH = New System.Windows.Forms.RadioButton()
        Me.lblHonVal = New System.Windows.Forms.Label()
        Me.lblRhon = New System.Windows.Forms.Label()
        Me.lblCO2 = New System.Windows.Forms.Label()
        Me.lblH2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.udnHon = New System.Windows.Forms.NumericUpDown()
        Me.udnRhon = New System.Windows.Forms.NumericUpDown()
        Me.udnCO2 = New System.Windows.Forms.NumericUpDown()
        Me.udnH2 = New System.Windows.Forms.NumericUpDown()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblTel = New System.Windows.Forms.Label()
        Me.lblHexTel = New System.Windows.Forms.Label()
        Me.lblReceived = New System.Windows.Forms.Label()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.fraSettings.SuspendLayout()
        Me.fraVorgaben.SuspendLayout()
        CType(Me.udnHon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udnRhon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udnCO2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udnH2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraSettings
        '
        Me.fraSettings.Controls.Add(Me.lblCOMPort)
        Me.fraSettings.Controls.Add(Me.cboInterface)
        Me.fraSettings.Controls.Add(Me.lblReceive)
        Me.fraSettings.Controls.Add(Me.cboReceiveInterface)
        Me.fraSettings.Controls.Add(Me.lblSendRate)
        Me.fraSettings.Controls.Add(Me.cboSendRate)
        Me.fraSettings.Controls.Add(Me.Label7)
        Me.fraSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSettings.Location = New System.Drawing.Point(8, 8)
        Me.fraSettings.Name = "fraSettings"
        Me.fraSettings.Size = New System.Drawing.Size(369, 121)
        Me.fraSettings.TabIndex = 0
        Me.fraSettings.TabStop = False
        Me.fraSettings.Text = "Einstellungen"
        '
        'lblCOMPort
        '
        Me.lblCOMPort.AutoSize = True
        Me.lblCOMPort.Location = New System.Drawing.Point(8, 27)
        Me.lblCOMPort.Name = "lblCOMPort"
        Me.lblCOMPort.Size = New System.Drawing.Size(60, 17)
        Me.lblCOMPort.TabIndex = 0
        Me.lblCOMPort.Text = "Senden:"
        '
        'cboInterface
        '
        Me.cboInterface.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInterface.Location = New System.Drawing.Point(151, 24)
        Me.cboInterface.Name = "cboInterface"
        Me.cboInterface.Size = New System.Drawing.Size(89, 24)
        Me.cboInterface.TabIndex = 1
        Me.cboInterface.Tag = "CLRH"
        '
        'lblReceive
        '
        Me.lblReceive.AutoSize = True
        Me.lblReceive.Location = New System.Drawing.Point(8, 58)
        Me.lblReceive.Name = "lblReceive"
        Me.lblReceive.Size = New System.Drawing.Size(80, 17)
        Me.lblReceive.TabIndex = 2
        Me.lblReceive.Text = "Empfangen:"
        '
        'cboReceiveInterface
        '
        Me.cboReceiveInterface.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReceiveInterface.Location = New System.Drawing.Point(151, 55)
        Me.cboReceiveInterface.Name = "cboReceiveInterface"
        Me.cboReceiveInterface.Size = New System.Drawing.Size(89, 24)
        Me.cboReceiveInterface.TabIndex = 3
        Me.cboReceiveInterface.Tag = "CLRH"
        '
        'lblSendRate
        '
        Me.lblSendRate.AutoSize = True
        Me.lblSendRate.Location = New System.Drawing.Point(8, 89)
        Me.lblSendRate.Name = "lblSendRate"
        Me.lblSendRate.Size = New System.Drawing.Size(107, 17)
        Me.lblSendRate.TabIndex = 4
        Me.lblSendRate.Text = "Sende-Intervall:"
        '
        'cboSendRate
        '
        Me.cboSendRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSendRate.Items.AddRange(New Object() {"1", "5", "10", "60"})
        Me.cboSendRate.Location = New System.Drawing.Point(151, 86)
        Me.cboSendRate.Name = "cboSendRate"
        Me.cboSendRate.Size = New System.Drawing.Size(89, 24)
        Me.cboSendRate.TabIndex = 5
        Me.cboSendRate.Tag = "CLRH"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(246, 89)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 17)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Sekunden"
        '
        'fraVorgaben
        '
        Me.fraVorgaben.Controls.Add(Me.optBrennwert)
        Me.fraVorgaben.Controls.Add(Me.optGBH)
        Me.fraVorgaben.Controls.Add(Me.lblHonVal)
        Me.fraVorgaben.Controls.Add(Me.udnHon)
        Me.fraVorgaben.Controls.Add(Me.Label1)
        Me.fraVorgaben.Controls.Add(Me.lblRhon)
        Me.fraVorgaben.Controls.Add(Me.udnRhon)
        Me.fraVorgaben.Controls.Add(Me.Label2)
        Me.fraVorgaben.Controls.Add(Me.lblCO2)
        Me.fraVorgaben.Controls.Add(Me.udnCO2)
        Me.fraVorgaben.Controls.Add(Me.Label3)
        Me.fraVorgaben.Controls.Add(Me.lblH2)
        Me.fraVorgaben.Controls.Add(Me.udnH2)
        Me.fraVorgaben.Controls.Add(Me.Label4)
        Me.fraVorgaben.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraVorgaben.Location = New System.Drawing.Point(8, 136)
        Me.fraVorgaben.Name = "fraVorgaben"
        Me.fraVorgaben.Size = New System.Drawing.Size(369, 181)
        Me.fraVorgaben.TabIndex = 1
        Me.fraVorgaben.TabStop = False
        Me.fraVorgaben.Text = "Gasbeschaffenheit"
        '
        'optBrennwert
        '
        Me.optBrennwert.AutoSize = True
        Me.optBrennwert.Checked = True
        Me.optBrennwert.Location = New System.Drawing.Point(11, 22)
        Me.optBrennwert.Name = "optBrennwert"
        Me.optBrennwert.Size = New System.Drawing.Size(150, 21)
        Me.optBrennwert.TabIndex = 0
        Me.optBrennwert.TabStop = True
        Me.optBrennwert.Tag = "C"
        Me.optBrennwert.Text = "Brennwert-Telegramm"
        '
        'optGBH
        '
        Me.optGBH.AutoSize = True
        Me.optGBH.Location = New System.Drawing.Point(190, 22)
        Me.optGBH.Name = "optGBH"
        Me.optGBH.Size = New System.Drawing.Size(130, 21)
        Me.optGBH.TabIndex = 1
        Me.optGBH.Tag = "C"
        Me.optGBH.Text = "GBH-Telegramm"
        '
        'lblHonVal
        '
        Me.lblHonVal.AutoSize = True
        Me.lblHonVal.Location = New System.Drawing.Point(8, 57)
        Me.lblHonVal.Name = "lblHonVal"
        Me.lblHonVal.Size = New System.Drawing.Size(120, 17)
        Me.lblHonVal.TabIndex = 2
        Me.lblHonVal.Text = "Brennwert (Ho,n)"
        '
        'udnHon
        '
        Me.udnHon.DecimalPlaces = 3
        Me.udnHon.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.udnHon.Location = New System.Drawing.Point(190, 55)
        Me.udnHon.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.udnHon.Name = "udnHon"
        Me.udnHon.Size = New System.Drawing.Size(88, 23)
        Me.udnHon.TabIndex = 3
        Me.udnHon.Tag = "C"
        Me.udnHon.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udnHon.Value = New Decimal(New Integer() {11200, 0, 0, 196608})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(284, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "kWh/m3"
        '
        'lblRhon
        '
        Me.lblRhon.AutoSize = True
        Me.lblRhon.Location = New System.Drawing.Point(8, 88)
        Me.lblRhon.Name = "lblRhon"
        Me.lblRhon.Size = New System.Drawing.Size(140, 17)
        Me.lblRhon.TabIndex = 5
        Me.lblRhon.Text = "Normdichte (rho, n)"
        '
        'udnRhon
        '
        Me.udnRhon.DecimalPlaces = 4
        Me.udnRhon.Enabled = False
        Me.udnRhon.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.udnRhon.Location = New System.Drawing.Point(190, 86)
        Me.udnRhon.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.udnRhon.Name = "udnRhon"
        Me.udnRhon.Size = New System.Drawing.Size(88, 23)
        Me.udnRhon.TabIndex = 6
        Me.udnRhon.Tag = "C"
        Me.udnRhon.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udnRhon.Value = New Decimal(New Integer() {7800, 0, 0, 262144})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(284, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 17)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "kg/m3"
        '
        'lblCO2
        '
        Me.lblCO2.AutoSize = True
        Me.lblCO2.Location = New System.Drawing.Point(8, 119)
        Me.lblCO2.Name = "lblCO2"
        Me.lblCO2.Size = New System.Drawing.Size(140, 17)
        Me.lblCO2.TabIndex = 8
        Me.lblCO2.Text = "Kohlendioxyd (CO2)"
        '
        'udnCO2
        '
        Me.udnCO2.DecimalPlaces = 2
        Me.udnCO2.Enabled = False
        Me.udnCO2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.udnCO2.Location = New System.Drawing.Point(190, 117)
        Me.udnCO2.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.udnCO2.Name = "udnCO2"
        Me.udnCO2.Size = New System.Drawing.Size(88, 23)
        Me.udnCO2.TabIndex = 9
        Me.udnCO2.Tag = "C"
        Me.udnCO2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udnCO2.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(284, 119)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 17)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "mol-%"
        '
        'lblH2
        '
        Me.lblH2.AutoSize = True
        Me.lblH2.Location = New System.Drawing.Point(8, 150)
        Me.lblH2.Name = "lblH2"
        Me.lblH2.Size = New System.Drawing.Size(120, 17)
        Me.lblH2.TabIndex = 11
        Me.lblH2.Text = "Wasserstoff (H2)"
        '
        'udnH2
        '
        Me.udnH2.DecimalPlaces = 2
        Me.udnH2.Enabled = False
        Me.udnH2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.udnH2.Location = New System.Drawing.Point(190, 148)
        Me.udnH2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udnH2.Name = "udnH2"
        Me.udnH2.Size = New System.Drawing.Size(88, 23)
        Me.udnH2.TabIndex = 12
        Me.udnH2.Tag = "C"
        Me.udnH2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(284, 150)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 17)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "mol-%"
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.lblTel)
        Me.Frame1.Controls.Add(Me.lblHexTel)
        Me.Frame1.Controls.Add(Me.lblReceived)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(8, 324)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(369, 121)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Übertragung"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 17)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Gesendetes Telegramm:"
        '
        'lblTel
        '
        Me.lblTel.Location = New System.Drawing.Point(8, 42)
        Me.lblTel.Name = "lblTel"
        Me.lblTel.Size = New System.Drawing.Size(353, 20)
        Me.lblTel.TabIndex = 1
        '
        'lblHexTel
        '
        Me.lblHexTel.Location = New System.Drawing.Point(8, 62)
        Me.lblHexTel.Name = "lblHexTel"
        Me.lblHexTel.Size = New System.Drawing.Size(353, 34)
        Me.lblHexTel.TabIndex = 2
        '
        'lblReceived
        '
        Me.lblReceived.Location = New System.Drawing.Point(8, 98)
        Me.lblReceived.Name = "lblReceived"
        Me.lblReceived.Size = New System.Drawing.Size(353, 20)
        Me.lblReceived.TabIndex = 3
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStart.Location = New System.Drawing.Point(136, 452)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(114, 33)
        Me.cmdStart.TabIndex = 3
        Me.cmdStart.Tag = "CLR"
        Me.cmdStart.Text = "&Start"
        Me.cmdStart.UseVisualStyleBackColor = False
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStop.Location = New System.Drawing.Point(136, 452)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(114, 33)
        Me.cmdStop.TabIndex = 4
        Me.cmdStop.Tag = "CLR"
        Me.cmdStop.Text = "S&top"
        Me.cmdStop.UseVisualStyleBackColor = False
        Me.cmdStop.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Location = New System.Drawing.Point(264, 452)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(114, 33)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Tag = "CLR"
        Me.cmdCancel.Text = "S&chließen"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'frmHonTel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(384, 494)
        Me.Controls.Add(Me.fraSettings)
        Me.Controls.Add(Me.fraVorgaben)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.cmdCancel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHonTel"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.Text = "Brennwert-Telegramm senden"
        Me.fraSettings.ResumeLayout(False)
        Me.fraSettings.PerformLayout()
        Me.fraVorgaben.ResumeLayout(False)
        Me.fraVorgaben.PerformLayout()
        CType(Me.udnHon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udnRhon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udnCO2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udnH2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
