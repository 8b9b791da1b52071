<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransfer
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Call InitControls()
        MdiParent = MymdiVC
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
    Public WithEvents cboInterface As System.Windows.Forms.ComboBox
    Public WithEvents cboBaudrate As System.Windows.Forms.ComboBox
    Public WithEvents chkBluetooth As System.Windows.Forms.CheckBox
    Public WithEvents chkManuell As System.Windows.Forms.CheckBox
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblSchnittstelle As System.Windows.Forms.Label
    Friend WithEvents lblBaudrate As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboInterface = New System.Windows.Forms.ComboBox()
        Me.cboBaudrate = New System.Windows.Forms.ComboBox()
        Me.chkBluetooth = New System.Windows.Forms.CheckBox()
        Me.chkManuell = New System.Windows.Forms.CheckBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblSchnittstelle = New System.Windows.Forms.Label()
        Me.lblBaudrate = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblSchnittstelle
        '
        Me.lblSchnittstelle.BackColor = System.Drawing.Color.Transparent
        Me.lblSchnittstelle.Location = New System.Drawing.Point(13, 14)
        Me.lblSchnittstelle.Name = "lblSchnittstelle"
        Me.lblSchnittstelle.Size = New System.Drawing.Size(200, 22)
        Me.lblSchnittstelle.TabIndex = 10
        Me.lblSchnittstelle.Text = "Schnittstelle:"
        '
        'cboInterface
        '
        Me.cboInterface.BackColor = System.Drawing.SystemColors.Window
        Me.cboInterface.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInterface.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboInterface.Location = New System.Drawing.Point(230, 10)
        Me.cboInterface.Name = "cboInterface"
        Me.cboInterface.Size = New System.Drawing.Size(120, 30)
        Me.cboInterface.TabIndex = 1
        Me.cboInterface.Tag = "CLRH"
        '
        'lblBaudrate
        '
        Me.lblBaudrate.BackColor = System.Drawing.Color.Transparent
        Me.lblBaudrate.Location = New System.Drawing.Point(13, 50)
        Me.lblBaudrate.Name = "lblBaudrate"
        Me.lblBaudrate.Size = New System.Drawing.Size(200, 22)
        Me.lblBaudrate.TabIndex = 11
        Me.lblBaudrate.Text = "Baudrate:"
        '
        'cboBaudrate
        '
        Me.cboBaudrate.BackColor = System.Drawing.SystemColors.Window
        Me.cboBaudrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBaudrate.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBaudrate.Location = New System.Drawing.Point(230, 46)
        Me.cboBaudrate.Name = "cboBaudrate"
        Me.cboBaudrate.Size = New System.Drawing.Size(120, 30)
        Me.cboBaudrate.TabIndex = 2
        Me.cboBaudrate.Tag = "CLRH"
        '
        'chkBluetooth
        '
        Me.chkBluetooth.Location = New System.Drawing.Point(16, 86)
        Me.chkBluetooth.Name = "chkBluetooth"
        Me.chkBluetooth.Size = New System.Drawing.Size(334, 24)
        Me.chkBluetooth.TabIndex = 3
        Me.chkBluetooth.Text = "Bluetooth"
        '
        'chkManuell
        '
        Me.chkManuell.Location = New System.Drawing.Point(16, 114)
        Me.chkManuell.Name = "chkManuell"
        Me.chkManuell.Size = New System.Drawing.Size(334, 24)
        Me.chkManuell.TabIndex = 4
        Me.chkManuell.Text = "Manuell"
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Location = New System.Drawing.Point(12, 150)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(163, 33)
        Me.cmdSave.TabIndex = 5
        Me.cmdSave.Tag = "CLR"
        Me.cmdSave.Text = "&OK"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(187, 150)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(163, 33)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Tag = "CLR"
        Me.cmdCancel.Text = "&Abbrechen"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'frmTransfer
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(362, 194)
        Me.Controls.Add(Me.lblSchnittstelle)
        Me.Controls.Add(Me.cboInterface)
        Me.Controls.Add(Me.lblBaudrate)
        Me.Controls.Add(Me.cboBaudrate)
        Me.Controls.Add(Me.chkBluetooth)
        Me.Controls.Add(Me.chkManuell)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdCancel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTransfer"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "PC-Schnittstelle"
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
