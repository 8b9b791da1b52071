<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmLatestValues
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        InitControls()

        Me.MdiParent = basMain.MymdiVC
        basMain.MymdiVC.Show()

        'Add any initialization after the InitializeComponent() call.
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdNew As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents txtKValue As System.Windows.Forms.TextBox
    Public WithEvents txtZValue As System.Windows.Forms.TextBox
    Public WithEvents txtTemperatur As System.Windows.Forms.TextBox
    Public WithEvents txtPressure As System.Windows.Forms.TextBox
    Public WithEvents lblTemperaturUnit As System.Windows.Forms.Label
    Public WithEvents lblPressureUnit As System.Windows.Forms.Label
    Public WithEvents lblKNumber As System.Windows.Forms.Label
    Public WithEvents lblZNumber As System.Windows.Forms.Label
    Public WithEvents lblTemperatur As System.Windows.Forms.Label
    Public WithEvents lblPressure As System.Windows.Forms.Label
    Public WithEvents cntMeasureValues As System.Windows.Forms.GroupBox
    Public WithEvents lblDisturbationState As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLatestValues))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Command1 = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cntMeasureValues = New System.Windows.Forms.GroupBox()
        Me.fraHon = New System.Windows.Forms.Panel()
        Me.txtIDHONQ = New System.Windows.Forms.TextBox()
        Me.txtHeatingValue = New System.Windows.Forms.TextBox()
        Me.lblIDHONQ = New System.Windows.Forms.Label()
        Me.lblHONUnit = New System.Windows.Forms.Label()
        Me.lblHeatingValue = New System.Windows.Forms.Label()
        Me.txtKValue = New System.Windows.Forms.TextBox()
        Me.txtZValue = New System.Windows.Forms.TextBox()
        Me.txtTemperatur = New System.Windows.Forms.TextBox()
        Me.txtPressure = New System.Windows.Forms.TextBox()
        Me.lblTemperaturUnit = New System.Windows.Forms.Label()
        Me.lblPressureUnit = New System.Windows.Forms.Label()
        Me.lblKNumber = New System.Windows.Forms.Label()
        Me.lblZNumber = New System.Windows.Forms.Label()
        Me.lblTemperatur = New System.Windows.Forms.Label()
        Me.lblPressure = New System.Windows.Forms.Label()
        Me.lblDisturbationState = New System.Windows.Forms.Label()
        Me.fraHeatingValue = New System.Windows.Forms.Panel()
        Me.txtEnergySt = New System.Windows.Forms.TextBox()
        Me.txtEnergy = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblEnergySt = New System.Windows.Forms.Label()
        Me.lblEnergy = New System.Windows.Forms.Label()
        Me.fraRefVol = New System.Windows.Forms.Panel()
        Me.cmdVRefOrgtoVRef = New System.Windows.Forms.Button()
        Me.txtVBDiff = New System.Windows.Forms.TextBox()
        Me.txtInputTypeVb = New System.Windows.Forms.TextBox()
        Me.txtInputTypeVRef = New System.Windows.Forms.TextBox()
        Me.cmdVbDiff0 = New System.Windows.Forms.Button()
        Me.txtVref = New System.Windows.Forms.TextBox()
        Me.txtVRefOrg = New System.Windows.Forms.TextBox()
        Me.lblVBDiff = New System.Windows.Forms.Label()
        Me.lblVref = New System.Windows.Forms.Label()
        Me.fraVolum = New System.Windows.Forms.Panel()
        Me.txtVb = New System.Windows.Forms.TextBox()
        Me.txtVn = New System.Windows.Forms.TextBox()
        Me.txtVbSt = New System.Windows.Forms.TextBox()
        Me.txtVnSt = New System.Windows.Forms.TextBox()
        Me.lblVb = New System.Windows.Forms.Label()
        Me.lblVn = New System.Windows.Forms.Label()
        Me.lblPhysicalVolume = New System.Windows.Forms.Label()
        Me.lblStoer = New System.Windows.Forms.Label()
        Me.lblVBOrg = New System.Windows.Forms.Label()
        Me.cmdVOrgtoVb = New System.Windows.Forms.Button()
        Me.txtVbOrg = New System.Windows.Forms.TextBox()
        Me.fraMeasureStatus = New System.Windows.Forms.GroupBox()
        Me.ShpDisturbationState = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.cntMeasureValues.SuspendLayout()
        Me.fraHon.SuspendLayout()
        Me.fraHeatingValue.SuspendLayout()
        Me.fraRefVol.SuspendLayout()
        Me.fraVolum.SuspendLayout()
        Me.fraMeasureStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(928, 168)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(89, 25)
        Me.Command1.TabIndex = 5
        Me.Command1.Text = "Text Kyrillisch"
        Me.Command1.UseVisualStyleBackColor = False
        Me.Command1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(587, 355)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(177, 33)
        Me.cmdCancel.TabIndex = 16
        Me.cmdCancel.Tag = "CLR"
        Me.cmdCancel.Text = "&Abbrechen"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdNew
        '
        Me.cmdNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNew.Location = New System.Drawing.Point(389, 355)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNew.Size = New System.Drawing.Size(177, 33)
        Me.cmdNew.TabIndex = 15
        Me.cmdNew.Tag = "CLR"
        Me.cmdNew.Text = "&Neu Lesen"
        Me.cmdNew.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(193, 355)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(177, 33)
        Me.cmdOK.TabIndex = 14
        Me.cmdOK.Tag = "CLR"
        Me.cmdOK.Text = "&Übertragen"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cntMeasureValues
        '
        Me.cntMeasureValues.BackColor = System.Drawing.SystemColors.Control
        Me.cntMeasureValues.Controls.Add(Me.fraHon)
        Me.cntMeasureValues.Controls.Add(Me.txtKValue)
        Me.cntMeasureValues.Controls.Add(Me.txtZValue)
        Me.cntMeasureValues.Controls.Add(Me.txtTemperatur)
        Me.cntMeasureValues.Controls.Add(Me.txtPressure)
        Me.cntMeasureValues.Controls.Add(Me.lblTemperaturUnit)
        Me.cntMeasureValues.Controls.Add(Me.lblPressureUnit)
        Me.cntMeasureValues.Controls.Add(Me.lblKNumber)
        Me.cntMeasureValues.Controls.Add(Me.lblZNumber)
        Me.cntMeasureValues.Controls.Add(Me.lblTemperatur)
        Me.cntMeasureValues.Controls.Add(Me.lblPressure)
        Me.cntMeasureValues.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntMeasureValues.Location = New System.Drawing.Point(10, 208)
        Me.cntMeasureValues.Name = "cntMeasureValues"
        Me.cntMeasureValues.Padding = New System.Windows.Forms.Padding(0)
        Me.cntMeasureValues.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cntMeasureValues.Size = New System.Drawing.Size(754, 140)
        Me.cntMeasureValues.TabIndex = 1
        Me.cntMeasureValues.TabStop = False
        Me.cntMeasureValues.Tag = "CLR"
        Me.cntMeasureValues.Text = "Zustandsgröße"
        '
        'fraHon
        '
        Me.fraHon.BackColor = System.Drawing.SystemColors.Control
        Me.fraHon.Controls.Add(Me.txtIDHONQ)
        Me.fraHon.Controls.Add(Me.txtHeatingValue)
        Me.fraHon.Controls.Add(Me.lblIDHONQ)
        Me.fraHon.Controls.Add(Me.lblHONUnit)
        Me.fraHon.Controls.Add(Me.lblHeatingValue)
        Me.fraHon.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraHon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraHon.Location = New System.Drawing.Point(3, 85)
        Me.fraHon.Name = "fraHon"
        Me.fraHon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraHon.Size = New System.Drawing.Size(744, 45)
        Me.fraHon.TabIndex = 36
        Me.fraHon.Visible = False
        '
        'txtIDHONQ
        '
        Me.txtIDHONQ.AcceptsReturn = True
        Me.txtIDHONQ.BackColor = System.Drawing.SystemColors.Window
        Me.txtIDHONQ.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIDHONQ.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIDHONQ.Location = New System.Drawing.Point(583, 12)
        Me.txtIDHONQ.MaxLength = 0
        Me.txtIDHONQ.Name = "txtIDHONQ"
        Me.txtIDHONQ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIDHONQ.Size = New System.Drawing.Size(152, 24)
        Me.txtIDHONQ.TabIndex = 13
        Me.txtIDHONQ.Tag = " IDHONQ "
        '
        'txtHeatingValue
        '
        Me.txtHeatingValue.AcceptsReturn = True
        Me.txtHeatingValue.BackColor = System.Drawing.SystemColors.Window
        Me.txtHeatingValue.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHeatingValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHeatingValue.Location = New System.Drawing.Point(171, 12)
        Me.txtHeatingValue.MaxLength = 0
        Me.txtHeatingValue.Name = "txtHeatingValue"
        Me.txtHeatingValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHeatingValue.Size = New System.Drawing.Size(149, 24)
        Me.txtHeatingValue.TabIndex = 12
        Me.txtHeatingValue.Tag = " HEATINGVALUE "
        Me.txtHeatingValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblIDHONQ
        '
        Me.lblIDHONQ.BackColor = System.Drawing.SystemColors.Control
        Me.lblIDHONQ.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIDHONQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIDHONQ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIDHONQ.Location = New System.Drawing.Point(470, 15)
        Me.lblIDHONQ.Name = "lblIDHONQ"
        Me.lblIDHONQ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIDHONQ.Size = New System.Drawing.Size(107, 25)
        Me.lblIDHONQ.TabIndex = 47
        Me.lblIDHONQ.Tag = "CLR"
        Me.lblIDHONQ.Text = "Identifikation:"
        '
        'lblHONUnit
        '
        Me.lblHONUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblHONUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHONUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHONUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHONUnit.Location = New System.Drawing.Point(326, 15)
        Me.lblHONUnit.Name = "lblHONUnit"
        Me.lblHONUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHONUnit.Size = New System.Drawing.Size(81, 25)
        Me.lblHONUnit.TabIndex = 38
        Me.lblHONUnit.Tag = "CLR"
        Me.lblHONUnit.Text = "KWh/m3"
        '
        'lblHeatingValue
        '
        Me.lblHeatingValue.BackColor = System.Drawing.SystemColors.Control
        Me.lblHeatingValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeatingValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeatingValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeatingValue.Location = New System.Drawing.Point(13, 15)
        Me.lblHeatingValue.Name = "lblHeatingValue"
        Me.lblHeatingValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeatingValue.Size = New System.Drawing.Size(161, 25)
        Me.lblHeatingValue.TabIndex = 37
        Me.lblHeatingValue.Tag = "CLR"
        Me.lblHeatingValue.Text = "Brennwert:"
        '
        'txtKValue
        '
        Me.txtKValue.AcceptsReturn = True
        Me.txtKValue.BackColor = System.Drawing.SystemColors.Window
        Me.txtKValue.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKValue.Location = New System.Drawing.Point(586, 60)
        Me.txtKValue.MaxLength = 0
        Me.txtKValue.Name = "txtKValue"
        Me.txtKValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKValue.Size = New System.Drawing.Size(129, 24)
        Me.txtKValue.TabIndex = 11
        Me.txtKValue.Tag = "CLR KVALUE "
        Me.txtKValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtZValue
        '
        Me.txtZValue.AcceptsReturn = True
        Me.txtZValue.BackColor = System.Drawing.SystemColors.Window
        Me.txtZValue.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtZValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtZValue.Location = New System.Drawing.Point(174, 60)
        Me.txtZValue.MaxLength = 0
        Me.txtZValue.Name = "txtZValue"
        Me.txtZValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtZValue.Size = New System.Drawing.Size(149, 24)
        Me.txtZValue.TabIndex = 10
        Me.txtZValue.Tag = "CLR ZVALUE "
        Me.txtZValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTemperatur
        '
        Me.txtTemperatur.AcceptsReturn = True
        Me.txtTemperatur.BackColor = System.Drawing.SystemColors.Window
        Me.txtTemperatur.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTemperatur.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTemperatur.Location = New System.Drawing.Point(586, 29)
        Me.txtTemperatur.MaxLength = 0
        Me.txtTemperatur.Name = "txtTemperatur"
        Me.txtTemperatur.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTemperatur.Size = New System.Drawing.Size(129, 24)
        Me.txtTemperatur.TabIndex = 9
        Me.txtTemperatur.Tag = "CLR TEMPERATURE "
        Me.txtTemperatur.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPressure
        '
        Me.txtPressure.AcceptsReturn = True
        Me.txtPressure.BackColor = System.Drawing.SystemColors.Window
        Me.txtPressure.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPressure.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPressure.Location = New System.Drawing.Point(174, 29)
        Me.txtPressure.MaxLength = 0
        Me.txtPressure.Name = "txtPressure"
        Me.txtPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPressure.Size = New System.Drawing.Size(149, 24)
        Me.txtPressure.TabIndex = 8
        Me.txtPressure.Tag = "CLR PRESSURE "
        Me.txtPressure.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTemperaturUnit
        '
        Me.lblTemperaturUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblTemperaturUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTemperaturUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTemperaturUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTemperaturUnit.Location = New System.Drawing.Point(717, 32)
        Me.lblTemperaturUnit.Name = "lblTemperaturUnit"
        Me.lblTemperaturUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTemperaturUnit.Size = New System.Drawing.Size(30, 25)
        Me.lblTemperaturUnit.TabIndex = 13
        Me.lblTemperaturUnit.Tag = "CLR"
        Me.lblTemperaturUnit.Text = "°C"
        '
        'lblPressureUnit
        '
        Me.lblPressureUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblPressureUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPressureUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPressureUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPressureUnit.Location = New System.Drawing.Point(329, 32)
        Me.lblPressureUnit.Name = "lblPressureUnit"
        Me.lblPressureUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPressureUnit.Size = New System.Drawing.Size(56, 25)
        Me.lblPressureUnit.TabIndex = 12
        Me.lblPressureUnit.Tag = "CLR"
        Me.lblPressureUnit.Text = "bar abs."
        '
        'lblKNumber
        '
        Me.lblKNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblKNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKNumber.Location = New System.Drawing.Point(473, 63)
        Me.lblKNumber.Name = "lblKNumber"
        Me.lblKNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKNumber.Size = New System.Drawing.Size(107, 25)
        Me.lblKNumber.TabIndex = 11
        Me.lblKNumber.Tag = "CLR"
        Me.lblKNumber.Text = "K-Zahl:"
        '
        'lblZNumber
        '
        Me.lblZNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblZNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblZNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblZNumber.Location = New System.Drawing.Point(18, 63)
        Me.lblZNumber.Name = "lblZNumber"
        Me.lblZNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblZNumber.Size = New System.Drawing.Size(113, 25)
        Me.lblZNumber.TabIndex = 10
        Me.lblZNumber.Tag = "CLR"
        Me.lblZNumber.Text = "Z-Zahl:"
        '
        'lblTemperatur
        '
        Me.lblTemperatur.BackColor = System.Drawing.SystemColors.Control
        Me.lblTemperatur.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTemperatur.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTemperatur.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTemperatur.Location = New System.Drawing.Point(473, 32)
        Me.lblTemperatur.Name = "lblTemperatur"
        Me.lblTemperatur.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTemperatur.Size = New System.Drawing.Size(107, 25)
        Me.lblTemperatur.TabIndex = 9
        Me.lblTemperatur.Tag = "CLR"
        Me.lblTemperatur.Text = "Temp.:"
        '
        'lblPressure
        '
        Me.lblPressure.BackColor = System.Drawing.SystemColors.Control
        Me.lblPressure.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPressure.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPressure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPressure.Location = New System.Drawing.Point(18, 32)
        Me.lblPressure.Name = "lblPressure"
        Me.lblPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPressure.Size = New System.Drawing.Size(113, 25)
        Me.lblPressure.TabIndex = 8
        Me.lblPressure.Tag = "CLR"
        Me.lblPressure.Text = "Druck:"
        '
        'lblDisturbationState
        '
        Me.lblDisturbationState.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDisturbationState.BackColor = System.Drawing.SystemColors.Control
        Me.lblDisturbationState.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDisturbationState.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDisturbationState.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDisturbationState.Location = New System.Drawing.Point(42, 365)
        Me.lblDisturbationState.Name = "lblDisturbationState"
        Me.lblDisturbationState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDisturbationState.Size = New System.Drawing.Size(222, 28)
        Me.lblDisturbationState.TabIndex = 18
        Me.lblDisturbationState.Tag = "CLR"
        Me.lblDisturbationState.Text = "Störung aktiv"
        '
        'fraHeatingValue
        '
        Me.fraHeatingValue.BackColor = System.Drawing.SystemColors.Control
        Me.fraHeatingValue.Controls.Add(Me.txtEnergySt)
        Me.fraHeatingValue.Controls.Add(Me.txtEnergy)
        Me.fraHeatingValue.Controls.Add(Me.Label3)
        Me.fraHeatingValue.Controls.Add(Me.Label2)
        Me.fraHeatingValue.Controls.Add(Me.lblEnergySt)
        Me.fraHeatingValue.Controls.Add(Me.lblEnergy)
        Me.fraHeatingValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraHeatingValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraHeatingValue.Location = New System.Drawing.Point(3, 111)
        Me.fraHeatingValue.Name = "fraHeatingValue"
        Me.fraHeatingValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraHeatingValue.Size = New System.Drawing.Size(744, 80)
        Me.fraHeatingValue.TabIndex = 35
        Me.fraHeatingValue.Visible = False
        '
        'txtEnergySt
        '
        Me.txtEnergySt.AcceptsReturn = True
        Me.txtEnergySt.BackColor = System.Drawing.SystemColors.Window
        Me.txtEnergySt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEnergySt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEnergySt.Location = New System.Drawing.Point(584, 40)
        Me.txtEnergySt.MaxLength = 0
        Me.txtEnergySt.Name = "txtEnergySt"
        Me.txtEnergySt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEnergySt.Size = New System.Drawing.Size(109, 24)
        Me.txtEnergySt.TabIndex = 7
        Me.txtEnergySt.Tag = " ENERGYST COUNTER"
        Me.txtEnergySt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEnergy
        '
        Me.txtEnergy.AcceptsReturn = True
        Me.txtEnergy.BackColor = System.Drawing.SystemColors.Window
        Me.txtEnergy.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEnergy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEnergy.Location = New System.Drawing.Point(173, 40)
        Me.txtEnergy.MaxLength = 0
        Me.txtEnergy.Name = "txtEnergy"
        Me.txtEnergy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEnergy.Size = New System.Drawing.Size(148, 24)
        Me.txtEnergy.TabIndex = 6
        Me.txtEnergy.Tag = " ENERGY COUNTER"
        Me.txtEnergy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(697, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(43, 25)
        Me.Label3.TabIndex = 44
        Me.Label3.Tag = "CLR"
        Me.Label3.Text = "KWh"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(327, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(41, 25)
        Me.Label2.TabIndex = 43
        Me.Label2.Tag = "CLR"
        Me.Label2.Text = "KWh"
        '
        'lblEnergySt
        '
        Me.lblEnergySt.BackColor = System.Drawing.SystemColors.Control
        Me.lblEnergySt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEnergySt.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEnergySt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEnergySt.Location = New System.Drawing.Point(471, 43)
        Me.lblEnergySt.Name = "lblEnergySt"
        Me.lblEnergySt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEnergySt.Size = New System.Drawing.Size(161, 25)
        Me.lblEnergySt.TabIndex = 42
        Me.lblEnergySt.Tag = "CLR"
        Me.lblEnergySt.Text = "Energie-Stör:"
        '
        'lblEnergy
        '
        Me.lblEnergy.BackColor = System.Drawing.SystemColors.Control
        Me.lblEnergy.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEnergy.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEnergy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEnergy.Location = New System.Drawing.Point(16, 43)
        Me.lblEnergy.Name = "lblEnergy"
        Me.lblEnergy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEnergy.Size = New System.Drawing.Size(161, 25)
        Me.lblEnergy.TabIndex = 41
        Me.lblEnergy.Tag = "CLR"
        Me.lblEnergy.Text = "Energie:"
        '
        'fraRefVol
        '
        Me.fraRefVol.BackColor = System.Drawing.SystemColors.Control
        Me.fraRefVol.Controls.Add(Me.cmdVRefOrgtoVRef)
        Me.fraRefVol.Controls.Add(Me.txtVBDiff)
        Me.fraRefVol.Controls.Add(Me.txtInputTypeVb)
        Me.fraRefVol.Controls.Add(Me.txtInputTypeVRef)
        Me.fraRefVol.Controls.Add(Me.cmdVbDiff0)
        Me.fraRefVol.Controls.Add(Me.txtVref)
        Me.fraRefVol.Controls.Add(Me.txtVRefOrg)
        Me.fraRefVol.Controls.Add(Me.lblVBDiff)
        Me.fraRefVol.Controls.Add(Me.lblVref)
        Me.fraRefVol.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraRefVol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraRefVol.Location = New System.Drawing.Point(0, 112)
        Me.fraRefVol.Name = "fraRefVol"
        Me.fraRefVol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraRefVol.Size = New System.Drawing.Size(745, 79)
        Me.fraRefVol.TabIndex = 2
        '
        'cmdVRefOrgtoVRef
        '
        Me.cmdVRefOrgtoVRef.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVRefOrgtoVRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdVRefOrgtoVRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdVRefOrgtoVRef.Location = New System.Drawing.Point(317, 9)
        Me.cmdVRefOrgtoVRef.Name = "cmdVRefOrgtoVRef"
        Me.cmdVRefOrgtoVRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdVRefOrgtoVRef.Size = New System.Drawing.Size(57, 29)
        Me.cmdVRefOrgtoVRef.TabIndex = 34
        Me.cmdVRefOrgtoVRef.Tag = "CLR"
        Me.cmdVRefOrgtoVRef.Text = "-->"
        Me.cmdVRefOrgtoVRef.UseVisualStyleBackColor = False
        '
        'txtVBDiff
        '
        Me.txtVBDiff.AcceptsReturn = True
        Me.txtVBDiff.BackColor = System.Drawing.SystemColors.Window
        Me.txtVBDiff.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVBDiff.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVBDiff.Location = New System.Drawing.Point(383, 42)
        Me.txtVBDiff.MaxLength = 0
        Me.txtVBDiff.Name = "txtVBDiff"
        Me.txtVBDiff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVBDiff.Size = New System.Drawing.Size(187, 24)
        Me.txtVBDiff.TabIndex = 36
        Me.txtVBDiff.Tag = "CLR VBDIFF COUNTER"
        Me.txtVBDiff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtInputTypeVb
        '
        Me.txtInputTypeVb.AcceptsReturn = True
        Me.txtInputTypeVb.BackColor = System.Drawing.SystemColors.Window
        Me.txtInputTypeVb.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInputTypeVb.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInputTypeVb.Location = New System.Drawing.Point(30, 64)
        Me.txtInputTypeVb.MaxLength = 0
        Me.txtInputTypeVb.Name = "txtInputTypeVb"
        Me.txtInputTypeVb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInputTypeVb.Size = New System.Drawing.Size(36, 24)
        Me.txtInputTypeVb.TabIndex = 45
        Me.txtInputTypeVb.Tag = " INPUTTYPEVB "
        Me.txtInputTypeVb.Text = "-1"
        Me.txtInputTypeVb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtInputTypeVb.Visible = False
        '
        'txtInputTypeVRef
        '
        Me.txtInputTypeVRef.AcceptsReturn = True
        Me.txtInputTypeVRef.BackColor = System.Drawing.SystemColors.Window
        Me.txtInputTypeVRef.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInputTypeVRef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInputTypeVRef.Location = New System.Drawing.Point(-2, 64)
        Me.txtInputTypeVRef.MaxLength = 0
        Me.txtInputTypeVRef.Name = "txtInputTypeVRef"
        Me.txtInputTypeVRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInputTypeVRef.Size = New System.Drawing.Size(36, 24)
        Me.txtInputTypeVRef.TabIndex = 32
        Me.txtInputTypeVRef.Tag = " INPUTTYPEVREF "
        Me.txtInputTypeVRef.Text = "-1"
        Me.txtInputTypeVRef.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtInputTypeVRef.Visible = False
        '
        'cmdVbDiff0
        '
        Me.cmdVbDiff0.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVbDiff0.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdVbDiff0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdVbDiff0.Location = New System.Drawing.Point(583, 35)
        Me.cmdVbDiff0.Name = "cmdVbDiff0"
        Me.cmdVbDiff0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdVbDiff0.Size = New System.Drawing.Size(153, 33)
        Me.cmdVbDiff0.TabIndex = 37
        Me.cmdVbDiff0.Tag = "CLR"
        Me.cmdVbDiff0.Text = "VbDiff=0"
        Me.cmdVbDiff0.UseVisualStyleBackColor = False
        '
        'txtVref
        '
        Me.txtVref.AcceptsReturn = True
        Me.txtVref.BackColor = System.Drawing.SystemColors.Window
        Me.txtVref.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVref.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVref.Location = New System.Drawing.Point(383, 12)
        Me.txtVref.MaxLength = 0
        Me.txtVref.Name = "txtVref"
        Me.txtVref.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVref.Size = New System.Drawing.Size(186, 24)
        Me.txtVref.TabIndex = 35
        Me.txtVref.Tag = "CLR VREF COUNTER"
        Me.txtVref.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVRefOrg
        '
        Me.txtVRefOrg.AcceptsReturn = True
        Me.txtVRefOrg.BackColor = System.Drawing.SystemColors.Window
        Me.txtVRefOrg.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVRefOrg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVRefOrg.Location = New System.Drawing.Point(175, 12)
        Me.txtVRefOrg.MaxLength = 0
        Me.txtVRefOrg.Name = "txtVRefOrg"
        Me.txtVRefOrg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVRefOrg.Size = New System.Drawing.Size(132, 24)
        Me.txtVRefOrg.TabIndex = 33
        Me.txtVRefOrg.Tag = "CLR VREFORG COUNTER"
        Me.txtVRefOrg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVBDiff
        '
        Me.lblVBDiff.BackColor = System.Drawing.SystemColors.Control
        Me.lblVBDiff.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVBDiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVBDiff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVBDiff.Location = New System.Drawing.Point(16, 43)
        Me.lblVBDiff.Name = "lblVBDiff"
        Me.lblVBDiff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVBDiff.Size = New System.Drawing.Size(113, 25)
        Me.lblVBDiff.TabIndex = 29
        Me.lblVBDiff.Tag = "CLR"
        Me.lblVBDiff.Text = "VbDiff:"
        '
        'lblVref
        '
        Me.lblVref.BackColor = System.Drawing.SystemColors.Control
        Me.lblVref.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVref.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVref.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVref.Location = New System.Drawing.Point(16, 15)
        Me.lblVref.Name = "lblVref"
        Me.lblVref.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVref.Size = New System.Drawing.Size(156, 25)
        Me.lblVref.TabIndex = 28
        Me.lblVref.Tag = "CLR"
        Me.lblVref.Text = "Referenzvolumen:"
        '
        'fraVolum
        '
        Me.fraVolum.BackColor = System.Drawing.SystemColors.Control
        Me.fraVolum.Controls.Add(Me.txtVb)
        Me.fraVolum.Controls.Add(Me.txtVn)
        Me.fraVolum.Controls.Add(Me.txtVbSt)
        Me.fraVolum.Controls.Add(Me.txtVnSt)
        Me.fraVolum.Controls.Add(Me.lblVb)
        Me.fraVolum.Controls.Add(Me.lblVn)
        Me.fraVolum.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraVolum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraVolum.Location = New System.Drawing.Point(351, 11)
        Me.fraVolum.Name = "fraVolum"
        Me.fraVolum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraVolum.Size = New System.Drawing.Size(396, 95)
        Me.fraVolum.TabIndex = 2
        '
        'txtVb
        '
        Me.txtVb.AcceptsReturn = True
        Me.txtVb.BackColor = System.Drawing.SystemColors.Window
        Me.txtVb.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVb.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVb.Location = New System.Drawing.Point(31, 28)
        Me.txtVb.MaxLength = 0
        Me.txtVb.Name = "txtVb"
        Me.txtVb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVb.Size = New System.Drawing.Size(187, 24)
        Me.txtVb.TabIndex = 2
        Me.txtVb.Tag = "CLR VB COUNTER"
        Me.txtVb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVn
        '
        Me.txtVn.AcceptsReturn = True
        Me.txtVn.BackColor = System.Drawing.SystemColors.Window
        Me.txtVn.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVn.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVn.Location = New System.Drawing.Point(235, 28)
        Me.txtVn.MaxLength = 0
        Me.txtVn.Name = "txtVn"
        Me.txtVn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVn.Size = New System.Drawing.Size(150, 24)
        Me.txtVn.TabIndex = 3
        Me.txtVn.Tag = "CLR VN COUNTER"
        Me.txtVn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVbSt
        '
        Me.txtVbSt.AcceptsReturn = True
        Me.txtVbSt.BackColor = System.Drawing.SystemColors.Window
        Me.txtVbSt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVbSt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVbSt.Location = New System.Drawing.Point(31, 59)
        Me.txtVbSt.MaxLength = 0
        Me.txtVbSt.Name = "txtVbSt"
        Me.txtVbSt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVbSt.Size = New System.Drawing.Size(187, 24)
        Me.txtVbSt.TabIndex = 4
        Me.txtVbSt.Tag = "CLR VBST COUNTER"
        Me.txtVbSt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVnSt
        '
        Me.txtVnSt.AcceptsReturn = True
        Me.txtVnSt.BackColor = System.Drawing.SystemColors.Window
        Me.txtVnSt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVnSt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVnSt.Location = New System.Drawing.Point(235, 59)
        Me.txtVnSt.MaxLength = 0
        Me.txtVnSt.Name = "txtVnSt"
        Me.txtVnSt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVnSt.Size = New System.Drawing.Size(150, 24)
        Me.txtVnSt.TabIndex = 5
        Me.txtVnSt.Tag = "CLR VNST COUNTER"
        Me.txtVnSt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVb
        '
        Me.lblVb.BackColor = System.Drawing.SystemColors.Control
        Me.lblVb.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVb.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVb.Location = New System.Drawing.Point(32, 0)
        Me.lblVb.Name = "lblVb"
        Me.lblVb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVb.Size = New System.Drawing.Size(177, 25)
        Me.lblVb.TabIndex = 25
        Me.lblVb.Tag = "CLR"
        Me.lblVb.Text = "Betriebsvolumen:"
        '
        'lblVn
        '
        Me.lblVn.BackColor = System.Drawing.SystemColors.Control
        Me.lblVn.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVn.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVn.Location = New System.Drawing.Point(216, 0)
        Me.lblVn.Name = "lblVn"
        Me.lblVn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVn.Size = New System.Drawing.Size(241, 25)
        Me.lblVn.TabIndex = 24
        Me.lblVn.Tag = "CLR"
        Me.lblVn.Text = "Umgewertetes Volumen:"
        '
        'lblPhysicalVolume
        '
        Me.lblPhysicalVolume.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhysicalVolume.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPhysicalVolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhysicalVolume.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPhysicalVolume.Location = New System.Drawing.Point(16, 38)
        Me.lblPhysicalVolume.Name = "lblPhysicalVolume"
        Me.lblPhysicalVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPhysicalVolume.Size = New System.Drawing.Size(144, 25)
        Me.lblPhysicalVolume.TabIndex = 6
        Me.lblPhysicalVolume.Tag = "CLR"
        Me.lblPhysicalVolume.Text = "Hauptzählwerk:"
        '
        'lblStoer
        '
        Me.lblStoer.BackColor = System.Drawing.SystemColors.Control
        Me.lblStoer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStoer.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStoer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStoer.Location = New System.Drawing.Point(16, 69)
        Me.lblStoer.Name = "lblStoer"
        Me.lblStoer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStoer.Size = New System.Drawing.Size(156, 25)
        Me.lblStoer.TabIndex = 7
        Me.lblStoer.Tag = "CLR"
        Me.lblStoer.Text = "Störmengenzählwerk:"
        '
        'lblVBOrg
        '
        Me.lblVBOrg.BackColor = System.Drawing.SystemColors.Control
        Me.lblVBOrg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVBOrg.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVBOrg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVBOrg.Location = New System.Drawing.Point(175, 15)
        Me.lblVBOrg.Name = "lblVBOrg"
        Me.lblVBOrg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVBOrg.Size = New System.Drawing.Size(170, 25)
        Me.lblVBOrg.TabIndex = 19
        Me.lblVBOrg.Tag = "CLR"
        Me.lblVBOrg.Text = "VBOrg:"
        '
        'cmdVOrgtoVb
        '
        Me.cmdVOrgtoVb.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVOrgtoVb.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdVOrgtoVb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdVOrgtoVb.Location = New System.Drawing.Point(317, 35)
        Me.cmdVOrgtoVb.Name = "cmdVOrgtoVb"
        Me.cmdVOrgtoVb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdVOrgtoVb.Size = New System.Drawing.Size(57, 28)
        Me.cmdVOrgtoVb.TabIndex = 1
        Me.cmdVOrgtoVb.Tag = "CLR"
        Me.cmdVOrgtoVb.Text = "-->"
        Me.cmdVOrgtoVb.UseVisualStyleBackColor = False
        '
        'txtVbOrg
        '
        Me.txtVbOrg.AcceptsReturn = True
        Me.txtVbOrg.BackColor = System.Drawing.SystemColors.Window
        Me.txtVbOrg.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVbOrg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVbOrg.Location = New System.Drawing.Point(175, 39)
        Me.txtVbOrg.MaxLength = 0
        Me.txtVbOrg.Name = "txtVbOrg"
        Me.txtVbOrg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVbOrg.Size = New System.Drawing.Size(132, 24)
        Me.txtVbOrg.TabIndex = 0
        Me.txtVbOrg.Tag = "CLR VBORG COUNTER"
        Me.txtVbOrg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fraMeasureStatus
        '
        Me.fraMeasureStatus.BackColor = System.Drawing.SystemColors.Control
        Me.fraMeasureStatus.Controls.Add(Me.txtVbOrg)
        Me.fraMeasureStatus.Controls.Add(Me.cmdVOrgtoVb)
        Me.fraMeasureStatus.Controls.Add(Me.lblVBOrg)
        Me.fraMeasureStatus.Controls.Add(Me.lblStoer)
        Me.fraMeasureStatus.Controls.Add(Me.lblPhysicalVolume)
        Me.fraMeasureStatus.Controls.Add(Me.fraVolum)
        Me.fraMeasureStatus.Controls.Add(Me.fraHeatingValue)
        Me.fraMeasureStatus.Controls.Add(Me.fraRefVol)
        Me.fraMeasureStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMeasureStatus.Location = New System.Drawing.Point(10, 1)
        Me.fraMeasureStatus.Name = "fraMeasureStatus"
        Me.fraMeasureStatus.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMeasureStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMeasureStatus.Size = New System.Drawing.Size(754, 201)
        Me.fraMeasureStatus.TabIndex = 0
        Me.fraMeasureStatus.TabStop = False
        Me.fraMeasureStatus.Tag = "CLR"
        Me.fraMeasureStatus.Text = "Zählerstände"
        '
        'ShpDisturbationState
        '
        Me.ShpDisturbationState.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ShpDisturbationState.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.ShpDisturbationState.BorderStyle = System.Drawing.Drawing2D.DashStyle.Custom
        Me.ShpDisturbationState.BorderWidth = 3
        Me.ShpDisturbationState.FillColor = System.Drawing.Color.Red
        Me.ShpDisturbationState.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.ShpDisturbationState.Location = New System.Drawing.Point(16, 362)
        Me.ShpDisturbationState.Name = "ShpDisturbationState"
        Me.ShpDisturbationState.Size = New System.Drawing.Size(17, 17)
        Me.ShpDisturbationState.Tag = "CLRT"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.ShpDisturbationState})
        Me.ShapeContainer1.Size = New System.Drawing.Size(771, 398)
        Me.ShapeContainer1.TabIndex = 19
        Me.ShapeContainer1.TabStop = False
        '
        'frmLatestValues
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(771, 398)
        Me.Controls.Add(Me.fraMeasureStatus)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdNew)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cntMeasureValues)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Controls.Add(Me.lblDisturbationState)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(71, 84)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLatestValues"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Aktuelle Werte"
        Me.cntMeasureValues.ResumeLayout(False)
        Me.cntMeasureValues.PerformLayout()
        Me.fraHon.ResumeLayout(False)
        Me.fraHon.PerformLayout()
        Me.fraHeatingValue.ResumeLayout(False)
        Me.fraHeatingValue.PerformLayout()
        Me.fraRefVol.ResumeLayout(False)
        Me.fraRefVol.PerformLayout()
        Me.fraVolum.ResumeLayout(False)
        Me.fraVolum.PerformLayout()
        Me.fraMeasureStatus.ResumeLayout(False)
        Me.fraMeasureStatus.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents fraHon As System.Windows.Forms.Panel
    Public WithEvents txtIDHONQ As System.Windows.Forms.TextBox
    Public WithEvents txtHeatingValue As System.Windows.Forms.TextBox
    Public WithEvents lblIDHONQ As System.Windows.Forms.Label
    Public WithEvents lblHONUnit As System.Windows.Forms.Label
    Public WithEvents lblHeatingValue As System.Windows.Forms.Label
    Public WithEvents fraHeatingValue As System.Windows.Forms.Panel
    Public WithEvents txtEnergySt As System.Windows.Forms.TextBox
    Public WithEvents txtEnergy As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblEnergySt As System.Windows.Forms.Label
    Public WithEvents lblEnergy As System.Windows.Forms.Label
    Public WithEvents fraRefVol As System.Windows.Forms.Panel
    Public WithEvents cmdVRefOrgtoVRef As System.Windows.Forms.Button
    Public WithEvents txtVBDiff As System.Windows.Forms.TextBox
    Public WithEvents cmdVbDiff0 As System.Windows.Forms.Button
    Public WithEvents txtVref As System.Windows.Forms.TextBox
    Public WithEvents txtVRefOrg As System.Windows.Forms.TextBox
    Public WithEvents lblVBDiff As System.Windows.Forms.Label
    Public WithEvents lblVref As System.Windows.Forms.Label
    Public WithEvents fraVolum As System.Windows.Forms.Panel
    Public WithEvents txtVb As System.Windows.Forms.TextBox
    Public WithEvents txtVn As System.Windows.Forms.TextBox
    Public WithEvents txtVbSt As System.Windows.Forms.TextBox
    Public WithEvents txtVnSt As System.Windows.Forms.TextBox
    Public WithEvents lblVb As System.Windows.Forms.Label
    Public WithEvents lblVn As System.Windows.Forms.Label
    Public WithEvents lblPhysicalVolume As System.Windows.Forms.Label
    Public WithEvents lblStoer As System.Windows.Forms.Label
    Public WithEvents lblVBOrg As System.Windows.Forms.Label
    Public WithEvents txtInputTypeVRef As System.Windows.Forms.TextBox
    Public WithEvents txtInputTypeVb As System.Windows.Forms.TextBox
    Public WithEvents cmdVOrgtoVb As System.Windows.Forms.Button
    Public WithEvents txtVbOrg As System.Windows.Forms.TextBox
    Public WithEvents fraMeasureStatus As System.Windows.Forms.GroupBox
    Private WithEvents ShpDisturbationState As Microsoft.VisualBasic.PowerPacks.OvalShape
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
#End Region
End Class
