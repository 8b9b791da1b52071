<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInterfaces
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		
		'Add any initialization after the InitializeComponent() call
		InitControls()
		MdiParent = basMain.MymdiVC
		basMain.MymdiVC.Show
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
    Public WithEvents _optTransfer_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optTransfer_0 As System.Windows.Forms.RadioButton
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    Public WithEvents _optSyncPC_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optSyncPC_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optSyncPC_0 As System.Windows.Forms.RadioButton
    Public WithEvents _cboVCBaudrate_2 As System.Windows.Forms.ComboBox
    Public WithEvents _cboVCBaudrate_1 As System.Windows.Forms.ComboBox
    Public WithEvents _cboVCBaudrate_0 As System.Windows.Forms.ComboBox
    Public WithEvents _lblInterfaceType_2 As System.Windows.Forms.Label
    Public WithEvents _lblInterfaceType_1 As System.Windows.Forms.Label
    Public WithEvents _lblInterfaceType_0 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdTransferCancel As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents lblPCSync As System.Windows.Forms.Label

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInterfaces))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me._optTransfer_1 = New System.Windows.Forms.RadioButton()
        Me._optTransfer_0 = New System.Windows.Forms.RadioButton()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me._optSyncPC_2 = New System.Windows.Forms.RadioButton()
        Me._optSyncPC_1 = New System.Windows.Forms.RadioButton()
        Me._optSyncPC_0 = New System.Windows.Forms.RadioButton()
        Me._cboVCBaudrate_2 = New System.Windows.Forms.ComboBox()
        Me._cboVCBaudrate_1 = New System.Windows.Forms.ComboBox()
        Me._cboVCBaudrate_0 = New System.Windows.Forms.ComboBox()
        Me.lblPCSync = New System.Windows.Forms.Label()
        Me._lblInterfaceType_2 = New System.Windows.Forms.Label()
        Me._lblInterfaceType_1 = New System.Windows.Forms.Label()
        Me._lblInterfaceType_0 = New System.Windows.Forms.Label()
        Me.cmdTransferCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me._optTransfer_1)
        Me.Frame2.Controls.Add(Me._optTransfer_0)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 192)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(309, 89)
        Me.Frame2.TabIndex = 2
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "IEC-Protokoll"
        '
        '_optTransfer_1
        '
        Me._optTransfer_1.BackColor = System.Drawing.SystemColors.Control
        Me._optTransfer_1.Checked = True
        Me._optTransfer_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optTransfer_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optTransfer_1.Location = New System.Drawing.Point(16, 24)
        Me._optTransfer_1.Name = "_optTransfer_1"
        Me._optTransfer_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optTransfer_1.Size = New System.Drawing.Size(220, 25)
        Me._optTransfer_1.TabIndex = 8
        Me._optTransfer_1.TabStop = True
        Me._optTransfer_1.Text = "Feste Baudrate"
        Me._optTransfer_1.UseVisualStyleBackColor = False
        '
        '_optTransfer_0
        '
        Me._optTransfer_0.BackColor = System.Drawing.SystemColors.Control
        Me._optTransfer_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optTransfer_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optTransfer_0.Location = New System.Drawing.Point(16, 56)
        Me._optTransfer_0.Name = "_optTransfer_0"
        Me._optTransfer_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optTransfer_0.Size = New System.Drawing.Size(220, 25)
        Me._optTransfer_0.TabIndex = 9
        Me._optTransfer_0.TabStop = True
        Me._optTransfer_0.Text = "Variable Baudrate"
        Me._optTransfer_0.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me._optSyncPC_2)
        Me.Frame1.Controls.Add(Me._optSyncPC_1)
        Me.Frame1.Controls.Add(Me._optSyncPC_0)
        Me.Frame1.Controls.Add(Me._cboVCBaudrate_2)
        Me.Frame1.Controls.Add(Me._cboVCBaudrate_1)
        Me.Frame1.Controls.Add(Me._cboVCBaudrate_0)
        Me.Frame1.Controls.Add(Me.lblPCSync)
        Me.Frame1.Controls.Add(Me._lblInterfaceType_2)
        Me.Frame1.Controls.Add(Me._lblInterfaceType_1)
        Me.Frame1.Controls.Add(Me._lblInterfaceType_0)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(309, 161)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Baudraten"
        '
        '_optSyncPC_2
        '
        Me._optSyncPC_2.BackColor = System.Drawing.SystemColors.Control
        Me._optSyncPC_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSyncPC_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optSyncPC_2.Location = New System.Drawing.Point(268, 119)
        Me._optSyncPC_2.Name = "_optSyncPC_2"
        Me._optSyncPC_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSyncPC_2.Size = New System.Drawing.Size(33, 25)
        Me._optSyncPC_2.TabIndex = 15
        Me._optSyncPC_2.TabStop = True
        Me._optSyncPC_2.UseVisualStyleBackColor = False
        '
        '_optSyncPC_1
        '
        Me._optSyncPC_1.BackColor = System.Drawing.SystemColors.Control
        Me._optSyncPC_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSyncPC_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optSyncPC_1.Location = New System.Drawing.Point(268, 82)
        Me._optSyncPC_1.Name = "_optSyncPC_1"
        Me._optSyncPC_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSyncPC_1.Size = New System.Drawing.Size(33, 25)
        Me._optSyncPC_1.TabIndex = 14
        Me._optSyncPC_1.TabStop = True
        Me._optSyncPC_1.UseVisualStyleBackColor = False
        '
        '_optSyncPC_0
        '
        Me._optSyncPC_0.BackColor = System.Drawing.SystemColors.Control
        Me._optSyncPC_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSyncPC_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optSyncPC_0.Location = New System.Drawing.Point(268, 45)
        Me._optSyncPC_0.Name = "_optSyncPC_0"
        Me._optSyncPC_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSyncPC_0.Size = New System.Drawing.Size(33, 25)
        Me._optSyncPC_0.TabIndex = 13
        Me._optSyncPC_0.TabStop = True
        Me._optSyncPC_0.UseVisualStyleBackColor = False
        '
        '_cboVCBaudrate_2
        '
        Me._cboVCBaudrate_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboVCBaudrate_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboVCBaudrate_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboVCBaudrate_2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboVCBaudrate_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboVCBaudrate_2.Location = New System.Drawing.Point(92, 121)
        Me._cboVCBaudrate_2.Name = "_cboVCBaudrate_2"
        Me._cboVCBaudrate_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboVCBaudrate_2.Size = New System.Drawing.Size(129, 30)
        Me._cboVCBaudrate_2.TabIndex = 7
        Me._cboVCBaudrate_2.Tag = "CLRH"
        '
        '_cboVCBaudrate_1
        '
        Me._cboVCBaudrate_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboVCBaudrate_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboVCBaudrate_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboVCBaudrate_1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboVCBaudrate_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboVCBaudrate_1.Location = New System.Drawing.Point(92, 84)
        Me._cboVCBaudrate_1.Name = "_cboVCBaudrate_1"
        Me._cboVCBaudrate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboVCBaudrate_1.Size = New System.Drawing.Size(129, 30)
        Me._cboVCBaudrate_1.TabIndex = 5
        Me._cboVCBaudrate_1.Tag = "CLRH"
        '
        '_cboVCBaudrate_0
        '
        Me._cboVCBaudrate_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboVCBaudrate_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboVCBaudrate_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboVCBaudrate_0.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboVCBaudrate_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboVCBaudrate_0.Location = New System.Drawing.Point(92, 47)
        Me._cboVCBaudrate_0.Name = "_cboVCBaudrate_0"
        Me._cboVCBaudrate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboVCBaudrate_0.Size = New System.Drawing.Size(129, 30)
        Me._cboVCBaudrate_0.TabIndex = 3
        Me._cboVCBaudrate_0.Tag = "CLRH"
        '
        'lblPCSync
        '
        Me.lblPCSync.BackColor = System.Drawing.SystemColors.Control
        Me.lblPCSync.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPCSync.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPCSync.Location = New System.Drawing.Point(236, 15)
        Me.lblPCSync.Name = "lblPCSync"
        Me.lblPCSync.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPCSync.Size = New System.Drawing.Size(89, 25)
        Me.lblPCSync.TabIndex = 12
        Me.lblPCSync.Tag = "CLR"
        Me.lblPCSync.Text = "Sync PC"
        '
        ' _lblInterfaceType_2
        '
        Me._lblInterfaceType_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblInterfaceType_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInterfaceType_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblInterfaceType_2.Location = New System.Drawing.Point(16, 124)
        Me._lblInterfaceType_2.Name = "_lblInterfaceType_2"
        Me._lblInterfaceType_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInterfaceType_2.Size = New System.Drawing.Size(137, 25)
        Me._lblInterfaceType_2.TabIndex = 8
        Me._lblInterfaceType_2.Tag = "CLR"
        Me._lblInterfaceType_2.Text = "TTL:"
        '
        ' _lblInterfaceType_1
        '
        Me._lblInterfaceType_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblInterfaceType_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInterfaceType_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblInterfaceType_1.Location = New System.Drawing.Point(16, 87)
        Me._lblInterfaceType_1.Name = "_lblInterfaceType_1"
        Me._lblInterfaceType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInterfaceType_1.Size = New System.Drawing.Size(137, 25)
        Me._lblInterfaceType_1.TabIndex = 6
        Me._lblInterfaceType_1.Tag = "CLR"
        Me._lblInterfaceType_1.Text = "CL:"
        '
        ' _lblInterfaceType_0
        '
        Me._lblInterfaceType_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblInterfaceType_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInterfaceType_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblInterfaceType_0.Location = New System.Drawing.Point(16, 50)
        Me._lblInterfaceType_0.Name = "_lblInterfaceType_0"
        Me._lblInterfaceType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInterfaceType_0.Size = New System.Drawing.Size(137, 25)
        Me._lblInterfaceType_0.TabIndex = 4
        Me._lblInterfaceType_0.Tag = "CLR"
        Me._lblInterfaceType_0.Text = "Optisch:"
        '
        'cmdTransferCancel
        '
        Me.cmdTransferCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTransferCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTransferCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdTransferCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTransferCancel.Location = New System.Drawing.Point(167, 288)
        Me.cmdTransferCancel.Name = "cmdTransferCancel"
        Me.cmdTransferCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTransferCancel.Size = New System.Drawing.Size(150, 33)
        Me.cmdTransferCancel.TabIndex = 11
        Me.cmdTransferCancel.Tag = "CLR"
        Me.cmdTransferCancel.Text = "&Abbrechen"
        Me.cmdTransferCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(8, 288)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(153, 33)
        Me.cmdOK.TabIndex = 10
        Me.cmdOK.Tag = "CLR"
        Me.cmdOK.Text = "&Übertragen"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'frmInterfaces
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdTransferCancel
        Me.ClientSize = New System.Drawing.Size(323, 325)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdTransferCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(217, 241)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInterfaces"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Me.Text = "VC-Schnittstellen"
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
