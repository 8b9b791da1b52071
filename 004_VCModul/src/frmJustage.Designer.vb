<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmJustage
#Region "Vom Windows Form-Designer generierter Code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		InitControls()
		Me.MdiParent = basMain.MymdiVC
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.txtGain = New System.Windows.Forms.TextBox()
        Me.txtOffset = New System.Windows.Forms.TextBox()
        Me.lvStat = New System.Windows.Forms.ListView()
        Me._lvStat_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader()
        Me._lvStat_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader()
        Me._lvStat_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader()
        Me._lvStat_ColumnHeader_4 = New System.Windows.Forms.ColumnHeader()
        Me._lvStat_ColumnHeader_5 = New System.Windows.Forms.ColumnHeader()
        Me._lvStat_ColumnHeader_6 = New System.Windows.Forms.ColumnHeader()
        Me.lblPStat = New System.Windows.Forms.Label()
        Me.lblmbar = New System.Windows.Forms.Label()
        Me.lblPOffset = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.frTParams = New System.Windows.Forms.Panel()
        Me.lblTGain = New System.Windows.Forms.Label()
        Me.txtTGain = New System.Windows.Forms.TextBox()
        Me.txtTOffset = New System.Windows.Forms.TextBox()
        Me.lblTKorr = New System.Windows.Forms.Label()
        Me.lblKelvin = New System.Windows.Forms.Label()
        Me.txtMeldung = New System.Windows.Forms.TextBox()
        Me.frCommands = New System.Windows.Forms.Panel()
        Me.cmdShowTGrafik = New System.Windows.Forms.Button()
        Me._cmdSelectMeasurePts_1 = New System.Windows.Forms.Button()
        Me._cmdSelectMeasurePts_0 = New System.Windows.Forms.Button()
        Me.cmdEnd = New System.Windows.Forms.Button()
        Me.cmdShowGrafik = New System.Windows.Forms.Button()
        Me.cmdJustage = New System.Windows.Forms.Button()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.frContext = New System.Windows.Forms.GroupBox()
        Me.TSensID = New System.Windows.Forms.TextBox()
        Me.PSensID = New System.Windows.Forms.TextBox()
        Me.txtTime = New System.Windows.Forms.TextBox()
        Me.txtDate = New System.Windows.Forms.TextBox()
        Me.CustomerCode = New System.Windows.Forms.TextBox()
        Me.MeasurePlace = New System.Windows.Forms.TextBox()
        Me.FactoryNumber = New System.Windows.Forms.TextBox()
        Me.lblTsensID = New System.Windows.Forms.Label()
        Me.lbsSendID = New System.Windows.Forms.Label()
        Me.lblTestDate = New System.Windows.Forms.Label()
        Me.lblTestTime = New System.Windows.Forms.Label()
        Me.lblTestFactoryNumber = New System.Windows.Forms.Label()
        Me.lblTestMessurePlace = New System.Windows.Forms.Label()
        Me.lblTestCustomerNumber = New System.Windows.Forms.Label()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.frTParams.SuspendLayout()
        Me.frCommands.SuspendLayout()
        Me.frContext.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.txtGain)
        Me.Frame2.Controls.Add(Me.txtOffset)
        Me.Frame2.Controls.Add(Me.lvStat)
        Me.Frame2.Controls.Add(Me.lblPStat)
        Me.Frame2.Controls.Add(Me.lblmbar)
        Me.Frame2.Controls.Add(Me.lblPOffset)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(7, 161)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(587, 168)
        Me.Frame2.TabIndex = 22
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Druckkorrektur-Statistik"
        '
        'txtGain
        '
        Me.txtGain.AcceptsReturn = True
        Me.txtGain.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtGain.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGain.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGain.Location = New System.Drawing.Point(465, 132)
        Me.txtGain.MaxLength = 0
        Me.txtGain.Name = "txtGain"
        Me.txtGain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGain.Size = New System.Drawing.Size(81, 24)
        Me.txtGain.TabIndex = 28
        Me.txtGain.TabStop = False
        Me.txtGain.Tag = "C"
        Me.txtGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOffset
        '
        Me.txtOffset.AcceptsReturn = True
        Me.txtOffset.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtOffset.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOffset.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOffset.Location = New System.Drawing.Point(148, 132)
        Me.txtOffset.MaxLength = 0
        Me.txtOffset.Name = "txtOffset"
        Me.txtOffset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOffset.Size = New System.Drawing.Size(105, 24)
        Me.txtOffset.TabIndex = 25
        Me.txtOffset.TabStop = False
        Me.txtOffset.Tag = "C"
        Me.txtOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lvStat
        '
        Me.lvStat.BackColor = System.Drawing.SystemColors.Window
        Me.lvStat.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvStat_ColumnHeader_1, Me._lvStat_ColumnHeader_2, Me._lvStat_ColumnHeader_3, Me._lvStat_ColumnHeader_4, Me._lvStat_ColumnHeader_5, Me._lvStat_ColumnHeader_6})
        Me.lvStat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvStat.HideSelection = False
        Me.lvStat.LabelEdit = True
        Me.lvStat.Location = New System.Drawing.Point(11, 20)
        Me.lvStat.Name = "lvStat"
        Me.lvStat.Size = New System.Drawing.Size(569, 105)
        Me.lvStat.TabIndex = 23
        Me.lvStat.UseCompatibleStateImageBehavior = False
        Me.lvStat.View = System.Windows.Forms.View.Details
        Me.lvStat.Visible = False
        '
        '_lvStat_ColumnHeader_1
        '
        Me._lvStat_ColumnHeader_1.Text = "P(Soll)"
        Me._lvStat_ColumnHeader_1.Width = 70
        '
        '_lvStat_ColumnHeader_2
        '
        Me._lvStat_ColumnHeader_2.Text = "P(Ist)"
        Me._lvStat_ColumnHeader_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._lvStat_ColumnHeader_2.Width = 70
        '
        '_lvStat_ColumnHeader_3
        '
        Me._lvStat_ColumnHeader_3.Text = "Fehler (mbar)"
        Me._lvStat_ColumnHeader_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._lvStat_ColumnHeader_3.Width = 100
        '
        '_lvStat_ColumnHeader_4
        '
        Me._lvStat_ColumnHeader_4.Text = "Fehler [%]"
        Me._lvStat_ColumnHeader_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._lvStat_ColumnHeader_4.Width = 100
        '
        '_lvStat_ColumnHeader_5
        '
        Me._lvStat_ColumnHeader_5.Text = "P(Ist) korrigiert"
        Me._lvStat_ColumnHeader_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._lvStat_ColumnHeader_5.Width = 110
        '
        '_lvStat_ColumnHeader_6
        '
        Me._lvStat_ColumnHeader_6.Text = "Fehler (korr) [%]"
        Me._lvStat_ColumnHeader_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._lvStat_ColumnHeader_6.Width = 110
        '
        'lblPStat
        '
        Me.lblPStat.BackColor = System.Drawing.SystemColors.Control
        Me.lblPStat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPStat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPStat.Location = New System.Drawing.Point(319, 132)
        Me.lblPStat.Name = "lblPStat"
        Me.lblPStat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPStat.Size = New System.Drawing.Size(124, 25)
        Me.lblPStat.TabIndex = 27
        Me.lblPStat.Text = "Steigungsfaktor:"
        '
        'lblmbar
        '
        Me.lblmbar.BackColor = System.Drawing.SystemColors.Control
        Me.lblmbar.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblmbar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblmbar.Location = New System.Drawing.Point(259, 135)
        Me.lblmbar.Name = "lblmbar"
        Me.lblmbar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblmbar.Size = New System.Drawing.Size(63, 25)
        Me.lblmbar.TabIndex = 26
        Me.lblmbar.Text = "mbar"
        '
        'lblPOffset
        '
        Me.lblPOffset.BackColor = System.Drawing.SystemColors.Control
        Me.lblPOffset.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPOffset.Location = New System.Drawing.Point(8, 135)
        Me.lblPOffset.Name = "lblPOffset"
        Me.lblPOffset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPOffset.Size = New System.Drawing.Size(175, 25)
        Me.lblPOffset.TabIndex = 24
        Me.lblPOffset.Text = "P-Korrektur-Offset:"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.frTParams)
        Me.Frame1.Controls.Add(Me.txtMeldung)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(7, 335)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(587, 157)
        Me.Frame1.TabIndex = 20
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Temperaturkorrektur-Statisktik"
        '
        'frTParams
        '
        Me.frTParams.BackColor = System.Drawing.SystemColors.Control
        Me.frTParams.Controls.Add(Me.lblTGain)
        Me.frTParams.Controls.Add(Me.txtTGain)
        Me.frTParams.Controls.Add(Me.txtTOffset)
        Me.frTParams.Controls.Add(Me.lblTKorr)
        Me.frTParams.Controls.Add(Me.lblKelvin)
        Me.frTParams.Cursor = System.Windows.Forms.Cursors.Default
        Me.frTParams.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frTParams.Location = New System.Drawing.Point(11, 110)
        Me.frTParams.Name = "frTParams"
        Me.frTParams.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frTParams.Size = New System.Drawing.Size(569, 44)
        Me.frTParams.TabIndex = 31
        '
        'lblTGain
        '
        Me.lblTGain.BackColor = System.Drawing.SystemColors.Control
        Me.lblTGain.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTGain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTGain.Location = New System.Drawing.Point(308, 8)
        Me.lblTGain.Name = "lblTGain"
        Me.lblTGain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTGain.Size = New System.Drawing.Size(124, 25)
        Me.lblTGain.TabIndex = 34
        Me.lblTGain.Text = "Steigungsfaktor:"
        '
        'txtTGain
        '
        Me.txtTGain.AcceptsReturn = True
        Me.txtTGain.BackColor = System.Drawing.SystemColors.Window
        Me.txtTGain.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTGain.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTGain.Location = New System.Drawing.Point(454, 5)
        Me.txtTGain.MaxLength = 0
        Me.txtTGain.Name = "txtTGain"
        Me.txtTGain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTGain.Size = New System.Drawing.Size(81, 24)
        Me.txtTGain.TabIndex = 32
        Me.txtTGain.TabStop = False
        Me.txtTGain.Tag = "C"
        Me.txtTGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTOffset
        '
        Me.txtTOffset.AcceptsReturn = True
        Me.txtTOffset.BackColor = System.Drawing.SystemColors.Window
        Me.txtTOffset.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTOffset.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTOffset.Location = New System.Drawing.Point(137, 5)
        Me.txtTOffset.MaxLength = 0
        Me.txtTOffset.Name = "txtTOffset"
        Me.txtTOffset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTOffset.Size = New System.Drawing.Size(105, 24)
        Me.txtTOffset.TabIndex = 33
        Me.txtTOffset.TabStop = False
        Me.txtTOffset.Tag = "C"
        Me.txtTOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTKorr
        '
        Me.lblTKorr.BackColor = System.Drawing.SystemColors.Control
        Me.lblTKorr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTKorr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTKorr.Location = New System.Drawing.Point(0, 8)
        Me.lblTKorr.Name = "lblTKorr"
        Me.lblTKorr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTKorr.Size = New System.Drawing.Size(141, 25)
        Me.lblTKorr.TabIndex = 36
        Me.lblTKorr.Text = "T-Korrektur-Offset:"
        '
        'lblKelvin
        '
        Me.lblKelvin.BackColor = System.Drawing.SystemColors.Control
        Me.lblKelvin.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKelvin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKelvin.Location = New System.Drawing.Point(248, 8)
        Me.lblKelvin.Name = "lblKelvin"
        Me.lblKelvin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKelvin.Size = New System.Drawing.Size(29, 25)
        Me.lblKelvin.TabIndex = 35
        Me.lblKelvin.Text = "K"
        '
        'txtMeldung
        '
        Me.txtMeldung.AcceptsReturn = True
        Me.txtMeldung.BackColor = System.Drawing.SystemColors.Window
        Me.txtMeldung.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMeldung.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeldung.Location = New System.Drawing.Point(11, 23)
        Me.txtMeldung.MaxLength = 0
        Me.txtMeldung.Multiline = True
        Me.txtMeldung.Name = "txtMeldung"
        Me.txtMeldung.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMeldung.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMeldung.Size = New System.Drawing.Size(399, 75)
        Me.txtMeldung.TabIndex = 21
        '
        'frCommands
        '
        Me.frCommands.BackColor = System.Drawing.SystemColors.Control
        Me.frCommands.Controls.Add(Me.cmdShowTGrafik)
        Me.frCommands.Controls.Add(Me._cmdSelectMeasurePts_1)
        Me.frCommands.Controls.Add(Me._cmdSelectMeasurePts_0)
        Me.frCommands.Controls.Add(Me.cmdEnd)
        Me.frCommands.Controls.Add(Me.cmdShowGrafik)
        Me.frCommands.Controls.Add(Me.cmdJustage)
        Me.frCommands.Controls.Add(Me.cmdStart)
        Me.frCommands.Cursor = System.Windows.Forms.Cursors.Default
        Me.frCommands.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frCommands.Location = New System.Drawing.Point(7, 519)
        Me.frCommands.Name = "frCommands"
        Me.frCommands.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frCommands.Size = New System.Drawing.Size(587, 33)
        Me.frCommands.TabIndex = 11
        Me.frCommands.Text = "Frame1"
        '
        'cmdShowTGrafik
        '
        Me.cmdShowTGrafik.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowTGrafik.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdShowTGrafik.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowTGrafik.Location = New System.Drawing.Point(301, 0)
        Me.cmdShowTGrafik.Name = "cmdShowTGrafik"
        Me.cmdShowTGrafik.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdShowTGrafik.Size = New System.Drawing.Size(90, 33)
        Me.cmdShowTGrafik.TabIndex = 37
        Me.cmdShowTGrafik.Text = "T-G&rafik"
        Me.cmdShowTGrafik.UseVisualStyleBackColor = False
        Me.cmdShowTGrafik.Visible = False
        '
        '_cmdSelectMeasurePts_1
        '
        Me._cmdSelectMeasurePts_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdSelectMeasurePts_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdSelectMeasurePts_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdSelectMeasurePts_1.Location = New System.Drawing.Point(106, 0)
        Me._cmdSelectMeasurePts_1.Name = "_cmdSelectMeasurePts_1"
        Me._cmdSelectMeasurePts_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdSelectMeasurePts_1.Size = New System.Drawing.Size(100, 33)
        Me._cmdSelectMeasurePts_1.TabIndex = 30
        Me._cmdSelectMeasurePts_1.Text = "&T-Messpunkte"
        Me._cmdSelectMeasurePts_1.UseVisualStyleBackColor = False
        '
        '_cmdSelectMeasurePts_0
        '
        Me._cmdSelectMeasurePts_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdSelectMeasurePts_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdSelectMeasurePts_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdSelectMeasurePts_0.Location = New System.Drawing.Point(0, 0)
        Me._cmdSelectMeasurePts_0.Name = "_cmdSelectMeasurePts_0"
        Me._cmdSelectMeasurePts_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdSelectMeasurePts_0.Size = New System.Drawing.Size(100, 33)
        Me._cmdSelectMeasurePts_0.TabIndex = 29
        Me._cmdSelectMeasurePts_0.Text = "&P-Messpunkte"
        Me._cmdSelectMeasurePts_0.UseVisualStyleBackColor = False
        '
        'cmdEnd
        '
        Me.cmdEnd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEnd.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdEnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEnd.Location = New System.Drawing.Point(493, 0)
        Me.cmdEnd.Name = "cmdEnd"
        Me.cmdEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEnd.Size = New System.Drawing.Size(90, 33)
        Me.cmdEnd.TabIndex = 19
        Me.cmdEnd.Tag = "CLR"
        Me.cmdEnd.Text = "&Abbrechen"
        Me.cmdEnd.UseVisualStyleBackColor = False
        '
        'cmdShowGrafik
        '
        Me.cmdShowGrafik.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowGrafik.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdShowGrafik.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowGrafik.Location = New System.Drawing.Point(212, 0)
        Me.cmdShowGrafik.Name = "cmdShowGrafik"
        Me.cmdShowGrafik.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdShowGrafik.Size = New System.Drawing.Size(83, 33)
        Me.cmdShowGrafik.TabIndex = 16
        Me.cmdShowGrafik.Text = "P-&Grafik"
        Me.cmdShowGrafik.UseVisualStyleBackColor = False
        Me.cmdShowGrafik.Visible = False
        '
        'cmdJustage
        '
        Me.cmdJustage.BackColor = System.Drawing.SystemColors.Control
        Me.cmdJustage.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdJustage.Enabled = False
        Me.cmdJustage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdJustage.Location = New System.Drawing.Point(397, 0)
        Me.cmdJustage.Name = "cmdJustage"
        Me.cmdJustage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdJustage.Size = New System.Drawing.Size(90, 33)
        Me.cmdJustage.TabIndex = 17
        Me.cmdJustage.Tag = "CLR"
        Me.cmdJustage.Text = "&Justage"
        Me.cmdJustage.UseVisualStyleBackColor = False
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStart.Location = New System.Drawing.Point(408, -2)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStart.Size = New System.Drawing.Size(103, 33)
        Me.cmdStart.TabIndex = 18
        Me.cmdStart.Tag = "CLR"
        Me.cmdStart.Text = "&Neu lesen"
        Me.cmdStart.UseVisualStyleBackColor = False
        '
        'frContext
        '
        Me.frContext.BackColor = System.Drawing.SystemColors.Control
        Me.frContext.Controls.Add(Me.TSensID)
        Me.frContext.Controls.Add(Me.PSensID)
        Me.frContext.Controls.Add(Me.txtTime)
        Me.frContext.Controls.Add(Me.txtDate)
        Me.frContext.Controls.Add(Me.CustomerCode)
        Me.frContext.Controls.Add(Me.MeasurePlace)
        Me.frContext.Controls.Add(Me.FactoryNumber)
        Me.frContext.Controls.Add(Me.lblTsensID)
        Me.frContext.Controls.Add(Me.lbsSendID)
        Me.frContext.Controls.Add(Me.lblTestDate)
        Me.frContext.Controls.Add(Me.lblTestTime)
        Me.frContext.Controls.Add(Me.lblTestFactoryNumber)
        Me.frContext.Controls.Add(Me.lblTestMessurePlace)
        Me.frContext.Controls.Add(Me.lblTestCustomerNumber)
        Me.frContext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frContext.Location = New System.Drawing.Point(7, 0)
        Me.frContext.Name = "frContext"
        Me.frContext.Padding = New System.Windows.Forms.Padding(0)
        Me.frContext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frContext.Size = New System.Drawing.Size(587, 155)
        Me.frContext.TabIndex = 0
        Me.frContext.TabStop = False
        Me.frContext.Tag = "CLR"
        Me.frContext.Text = "Rahmenbedingungen "
        '
        'TSensID
        '
        Me.TSensID.AcceptsReturn = True
        Me.TSensID.BackColor = System.Drawing.SystemColors.Control
        Me.TSensID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TSensID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TSensID.Location = New System.Drawing.Point(136, 119)
        Me.TSensID.MaxLength = 0
        Me.TSensID.Name = "TSensID"
        Me.TSensID.ReadOnly = True
        Me.TSensID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TSensID.Size = New System.Drawing.Size(137, 24)
        Me.TSensID.TabIndex = 14
        Me.TSensID.TabStop = False
        Me.TSensID.Tag = "C"
        '
        'PSensID
        '
        Me.PSensID.AcceptsReturn = True
        Me.PSensID.BackColor = System.Drawing.SystemColors.Control
        Me.PSensID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PSensID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PSensID.Location = New System.Drawing.Point(136, 87)
        Me.PSensID.MaxLength = 0
        Me.PSensID.Name = "PSensID"
        Me.PSensID.ReadOnly = True
        Me.PSensID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PSensID.Size = New System.Drawing.Size(137, 24)
        Me.PSensID.TabIndex = 12
        Me.PSensID.TabStop = False
        Me.PSensID.Tag = "C"
        '
        'txtTime
        '
        Me.txtTime.AcceptsReturn = True
        Me.txtTime.BackColor = System.Drawing.SystemColors.Control
        Me.txtTime.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTime.Location = New System.Drawing.Point(136, 55)
        Me.txtTime.MaxLength = 0
        Me.txtTime.Name = "txtTime"
        Me.txtTime.ReadOnly = True
        Me.txtTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTime.Size = New System.Drawing.Size(137, 24)
        Me.txtTime.TabIndex = 5
        Me.txtTime.TabStop = False
        Me.txtTime.Tag = "C"
        Me.txtTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDate
        '
        Me.txtDate.AcceptsReturn = True
        Me.txtDate.BackColor = System.Drawing.SystemColors.Control
        Me.txtDate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDate.Location = New System.Drawing.Point(136, 24)
        Me.txtDate.MaxLength = 0
        Me.txtDate.Name = "txtDate"
        Me.txtDate.ReadOnly = True
        Me.txtDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDate.Size = New System.Drawing.Size(137, 24)
        Me.txtDate.TabIndex = 4
        Me.txtDate.TabStop = False
        Me.txtDate.Tag = "C"
        Me.txtDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CustomerCode
        '
        Me.CustomerCode.AcceptsReturn = True
        Me.CustomerCode.BackColor = System.Drawing.SystemColors.Control
        Me.CustomerCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CustomerCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CustomerCode.Location = New System.Drawing.Point(465, 88)
        Me.CustomerCode.MaxLength = 0
        Me.CustomerCode.Name = "CustomerCode"
        Me.CustomerCode.ReadOnly = True
        Me.CustomerCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CustomerCode.Size = New System.Drawing.Size(113, 24)
        Me.CustomerCode.TabIndex = 3
        Me.CustomerCode.TabStop = False
        Me.CustomerCode.Tag = "C"
        '
        'MeasurePlace
        '
        Me.MeasurePlace.AcceptsReturn = True
        Me.MeasurePlace.BackColor = System.Drawing.SystemColors.Control
        Me.MeasurePlace.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.MeasurePlace.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MeasurePlace.Location = New System.Drawing.Point(465, 56)
        Me.MeasurePlace.MaxLength = 0
        Me.MeasurePlace.Name = "MeasurePlace"
        Me.MeasurePlace.ReadOnly = True
        Me.MeasurePlace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MeasurePlace.Size = New System.Drawing.Size(113, 24)
        Me.MeasurePlace.TabIndex = 2
        Me.MeasurePlace.TabStop = False
        Me.MeasurePlace.Tag = "C"
        '
        'FactoryNumber
        '
        Me.FactoryNumber.AcceptsReturn = True
        Me.FactoryNumber.BackColor = System.Drawing.SystemColors.Control
        Me.FactoryNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FactoryNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FactoryNumber.Location = New System.Drawing.Point(465, 24)
        Me.FactoryNumber.MaxLength = 0
        Me.FactoryNumber.Name = "FactoryNumber"
        Me.FactoryNumber.ReadOnly = True
        Me.FactoryNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FactoryNumber.Size = New System.Drawing.Size(113, 24)
        Me.FactoryNumber.TabIndex = 1
        Me.FactoryNumber.TabStop = False
        Me.FactoryNumber.Tag = "C"
        '
        'lblTsensID
        '
        Me.lblTsensID.BackColor = System.Drawing.SystemColors.Control
        Me.lblTsensID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTsensID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTsensID.Location = New System.Drawing.Point(8, 122)
        Me.lblTsensID.Name = "lblTsensID"
        Me.lblTsensID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTsensID.Size = New System.Drawing.Size(131, 25)
        Me.lblTsensID.TabIndex = 15
        Me.lblTsensID.Tag = "CLR"
        Me.lblTsensID.Text = "T-Sensor-ID:"
        '
        'lbsSendID
        '
        Me.lbsSendID.BackColor = System.Drawing.SystemColors.Control
        Me.lbsSendID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbsSendID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbsSendID.Location = New System.Drawing.Point(8, 87)
        Me.lbsSendID.Name = "lbsSendID"
        Me.lbsSendID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbsSendID.Size = New System.Drawing.Size(161, 25)
        Me.lbsSendID.TabIndex = 13
        Me.lbsSendID.Tag = "CLR"
        Me.lbsSendID.Text = "P-Sensor-ID:"
        '
        'lblTestDate
        '
        Me.lblTestDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblTestDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTestDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTestDate.Location = New System.Drawing.Point(8, 24)
        Me.lblTestDate.Name = "lblTestDate"
        Me.lblTestDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTestDate.Size = New System.Drawing.Size(65, 25)
        Me.lblTestDate.TabIndex = 10
        Me.lblTestDate.Tag = "CLR"
        Me.lblTestDate.Text = "Datum:"
        '
        'lblTestTime
        '
        Me.lblTestTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblTestTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTestTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTestTime.Location = New System.Drawing.Point(8, 55)
        Me.lblTestTime.Name = "lblTestTime"
        Me.lblTestTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTestTime.Size = New System.Drawing.Size(73, 25)
        Me.lblTestTime.TabIndex = 9
        Me.lblTestTime.Tag = "CLR"
        Me.lblTestTime.Text = "Zeit:"
        '
        'lblTestFactoryNumber
        '
        Me.lblTestFactoryNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblTestFactoryNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTestFactoryNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTestFactoryNumber.Location = New System.Drawing.Point(319, 25)
        Me.lblTestFactoryNumber.Name = "lblTestFactoryNumber"
        Me.lblTestFactoryNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTestFactoryNumber.Size = New System.Drawing.Size(177, 25)
        Me.lblTestFactoryNumber.TabIndex = 8
        Me.lblTestFactoryNumber.Tag = "CLR"
        Me.lblTestFactoryNumber.Text = "Fabriknummer:"
        '
        'lblTestMessurePlace
        '
        Me.lblTestMessurePlace.BackColor = System.Drawing.SystemColors.Control
        Me.lblTestMessurePlace.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTestMessurePlace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTestMessurePlace.Location = New System.Drawing.Point(319, 57)
        Me.lblTestMessurePlace.Name = "lblTestMessurePlace"
        Me.lblTestMessurePlace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTestMessurePlace.Size = New System.Drawing.Size(169, 25)
        Me.lblTestMessurePlace.TabIndex = 7
        Me.lblTestMessurePlace.Tag = "CLR"
        Me.lblTestMessurePlace.Text = "Messstelle:"
        '
        'lblTestCustomerNumber
        '
        Me.lblTestCustomerNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblTestCustomerNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTestCustomerNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTestCustomerNumber.Location = New System.Drawing.Point(319, 89)
        Me.lblTestCustomerNumber.Name = "lblTestCustomerNumber"
        Me.lblTestCustomerNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTestCustomerNumber.Size = New System.Drawing.Size(161, 25)
        Me.lblTestCustomerNumber.TabIndex = 6
        Me.lblTestCustomerNumber.Tag = "CLR"
        Me.lblTestCustomerNumber.Text = "Kundennummer:"
        '
        'frmJustage
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdEnd
        Me.ClientSize = New System.Drawing.Size(599, 562)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.frCommands)
        Me.Controls.Add(Me.frContext)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmJustage"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Justage"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.frTParams.ResumeLayout(False)
        Me.frTParams.PerformLayout()
        Me.frCommands.ResumeLayout(False)
        Me.frContext.ResumeLayout(False)
        Me.frContext.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents txtGain As System.Windows.Forms.TextBox
    Public WithEvents txtOffset As System.Windows.Forms.TextBox
    Public WithEvents _lvStat_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvStat_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvStat_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvStat_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvStat_ColumnHeader_5 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvStat_ColumnHeader_6 As System.Windows.Forms.ColumnHeader
    Public WithEvents lvStat As System.Windows.Forms.ListView
    Public WithEvents lblPStat As System.Windows.Forms.Label
    Public WithEvents lblmbar As System.Windows.Forms.Label
    Public WithEvents lblPOffset As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents txtTOffset As System.Windows.Forms.TextBox
    Public WithEvents txtTGain As System.Windows.Forms.TextBox
    Public WithEvents lblTKorr As System.Windows.Forms.Label
    Public WithEvents lblKelvin As System.Windows.Forms.Label
    Public WithEvents lblTGain As System.Windows.Forms.Label
    Public WithEvents frTParams As System.Windows.Forms.Panel
    Public WithEvents txtMeldung As System.Windows.Forms.TextBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdShowTGrafik As System.Windows.Forms.Button
    Public WithEvents _cmdSelectMeasurePts_1 As System.Windows.Forms.Button
    Public WithEvents _cmdSelectMeasurePts_0 As System.Windows.Forms.Button
    Public WithEvents cmdEnd As System.Windows.Forms.Button
    Public WithEvents cmdStart As System.Windows.Forms.Button
    Public WithEvents cmdJustage As System.Windows.Forms.Button
    Public WithEvents cmdShowGrafik As System.Windows.Forms.Button
    Public WithEvents frCommands As System.Windows.Forms.Panel
    Public WithEvents TSensID As System.Windows.Forms.TextBox
    Public WithEvents PSensID As System.Windows.Forms.TextBox
    Public WithEvents txtTime As System.Windows.Forms.TextBox
    Public WithEvents txtDate As System.Windows.Forms.TextBox
    Public WithEvents CustomerCode As System.Windows.Forms.TextBox
    Public WithEvents MeasurePlace As System.Windows.Forms.TextBox
    Public WithEvents FactoryNumber As System.Windows.Forms.TextBox
    Public WithEvents lblTsensID As System.Windows.Forms.Label
    Public WithEvents lbsSendID As System.Windows.Forms.Label
    Public WithEvents lblTestDate As System.Windows.Forms.Label
    Public WithEvents lblTestTime As System.Windows.Forms.Label
    Public WithEvents lblTestFactoryNumber As System.Windows.Forms.Label
    Public WithEvents lblTestMessurePlace As System.Windows.Forms.Label
    Public WithEvents lblTestCustomerNumber As System.Windows.Forms.Label
    Public WithEvents frContext As System.Windows.Forms.GroupBox
#End Region 
End Class
