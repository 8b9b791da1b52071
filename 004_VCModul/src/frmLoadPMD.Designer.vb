<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadPMD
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
	Public dlgOpen As System.Windows.Forms.OpenFileDialog
	Public WithEvents lblFactoryNumber As System.Windows.Forms.Label
	Public WithEvents txtFactoryNumber As System.Windows.Forms.TextBox
	Public WithEvents lblPSensID As System.Windows.Forms.Label
	Public WithEvents txtPSensID As System.Windows.Forms.TextBox
	Public WithEvents lblFile As System.Windows.Forms.Label
	Public WithEvents txtFile As System.Windows.Forms.TextBox
	Public WithEvents cmdFile As System.Windows.Forms.Button
	Public WithEvents lvParams As System.Windows.Forms.ListView
	Public WithEvents cmdLoad As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
		Me.lblFactoryNumber = New System.Windows.Forms.Label()
		Me.txtFactoryNumber = New System.Windows.Forms.TextBox()
		Me.lblPSensID = New System.Windows.Forms.Label()
		Me.txtPSensID = New System.Windows.Forms.TextBox()
		Me.lblFile = New System.Windows.Forms.Label()
		Me.txtFile = New System.Windows.Forms.TextBox()
		Me.cmdFile = New System.Windows.Forms.Button()
		Me.lvParams = New System.Windows.Forms.ListView()
		Me.cmdLoad = New System.Windows.Forms.Button()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		'
		'lblFactoryNumber
		'
		Me.lblFactoryNumber.Location = New System.Drawing.Point(12, 15)
		Me.lblFactoryNumber.Name = "lblFactoryNumber"
		Me.lblFactoryNumber.Size = New System.Drawing.Size(100, 20)
		Me.lblFactoryNumber.TabIndex = 0
		Me.lblFactoryNumber.Text = "Fabriknummer:"
		'
		'txtFactoryNumber
		'
		Me.txtFactoryNumber.Location = New System.Drawing.Point(118, 12)
		Me.txtFactoryNumber.Name = "txtFactoryNumber"
		Me.txtFactoryNumber.ReadOnly = True
		Me.txtFactoryNumber.Size = New System.Drawing.Size(150, 20)
		Me.txtFactoryNumber.TabIndex = 1
		'
		'lblPSensID
		'
		Me.lblPSensID.Location = New System.Drawing.Point(12, 41)
		Me.lblPSensID.Name = "lblPSensID"
		Me.lblPSensID.Size = New System.Drawing.Size(100, 20)
		Me.lblPSensID.TabIndex = 2
		Me.lblPSensID.Text = "Sensor-ID:"
		'
		'txtPSensID
		'
		Me.txtPSensID.Location = New System.Drawing.Point(118, 38)
		Me.txtPSensID.Name = "txtPSensID"
		Me.txtPSensID.ReadOnly = True
		Me.txtPSensID.Size = New System.Drawing.Size(150, 20)
		Me.txtPSensID.TabIndex = 3
		'
		'lblFile
		'
		Me.lblFile.Location = New System.Drawing.Point(12, 67)
		Me.lblFile.Name = "lblFile"
		Me.lblFile.Size = New System.Drawing.Size(100, 20)
		Me.lblFile.TabIndex = 4
		Me.lblFile.Text = "Datei:"
		'
		'txtFile
		'
		Me.txtFile.Location = New System.Drawing.Point(118, 64)
		Me.txtFile.Name = "txtFile"
		Me.txtFile.ReadOnly = True
		Me.txtFile.Size = New System.Drawing.Size(310, 20)
		Me.txtFile.TabIndex = 5
		'
		'cmdFile
		'
		Me.cmdFile.Location = New System.Drawing.Point(434, 62)
		Me.cmdFile.Name = "cmdFile"
		Me.cmdFile.Size = New System.Drawing.Size(30, 23)
		Me.cmdFile.TabIndex = 6
		Me.cmdFile.Text = "..."
		'
		'lvParams
		'
		Me.lvParams.Columns.Add("Parameter", 110)
		Me.lvParams.Columns.Add("Gerät", 160)
		Me.lvParams.Columns.Add("Datei", 160)
		Me.lvParams.FullRowSelect = True
		Me.lvParams.GridLines = True
		Me.lvParams.Location = New System.Drawing.Point(12, 96)
		Me.lvParams.Name = "lvParams"
		Me.lvParams.Size = New System.Drawing.Size(452, 290)
		Me.lvParams.TabIndex = 7
		Me.lvParams.View = System.Windows.Forms.View.Details
		'
		'cmdLoad
		'
		Me.cmdLoad.Enabled = False
		Me.cmdLoad.Location = New System.Drawing.Point(248, 396)
		Me.cmdLoad.Name = "cmdLoad"
		Me.cmdLoad.Size = New System.Drawing.Size(105, 27)
		Me.cmdLoad.TabIndex = 8
		Me.cmdLoad.Text = "Senden"
		'
		'cmdCancel
		'
		Me.cmdCancel.Location = New System.Drawing.Point(359, 396)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(105, 27)
		Me.cmdCancel.TabIndex = 9
		Me.cmdCancel.Text = "Schließen"
		'
		'frmLoadPMD
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(476, 435)
		Me.Controls.Add(Me.lblFactoryNumber)
		Me.Controls.Add(Me.txtFactoryNumber)
		Me.Controls.Add(Me.lblPSensID)
		Me.Controls.Add(Me.txtPSensID)
		Me.Controls.Add(Me.lblFile)
		Me.Controls.Add(Me.txtFile)
		Me.Controls.Add(Me.cmdFile)
		Me.Controls.Add(Me.lvParams)
		Me.Controls.Add(Me.cmdLoad)
		Me.Controls.Add(Me.cmdCancel)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Name = "frmLoadPMD"
		Me.Text = "Sensor-Parameter laden"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
