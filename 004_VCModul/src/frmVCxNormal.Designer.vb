<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVCxNormal
#Region "Windows Form Designer generated code "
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
	Public WithEvents myTimer As System.Windows.Forms.Timer
	Public WithEvents cmdBatch As System.Windows.Forms.Button
	Public WithEvents cmdTemperature As System.Windows.Forms.Button
	Public WithEvents cmdPressure As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents lblFactoryNumber As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblKorr As System.Windows.Forms.Label
	Public WithEvents lblP As System.Windows.Forms.Label
	Public WithEvents lblPressure As System.Windows.Forms.Label
	Public WithEvents lblTemperatur As System.Windows.Forms.Label
	Public WithEvents lblTemperature As System.Windows.Forms.Label
	Public WithEvents Label74 As System.Windows.Forms.Label
	Public WithEvents shpComm As Microsoft.VisualBasic.PowerPacks.OvalShape
	Public WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVCxNormal))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.shpComm = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.myTimer = New System.Windows.Forms.Timer(Me.components)
        Me.cmdBatch = New System.Windows.Forms.Button()
        Me.cmdTemperature = New System.Windows.Forms.Button()
        Me.cmdPressure = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblFactoryNumber = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblKorr = New System.Windows.Forms.Label()
        Me.lblP = New System.Windows.Forms.Label()
        Me.lblPressure = New System.Windows.Forms.Label()
        Me.lblTemperatur = New System.Windows.Forms.Label()
        Me.lblTemperature = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.shpComm})
        Me.ShapeContainer1.Size = New System.Drawing.Size(732, 217)
        Me.ShapeContainer1.TabIndex = 12
        Me.ShapeContainer1.TabStop = False
        '
        'shpComm
        '
        Me.shpComm.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.shpComm.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.shpComm.BorderColor = System.Drawing.SystemColors.WindowText
        Me.shpComm.BorderWidth = 3
        Me.shpComm.FillColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.shpComm.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpComm.Location = New System.Drawing.Point(680, 8)
        Me.shpComm.Name = "shpComm"
        Me.shpComm.Size = New System.Drawing.Size(33, 33)
        Me.shpComm.Tag = "DISTURBATIONSTATE"
        '
        'myTimer
        '
        Me.myTimer.Interval = 1
        '
        'cmdBatch
        '
        Me.cmdBatch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBatch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBatch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBatch.Location = New System.Drawing.Point(477, 176)
        Me.cmdBatch.Name = "cmdBatch"
        Me.cmdBatch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBatch.Size = New System.Drawing.Size(113, 33)
        Me.cmdBatch.TabIndex = 9
        Me.cmdBatch.Text = "Batch"
        Me.cmdBatch.UseVisualStyleBackColor = False
        '
        'cmdTemperature
        '
        Me.cmdTemperature.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTemperature.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTemperature.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTemperature.Location = New System.Drawing.Point(12, 6)
        Me.cmdTemperature.Name = "cmdTemperature"
        Me.cmdTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTemperature.Size = New System.Drawing.Size(113, 33)
        Me.cmdTemperature.TabIndex = 7
        Me.cmdTemperature.Text = "Temperatur"
        Me.cmdTemperature.UseVisualStyleBackColor = False
        '
        'cmdPressure
        '
        Me.cmdPressure.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPressure.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPressure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPressure.Location = New System.Drawing.Point(12, 46)
        Me.cmdPressure.Name = "cmdPressure"
        Me.cmdPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPressure.Size = New System.Drawing.Size(113, 33)
        Me.cmdPressure.TabIndex = 6
        Me.cmdPressure.Text = "Druck"
        Me.cmdPressure.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(596, 176)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(129, 33)
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.Text = "&Abbrechen"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'lblFactoryNumber
        '
        Me.lblFactoryNumber.BackColor = System.Drawing.SystemColors.Window
        Me.lblFactoryNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFactoryNumber.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFactoryNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFactoryNumber.Location = New System.Drawing.Point(286, 94)
        Me.lblFactoryNumber.Name = "lblFactoryNumber"
        Me.lblFactoryNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFactoryNumber.Size = New System.Drawing.Size(177, 17)
        Me.lblFactoryNumber.TabIndex = 11
        Me.lblFactoryNumber.Tag = "PRESSURE"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(158, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(113, 25)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Fabriknummer:"
        '
        'lblKorr
        '
        Me.lblKorr.BackColor = System.Drawing.SystemColors.Control
        Me.lblKorr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKorr.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKorr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKorr.Location = New System.Drawing.Point(158, 131)
        Me.lblKorr.Name = "lblKorr"
        Me.lblKorr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKorr.Size = New System.Drawing.Size(113, 25)
        Me.lblKorr.TabIndex = 8
        Me.lblKorr.Text = "Korrektur"
        '
        'lblP
        '
        Me.lblP.BackColor = System.Drawing.SystemColors.Control
        Me.lblP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblP.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblP.Location = New System.Drawing.Point(158, 54)
        Me.lblP.Name = "lblP"
        Me.lblP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblP.Size = New System.Drawing.Size(113, 25)
        Me.lblP.TabIndex = 5
        Me.lblP.Text = "Druck:"
        '
        'lblPressure
        '
        Me.lblPressure.BackColor = System.Drawing.SystemColors.Window
        Me.lblPressure.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPressure.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPressure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPressure.Location = New System.Drawing.Point(286, 54)
        Me.lblPressure.Name = "lblPressure"
        Me.lblPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPressure.Size = New System.Drawing.Size(89, 17)
        Me.lblPressure.TabIndex = 4
        Me.lblPressure.Tag = "PRESSURE"
        Me.lblPressure.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTemperatur
        '
        Me.lblTemperatur.BackColor = System.Drawing.SystemColors.Control
        Me.lblTemperatur.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTemperatur.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTemperatur.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTemperatur.Location = New System.Drawing.Point(158, 14)
        Me.lblTemperatur.Name = "lblTemperatur"
        Me.lblTemperatur.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTemperatur.Size = New System.Drawing.Size(129, 25)
        Me.lblTemperatur.TabIndex = 3
        Me.lblTemperatur.Text = "Temperatur:"
        '
        'lblTemperature
        '
        Me.lblTemperature.BackColor = System.Drawing.SystemColors.Window
        Me.lblTemperature.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTemperature.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTemperature.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTemperature.Location = New System.Drawing.Point(286, 14)
        Me.lblTemperature.Name = "lblTemperature"
        Me.lblTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTemperature.Size = New System.Drawing.Size(89, 17)
        Me.lblTemperature.TabIndex = 2
        Me.lblTemperature.Tag = "TEMPERATURE "
        Me.lblTemperature.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label74
        '
        Me.Label74.BackColor = System.Drawing.SystemColors.Control
        Me.Label74.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label74.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label74.Location = New System.Drawing.Point(559, 14)
        Me.Label74.Name = "Label74"
        Me.Label74.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label74.Size = New System.Drawing.Size(113, 25)
        Me.Label74.TabIndex = 1
        Me.Label74.Text = "Verbindung:"
        '
        'frmVCxNormal
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(732, 217)
        Me.Controls.Add(Me.cmdBatch)
        Me.Controls.Add(Me.cmdTemperature)
        Me.Controls.Add(Me.cmdPressure)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.lblFactoryNumber)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblKorr)
        Me.Controls.Add(Me.lblP)
        Me.Controls.Add(Me.lblPressure)
        Me.Controls.Add(Me.lblTemperatur)
        Me.Controls.Add(Me.lblTemperature)
        Me.Controls.Add(Me.Label74)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(71, 84)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVCxNormal"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
