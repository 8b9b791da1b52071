' Edits a gas-volume corrector's K-factor settings: calorific value, standard density (also shown
' as a density ratio), CO2 and H2 content, a K substitute value, and whether the S-GERG-88
' calculation is installed and active. Loading fills the controls from the global job list and
' device state. OK queues a job list, sends it through the MDI parent's send form, and refreshes
' from the answers. FillForm snapshots the field values, and CreateJobList compares against those
' snapshots, so only edited values are queued for writing. Leave handlers check each field's range
' and restore the previous value if it fails.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmKCorrecter
	Inherits System.Windows.Forms.Form 
	
	
	''' <summary>
	''' Set when a GERG turn-on write is queued. The next FillForm then skips reloading the active
	''' checkbox once and clears the flag, so the checkbox keeps the user's choice.
	''' </summary>
	Dim GergTurnOn As Boolean
	
	
	''' <summary>
	''' Inclusive bounds for the calorific value field, checked in txtHON_Leave.
	''' </summary>
	Const HoMIN As Short = 6
	Const HoMAX As Short = 13
	
	''' <summary>
	''' Inclusive bounds for standard density. Dividing them by 1.292918 gives about 0.54915 and
	''' 0.89719, the same range txtRhonInverse_Leave checks for the ratio field.
	''' </summary>
	Const RhonMIN As Double = 0.71
	Const RhonMAX As Double = 1.16
	
	Const CO2MIN As Short = 0
	Const CO2MAX As Short = 30
	Const H2MIN As Short = 0
	Const H2MAX As Short = 10
	
	''' <summary>
	''' Field texts captured at the end of FillForm; CreateJobList compares against them to choose
	''' which writes to queue.
	''' </summary>
	Dim sHON As String
	Dim sRHON As String
	Dim sCO2 As String
	Dim sH2 As String
	Dim sKDefaultValue As String
	
	''' <summary>
	''' Caption as designed, captured once on Load, so the repeated FillForm calls don't append the
	''' factory number twice.
	''' </summary>
	Dim MyCaption As String
	
	''' <summary>
	''' Value a text box held on entry, restored by its Leave handler when the new input is out of
	''' range.
	''' </summary>
	Dim SaveValue As String
	
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
        ' Runs after InitializeComponent because it sets texts on designer-created controls.
        InitControls()
        Me.MdiParent = MymdiVC
        MymdiVC.Show
	End Sub
	
	Private Sub ckbGERGActive_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckbGERGActive.CheckStateChanged
        If ckbGERGActive.CheckState = System.Windows.Forms.CheckState.Checked Then
            lblKFactor.Text = FLanguageUtils.GetItem(4849, "K-Ersatzwert", "")
        Else
            lblKFactor.Text = FLanguageUtils.GetItem(1454, "K-Faktor", "")
        End If
	End Sub
	
	Private Sub ckbGERGBuildIn_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckbGERGBuildIn.CheckStateChanged
		' The active box is enabled only while "built in" is checked and the opposite switch (off
		' if active, on if inactive) isn't write-locked. With Option Strict Off, Checked (1) And
		' True (-1) gives 1, which is True; Unchecked gives 0, which is False.
		ckbGERGActive.Enabled = (ckbGERGBuildIn.CheckState And ((ckbGERGActive.CheckState = System.Windows.Forms.CheckState.Checked And Not WriteLocked("GERGTURNOFF")) Or (ckbGERGActive.CheckState = System.Windows.Forms.CheckState.Unchecked And Not WriteLocked("GERGTURNON"))))
		If ckbGERGBuildIn.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            lblKFactor.Text = FLanguageUtils.GetItem(1454, "K-Faktor", "")
			' Unchecking "built in" also unchecks "active", which runs its handler and resets the
			' label again.
			ckbGERGActive.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
	End Sub
	
	Private Sub cmdHGas_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHGas.Click
        Dim IniFile As String = GetVCIniFile()
        ' Loads the H-gas preset from the VC ini file, with the comma-decimal defaults used when a
        ' key is absent.
        txtHON.Text = ReadPrivateProfileString(IniFile, "H-Gas", "HON", "11,500", True)
        txtRhon.Text = ReadPrivateProfileString(IniFile, "H-Gas", "Rhon", "0,7740", True)
        ' Keeps the ratio field in step; the late-bound division of the text by 1.292918 turns
        ' 0,7740 into about 0.59865.
        txtRHONInverse.Text = gclVCGetFloat(txtRhon.Text / 1.292918, 5)
        txtCO2.Text = ReadPrivateProfileString(IniFile, "H-Gas", "CO2", "0", True)
        txtH2.Text = ReadPrivateProfileString(IniFile, "H-Gas", "H2", "0", True)
	End Sub
	
    Private Sub cmdLGas_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLGas.Click
        Dim IniFile As String = GetVCIniFile()
        txtHON.Text = ReadPrivateProfileString(IniFile, "L-Gas", "HON", "10,000", True)
        txtRhon.Text = ReadPrivateProfileString(IniFile, "L-Gas", "Rhon", "0,7865", True)
        txtRHONInverse.Text = gclVCGetFloat(txtRhon.Text / 1.292918, 5)
        txtCO2.Text = ReadPrivateProfileString(IniFile, "L-Gas", "CO2", "0", True)
        txtH2.Text = ReadPrivateProfileString(IniFile, "L-Gas", "H2", "0", True)
    End Sub
	
	Private Sub cmdKCorrectorCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdKCorrectorCancel.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' CreateJobList must run first, since FillSendValues writes into the entries it creates. The
	''' form is refreshed only if communication succeeded.
	''' </summary>
	Private Sub cmdKCorrectorOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdKCorrectorOK.Click
		CreateJobList("W")
		FillSendValues()
		MymdiVC.MySendForm.ShowDialog()
		If VCCommOK Then
			FillForm()
		End If
	End Sub
	
	Private Sub frmKCorrecter_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		MyCaption = Me.Text
		' Uses gaJobList as it stands when the form opens; no job list is built here.
		FillForm()
	End Sub
	
	''' <summary>
	''' Builds gaJobList from scratch: power-up, ID data, writes for values changed since the last
	''' FillForm ("W" only), ID data again, reads of all five values, power-down. The reads follow
	''' the writes, so FillForm shows what the device holds afterwards.
	''' </summary>
	Public Sub CreateJobList(ByRef Direction As String)
		
		Erase gaJobList
		
		gVCPCState.lngNumberOfJobCommands = 0
		
		AddCommand("POWERUP", "R", "POWERUP")
		
		Call VCIDDATA()
		
		If Direction = "W" Then
			' GERG build-in and turn-on commands are queued only when the checkbox differs from
			' the device flag last read, not from a snapshot.
			If ckbGERGBuildIn.CheckState <> BoolToInt(gVCPCState.VCCode.fGERGIsBuildIn) Then
				If ckbGERGBuildIn.CheckState = System.Windows.Forms.CheckState.Checked Then
					AddCommand("GERGBUILDIN", "W", "JOBWORK")
				Else
					AddCommand("GERGBUILDOUT", "W", "JOBWORK")
				End If
			End If
			
			If ckbGERGActive.CheckState <> BoolToInt(gVCPCState.VCCode.fGERGIsUsed) Then
				If ckbGERGActive.CheckState = System.Windows.Forms.CheckState.Checked Then
					GergTurnOn = True
					AddCommand("GERGTURNON", "W", "JOBWORK")
				Else
					AddCommand("GERGTURNOFF", "W", "JOBWORK")
				End If
			End If
			
			If txtHON.Text <> sHON Then
				AddCommand("HON", "W", "JOBWORK")
			End If
			
			If txtRhon.Text <> sRHON Then
				AddCommand("RHON", "W", "JOBWORK")
			End If
			
			If txtCO2.Text <> sCO2 Then
				AddCommand("CO2", "W", "JOBWORK")
			End If
			
			If txtH2.Text <> sH2 Then
				AddCommand("H2", "W", "JOBWORK")
			End If
			
			If txtKDefaultValue.Text <> sKDefaultValue Then
				AddCommand("KDEFAULTVALUE", "W", "JOBWORK")
			End If
			
		End If
		
		Call VCIDDATA()
		
		AddCommand("HON", "R", "JOBWORK")
		AddCommand("RHON", "R", "JOBWORK")
		AddCommand("CO2", "R", "JOBWORK")
		AddCommand("H2", "R", "JOBWORK")
		AddCommand("KDEFAULTVALUE", "R", "JOBWORK")
		
		Call VCPowerDown()
		
	End Sub
	
	''' <summary>
	''' For each write job, finds every control whose Tag contains the job's function name and
	''' copies its send value: the text of a TextBox, or BoolToInt of a CheckBox's Checked. If
	''' several controls match, the last one in the list wins.
	''' </summary>
	Private Sub FillSendValues()
		
		Dim JobCommand As Short
		Dim ControlList As New System.Collections.Generic.List(Of System.Windows.Forms.Control)
		
		MyHelper.FindAllControls(ControlList, Me)
		
		' Starts at index 1, as FillForm does; gaJobList entries appear to be 1-based.
		For JobCommand = 1 To UBound(gaJobList)
			If gaJobList(JobCommand).sRW = "W" Then
				For	Each FormControl As System.Windows.Forms.Control In ControlList
					If InStr(FormControl.Tag, gaJobList(JobCommand).sFunction) > 0 Then
						If TypeOf FormControl Is System.Windows.Forms.TextBox Then
							gaJobList(JobCommand).sSendValue = FormControl.Text
						ElseIf TypeOf FormControl Is System.Windows.Forms.CheckBox Then 
							gaJobList(JobCommand).sSendValue = CStr(BoolToInt(CType(FormControl, System.Windows.Forms.CheckBox).Checked))
						End If
					End If
				Next FormControl
			End If
		Next JobCommand
		
	End Sub
	
	''' <summary>
	''' Applies read answers to controls tagged with each read job's function, disabling any whose
	''' write is locked. It then sets the GERG checkboxes from device state, recomputes the ratio
	''' field, takes new snapshots, and sets the caption.
	''' </summary>
	Public Sub FillForm()
		
		Dim JobCommand As Short
		Dim FormControl As System.Windows.Forms.Control
		Dim ControlList As New System.Collections.Generic.List(Of System.Windows.Forms.Control)
		
		MyHelper.FindAllControls(ControlList, Me)
		
		For JobCommand = 1 To UBound(gaJobList)
			For	Each FormControl In ControlList
				If gaJobList(JobCommand).sRW = "R" Then
					If InStr(FormControl.Tag, gaJobList(JobCommand).sFunction) > 0 Then
						' Enable state follows the write lock of the read function, so a locked
						' value stays visible but can't be edited.
						FormControl.Enabled = Not WriteLocked(gaJobList(JobCommand).sFunction)
						If TypeOf FormControl Is System.Windows.Forms.TextBox Then
							FormControl.Text = VCGetValue(gaJobList(JobCommand).sRealAnswer, gaJobList(JobCommand).sDataType)
						ElseIf TypeOf FormControl Is System.Windows.Forms.CheckBox Then 
						End If
					End If
				End If
			Next FormControl
		Next JobCommand
		
		If gVCPCState.VCCode.fGERGIsBuildIn = True Then
			ckbGERGBuildIn.CheckState = System.Windows.Forms.CheckState.Checked
			' Enabled only if the switch in the other direction isn't write-locked, the same rule
			' as in ckbGERGBuildIn_CheckStateChanged.
			ckbGERGBuildIn.Enabled = Not WriteLocked("GERGBUILDOUT")
		Else
			ckbGERGBuildIn.CheckState = System.Windows.Forms.CheckState.Unchecked
			ckbGERGBuildIn.Enabled = Not WriteLocked("GERGBUILDIN")
		End If
		
		If GergTurnOn = True Then
			GergTurnOn = False
		Else 
			If gVCPCState.VCCode.fGERGIsUsed = True Then
				ckbGERGActive.CheckState = System.Windows.Forms.CheckState.Checked
				ckbGERGActive.Enabled = ckbGERGBuildIn.CheckState = System.Windows.Forms.CheckState.Checked And Not WriteLocked("GERGTURNOFF")
			Else
				ckbGERGActive.CheckState = System.Windows.Forms.CheckState.Unchecked
				ckbGERGActive.Enabled = ckbGERGBuildIn.CheckState = System.Windows.Forms.CheckState.Checked And Not WriteLocked("GERGTURNON")
			End If
		End If
		
		' The ratio field has no tag-matched read, so it is derived from density and copies
		' density's editability and colour.
		txtRHONInverse.Text = gclVCGetFloat(txtRhon.Text / 1.292918, 5)
		txtRHONInverse.ReadOnly = txtRhon.ReadOnly
		txtRHONInverse.Enabled = txtRhon.Enabled
		txtRHONInverse.BackColor = txtRhon.BackColor
		
		' Snapshots are taken after the device values are loaded, so an untouched field produces
		' no write job.
		sHON = txtHON.Text
		sRHON = txtRhon.Text
		sCO2 = txtCO2.Text
		sH2 = txtH2.Text
		sKDefaultValue = txtKDefaultValue.Text
		
		Me.Text = MyCaption & " " & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & gVCPCState.FactoryNumber
		
		' Recolours disabled controls among the form's direct children only; controls nested in
		' containers keep their colours.
		For	Each FormControl In Me.Controls
			If FormControl.Enabled = False Then
				FormControl.BackColor = gcVCPC.InputControlBackColor.Disabled
				FormControl.ForeColor = gcVCPC.InputControlForeColor.Disabled
			End If
		Next FormControl
		
	End Sub
	
	
	
	Private Sub txtCO2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCO2.Enter
		SaveValue = txtCO2.Text
	End Sub
	
	Private Sub txtCO2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCO2.Leave
		' Normalizes the decimal separator before the numeric check. Out-of-range input such as 31
		' shows the message and restores the text saved on Enter.
		txtCO2.Text = ConvertDecimalSeparator(txtCO2.Text)
		If Not IsNumeric(txtCO2.Text) OrElse CDbl(txtCO2.Text) < CO2MIN OrElse CDbl(txtCO2.Text) > CO2MAX Then
            MsgBox(FLanguageUtils.GetItem(4851, "Der CO2-Anteil muss im Bereich zwischen 0 und 30 mol liegen!", ""), MsgBoxStyle.Exclamation)
			txtCO2.Text = SaveValue
		End If
	End Sub
	
	Private Sub txtH2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtH2.Enter
		SaveValue = txtH2.Text
	End Sub
	
	Private Sub txtH2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtH2.Leave
		txtH2.Text = ConvertDecimalSeparator(txtH2.Text)
		If Not IsNumeric(txtH2.Text) OrElse CDbl(txtH2.Text) < H2MIN OrElse CDbl(txtH2.Text) > H2MAX Then
            MsgBox(FLanguageUtils.GetItem(4852, "Der Wasserstoff-Anteil muss im Bereich zwischen 0 und 10 mol liegen!", ""), MsgBoxStyle.Exclamation)
			txtH2.Text = SaveValue
		End If
	End Sub
	
	Private Sub txtHON_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHON.Enter
		SaveValue = txtHON.Text
	End Sub
	
	Private Sub txtHON_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHON.Leave
		txtHON.Text = ConvertDecimalSeparator(txtHON.Text)
		If Not IsNumeric(txtHON.Text) OrElse CDbl(txtHON.Text) < HoMIN OrElse CDbl(txtHON.Text) > HoMAX Then
            MsgBox(FLanguageUtils.GetItem(4853, "Hon muss im Bereich zwischen 6 und 13 kWh/m3 liegen!", ""), MsgBoxStyle.Exclamation)
			txtHON.Text = SaveValue
		End If
	End Sub
	
	Private Sub txtRhon_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRhon.Leave
		txtRhon.Text = ConvertDecimalSeparator(txtRhon.Text)
		' Density has no Enter handler. On failure it is rebuilt from the ratio field: 0.59865 ×
		' 1.292918 gives about 0.7740. On success the ratio is updated instead.
		If VCDbl((txtRhon.Text)) < RhonMIN Or VCDbl((txtRhon.Text)) > RhonMAX Then
            MsgBox(FLanguageUtils.GetItem(4854, "Rho,n muss im Bereich zwischen 0,71 und 1,16 kg/m3 liegen!", ""))
			txtRhon.Text = gclVCGetFloat(VCDbl(txtRHONInverse.Text) * 1.292918, 5)
		Else
			txtRHONInverse.Text = gclVCGetFloat(VCDbl((txtRhon.Text)) / 1.292918, 5)
		End If
	End Sub
	
	Private Sub txtRhonInverse_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRhonInverse.Leave
		' The ratio and density fields update each other on Leave, so the pair stays consistent
		' whichever one was edited.
		If VCDbl(txtRHONInverse.Text) < 54915 / 100000 Or VCDbl((txtRHONInverse.Text)) > 89719 / 100000 Then
            MsgBox(FLanguageUtils.GetItem(4855, "DV muss im Bereich zwischen 0,54915 und 0,89719 liegen!", ""))
			txtRHONInverse.Text = gclVCGetFloat(VCDbl((txtRhon.Text)) / 1.292918, 5)
		Else
			txtRhon.Text = gclVCGetFloat(VCDbl(txtRHONInverse.Text) * 1.292918, 5)
		End If
	End Sub
	
	Private Sub InitControls()
		' InitThisForm's result decides double buffering.
		Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
		Me.StartPosition = FormStartPosition.CenterScreen
		Me.MaximizeBox = False
		UpdateLanguage()
	End Sub
	
	Sub UpdateLanguage()
		
		Me.cmdKCorrectorCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
		Me.cmdKCorrectorOK.Text = FLanguageUtils.GetItem(2593, "&Übertragen", "")
		Me.cntGERGParameter.Text = FLanguageUtils.GetItem(4856, "S-GERG-88-Parameter", "") & " "
		Me.cmdLGas.Text = "L-Gas"
		cmdHGas.Text = "&H-Gas"
		Me.lblDefault.Text = "MKV-Parameter:"
        Me.lblH2.Text = FLanguageUtils.GetItem(1456, "Wasserstoff (H2)", "") & ":"
        Me.lblCO2.Text = FLanguageUtils.GetItem(1462, "Kohlendioxyd (CO2)", "") & ":"
        Me.RHONInverse.Text = FLanguageUtils.GetItem(1466, "Dichteverhältnis (dv)", "") & ":"
        Me.lblRhon.Text = FLanguageUtils.GetItem(1472, "Normdichte (rho, n)", "") & ":"
        Me.lblHON.Text = FLanguageUtils.GetItem(1474, "Brennwert (Ho,n)", "") & ":"
        Me.cntKCalculation.Text = FLanguageUtils.GetItem(1476, "K-Berechnung", "") & " "
		Me.ckbGERGBuildIn.Text = "S-GERG-88" & FLanguageUtils.GetItem(1139, " eingebaut", "")
		Me.ckbGERGActive.Text = FLanguageUtils.GetItem(4858, "S-GERG-88 aktiv", "")
        Me.lblKFactor.Text = FLanguageUtils.GetItem(1454, "K-Faktor", "") & ":"
		' The three labels form one notice that reads from lblKCorrector1 to lblKCorrector3; they
		' are assigned in reverse order here.
		Me.lblKCorrector3.Text = FLanguageUtils.GetItem(1482, "erstellt ist (max 3 Minuten)", "")
		Me.lblKCorrector2.Text = FLanguageUtils.GetItem(1484, "erst berücksichtigt, wenn die neue Tabelle", "")
		Me.lblKCorrector1.Text = FLanguageUtils.GetItem(1486, "Ein geänderter S-GERG-88-Parameter wird im VC", "")
		Me.Text = FLanguageUtils.GetItem(1438, "K-Korrektur", "")
		
    End Sub

End Class
