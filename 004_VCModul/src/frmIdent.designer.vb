<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIdent
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        InitControls()
		'MDI-Form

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
    Public WithEvents txtMessnr As System.Windows.Forms.TextBox
    Public WithEvents txtPLZ As System.Windows.Forms.TextBox
    Public WithEvents txtBetreiber As System.Windows.Forms.TextBox
    Public WithEvents txtLand As System.Windows.Forms.TextBox
    Public WithEvents txtVVOSCALENUMBER As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lbvVVOCUSTOMERNUMBER As System.Windows.Forms.Label
    Public WithEvents lblVVOSCALENUMBER As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents txtMesurePlace As System.Windows.Forms.TextBox
    Public WithEvents txtCustomerCode As System.Windows.Forms.TextBox
    Public WithEvents lblMesurePlace As System.Windows.Forms.Label
    Public WithEvents lblCustomerNo As System.Windows.Forms.Label
    Public WithEvents cntMeasurePlace As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIdent))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.txtMessnr = New System.Windows.Forms.TextBox
        Me.txtPLZ = New System.Windows.Forms.TextBox
        Me.txtBetreiber = New System.Windows.Forms.TextBox
        Me.txtLand = New System.Windows.Forms.TextBox
        Me.txtVVOSCALENUMBER = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbvVVOCUSTOMERNUMBER = New System.Windows.Forms.Label
        Me.lblVVOSCALENUMBER = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cntMeasurePlace = New System.Windows.Forms.GroupBox
        Me.txtMesurePlace = New System.Windows.Forms.TextBox
        Me.txtCustomerCode = New System.Windows.Forms.TextBox
        Me.lblMesurePlace = New System.Windows.Forms.Label
        Me.lblCustomerNo = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.cmdOK = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Frame1.SuspendLayout()
        Me.cntMeasurePlace.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtMessnr)
        Me.Frame1.Controls.Add(Me.txtPLZ)
        Me.Frame1.Controls.Add(Me.txtBetreiber)
        Me.Frame1.Controls.Add(Me.txtLand)
        Me.Frame1.Controls.Add(Me.txtVVOSCALENUMBER)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.lbvVVOCUSTOMERNUMBER)
        Me.Frame1.Controls.Add(Me.lblVVOSCALENUMBER)
        Me.Frame1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(10, 97)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(443, 111)
        Me.Frame1.TabIndex = 10
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "VV-Nummern"
        '
        'txtMessnr
        '
        Me.txtMessnr.AcceptsReturn = True
        Me.txtMessnr.BackColor = System.Drawing.SystemColors.Window
        Me.txtMessnr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMessnr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMessnr.Location = New System.Drawing.Point(148, 48)
        Me.txtMessnr.MaxLength = 20
        Me.txtMessnr.Name = "txtMessnr"
        Me.txtMessnr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMessnr.Size = New System.Drawing.Size(185, 24)
        Me.txtMessnr.TabIndex = 5
        Me.txtMessnr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPLZ
        '
        Me.txtPLZ.AcceptsReturn = True
        Me.txtPLZ.BackColor = System.Drawing.SystemColors.Window
        Me.txtPLZ.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPLZ.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPLZ.Location = New System.Drawing.Point(74, 48)
        Me.txtPLZ.MaxLength = 5
        Me.txtPLZ.Name = "txtPLZ"
        Me.txtPLZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPLZ.Size = New System.Drawing.Size(57, 24)
        Me.txtPLZ.TabIndex = 4
        Me.txtPLZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBetreiber
        '
        Me.txtBetreiber.AcceptsReturn = True
        Me.txtBetreiber.BackColor = System.Drawing.SystemColors.Window
        Me.txtBetreiber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBetreiber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBetreiber.Location = New System.Drawing.Point(354, 48)
        Me.txtBetreiber.MaxLength = 6
        Me.txtBetreiber.Name = "txtBetreiber"
        Me.txtBetreiber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBetreiber.Size = New System.Drawing.Size(81, 24)
        Me.txtBetreiber.TabIndex = 6
        Me.txtBetreiber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLand
        '
        Me.txtLand.AcceptsReturn = True
        Me.txtLand.BackColor = System.Drawing.SystemColors.Window
        Me.txtLand.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLand.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLand.Location = New System.Drawing.Point(16, 48)
        Me.txtLand.MaxLength = 2
        Me.txtLand.Name = "txtLand"
        Me.txtLand.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLand.Size = New System.Drawing.Size(33, 24)
        Me.txtLand.TabIndex = 3
        Me.txtLand.Tag = "CLR VVOCUSTOMERNUMBER "
        Me.txtLand.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVVOSCALENUMBER
        '
        Me.txtVVOSCALENUMBER.AcceptsReturn = True
        Me.txtVVOSCALENUMBER.BackColor = System.Drawing.SystemColors.Window
        Me.txtVVOSCALENUMBER.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVVOSCALENUMBER.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVVOSCALENUMBER.Location = New System.Drawing.Point(148, 76)
        Me.txtVVOSCALENUMBER.MaxLength = 20
        Me.txtVVOSCALENUMBER.Name = "txtVVOSCALENUMBER"
        Me.txtVVOSCALENUMBER.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVVOSCALENUMBER.Size = New System.Drawing.Size(185, 24)
        Me.txtVVOSCALENUMBER.TabIndex = 7
        Me.txtVVOSCALENUMBER.Tag = "CLR VVOSCALENUMBER "
        Me.txtVVOSCALENUMBER.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(145, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(188, 25)
        Me.Label3.TabIndex = 18
        Me.Label3.Tag = "CLR"
        Me.Label3.Text = "Messstellennummer"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(71, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(75, 25)
        Me.Label2.TabIndex = 17
        Me.Label2.Tag = "CLR"
        Me.Label2.Text = "PLZ"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(352, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(89, 25)
        Me.Label1.TabIndex = 16
        Me.Label1.Tag = "CLR"
        Me.Label1.Text = "Betreiber"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbvVVOCUSTOMERNUMBER
        '
        Me.lbvVVOCUSTOMERNUMBER.BackColor = System.Drawing.SystemColors.Control
        Me.lbvVVOCUSTOMERNUMBER.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbvVVOCUSTOMERNUMBER.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbvVVOCUSTOMERNUMBER.Location = New System.Drawing.Point(13, 20)
        Me.lbvVVOCUSTOMERNUMBER.Name = "lbvVVOCUSTOMERNUMBER"
        Me.lbvVVOCUSTOMERNUMBER.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbvVVOCUSTOMERNUMBER.Size = New System.Drawing.Size(49, 25)
        Me.lbvVVOCUSTOMERNUMBER.TabIndex = 15
        Me.lbvVVOCUSTOMERNUMBER.Tag = "CLR"
        Me.lbvVVOCUSTOMERNUMBER.Text = "Land"
        Me.lbvVVOCUSTOMERNUMBER.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVVOSCALENUMBER
        '
        Me.lblVVOSCALENUMBER.BackColor = System.Drawing.SystemColors.Control
        Me.lblVVOSCALENUMBER.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVVOSCALENUMBER.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVVOSCALENUMBER.Location = New System.Drawing.Point(16, 75)
        Me.lblVVOSCALENUMBER.Name = "lblVVOSCALENUMBER"
        Me.lblVVOSCALENUMBER.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVVOSCALENUMBER.Size = New System.Drawing.Size(161, 25)
        Me.lblVVOSCALENUMBER.TabIndex = 10
        Me.lblVVOSCALENUMBER.Tag = "CLR"
        Me.lblVVOSCALENUMBER.Text = "VV-Tarifnummer:"
        Me.lblVVOSCALENUMBER.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(10, 10)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(205, 35)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Tag = "CLR"
        Me.cmdCancel.Text = "&Abbrechen"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cntMeasurePlace
        '
        Me.cntMeasurePlace.BackColor = System.Drawing.SystemColors.Control
        Me.cntMeasurePlace.Controls.Add(Me.txtMesurePlace)
        Me.cntMeasurePlace.Controls.Add(Me.txtCustomerCode)
        Me.cntMeasurePlace.Controls.Add(Me.lblMesurePlace)
        Me.cntMeasurePlace.Controls.Add(Me.lblCustomerNo)
        Me.cntMeasurePlace.Dock = System.Windows.Forms.DockStyle.Top
        Me.cntMeasurePlace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntMeasurePlace.Location = New System.Drawing.Point(10, 10)
        Me.cntMeasurePlace.Name = "cntMeasurePlace"
        Me.cntMeasurePlace.Padding = New System.Windows.Forms.Padding(0)
        Me.cntMeasurePlace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntMeasurePlace.Size = New System.Drawing.Size(443, 87)
        Me.cntMeasurePlace.TabIndex = 0
        Me.cntMeasurePlace.TabStop = False
        Me.cntMeasurePlace.Tag = "CLR"
        Me.cntMeasurePlace.Text = "Messort"
        '
        'txtMesurePlace
        '
        Me.txtMesurePlace.AcceptsReturn = True
        Me.txtMesurePlace.BackColor = System.Drawing.SystemColors.Window
        Me.txtMesurePlace.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMesurePlace.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMesurePlace.Location = New System.Drawing.Point(148, 54)
        Me.txtMesurePlace.MaxLength = 14
        Me.txtMesurePlace.Name = "txtMesurePlace"
        Me.txtMesurePlace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMesurePlace.Size = New System.Drawing.Size(185, 24)
        Me.txtMesurePlace.TabIndex = 2
        Me.txtMesurePlace.Tag = "CLR MEASUREPLACE "
        Me.txtMesurePlace.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCustomerCode
        '
        Me.txtCustomerCode.AcceptsReturn = True
        Me.txtCustomerCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtCustomerCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCustomerCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCustomerCode.Location = New System.Drawing.Point(148, 24)
        Me.txtCustomerCode.MaxLength = 14
        Me.txtCustomerCode.Name = "txtCustomerCode"
        Me.txtCustomerCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCustomerCode.Size = New System.Drawing.Size(185, 24)
        Me.txtCustomerCode.TabIndex = 1
        Me.txtCustomerCode.Tag = "CLR CUSTOMERCODE "
        Me.txtCustomerCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMesurePlace
        '
        Me.lblMesurePlace.BackColor = System.Drawing.SystemColors.Control
        Me.lblMesurePlace.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMesurePlace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMesurePlace.Location = New System.Drawing.Point(16, 53)
        Me.lblMesurePlace.Name = "lblMesurePlace"
        Me.lblMesurePlace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMesurePlace.Size = New System.Drawing.Size(161, 25)
        Me.lblMesurePlace.TabIndex = 5
        Me.lblMesurePlace.Tag = "CLR"
        Me.lblMesurePlace.Text = "Messstelle:"
        Me.lblMesurePlace.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCustomerNo
        '
        Me.lblCustomerNo.BackColor = System.Drawing.SystemColors.Control
        Me.lblCustomerNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustomerNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCustomerNo.Location = New System.Drawing.Point(16, 23)
        Me.lblCustomerNo.Name = "lblCustomerNo"
        Me.lblCustomerNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustomerNo.Size = New System.Drawing.Size(161, 25)
        Me.lblCustomerNo.TabIndex = 4
        Me.lblCustomerNo.Tag = "CLR"
        Me.lblCustomerNo.Text = "Kundennummer:"
        Me.lblCustomerNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(10, 209)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(443, 45)
        Me.Panel1.TabIndex = 20
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.cmdOK)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(10, 10, 0, 0)
        Me.Panel3.Size = New System.Drawing.Size(228, 45)
        Me.Panel3.TabIndex = 22
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(10, 10)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(218, 35)
        Me.cmdOK.TabIndex = 8
        Me.cmdOK.Tag = "CLR"
        Me.cmdOK.Text = "&Übertragen"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.cmdCancel)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(228, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(10, 10, 0, 0)
        Me.Panel2.Size = New System.Drawing.Size(215, 45)
        Me.Panel2.TabIndex = 23
        '
        'frmIdent
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(463, 264)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cntMeasurePlace)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(71, 84)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmIdent"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Identitäts-Parameter"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.cntMeasurePlace.ResumeLayout(False)
        Me.cntMeasurePlace.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

	End Sub
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Public WithEvents cmdOK As System.Windows.Forms.Button
#End Region
End Class
