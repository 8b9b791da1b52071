<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKunEdit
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
    Public WithEvents lblKenn As System.Windows.Forms.Label
    Public WithEvents txtKenn As System.Windows.Forms.TextBox
    Public WithEvents lblName As System.Windows.Forms.Label
    Public WithEvents txtName As System.Windows.Forms.TextBox
    Public WithEvents lblTelNr As System.Windows.Forms.Label
    Public WithEvents txtTelNr As System.Windows.Forms.TextBox
    Public WithEvents lblPass As System.Windows.Forms.Label
    Public WithEvents txtPass As System.Windows.Forms.TextBox
    Public WithEvents lblMIni As System.Windows.Forms.Label
    Friend WithEvents udnMIni As System.Windows.Forms.NumericUpDown
    Public WithEvents lblSr As System.Windows.Forms.Label
    Public WithEvents cboSr As System.Windows.Forms.ComboBox
    Public WithEvents lblGer As System.Windows.Forms.Label
    Public WithEvents cboGer As System.Windows.Forms.ComboBox
    Public WithEvents lblKan As System.Windows.Forms.Label
    Public WithEvents _chkKan_0 As System.Windows.Forms.CheckBox
    Public WithEvents _chkKan_1 As System.Windows.Forms.CheckBox
    Public WithEvents _chkKan_2 As System.Windows.Forms.CheckBox
    Public WithEvents _chkKan_3 As System.Windows.Forms.CheckBox
    Public WithEvents _chkKan_4 As System.Windows.Forms.CheckBox
    Public WithEvents _chkKan_5 As System.Windows.Forms.CheckBox
    Public WithEvents chkMark As System.Windows.Forms.CheckBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblKenn = New System.Windows.Forms.Label()
        Me.txtKenn = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblTelNr = New System.Windows.Forms.Label()
        Me.txtTelNr = New System.Windows.Forms.TextBox()
        Me.lblPass = New System.Windows.Forms.Label()
        Me.txtPass = New System.Windows.Forms.TextBox()
        Me.lblMIni = New System.Windows.Forms.Label()
        Me.udnMIni = New System.Windows.Forms.NumericUpDown()
        Me.lblSr = New System.Windows.Forms.Label()
        Me.cboSr = New System.Windows.Forms.ComboBox()
        Me.lblGer = New System.Windows.Forms.Label()
        Me.cboGer = New System.Windows.Forms.ComboBox()
        Me.lblKan = New System.Windows.Forms.Label()
        Me._chkKan_0 = New System.Windows.Forms.CheckBox()
        Me._chkKan_1 = New System.Windows.Forms.CheckBox()
        Me._chkKan_2 = New System.Windows.Forms.CheckBox()
        Me._chkKan_3 = New System.Windows.Forms.CheckBox()
        Me._chkKan_4 = New System.Windows.Forms.CheckBox()
        Me._chkKan_5 = New System.Windows.Forms.CheckBox()
        Me.chkMark = New System.Windows.Forms.CheckBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        CType(Me.udnMIni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblKenn
        '
        Me.lblKenn.Location = New System.Drawing.Point(12, 15)
        Me.lblKenn.Name = "lblKenn"
        Me.lblKenn.Size = New System.Drawing.Size(170, 20)
        Me.lblKenn.TabIndex = 20
        Me.lblKenn.Text = "Kennung:"
        '
        'txtKenn
        '
        Me.txtKenn.Location = New System.Drawing.Point(190, 12)
        Me.txtKenn.MaxLength = 8
        Me.txtKenn.Name = "txtKenn"
        Me.txtKenn.Size = New System.Drawing.Size(120, 24)
        Me.txtKenn.TabIndex = 0
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(12, 47)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(170, 20)
        Me.lblName.TabIndex = 21
        Me.lblName.Text = "Kundenname:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(190, 44)
        Me.txtName.MaxLength = 25
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(250, 24)
        Me.txtName.TabIndex = 1
        '
        'lblTelNr
        '
        Me.lblTelNr.Location = New System.Drawing.Point(12, 79)
        Me.lblTelNr.Name = "lblTelNr"
        Me.lblTelNr.Size = New System.Drawing.Size(170, 20)
        Me.lblTelNr.TabIndex = 22
        Me.lblTelNr.Text = "Telefon-Nummer/IP-Adresse:"
        '
        'txtTelNr
        '
        Me.txtTelNr.Location = New System.Drawing.Point(190, 76)
        Me.txtTelNr.Name = "txtTelNr"
        Me.txtTelNr.Size = New System.Drawing.Size(250, 24)
        Me.txtTelNr.TabIndex = 2
        '
        'lblPass
        '
        Me.lblPass.Location = New System.Drawing.Point(12, 111)
        Me.lblPass.Name = "lblPass"
        Me.lblPass.Size = New System.Drawing.Size(170, 20)
        Me.lblPass.TabIndex = 23
        Me.lblPass.Text = "Passwort:"
        '
        'txtPass
        '
        Me.txtPass.Location = New System.Drawing.Point(190, 108)
        Me.txtPass.MaxLength = 6
        Me.txtPass.Name = "txtPass"
        Me.txtPass.Size = New System.Drawing.Size(120, 24)
        Me.txtPass.TabIndex = 3
        '
        'lblMIni
        '
        Me.lblMIni.Location = New System.Drawing.Point(12, 143)
        Me.lblMIni.Name = "lblMIni"
        Me.lblMIni.Size = New System.Drawing.Size(170, 20)
        Me.lblMIni.TabIndex = 24
        Me.lblMIni.Text = "Modem-Init.:"
        '
        'udnMIni
        '
        Me.udnMIni.Location = New System.Drawing.Point(190, 140)
        Me.udnMIni.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.udnMIni.Name = "udnMIni"
        Me.udnMIni.Size = New System.Drawing.Size(60, 24)
        Me.udnMIni.TabIndex = 4
        Me.udnMIni.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblSr
        '
        Me.lblSr.Location = New System.Drawing.Point(12, 175)
        Me.lblSr.Name = "lblSr"
        Me.lblSr.Size = New System.Drawing.Size(170, 20)
        Me.lblSr.TabIndex = 25
        Me.lblSr.Text = "Anschluss:"
        '
        'cboSr
        '
        Me.cboSr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSr.Location = New System.Drawing.Point(190, 172)
        Me.cboSr.Name = "cboSr"
        Me.cboSr.Size = New System.Drawing.Size(120, 26)
        Me.cboSr.TabIndex = 5
        '
        'lblGer
        '
        Me.lblGer.Location = New System.Drawing.Point(12, 207)
        Me.lblGer.Name = "lblGer"
        Me.lblGer.Size = New System.Drawing.Size(170, 20)
        Me.lblGer.TabIndex = 26
        Me.lblGer.Text = "Gerät:"
        '
        'cboGer
        '
        Me.cboGer.Location = New System.Drawing.Point(190, 204)
        Me.cboGer.MaxLength = 4
        Me.cboGer.Name = "cboGer"
        Me.cboGer.Size = New System.Drawing.Size(120, 26)
        Me.cboGer.TabIndex = 6
        '
        'lblKan
        '
        Me.lblKan.Location = New System.Drawing.Point(12, 239)
        Me.lblKan.Name = "lblKan"
        Me.lblKan.Size = New System.Drawing.Size(170, 20)
        Me.lblKan.TabIndex = 27
        Me.lblKan.Text = "Kanal:"
        '
        '_chkKan_1
        '
        Me._chkKan_1.Location = New System.Drawing.Point(190, 237)
        Me._chkKan_1.Name = "_chkKan_1"
        Me._chkKan_1.Size = New System.Drawing.Size(40, 24)
        Me._chkKan_1.TabIndex = 7
        Me._chkKan_1.Text = "1"
        '
        '_chkKan_2
        '
        Me._chkKan_2.Location = New System.Drawing.Point(232, 237)
        Me._chkKan_2.Name = "_chkKan_2"
        Me._chkKan_2.Size = New System.Drawing.Size(40, 24)
        Me._chkKan_2.TabIndex = 8
        Me._chkKan_2.Text = "2"
        '
        '_chkKan_3
        '
        Me._chkKan_3.Location = New System.Drawing.Point(274, 237)
        Me._chkKan_3.Name = "_chkKan_3"
        Me._chkKan_3.Size = New System.Drawing.Size(40, 24)
        Me._chkKan_3.TabIndex = 9
        Me._chkKan_3.Text = "3"
        '
        '_chkKan_4
        '
        Me._chkKan_4.Location = New System.Drawing.Point(316, 237)
        Me._chkKan_4.Name = "_chkKan_4"
        Me._chkKan_4.Size = New System.Drawing.Size(40, 24)
        Me._chkKan_4.TabIndex = 10
        Me._chkKan_4.Text = "4"
        '
        '_chkKan_5
        '
        Me._chkKan_5.Location = New System.Drawing.Point(358, 237)
        Me._chkKan_5.Name = "_chkKan_5"
        Me._chkKan_5.Size = New System.Drawing.Size(40, 24)
        Me._chkKan_5.TabIndex = 11
        Me._chkKan_5.Text = "5"
        '
        '_chkKan_0
        '
        Me._chkKan_0.Location = New System.Drawing.Point(400, 237)
        Me._chkKan_0.Name = "_chkKan_0"
        Me._chkKan_0.Size = New System.Drawing.Size(40, 24)
        Me._chkKan_0.TabIndex = 12
        Me._chkKan_0.Text = "Z"
        '
        'chkMark
        '
        Me.chkMark.Location = New System.Drawing.Point(190, 269)
        Me.chkMark.Name = "chkMark"
        Me.chkMark.Size = New System.Drawing.Size(250, 24)
        Me.chkMark.TabIndex = 13
        Me.chkMark.Text = "Markiert (Abruf)"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(12, 306)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(206, 33)
        Me.cmdOK.TabIndex = 14
        Me.cmdOK.Tag = "CLR"
        Me.cmdOK.Text = "&OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(234, 306)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(206, 33)
        Me.cmdCancel.TabIndex = 15
        Me.cmdCancel.Tag = "CLR"
        Me.cmdCancel.Text = "&Abbrechen"
        '
        'FrmKunEdit
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(452, 350)
        Me.Controls.Add(Me.lblKenn)
        Me.Controls.Add(Me.txtKenn)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblTelNr)
        Me.Controls.Add(Me.txtTelNr)
        Me.Controls.Add(Me.lblPass)
        Me.Controls.Add(Me.txtPass)
        Me.Controls.Add(Me.lblMIni)
        Me.Controls.Add(Me.udnMIni)
        Me.Controls.Add(Me.lblSr)
        Me.Controls.Add(Me.cboSr)
        Me.Controls.Add(Me.lblGer)
        Me.Controls.Add(Me.cboGer)
        Me.Controls.Add(Me.lblKan)
        Me.Controls.Add(Me._chkKan_1)
        Me.Controls.Add(Me._chkKan_2)
        Me.Controls.Add(Me._chkKan_3)
        Me.Controls.Add(Me._chkKan_4)
        Me.Controls.Add(Me._chkKan_5)
        Me.Controls.Add(Me._chkKan_0)
        Me.Controls.Add(Me.chkMark)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmKunEdit"
        Me.ShowInTaskbar = False
        Me.Text = "Kunde bearbeiten"
        CType(Me.udnMIni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
