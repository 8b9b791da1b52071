Partial Class frmChannelSettings
    Inherits System.Windows.Forms.Form

#Region "Windows-Form-Designer generierter Code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChannelSettings))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cntInputChannel = New System.Windows.Forms.GroupBox()
        Me.fraCRCOffset = New System.Windows.Forms.Panel()
        Me.optHex = New System.Windows.Forms.RadioButton()
        Me.optDec = New System.Windows.Forms.RadioButton()
        Me.txtCRCOffset = New System.Windows.Forms.TextBox()
        Me.lblCRCOffset = New System.Windows.Forms.Label()
        Me.fraEncoderAccessRate = New System.Windows.Forms.Panel()
        Me.udEncDigits = New System.Windows.Forms.NumericUpDown()
        Me.cboEncAccessRate = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.fraIGVref = New System.Windows.Forms.Panel()
        Me.txtVrefDebounceTime = New System.Windows.Forms.TextBox()
        Me.txtCounterVref = New System.Windows.Forms.TextBox()
        Me.cboInputVref = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.fraEncVref = New System.Windows.Forms.Panel()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.lblEinhQMaxVRef = New System.Windows.Forms.Label()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.txtQMaxVRef = New System.Windows.Forms.TextBox()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.txtVRefTimeOut = New System.Windows.Forms.TextBox()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.lblQMaxVRef = New System.Windows.Forms.Label()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboInputTypeVRef = New System.Windows.Forms.ComboBox()
        Me.lblKanal2 = New System.Windows.Forms.Label()
        Me.fraIGVb = New System.Windows.Forms.Panel()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.cboInputVb = New System.Windows.Forms.ComboBox()
        Me.txtCounterVb = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblInputVbUnit = New System.Windows.Forms.Label()
        Me.lblCounterTypVb = New System.Windows.Forms.Label()
        Me.lblInputKindOfImpulsion = New System.Windows.Forms.Label()
        Me.lblCounterTypMax = New System.Windows.Forms.Label()
        Me.fraEncVb = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.txtQMaxVb = New System.Windows.Forms.TextBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.txtVbTimeOut = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.lblTimeOut = New System.Windows.Forms.Label()
        Me.cboInputTypeVB = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblInputType = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmdChannelSettingsCancel = New System.Windows.Forms.Button()
        Me.cmdChannelSettingsOK = New System.Windows.Forms.Button()
        Me.cntZmax = New System.Windows.Forms.Panel()
        Me.txtZmax = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cntOutputChannel = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblOutputChannel = New System.Windows.Forms.Label()
        Me.lblOutputKindOfImpulsion = New System.Windows.Forms.Label()
        Me.lblOutputImpulsionValue = New System.Windows.Forms.Label()
        Me._udOffPeriod_3 = New System.Windows.Forms.NumericUpDown()
        Me._udOnPeriod_3 = New System.Windows.Forms.NumericUpDown()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me._cmdMask_3 = New System.Windows.Forms.Button()
        Me._cboImpulsionValue_3 = New System.Windows.Forms.ComboBox()
        Me._cboImpulsionFunction_3 = New System.Windows.Forms.ComboBox()
        Me.lblOutputChannel4 = New System.Windows.Forms.Label()
        Me._udOffPeriod_2 = New System.Windows.Forms.NumericUpDown()
        Me._udOnPeriod_2 = New System.Windows.Forms.NumericUpDown()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me._cmdMask_2 = New System.Windows.Forms.Button()
        Me._cboImpulsionValue_2 = New System.Windows.Forms.ComboBox()
        Me._cboImpulsionFunction_2 = New System.Windows.Forms.ComboBox()
        Me.lblOutputChannel3 = New System.Windows.Forms.Label()
        Me._udOffPeriod_1 = New System.Windows.Forms.NumericUpDown()
        Me._udOnPeriod_1 = New System.Windows.Forms.NumericUpDown()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me._cmdMask_1 = New System.Windows.Forms.Button()
        Me._cboImpulsionValue_1 = New System.Windows.Forms.ComboBox()
        Me._cboImpulsionFunction_1 = New System.Windows.Forms.ComboBox()
        Me.lblOutputChannel2 = New System.Windows.Forms.Label()
        Me._udOffPeriod_0 = New System.Windows.Forms.NumericUpDown()
        Me._udOnPeriod_0 = New System.Windows.Forms.NumericUpDown()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me._cmdMask_0 = New System.Windows.Forms.Button()
        Me._cboImpulsionValue_0 = New System.Windows.Forms.ComboBox()
        Me._cboImpulsionFunction_0 = New System.Windows.Forms.ComboBox()
        Me.lblOutputChannel1 = New System.Windows.Forms.Label()
        Me._lblOutputImpulsionValueUnit_3 = New System.Windows.Forms.Label()
        Me._lblOutputImpulsionValueUnit_2 = New System.Windows.Forms.Label()
        Me._lblOutputImpulsionValueUnit_1 = New System.Windows.Forms.Label()
        Me._lblOutputImpulsionValueUnit_0 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.pnlOutputChannel = New System.Windows.Forms.Panel()
        Me.pnlInputChannel = New System.Windows.Forms.Panel()
        Me.cntInputChannel.SuspendLayout()
        Me.fraCRCOffset.SuspendLayout()
        Me.fraEncoderAccessRate.SuspendLayout()
        CType(Me.udEncDigits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraIGVref.SuspendLayout()
        Me.fraEncVref.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.fraIGVb.SuspendLayout()
        Me.fraEncVb.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.cntZmax.SuspendLayout()
        Me.cntOutputChannel.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me._udOffPeriod_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._udOnPeriod_3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me._udOffPeriod_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._udOnPeriod_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me._udOffPeriod_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._udOnPeriod_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me._udOffPeriod_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._udOnPeriod_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.pnlOutputChannel.SuspendLayout()
        Me.pnlInputChannel.SuspendLayout()
        Me.SuspendLayout()
        '
        'cntInputChannel
        '
        Me.cntInputChannel.BackColor = System.Drawing.SystemColors.Control
        Me.cntInputChannel.Controls.Add(Me.fraCRCOffset)
        Me.cntInputChannel.Controls.Add(Me.fraEncoderAccessRate)
        Me.cntInputChannel.Controls.Add(Me.fraIGVref)
        Me.cntInputChannel.Controls.Add(Me.fraEncVref)
        Me.cntInputChannel.Controls.Add(Me.cboInputTypeVRef)
        Me.cntInputChannel.Controls.Add(Me.lblKanal2)
        Me.cntInputChannel.Controls.Add(Me.fraIGVb)
        Me.cntInputChannel.Controls.Add(Me.fraEncVb)
        Me.cntInputChannel.Controls.Add(Me.cboInputTypeVB)
        Me.cntInputChannel.Controls.Add(Me.Label11)
        Me.cntInputChannel.Controls.Add(Me.lblInputType)
        Me.cntInputChannel.Controls.Add(Me.Label10)
        Me.cntInputChannel.Dock = System.Windows.Forms.DockStyle.Top
        Me.cntInputChannel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntInputChannel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntInputChannel.Location = New System.Drawing.Point(10, 10)
        Me.cntInputChannel.Name = "cntInputChannel"
        Me.cntInputChannel.Padding = New System.Windows.Forms.Padding(0)
        Me.cntInputChannel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntInputChannel.Size = New System.Drawing.Size(744, 217)
        Me.cntInputChannel.TabIndex = 0
        Me.cntInputChannel.TabStop = False
        Me.cntInputChannel.Tag = "CLR"
        Me.cntInputChannel.Text = "Eingangskanäle "
        '
        'fraCRCOffset
        '
        Me.fraCRCOffset.BackColor = System.Drawing.SystemColors.Control
        Me.fraCRCOffset.Controls.Add(Me.optHex)
        Me.fraCRCOffset.Controls.Add(Me.optDec)
        Me.fraCRCOffset.Controls.Add(Me.txtCRCOffset)
        Me.fraCRCOffset.Controls.Add(Me.lblCRCOffset)
        Me.fraCRCOffset.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraCRCOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCRCOffset.Location = New System.Drawing.Point(415, 98)
        Me.fraCRCOffset.Name = "fraCRCOffset"
        Me.fraCRCOffset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCRCOffset.Size = New System.Drawing.Size(273, 70)
        Me.fraCRCOffset.TabIndex = 4
        Me.fraCRCOffset.Visible = False
        '
        'optHex
        '
        Me.optHex.BackColor = System.Drawing.SystemColors.Control
        Me.optHex.Cursor = System.Windows.Forms.Cursors.Default
        Me.optHex.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optHex.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optHex.Location = New System.Drawing.Point(112, 39)
        Me.optHex.Name = "optHex"
        Me.optHex.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optHex.Size = New System.Drawing.Size(97, 25)
        Me.optHex.TabIndex = 98
        Me.optHex.TabStop = True
        Me.optHex.Text = "Hex"
        Me.optHex.UseVisualStyleBackColor = False
        '
        'optDec
        '
        Me.optDec.BackColor = System.Drawing.SystemColors.Control
        Me.optDec.Checked = True
        Me.optDec.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDec.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDec.Location = New System.Drawing.Point(112, 15)
        Me.optDec.Name = "optDec"
        Me.optDec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDec.Size = New System.Drawing.Size(97, 25)
        Me.optDec.TabIndex = 97
        Me.optDec.TabStop = True
        Me.optDec.Text = "Dezimal"
        Me.optDec.UseVisualStyleBackColor = False
        '
        'txtCRCOffset
        '
        Me.txtCRCOffset.AcceptsReturn = True
        Me.txtCRCOffset.BackColor = System.Drawing.SystemColors.Window
        Me.txtCRCOffset.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCRCOffset.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCRCOffset.Location = New System.Drawing.Point(0, 32)
        Me.txtCRCOffset.MaxLength = 4
        Me.txtCRCOffset.Name = "txtCRCOffset"
        Me.txtCRCOffset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCRCOffset.Size = New System.Drawing.Size(57, 24)
        Me.txtCRCOffset.TabIndex = 96
        Me.txtCRCOffset.Tag = "CRCOFFSET"
        Me.txtCRCOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCRCOffset
        '
        Me.lblCRCOffset.BackColor = System.Drawing.SystemColors.Control
        Me.lblCRCOffset.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCRCOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCRCOffset.Location = New System.Drawing.Point(0, 0)
        Me.lblCRCOffset.Name = "lblCRCOffset"
        Me.lblCRCOffset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCRCOffset.Size = New System.Drawing.Size(111, 30)
        Me.lblCRCOffset.TabIndex = 95
        Me.lblCRCOffset.Tag = "CLR"
        Me.lblCRCOffset.Text = "CRC-Offset:"
        '
        'fraEncoderAccessRate
        '
        Me.fraEncoderAccessRate.BackColor = System.Drawing.SystemColors.Control
        Me.fraEncoderAccessRate.Controls.Add(Me.udEncDigits)
        Me.fraEncoderAccessRate.Controls.Add(Me.cboEncAccessRate)
        Me.fraEncoderAccessRate.Controls.Add(Me.Label6)
        Me.fraEncoderAccessRate.Controls.Add(Me.Label4)
        Me.fraEncoderAccessRate.Controls.Add(Me.Label2)
        Me.fraEncoderAccessRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraEncoderAccessRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraEncoderAccessRate.Location = New System.Drawing.Point(16, 168)
        Me.fraEncoderAccessRate.Name = "fraEncoderAccessRate"
        Me.fraEncoderAccessRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraEncoderAccessRate.Size = New System.Drawing.Size(672, 41)
        Me.fraEncoderAccessRate.TabIndex = 50
        '
        'udEncDigits
        '
        Me.udEncDigits.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.udEncDigits.Location = New System.Drawing.Point(551, 11)
        Me.udEncDigits.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.udEncDigits.Minimum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.udEncDigits.Name = "udEncDigits"
        Me.udEncDigits.Size = New System.Drawing.Size(82, 24)
        Me.udEncDigits.TabIndex = 12
        Me.udEncDigits.Tag = "ENCDIGITS"
        Me.udEncDigits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udEncDigits.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'cboEncAccessRate
        '
        Me.cboEncAccessRate.BackColor = System.Drawing.SystemColors.Window
        Me.cboEncAccessRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEncAccessRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEncAccessRate.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEncAccessRate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEncAccessRate.Location = New System.Drawing.Point(239, 8)
        Me.cboEncAccessRate.Name = "cboEncAccessRate"
        Me.cboEncAccessRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEncAccessRate.Size = New System.Drawing.Size(73, 30)
        Me.cboEncAccessRate.TabIndex = 11
        Me.cboEncAccessRate.Tag = "ENCODERACCESSRATE"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(398, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(153, 25)
        Me.Label6.TabIndex = 103
        Me.Label6.Tag = "CLR"
        Me.Label6.Text = "Stellenzahl Encoder:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(322, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(25, 25)
        Me.Label4.TabIndex = 81
        Me.Label4.Tag = "CLR"
        Me.Label4.Text = "s"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(69, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(155, 25)
        Me.Label2.TabIndex = 79
        Me.Label2.Tag = "CLR"
        Me.Label2.Text = "Leserate für Encoder:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraIGVref
        '
        Me.fraIGVref.BackColor = System.Drawing.SystemColors.Control
        Me.fraIGVref.Controls.Add(Me.txtVrefDebounceTime)
        Me.fraIGVref.Controls.Add(Me.txtCounterVref)
        Me.fraIGVref.Controls.Add(Me.cboInputVref)
        Me.fraIGVref.Controls.Add(Me.Label30)
        Me.fraIGVref.Controls.Add(Me.Label28)
        Me.fraIGVref.Controls.Add(Me.Label16)
        Me.fraIGVref.Controls.Add(Me.Label15)
        Me.fraIGVref.Controls.Add(Me.Label14)
        Me.fraIGVref.Controls.Add(Me.Label13)
        Me.fraIGVref.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraIGVref.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraIGVref.Location = New System.Drawing.Point(255, 97)
        Me.fraIGVref.Name = "fraIGVref"
        Me.fraIGVref.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraIGVref.Size = New System.Drawing.Size(460, 70)
        Me.fraIGVref.TabIndex = 4
        '
        'txtVrefDebounceTime
        '
        Me.txtVrefDebounceTime.AcceptsReturn = True
        Me.txtVrefDebounceTime.BackColor = System.Drawing.SystemColors.Window
        Me.txtVrefDebounceTime.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVrefDebounceTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVrefDebounceTime.Location = New System.Drawing.Point(160, 33)
        Me.txtVrefDebounceTime.MaxLength = 0
        Me.txtVrefDebounceTime.Name = "txtVrefDebounceTime"
        Me.txtVrefDebounceTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVrefDebounceTime.Size = New System.Drawing.Size(55, 24)
        Me.txtVrefDebounceTime.TabIndex = 6
        Me.txtVrefDebounceTime.TabStop = False
        Me.txtVrefDebounceTime.Tag = "VREFDEBOUNCETIME"
        Me.txtVrefDebounceTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCounterVref
        '
        Me.txtCounterVref.AcceptsReturn = True
        Me.txtCounterVref.BackColor = System.Drawing.SystemColors.Window
        Me.txtCounterVref.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCounterVref.Enabled = False
        Me.txtCounterVref.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCounterVref.Location = New System.Drawing.Point(310, 33)
        Me.txtCounterVref.MaxLength = 0
        Me.txtCounterVref.Name = "txtCounterVref"
        Me.txtCounterVref.ReadOnly = True
        Me.txtCounterVref.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCounterVref.Size = New System.Drawing.Size(81, 24)
        Me.txtCounterVref.TabIndex = 33
        Me.txtCounterVref.TabStop = False
        Me.txtCounterVref.Tag = "C"
        Me.txtCounterVref.Text = "16000"
        Me.txtCounterVref.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboInputVref
        '
        Me.cboInputVref.BackColor = System.Drawing.SystemColors.Window
        Me.cboInputVref.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboInputVref.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInputVref.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboInputVref.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboInputVref.Location = New System.Drawing.Point(0, 30)
        Me.cboInputVref.Name = "cboInputVref"
        Me.cboInputVref.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboInputVref.Size = New System.Drawing.Size(75, 30)
        Me.cboInputVref.TabIndex = 5
        Me.cboInputVref.Tag = "CLRH IMPULSIONVALUEVREF"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(220, 33)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(49, 25)
        Me.Label30.TabIndex = 92
        Me.Label30.Tag = "CLR"
        Me.Label30.Text = "ms"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(160, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(114, 25)
        Me.Label28.TabIndex = 88
        Me.Label28.Tag = "CLR"
        Me.Label28.Text = "Entprellzeit:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(280, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(140, 25)
        Me.Label16.TabIndex = 49
        Me.Label16.Tag = "CLR"
        Me.Label16.Text = "Max. Zählergröße"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(0, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(120, 30)
        Me.Label15.TabIndex = 48
        Me.Label15.Tag = "CLR"
        Me.Label15.Text = "Impulswertigkeit"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(280, 33)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(25, 25)
        Me.Label14.TabIndex = 47
        Me.Label14.Tag = "CLR"
        Me.Label14.Text = "G:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(80, 30)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(80, 30)
        Me.Label13.TabIndex = 46
        Me.Label13.Tag = "CLR"
        Me.Label13.Text = "m³/imp"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraEncVref
        '
        Me.fraEncVref.Controls.Add(Me.Panel21)
        Me.fraEncVref.Controls.Add(Me.Panel22)
        Me.fraEncVref.Controls.Add(Me.Panel23)
        Me.fraEncVref.Controls.Add(Me.Panel24)
        Me.fraEncVref.Controls.Add(Me.Panel25)
        Me.fraEncVref.Location = New System.Drawing.Point(255, 97)
        Me.fraEncVref.Name = "fraEncVref"
        Me.fraEncVref.Size = New System.Drawing.Size(396, 70)
        Me.fraEncVref.TabIndex = 53
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.lblEinhQMaxVRef)
        Me.Panel21.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel21.Location = New System.Drawing.Point(220, 34)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(80, 36)
        Me.Panel21.TabIndex = 5
        '
        'lblEinhQMaxVRef
        '
        Me.lblEinhQMaxVRef.BackColor = System.Drawing.SystemColors.Control
        Me.lblEinhQMaxVRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEinhQMaxVRef.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblEinhQMaxVRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEinhQMaxVRef.Location = New System.Drawing.Point(0, 0)
        Me.lblEinhQMaxVRef.Name = "lblEinhQMaxVRef"
        Me.lblEinhQMaxVRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEinhQMaxVRef.Size = New System.Drawing.Size(57, 36)
        Me.lblEinhQMaxVRef.TabIndex = 86
        Me.lblEinhQMaxVRef.Tag = "CLR"
        Me.lblEinhQMaxVRef.Text = "m3/h"
        Me.lblEinhQMaxVRef.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.txtQMaxVRef)
        Me.Panel22.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel22.Location = New System.Drawing.Point(160, 34)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(60, 36)
        Me.Panel22.TabIndex = 4
        '
        'txtQMaxVRef
        '
        Me.txtQMaxVRef.AcceptsReturn = True
        Me.txtQMaxVRef.BackColor = System.Drawing.SystemColors.Window
        Me.txtQMaxVRef.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtQMaxVRef.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtQMaxVRef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtQMaxVRef.Location = New System.Drawing.Point(0, 0)
        Me.txtQMaxVRef.MaxLength = 0
        Me.txtQMaxVRef.Name = "txtQMaxVRef"
        Me.txtQMaxVRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQMaxVRef.Size = New System.Drawing.Size(56, 24)
        Me.txtQMaxVRef.TabIndex = 10
        Me.txtQMaxVRef.TabStop = False
        Me.txtQMaxVRef.Tag = "QMAXVREF"
        Me.txtQMaxVRef.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel23
        '
        Me.Panel23.Controls.Add(Me.Label7)
        Me.Panel23.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel23.Location = New System.Drawing.Point(80, 34)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(80, 36)
        Me.Panel23.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(25, 36)
        Me.Label7.TabIndex = 37
        Me.Label7.Tag = "CLR"
        Me.Label7.Text = "s"
        '
        'Panel24
        '
        Me.Panel24.Controls.Add(Me.txtVRefTimeOut)
        Me.Panel24.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel24.Location = New System.Drawing.Point(0, 34)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(80, 36)
        Me.Panel24.TabIndex = 2
        '
        'txtVRefTimeOut
        '
        Me.txtVRefTimeOut.AcceptsReturn = True
        Me.txtVRefTimeOut.BackColor = System.Drawing.SystemColors.Window
        Me.txtVRefTimeOut.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVRefTimeOut.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtVRefTimeOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVRefTimeOut.Location = New System.Drawing.Point(0, 0)
        Me.txtVRefTimeOut.MaxLength = 0
        Me.txtVRefTimeOut.Name = "txtVRefTimeOut"
        Me.txtVRefTimeOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVRefTimeOut.Size = New System.Drawing.Size(73, 24)
        Me.txtVRefTimeOut.TabIndex = 9
        Me.txtVRefTimeOut.Tag = "C VREFENCTIMEOUT"
        Me.txtVRefTimeOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel25
        '
        Me.Panel25.Controls.Add(Me.Panel26)
        Me.Panel25.Controls.Add(Me.Panel27)
        Me.Panel25.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel25.Location = New System.Drawing.Point(0, 0)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(396, 34)
        Me.Panel25.TabIndex = 0
        '
        'Panel26
        '
        Me.Panel26.Controls.Add(Me.lblQMaxVRef)
        Me.Panel26.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel26.Location = New System.Drawing.Point(160, 0)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(220, 34)
        Me.Panel26.TabIndex = 2
        '
        'lblQMaxVRef
        '
        Me.lblQMaxVRef.BackColor = System.Drawing.SystemColors.Control
        Me.lblQMaxVRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblQMaxVRef.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblQMaxVRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblQMaxVRef.Location = New System.Drawing.Point(0, 0)
        Me.lblQMaxVRef.Name = "lblQMaxVRef"
        Me.lblQMaxVRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblQMaxVRef.Size = New System.Drawing.Size(220, 34)
        Me.lblQMaxVRef.TabIndex = 87
        Me.lblQMaxVRef.Tag = "CLR"
        Me.lblQMaxVRef.Text = "Maximaler Durchfluss:"
        Me.lblQMaxVRef.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel27
        '
        Me.Panel27.Controls.Add(Me.Label9)
        Me.Panel27.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel27.Location = New System.Drawing.Point(0, 0)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(160, 34)
        Me.Panel27.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(160, 34)
        Me.Label9.TabIndex = 38
        Me.Label9.Tag = "CLR"
        Me.Label9.Text = "Timeout:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboInputTypeVRef
        '
        Me.cboInputTypeVRef.BackColor = System.Drawing.SystemColors.Window
        Me.cboInputTypeVRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboInputTypeVRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInputTypeVRef.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboInputTypeVRef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboInputTypeVRef.Location = New System.Drawing.Point(88, 128)
        Me.cboInputTypeVRef.Name = "cboInputTypeVRef"
        Me.cboInputTypeVRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboInputTypeVRef.Size = New System.Drawing.Size(145, 30)
        Me.cboInputTypeVRef.TabIndex = 3
        Me.cboInputTypeVRef.Tag = "INPUTTYPEVREF"
        '
        'lblKanal2
        '
        Me.lblKanal2.BackColor = System.Drawing.SystemColors.Control
        Me.lblKanal2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKanal2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKanal2.Location = New System.Drawing.Point(8, 128)
        Me.lblKanal2.Name = "lblKanal2"
        Me.lblKanal2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKanal2.Size = New System.Drawing.Size(65, 25)
        Me.lblKanal2.TabIndex = 26
        Me.lblKanal2.Tag = "CLR"
        Me.lblKanal2.Text = "E2"
        Me.lblKanal2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraIGVb
        '
        Me.fraIGVb.BackColor = System.Drawing.SystemColors.Control
        Me.fraIGVb.Controls.Add(Me.Text1)
        Me.fraIGVb.Controls.Add(Me.cboInputVb)
        Me.fraIGVb.Controls.Add(Me.txtCounterVb)
        Me.fraIGVb.Controls.Add(Me.Label31)
        Me.fraIGVb.Controls.Add(Me.Label29)
        Me.fraIGVb.Controls.Add(Me.lblInputVbUnit)
        Me.fraIGVb.Controls.Add(Me.lblCounterTypVb)
        Me.fraIGVb.Controls.Add(Me.lblInputKindOfImpulsion)
        Me.fraIGVb.Controls.Add(Me.lblCounterTypMax)
        Me.fraIGVb.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraIGVb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraIGVb.Location = New System.Drawing.Point(255, 28)
        Me.fraIGVb.Name = "fraIGVb"
        Me.fraIGVb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraIGVb.Size = New System.Drawing.Size(460, 70)
        Me.fraIGVb.TabIndex = 2
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(160, 33)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(55, 24)
        Me.Text1.TabIndex = 3
        Me.Text1.Tag = "VBDEBOUNCETIME"
        Me.Text1.Text = "12"
        Me.Text1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboInputVb
        '
        Me.cboInputVb.BackColor = System.Drawing.SystemColors.Window
        Me.cboInputVb.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboInputVb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInputVb.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboInputVb.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboInputVb.Location = New System.Drawing.Point(0, 30)
        Me.cboInputVb.Name = "cboInputVb"
        Me.cboInputVb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboInputVb.Size = New System.Drawing.Size(75, 30)
        Me.cboInputVb.TabIndex = 2
        Me.cboInputVb.Tag = "CLRH IMPULSIONVALUEVB"
        '
        'txtCounterVb
        '
        Me.txtCounterVb.AcceptsReturn = True
        Me.txtCounterVb.BackColor = System.Drawing.SystemColors.Window
        Me.txtCounterVb.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCounterVb.Enabled = False
        Me.txtCounterVb.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCounterVb.Location = New System.Drawing.Point(310, 33)
        Me.txtCounterVb.MaxLength = 0
        Me.txtCounterVb.Name = "txtCounterVb"
        Me.txtCounterVb.ReadOnly = True
        Me.txtCounterVb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCounterVb.Size = New System.Drawing.Size(81, 24)
        Me.txtCounterVb.TabIndex = 13
        Me.txtCounterVb.Tag = "C"
        Me.txtCounterVb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(220, 33)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(49, 25)
        Me.Label31.TabIndex = 93
        Me.Label31.Tag = "CLR"
        Me.Label31.Text = "ms"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(160, 8)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(114, 25)
        Me.Label29.TabIndex = 89
        Me.Label29.Tag = "CLR"
        Me.Label29.Text = "Entprellzeit:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInputVbUnit
        '
        Me.lblInputVbUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblInputVbUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInputVbUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInputVbUnit.Location = New System.Drawing.Point(80, 30)
        Me.lblInputVbUnit.Name = "lblInputVbUnit"
        Me.lblInputVbUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInputVbUnit.Size = New System.Drawing.Size(80, 30)
        Me.lblInputVbUnit.TabIndex = 33
        Me.lblInputVbUnit.Tag = "CLR"
        Me.lblInputVbUnit.Text = "m³/imp"
        Me.lblInputVbUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCounterTypVb
        '
        Me.lblCounterTypVb.BackColor = System.Drawing.SystemColors.Control
        Me.lblCounterTypVb.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCounterTypVb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCounterTypVb.Location = New System.Drawing.Point(280, 33)
        Me.lblCounterTypVb.Name = "lblCounterTypVb"
        Me.lblCounterTypVb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCounterTypVb.Size = New System.Drawing.Size(25, 25)
        Me.lblCounterTypVb.TabIndex = 32
        Me.lblCounterTypVb.Tag = "CLR"
        Me.lblCounterTypVb.Text = "G:"
        Me.lblCounterTypVb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInputKindOfImpulsion
        '
        Me.lblInputKindOfImpulsion.BackColor = System.Drawing.SystemColors.Control
        Me.lblInputKindOfImpulsion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInputKindOfImpulsion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInputKindOfImpulsion.Location = New System.Drawing.Point(0, 0)
        Me.lblInputKindOfImpulsion.Name = "lblInputKindOfImpulsion"
        Me.lblInputKindOfImpulsion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInputKindOfImpulsion.Size = New System.Drawing.Size(120, 30)
        Me.lblInputKindOfImpulsion.TabIndex = 31
        Me.lblInputKindOfImpulsion.Tag = "CLR"
        Me.lblInputKindOfImpulsion.Text = "Impulswertigkeit"
        Me.lblInputKindOfImpulsion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCounterTypMax
        '
        Me.lblCounterTypMax.BackColor = System.Drawing.SystemColors.Control
        Me.lblCounterTypMax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCounterTypMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCounterTypMax.Location = New System.Drawing.Point(280, 8)
        Me.lblCounterTypMax.Name = "lblCounterTypMax"
        Me.lblCounterTypMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCounterTypMax.Size = New System.Drawing.Size(159, 25)
        Me.lblCounterTypMax.TabIndex = 30
        Me.lblCounterTypMax.Tag = "CLR"
        Me.lblCounterTypMax.Text = "Max. Zählergröße"
        Me.lblCounterTypMax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraEncVb
        '
        Me.fraEncVb.Controls.Add(Me.Panel11)
        Me.fraEncVb.Controls.Add(Me.Panel12)
        Me.fraEncVb.Controls.Add(Me.Panel10)
        Me.fraEncVb.Controls.Add(Me.Panel9)
        Me.fraEncVb.Controls.Add(Me.Panel6)
        Me.fraEncVb.Location = New System.Drawing.Point(255, 28)
        Me.fraEncVb.Name = "fraEncVb"
        Me.fraEncVb.Size = New System.Drawing.Size(396, 70)
        Me.fraEncVb.TabIndex = 51
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.Label3)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel11.Location = New System.Drawing.Point(220, 34)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(80, 36)
        Me.Panel11.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(49, 36)
        Me.Label3.TabIndex = 83
        Me.Label3.Tag = "CLR"
        Me.Label3.Text = "m3/h"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.txtQMaxVb)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel12.Location = New System.Drawing.Point(160, 34)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(60, 36)
        Me.Panel12.TabIndex = 4
        '
        'txtQMaxVb
        '
        Me.txtQMaxVb.AcceptsReturn = True
        Me.txtQMaxVb.BackColor = System.Drawing.SystemColors.Window
        Me.txtQMaxVb.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtQMaxVb.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtQMaxVb.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtQMaxVb.Location = New System.Drawing.Point(0, 0)
        Me.txtQMaxVb.MaxLength = 0
        Me.txtQMaxVb.Name = "txtQMaxVb"
        Me.txtQMaxVb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQMaxVb.Size = New System.Drawing.Size(57, 24)
        Me.txtQMaxVb.TabIndex = 8
        Me.txtQMaxVb.Tag = "QMAXVB"
        Me.txtQMaxVb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Label1)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel10.Location = New System.Drawing.Point(80, 34)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(80, 36)
        Me.Panel10.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(25, 36)
        Me.Label1.TabIndex = 41
        Me.Label1.Tag = "CLR"
        Me.Label1.Text = "s"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.txtVbTimeOut)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel9.Location = New System.Drawing.Point(0, 34)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(80, 36)
        Me.Panel9.TabIndex = 2
        '
        'txtVbTimeOut
        '
        Me.txtVbTimeOut.AcceptsReturn = True
        Me.txtVbTimeOut.BackColor = System.Drawing.SystemColors.Window
        Me.txtVbTimeOut.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVbTimeOut.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtVbTimeOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVbTimeOut.Location = New System.Drawing.Point(0, 0)
        Me.txtVbTimeOut.MaxLength = 0
        Me.txtVbTimeOut.Name = "txtVbTimeOut"
        Me.txtVbTimeOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVbTimeOut.Size = New System.Drawing.Size(73, 24)
        Me.txtVbTimeOut.TabIndex = 7
        Me.txtVbTimeOut.Tag = "C VBENCTIMEOUT"
        Me.txtVbTimeOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Panel8)
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(396, 34)
        Me.Panel6.TabIndex = 0
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Label5)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel8.Location = New System.Drawing.Point(160, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(220, 34)
        Me.Panel8.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(220, 34)
        Me.Label5.TabIndex = 84
        Me.Label5.Tag = "CLR"
        Me.Label5.Text = "Maximaler Durchfluss:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.lblTimeOut)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(160, 34)
        Me.Panel7.TabIndex = 1
        '
        'lblTimeOut
        '
        Me.lblTimeOut.BackColor = System.Drawing.SystemColors.Control
        Me.lblTimeOut.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTimeOut.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTimeOut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTimeOut.Location = New System.Drawing.Point(0, 0)
        Me.lblTimeOut.Name = "lblTimeOut"
        Me.lblTimeOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTimeOut.Size = New System.Drawing.Size(160, 34)
        Me.lblTimeOut.TabIndex = 42
        Me.lblTimeOut.Tag = "CLR"
        Me.lblTimeOut.Text = "Timeout:"
        Me.lblTimeOut.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboInputTypeVB
        '
        Me.cboInputTypeVB.BackColor = System.Drawing.SystemColors.Window
        Me.cboInputTypeVB.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboInputTypeVB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInputTypeVB.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboInputTypeVB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboInputTypeVB.Location = New System.Drawing.Point(88, 59)
        Me.cboInputTypeVB.Name = "cboInputTypeVB"
        Me.cboInputTypeVB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboInputTypeVB.Size = New System.Drawing.Size(145, 30)
        Me.cboInputTypeVB.TabIndex = 1
        Me.cboInputTypeVB.Tag = "INPUTTYPEVB"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 59)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(65, 25)
        Me.Label11.TabIndex = 25
        Me.Label11.Tag = "CLR"
        Me.Label11.Text = "Vb"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInputType
        '
        Me.lblInputType.BackColor = System.Drawing.SystemColors.Control
        Me.lblInputType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInputType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInputType.Location = New System.Drawing.Point(96, 28)
        Me.lblInputType.Name = "lblInputType"
        Me.lblInputType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInputType.Size = New System.Drawing.Size(145, 34)
        Me.lblInputType.TabIndex = 23
        Me.lblInputType.Tag = "CLR"
        Me.lblInputType.Text = "Typ"
        Me.lblInputType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(73, 34)
        Me.Label10.TabIndex = 24
        Me.Label10.Tag = "CLR"
        Me.Label10.Text = "Kanal"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdChannelSettingsCancel
        '
        Me.cmdChannelSettingsCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdChannelSettingsCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdChannelSettingsCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdChannelSettingsCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdChannelSettingsCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChannelSettingsCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdChannelSettingsCancel.Location = New System.Drawing.Point(402, 10)
        Me.cmdChannelSettingsCancel.Name = "cmdChannelSettingsCancel"
        Me.cmdChannelSettingsCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdChannelSettingsCancel.Size = New System.Drawing.Size(352, 34)
        Me.cmdChannelSettingsCancel.TabIndex = 30
        Me.cmdChannelSettingsCancel.Tag = "CLR"
        Me.cmdChannelSettingsCancel.Text = "&Abbrechen"
        Me.cmdChannelSettingsCancel.UseVisualStyleBackColor = False
        '
        'cmdChannelSettingsOK
        '
        Me.cmdChannelSettingsOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdChannelSettingsOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdChannelSettingsOK.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdChannelSettingsOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChannelSettingsOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdChannelSettingsOK.Location = New System.Drawing.Point(10, 10)
        Me.cmdChannelSettingsOK.Name = "cmdChannelSettingsOK"
        Me.cmdChannelSettingsOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdChannelSettingsOK.Size = New System.Drawing.Size(347, 34)
        Me.cmdChannelSettingsOK.TabIndex = 29
        Me.cmdChannelSettingsOK.Tag = "CLR"
        Me.cmdChannelSettingsOK.Text = "&Übertragen"
        Me.cmdChannelSettingsOK.UseVisualStyleBackColor = False
        '
        'cntZmax
        '
        Me.cntZmax.BackColor = System.Drawing.SystemColors.Control
        Me.cntZmax.Controls.Add(Me.txtZmax)
        Me.cntZmax.Controls.Add(Me.Label27)
        Me.cntZmax.Cursor = System.Windows.Forms.Cursors.Default
        Me.cntZmax.Dock = System.Windows.Forms.DockStyle.Top
        Me.cntZmax.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntZmax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntZmax.Location = New System.Drawing.Point(0, 237)
        Me.cntZmax.Name = "cntZmax"
        Me.cntZmax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntZmax.Size = New System.Drawing.Size(764, 37)
        Me.cntZmax.TabIndex = 60
        Me.cntZmax.Tag = "CLR"
        '
        'txtZmax
        '
        Me.txtZmax.AcceptsReturn = True
        Me.txtZmax.BackColor = System.Drawing.SystemColors.Window
        Me.txtZmax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtZmax.Enabled = False
        Me.txtZmax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtZmax.Location = New System.Drawing.Point(88, 4)
        Me.txtZmax.MaxLength = 0
        Me.txtZmax.Name = "txtZmax"
        Me.txtZmax.ReadOnly = True
        Me.txtZmax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtZmax.Size = New System.Drawing.Size(145, 24)
        Me.txtZmax.TabIndex = 61
        Me.txtZmax.TabStop = False
        Me.txtZmax.Tag = "C"
        Me.txtZmax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(8, 7)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(65, 25)
        Me.Label27.TabIndex = 77
        Me.Label27.Tag = "CLR"
        Me.Label27.Text = "ZMax:"
        '
        'cntOutputChannel
        '
        Me.cntOutputChannel.AutoSize = True
        Me.cntOutputChannel.BackColor = System.Drawing.SystemColors.Control
        Me.cntOutputChannel.Controls.Add(Me.TableLayoutPanel1)
        Me.cntOutputChannel.Dock = System.Windows.Forms.DockStyle.Top
        Me.cntOutputChannel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntOutputChannel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntOutputChannel.Location = New System.Drawing.Point(10, 10)
        Me.cntOutputChannel.Name = "cntOutputChannel"
        Me.cntOutputChannel.Padding = New System.Windows.Forms.Padding(5)
        Me.cntOutputChannel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntOutputChannel.Size = New System.Drawing.Size(744, 169)
        Me.cntOutputChannel.TabIndex = 70
        Me.cntOutputChannel.TabStop = False
        Me.cntOutputChannel.Tag = "CLR"
        Me.cntOutputChannel.Text = "Ausgangskanäle "
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 9
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 160.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label17, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label22, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblOutputChannel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblOutputKindOfImpulsion, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblOutputImpulsionValue, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me._udOffPeriod_3, 6, 4)
        Me.TableLayoutPanel1.Controls.Add(Me._udOnPeriod_3, 4, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me._cboImpulsionFunction_3, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblOutputChannel4, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me._udOffPeriod_2, 6, 3)
        Me.TableLayoutPanel1.Controls.Add(Me._udOnPeriod_2, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me._cboImpulsionFunction_2, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblOutputChannel3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me._udOffPeriod_1, 6, 2)
        Me.TableLayoutPanel1.Controls.Add(Me._udOnPeriod_1, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me._cboImpulsionFunction_1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblOutputChannel2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me._udOffPeriod_0, 6, 1)
        Me.TableLayoutPanel1.Controls.Add(Me._udOnPeriod_0, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me._cboImpulsionFunction_0, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblOutputChannel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me._lblOutputImpulsionValueUnit_3, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me._lblOutputImpulsionValueUnit_2, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me._lblOutputImpulsionValueUnit_1, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me._lblOutputImpulsionValueUnit_0, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label26, 7, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label25, 7, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label24, 7, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label23, 7, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label21, 5, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label20, 5, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label19, 5, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label18, 5, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 22)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(734, 142)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label17, 2)
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(403, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(144, 30)
        Me.Label17.TabIndex = 59
        Me.Label17.Tag = "CLR"
        Me.Label17.Text = "Ein-Dauer"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label22, 2)
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(553, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(144, 30)
        Me.Label22.TabIndex = 72
        Me.Label22.Tag = "CLR"
        Me.Label22.Text = "Puls-Abstand"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOutputChannel
        '
        Me.lblOutputChannel.BackColor = System.Drawing.SystemColors.Control
        Me.lblOutputChannel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOutputChannel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOutputChannel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutputChannel.Location = New System.Drawing.Point(3, 0)
        Me.lblOutputChannel.Name = "lblOutputChannel"
        Me.lblOutputChannel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOutputChannel.Size = New System.Drawing.Size(54, 30)
        Me.lblOutputChannel.TabIndex = 5
        Me.lblOutputChannel.Tag = "CLR"
        Me.lblOutputChannel.Text = "Kanal"
        Me.lblOutputChannel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOutputKindOfImpulsion
        '
        Me.lblOutputKindOfImpulsion.BackColor = System.Drawing.SystemColors.Control
        Me.lblOutputKindOfImpulsion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOutputKindOfImpulsion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOutputKindOfImpulsion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutputKindOfImpulsion.Location = New System.Drawing.Point(63, 0)
        Me.lblOutputKindOfImpulsion.Name = "lblOutputKindOfImpulsion"
        Me.lblOutputKindOfImpulsion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOutputKindOfImpulsion.Size = New System.Drawing.Size(154, 30)
        Me.lblOutputKindOfImpulsion.TabIndex = 2
        Me.lblOutputKindOfImpulsion.Tag = "CLR"
        Me.lblOutputKindOfImpulsion.Text = "Impulsart"
        Me.lblOutputKindOfImpulsion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOutputImpulsionValue
        '
        Me.lblOutputImpulsionValue.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblOutputImpulsionValue, 2)
        Me.lblOutputImpulsionValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOutputImpulsionValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOutputImpulsionValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutputImpulsionValue.Location = New System.Drawing.Point(223, 0)
        Me.lblOutputImpulsionValue.Name = "lblOutputImpulsionValue"
        Me.lblOutputImpulsionValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOutputImpulsionValue.Size = New System.Drawing.Size(174, 30)
        Me.lblOutputImpulsionValue.TabIndex = 7
        Me.lblOutputImpulsionValue.Tag = "CLR"
        Me.lblOutputImpulsionValue.Text = "Impulswertigkeit"
        Me.lblOutputImpulsionValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_udOffPeriod_3
        '
        Me._udOffPeriod_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._udOffPeriod_3.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me._udOffPeriod_3.Location = New System.Drawing.Point(553, 117)
        Me._udOffPeriod_3.Maximum = New Decimal(New Integer() {990, 0, 0, 0})
        Me._udOffPeriod_3.Minimum = New Decimal(New Integer() {40, 0, 0, 0})
        Me._udOffPeriod_3.Name = "_udOffPeriod_3"
        Me._udOffPeriod_3.Size = New System.Drawing.Size(94, 24)
        Me._udOffPeriod_3.TabIndex = 28
        Me._udOffPeriod_3.Tag = "C IMPULSIONOFFTIMEPORT4 IMPULSIONDISTANCEPORT4"
        Me._udOffPeriod_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._udOffPeriod_3.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        '_udOnPeriod_3
        '
        Me._udOnPeriod_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._udOnPeriod_3.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me._udOnPeriod_3.Location = New System.Drawing.Point(403, 117)
        Me._udOnPeriod_3.Maximum = New Decimal(New Integer() {990, 0, 0, 0})
        Me._udOnPeriod_3.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me._udOnPeriod_3.Name = "_udOnPeriod_3"
        Me._udOnPeriod_3.Size = New System.Drawing.Size(94, 24)
        Me._udOnPeriod_3.TabIndex = 24
        Me._udOnPeriod_3.Tag = "C IMPULSIONONTIMEPORT4"
        Me._udOnPeriod_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._udOnPeriod_3.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me._cmdMask_3)
        Me.Panel5.Controls.Add(Me._cboImpulsionValue_3)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(223, 117)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(94, 22)
        Me.Panel5.TabIndex = 105
        '
        '_cmdMask_3
        '
        Me._cmdMask_3.BackColor = System.Drawing.SystemColors.Control
        Me._cmdMask_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdMask_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._cmdMask_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdMask_3.Location = New System.Drawing.Point(0, 0)
        Me._cmdMask_3.Name = "_cmdMask_3"
        Me._cmdMask_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdMask_3.Size = New System.Drawing.Size(94, 22)
        Me._cmdMask_3.TabIndex = 20
        Me._cmdMask_3.Text = "Maske"
        Me._cmdMask_3.UseVisualStyleBackColor = False
        '
        '_cboImpulsionValue_3
        '
        Me._cboImpulsionValue_3.BackColor = System.Drawing.SystemColors.Window
        Me._cboImpulsionValue_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboImpulsionValue_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._cboImpulsionValue_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboImpulsionValue_3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboImpulsionValue_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboImpulsionValue_3.Location = New System.Drawing.Point(0, 0)
        Me._cboImpulsionValue_3.Name = "_cboImpulsionValue_3"
        Me._cboImpulsionValue_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboImpulsionValue_3.Size = New System.Drawing.Size(94, 30)
        Me._cboImpulsionValue_3.TabIndex = 21
        Me._cboImpulsionValue_3.Tag = "CLRH IMPULSIONVALUEPORT4"
        '
        '_cboImpulsionFunction_3
        '
        Me._cboImpulsionFunction_3.BackColor = System.Drawing.SystemColors.Window
        Me._cboImpulsionFunction_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboImpulsionFunction_3.Dock = System.Windows.Forms.DockStyle.Left
        Me._cboImpulsionFunction_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboImpulsionFunction_3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboImpulsionFunction_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboImpulsionFunction_3.Location = New System.Drawing.Point(63, 117)
        Me._cboImpulsionFunction_3.Name = "_cboImpulsionFunction_3"
        Me._cboImpulsionFunction_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboImpulsionFunction_3.Size = New System.Drawing.Size(140, 30)
        Me._cboImpulsionFunction_3.TabIndex = 16
        Me._cboImpulsionFunction_3.Tag = "CLRH IMPULSIONFUNCTIONPORT4"
        '
        'lblOutputChannel4
        '
        Me.lblOutputChannel4.BackColor = System.Drawing.SystemColors.Control
        Me.lblOutputChannel4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOutputChannel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOutputChannel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutputChannel4.Location = New System.Drawing.Point(3, 114)
        Me.lblOutputChannel4.Name = "lblOutputChannel4"
        Me.lblOutputChannel4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOutputChannel4.Size = New System.Drawing.Size(54, 28)
        Me.lblOutputChannel4.TabIndex = 14
        Me.lblOutputChannel4.Tag = "CLR"
        Me.lblOutputChannel4.Text = "4"
        Me.lblOutputChannel4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_udOffPeriod_2
        '
        Me._udOffPeriod_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._udOffPeriod_2.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me._udOffPeriod_2.Location = New System.Drawing.Point(553, 89)
        Me._udOffPeriod_2.Maximum = New Decimal(New Integer() {990, 0, 0, 0})
        Me._udOffPeriod_2.Minimum = New Decimal(New Integer() {40, 0, 0, 0})
        Me._udOffPeriod_2.Name = "_udOffPeriod_2"
        Me._udOffPeriod_2.Size = New System.Drawing.Size(94, 24)
        Me._udOffPeriod_2.TabIndex = 27
        Me._udOffPeriod_2.Tag = "C IMPULSIONOFFTIMEPORT3 IMPULSIONDISTANCEPORT3"
        Me._udOffPeriod_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._udOffPeriod_2.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        '_udOnPeriod_2
        '
        Me._udOnPeriod_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._udOnPeriod_2.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me._udOnPeriod_2.Location = New System.Drawing.Point(403, 89)
        Me._udOnPeriod_2.Maximum = New Decimal(New Integer() {990, 0, 0, 0})
        Me._udOnPeriod_2.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me._udOnPeriod_2.Name = "_udOnPeriod_2"
        Me._udOnPeriod_2.Size = New System.Drawing.Size(94, 24)
        Me._udOnPeriod_2.TabIndex = 23
        Me._udOnPeriod_2.Tag = "C IMPULSIONONTIMEPORT3"
        Me._udOnPeriod_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._udOnPeriod_2.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me._cmdMask_2)
        Me.Panel4.Controls.Add(Me._cboImpulsionValue_2)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(223, 89)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(94, 22)
        Me.Panel4.TabIndex = 104
        '
        '_cmdMask_2
        '
        Me._cmdMask_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdMask_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdMask_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._cmdMask_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdMask_2.Location = New System.Drawing.Point(0, 0)
        Me._cmdMask_2.Name = "_cmdMask_2"
        Me._cmdMask_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdMask_2.Size = New System.Drawing.Size(94, 22)
        Me._cmdMask_2.TabIndex = 19
        Me._cmdMask_2.Text = "Maske"
        Me._cmdMask_2.UseVisualStyleBackColor = False
        '
        '_cboImpulsionValue_2
        '
        Me._cboImpulsionValue_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboImpulsionValue_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboImpulsionValue_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._cboImpulsionValue_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboImpulsionValue_2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboImpulsionValue_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboImpulsionValue_2.Location = New System.Drawing.Point(0, 0)
        Me._cboImpulsionValue_2.Name = "_cboImpulsionValue_2"
        Me._cboImpulsionValue_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboImpulsionValue_2.Size = New System.Drawing.Size(94, 30)
        Me._cboImpulsionValue_2.TabIndex = 77
        Me._cboImpulsionValue_2.Tag = "CLRH IMPULSIONVALUEPORT3"
        '
        '_cboImpulsionFunction_2
        '
        Me._cboImpulsionFunction_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboImpulsionFunction_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboImpulsionFunction_2.Dock = System.Windows.Forms.DockStyle.Left
        Me._cboImpulsionFunction_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboImpulsionFunction_2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboImpulsionFunction_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboImpulsionFunction_2.Location = New System.Drawing.Point(63, 89)
        Me._cboImpulsionFunction_2.Name = "_cboImpulsionFunction_2"
        Me._cboImpulsionFunction_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboImpulsionFunction_2.Size = New System.Drawing.Size(140, 30)
        Me._cboImpulsionFunction_2.TabIndex = 15
        Me._cboImpulsionFunction_2.Tag = "CLRH IMPULSIONFUNCTIONPORT3"
        '
        'lblOutputChannel3
        '
        Me.lblOutputChannel3.BackColor = System.Drawing.SystemColors.Control
        Me.lblOutputChannel3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOutputChannel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOutputChannel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutputChannel3.Location = New System.Drawing.Point(3, 86)
        Me.lblOutputChannel3.Name = "lblOutputChannel3"
        Me.lblOutputChannel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOutputChannel3.Size = New System.Drawing.Size(54, 28)
        Me.lblOutputChannel3.TabIndex = 13
        Me.lblOutputChannel3.Tag = "CLR"
        Me.lblOutputChannel3.Text = "3"
        Me.lblOutputChannel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_udOffPeriod_1
        '
        Me._udOffPeriod_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._udOffPeriod_1.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me._udOffPeriod_1.Location = New System.Drawing.Point(553, 61)
        Me._udOffPeriod_1.Maximum = New Decimal(New Integer() {990, 0, 0, 0})
        Me._udOffPeriod_1.Minimum = New Decimal(New Integer() {40, 0, 0, 0})
        Me._udOffPeriod_1.Name = "_udOffPeriod_1"
        Me._udOffPeriod_1.Size = New System.Drawing.Size(94, 24)
        Me._udOffPeriod_1.TabIndex = 26
        Me._udOffPeriod_1.Tag = "C IMPULSIONOFFTIMEPORT2 IMPULSIONDISTANCEPORT2"
        Me._udOffPeriod_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._udOffPeriod_1.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        '_udOnPeriod_1
        '
        Me._udOnPeriod_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._udOnPeriod_1.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me._udOnPeriod_1.Location = New System.Drawing.Point(403, 61)
        Me._udOnPeriod_1.Maximum = New Decimal(New Integer() {990, 0, 0, 0})
        Me._udOnPeriod_1.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me._udOnPeriod_1.Name = "_udOnPeriod_1"
        Me._udOnPeriod_1.Size = New System.Drawing.Size(94, 24)
        Me._udOnPeriod_1.TabIndex = 22
        Me._udOnPeriod_1.Tag = "C IMPULSIONONTIMEPORT2"
        Me._udOnPeriod_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._udOnPeriod_1.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me._cmdMask_1)
        Me.Panel3.Controls.Add(Me._cboImpulsionValue_1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(223, 61)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(94, 22)
        Me.Panel3.TabIndex = 103
        '
        '_cmdMask_1
        '
        Me._cmdMask_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdMask_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdMask_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._cmdMask_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdMask_1.Location = New System.Drawing.Point(0, 0)
        Me._cmdMask_1.Name = "_cmdMask_1"
        Me._cmdMask_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdMask_1.Size = New System.Drawing.Size(94, 22)
        Me._cmdMask_1.TabIndex = 18
        Me._cmdMask_1.Text = "Maske"
        Me._cmdMask_1.UseVisualStyleBackColor = False
        '
        '_cboImpulsionValue_1
        '
        Me._cboImpulsionValue_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboImpulsionValue_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboImpulsionValue_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._cboImpulsionValue_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboImpulsionValue_1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboImpulsionValue_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboImpulsionValue_1.Location = New System.Drawing.Point(0, 0)
        Me._cboImpulsionValue_1.Name = "_cboImpulsionValue_1"
        Me._cboImpulsionValue_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboImpulsionValue_1.Size = New System.Drawing.Size(94, 30)
        Me._cboImpulsionValue_1.TabIndex = 76
        Me._cboImpulsionValue_1.Tag = "CLRH IMPULSIONVALUEPORT2"
        '
        '_cboImpulsionFunction_1
        '
        Me._cboImpulsionFunction_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboImpulsionFunction_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboImpulsionFunction_1.Dock = System.Windows.Forms.DockStyle.Left
        Me._cboImpulsionFunction_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboImpulsionFunction_1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboImpulsionFunction_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboImpulsionFunction_1.Location = New System.Drawing.Point(63, 61)
        Me._cboImpulsionFunction_1.Name = "_cboImpulsionFunction_1"
        Me._cboImpulsionFunction_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboImpulsionFunction_1.Size = New System.Drawing.Size(140, 30)
        Me._cboImpulsionFunction_1.TabIndex = 14
        Me._cboImpulsionFunction_1.Tag = "CLRH IMPULSIONFUNCTIONPORT2"
        '
        'lblOutputChannel2
        '
        Me.lblOutputChannel2.BackColor = System.Drawing.SystemColors.Control
        Me.lblOutputChannel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOutputChannel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOutputChannel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutputChannel2.Location = New System.Drawing.Point(3, 58)
        Me.lblOutputChannel2.Name = "lblOutputChannel2"
        Me.lblOutputChannel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOutputChannel2.Size = New System.Drawing.Size(54, 28)
        Me.lblOutputChannel2.TabIndex = 12
        Me.lblOutputChannel2.Tag = "CLR"
        Me.lblOutputChannel2.Text = "2"
        Me.lblOutputChannel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_udOffPeriod_0
        '
        Me._udOffPeriod_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._udOffPeriod_0.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me._udOffPeriod_0.Location = New System.Drawing.Point(553, 33)
        Me._udOffPeriod_0.Maximum = New Decimal(New Integer() {990, 0, 0, 0})
        Me._udOffPeriod_0.Minimum = New Decimal(New Integer() {40, 0, 0, 0})
        Me._udOffPeriod_0.Name = "_udOffPeriod_0"
        Me._udOffPeriod_0.Size = New System.Drawing.Size(94, 24)
        Me._udOffPeriod_0.TabIndex = 25
        Me._udOffPeriod_0.Tag = "C IMPULSIONOFFTIMEPORT1 IMPULSIONDISTANCEPORT1"
        Me._udOffPeriod_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._udOffPeriod_0.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        '_udOnPeriod_0
        '
        Me._udOnPeriod_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._udOnPeriod_0.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me._udOnPeriod_0.Location = New System.Drawing.Point(403, 33)
        Me._udOnPeriod_0.Maximum = New Decimal(New Integer() {990, 0, 0, 0})
        Me._udOnPeriod_0.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me._udOnPeriod_0.Name = "_udOnPeriod_0"
        Me._udOnPeriod_0.Size = New System.Drawing.Size(94, 24)
        Me._udOnPeriod_0.TabIndex = 21
        Me._udOnPeriod_0.Tag = "C IMPULSIONONTIMEPORT1"
        Me._udOnPeriod_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._udOnPeriod_0.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me._cmdMask_0)
        Me.Panel2.Controls.Add(Me._cboImpulsionValue_0)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(223, 33)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(94, 22)
        Me.Panel2.TabIndex = 102
        '
        '_cmdMask_0
        '
        Me._cmdMask_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdMask_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdMask_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._cmdMask_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdMask_0.Location = New System.Drawing.Point(0, 0)
        Me._cmdMask_0.Name = "_cmdMask_0"
        Me._cmdMask_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdMask_0.Size = New System.Drawing.Size(94, 22)
        Me._cmdMask_0.TabIndex = 17
        Me._cmdMask_0.Text = "Maske"
        Me._cmdMask_0.UseVisualStyleBackColor = False
        '
        '_cboImpulsionValue_0
        '
        Me._cboImpulsionValue_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboImpulsionValue_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboImpulsionValue_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._cboImpulsionValue_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboImpulsionValue_0.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboImpulsionValue_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboImpulsionValue_0.Location = New System.Drawing.Point(0, 0)
        Me._cboImpulsionValue_0.Name = "_cboImpulsionValue_0"
        Me._cboImpulsionValue_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboImpulsionValue_0.Size = New System.Drawing.Size(94, 30)
        Me._cboImpulsionValue_0.TabIndex = 75
        Me._cboImpulsionValue_0.Tag = "CLRH IMPULSIONVALUEPORT1"
        '
        '_cboImpulsionFunction_0
        '
        Me._cboImpulsionFunction_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboImpulsionFunction_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboImpulsionFunction_0.Dock = System.Windows.Forms.DockStyle.Left
        Me._cboImpulsionFunction_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboImpulsionFunction_0.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboImpulsionFunction_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboImpulsionFunction_0.Location = New System.Drawing.Point(63, 33)
        Me._cboImpulsionFunction_0.Name = "_cboImpulsionFunction_0"
        Me._cboImpulsionFunction_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboImpulsionFunction_0.Size = New System.Drawing.Size(140, 30)
        Me._cboImpulsionFunction_0.TabIndex = 13
        Me._cboImpulsionFunction_0.Tag = "CLRH IMPULSIONFUNCTIONPORT1"
        '
        'lblOutputChannel1
        '
        Me.lblOutputChannel1.BackColor = System.Drawing.SystemColors.Control
        Me.lblOutputChannel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOutputChannel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOutputChannel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutputChannel1.Location = New System.Drawing.Point(3, 30)
        Me.lblOutputChannel1.Name = "lblOutputChannel1"
        Me.lblOutputChannel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOutputChannel1.Size = New System.Drawing.Size(54, 28)
        Me.lblOutputChannel1.TabIndex = 11
        Me.lblOutputChannel1.Tag = "CLR"
        Me.lblOutputChannel1.Text = "1"
        Me.lblOutputChannel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblOutputImpulsionValueUnit_3
        '
        Me._lblOutputImpulsionValueUnit_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblOutputImpulsionValueUnit_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOutputImpulsionValueUnit_3.Dock = System.Windows.Forms.DockStyle.Left
        Me._lblOutputImpulsionValueUnit_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblOutputImpulsionValueUnit_3.Location = New System.Drawing.Point(323, 114)
        Me._lblOutputImpulsionValueUnit_3.Name = "_lblOutputImpulsionValueUnit_3"
        Me._lblOutputImpulsionValueUnit_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOutputImpulsionValueUnit_3.Size = New System.Drawing.Size(74, 28)
        Me._lblOutputImpulsionValueUnit_3.TabIndex = 101
        Me._lblOutputImpulsionValueUnit_3.Tag = "CLR"
        Me._lblOutputImpulsionValueUnit_3.Text = "m³/imp"
        Me._lblOutputImpulsionValueUnit_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblOutputImpulsionValueUnit_2
        '
        Me._lblOutputImpulsionValueUnit_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblOutputImpulsionValueUnit_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOutputImpulsionValueUnit_2.Dock = System.Windows.Forms.DockStyle.Left
        Me._lblOutputImpulsionValueUnit_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblOutputImpulsionValueUnit_2.Location = New System.Drawing.Point(323, 86)
        Me._lblOutputImpulsionValueUnit_2.Name = "_lblOutputImpulsionValueUnit_2"
        Me._lblOutputImpulsionValueUnit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOutputImpulsionValueUnit_2.Size = New System.Drawing.Size(74, 28)
        Me._lblOutputImpulsionValueUnit_2.TabIndex = 100
        Me._lblOutputImpulsionValueUnit_2.Tag = "CLR"
        Me._lblOutputImpulsionValueUnit_2.Text = "m³/imp"
        Me._lblOutputImpulsionValueUnit_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblOutputImpulsionValueUnit_1
        '
        Me._lblOutputImpulsionValueUnit_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblOutputImpulsionValueUnit_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOutputImpulsionValueUnit_1.Dock = System.Windows.Forms.DockStyle.Left
        Me._lblOutputImpulsionValueUnit_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblOutputImpulsionValueUnit_1.Location = New System.Drawing.Point(323, 58)
        Me._lblOutputImpulsionValueUnit_1.Name = "_lblOutputImpulsionValueUnit_1"
        Me._lblOutputImpulsionValueUnit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOutputImpulsionValueUnit_1.Size = New System.Drawing.Size(74, 28)
        Me._lblOutputImpulsionValueUnit_1.TabIndex = 99
        Me._lblOutputImpulsionValueUnit_1.Tag = "CLR"
        Me._lblOutputImpulsionValueUnit_1.Text = "m³/imp"
        Me._lblOutputImpulsionValueUnit_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblOutputImpulsionValueUnit_0
        '
        Me._lblOutputImpulsionValueUnit_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblOutputImpulsionValueUnit_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOutputImpulsionValueUnit_0.Dock = System.Windows.Forms.DockStyle.Left
        Me._lblOutputImpulsionValueUnit_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblOutputImpulsionValueUnit_0.Location = New System.Drawing.Point(323, 30)
        Me._lblOutputImpulsionValueUnit_0.Name = "_lblOutputImpulsionValueUnit_0"
        Me._lblOutputImpulsionValueUnit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOutputImpulsionValueUnit_0.Size = New System.Drawing.Size(74, 28)
        Me._lblOutputImpulsionValueUnit_0.TabIndex = 8
        Me._lblOutputImpulsionValueUnit_0.Tag = "CLR"
        Me._lblOutputImpulsionValueUnit_0.Text = "m³/imp"
        Me._lblOutputImpulsionValueUnit_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(653, 86)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(44, 28)
        Me.Label26.TabIndex = 76
        Me.Label26.Tag = "CLR"
        Me.Label26.Text = "ms"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(653, 114)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(44, 28)
        Me.Label25.TabIndex = 75
        Me.Label25.Tag = "CLR"
        Me.Label25.Text = "ms"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(653, 58)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(44, 28)
        Me.Label24.TabIndex = 74
        Me.Label24.Tag = "CLR"
        Me.Label24.Text = "ms"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(653, 30)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(44, 28)
        Me.Label23.TabIndex = 73
        Me.Label23.Tag = "CLR"
        Me.Label23.Text = "ms"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(503, 86)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(44, 28)
        Me.Label21.TabIndex = 63
        Me.Label21.Tag = "CLR"
        Me.Label21.Text = "ms"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(503, 114)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(44, 28)
        Me.Label20.TabIndex = 62
        Me.Label20.Tag = "CLR"
        Me.Label20.Text = "ms"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(503, 58)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(44, 28)
        Me.Label19.TabIndex = 61
        Me.Label19.Tag = "CLR"
        Me.Label19.Text = "ms"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(503, 30)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(44, 28)
        Me.Label18.TabIndex = 60
        Me.Label18.Tag = "CLR"
        Me.Label18.Text = "ms"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlButtons
        '
        Me.pnlButtons.BackColor = System.Drawing.Color.Transparent
        Me.pnlButtons.Controls.Add(Me.cmdChannelSettingsCancel)
        Me.pnlButtons.Controls.Add(Me.cmdChannelSettingsOK)
        Me.pnlButtons.Location = New System.Drawing.Point(0, 469)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlButtons.Size = New System.Drawing.Size(764, 54)
        Me.pnlButtons.TabIndex = 71
        '
        'pnlOutputChannel
        '
        Me.pnlOutputChannel.AutoSize = True
        Me.pnlOutputChannel.BackColor = System.Drawing.Color.Transparent
        Me.pnlOutputChannel.Controls.Add(Me.cntOutputChannel)
        Me.pnlOutputChannel.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlOutputChannel.Location = New System.Drawing.Point(0, 274)
        Me.pnlOutputChannel.Name = "pnlOutputChannel"
        Me.pnlOutputChannel.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlOutputChannel.Size = New System.Drawing.Size(764, 189)
        Me.pnlOutputChannel.TabIndex = 72
        '
        'pnlInputChannel
        '
        Me.pnlInputChannel.AutoSize = True
        Me.pnlInputChannel.BackColor = System.Drawing.Color.Transparent
        Me.pnlInputChannel.Controls.Add(Me.cntInputChannel)
        Me.pnlInputChannel.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlInputChannel.Location = New System.Drawing.Point(0, 0)
        Me.pnlInputChannel.Name = "pnlInputChannel"
        Me.pnlInputChannel.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlInputChannel.Size = New System.Drawing.Size(764, 237)
        Me.pnlInputChannel.TabIndex = 73
        '
        'frmChannelSettings
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdChannelSettingsCancel
        Me.ClientSize = New System.Drawing.Size(764, 541)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.pnlOutputChannel)
        Me.Controls.Add(Me.cntZmax)
        Me.Controls.Add(Me.pnlInputChannel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(50, 244)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChannelSettings"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impulswertigkeiten und Kanalbelegung"
        Me.cntInputChannel.ResumeLayout(False)
        Me.fraCRCOffset.ResumeLayout(False)
        Me.fraCRCOffset.PerformLayout()
        Me.fraEncoderAccessRate.ResumeLayout(False)
        CType(Me.udEncDigits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraIGVref.ResumeLayout(False)
        Me.fraIGVref.PerformLayout()
        Me.fraEncVref.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.Panel23.ResumeLayout(False)
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.Panel25.ResumeLayout(False)
        Me.Panel26.ResumeLayout(False)
        Me.Panel27.ResumeLayout(False)
        Me.fraIGVb.ResumeLayout(False)
        Me.fraIGVb.PerformLayout()
        Me.fraEncVb.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.cntZmax.ResumeLayout(False)
        Me.cntZmax.PerformLayout()
        Me.cntOutputChannel.ResumeLayout(False)
        Me.cntOutputChannel.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me._udOffPeriod_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._udOnPeriod_3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        CType(Me._udOffPeriod_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._udOnPeriod_2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        CType(Me._udOffPeriod_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._udOnPeriod_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me._udOffPeriod_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._udOnPeriod_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlOutputChannel.ResumeLayout(False)
        Me.pnlOutputChannel.PerformLayout()
        Me.pnlInputChannel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
