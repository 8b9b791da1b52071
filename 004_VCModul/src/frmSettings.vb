' Shows a device's settings in this form, lets the user change and send them back, and loads
' pressure and temperature sensor coefficients from sensor files. Controls are tied to device
' commands through their Tag, which holds the command name. FillForm copies read answers from the
' shared gaJobList into matching controls, and FillSendValues copies control values into matching
' write jobs. Every action first rebuilds gaJobList with CreateJobList or CreateInitJobList, then
' fills send values, shows MySendForm, and checks VCCommOK. File access always uses file number 1,
' so only one sensor file is open at a time.
Option Strict Off
Option Explicit On

Imports ES_Reporting

Friend Class frmSettings
	Inherits System.Windows.Forms.Form
Dim Druckbereich As Short
	''' <summary>
	''' Caption as it stood at load; FillForm appends the factory number to this saved text, so
	''' repeated refreshes do not stack the suffix.
	''' </summary>
	Dim MyCaption As String
	Dim FirstActivation As Boolean
	''' <summary>
	''' cboPRange is filled before FillForm so that FillForm can set its SelectedIndex and remove
	''' item 8. The caption is saved before FillForm rewrites Me.Text.
	''' </summary>
	Private Sub frmSettings_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        FillPRange(cboPRange)
        MyCaption = Me.Text
        FillForm()

	End Sub

	Private Sub cboPRange_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPRange.SelectedIndexChanged
		' Index 8 is the entry after the fixed ranges 0-7 that cmdInit_Click matches against
		' gcVCPC.aPIndex; it needs explicit min/max boxes. The unit label moves right of the max
		' box, or takes the min box's place when the boxes are hidden.
		If cboPRange.SelectedIndex = 8 Then
			txtPMin.Visible = True
			txtPMax.Visible = True
			lblPbis.Visible = True
			lblPUnit.Left = txtPMax.Left + txtPMax.Width + 10
		Else
			txtPMin.Visible = False
			txtPMax.Visible = False
			lblPbis.Visible = False
			lblPUnit.Left = txtPMin.Left
		End If
	End Sub

	Private Sub cboTRange_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTRange.SelectedIndexChanged
		' Index 5 is the temperature entry that FillForm removes when TMAX cannot be read; only it
		' shows the min/max boxes.
		If cboTRange.SelectedIndex = 5 Then
			txtTMin.Visible = True
			txtTMax.Visible = True
			lblTbis.Visible = True
			lblTUnit.Left = txtTMax.Left + txtTMax.Width + 10
		Else
			txtTMin.Visible = False
			txtTMax.Visible = False
			lblTbis.Visible = False
			lblTUnit.Left = txtTMin.Left
		End If
	End Sub

	Private Sub ckbLeadingZeros_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckbLeadingZeros.CheckStateChanged

	End Sub

	Private Sub ckbPID_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckbPID.CheckStateChanged
		' Under Option Strict Off, CheckState (Checked = 1) is And-ed with the Boolean right (True
		' = -1), so 1 And -1 gives nonzero and enables the button, while Unchecked gives 0. The
		' init button needs the pressure ID; the sensor-data button needs either ID.
		cmdInit.Enabled = ckbPID.CheckState And gVCPCState.Rights.fEichschalter
		cmdPMDInit.Enabled = (ckbPID.CheckState Or ckbTID.CheckState) And gVCPCState.Rights.fEichschalter
	End Sub

	Private Sub ckbTID_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckbTID.CheckStateChanged
		cmdInit.Enabled = ckbPID.CheckState And gVCPCState.Rights.fEichschalter
		cmdPMDInit.Enabled = (ckbPID.CheckState Or ckbTID.CheckState) And gVCPCState.Rights.fEichschalter
	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub

	''' <summary>
	''' Copies the sensor file from line ZeilenNr on into a file with the PMD extension and
	''' normalises every "key=value" line. The value after the first "=" is parsed as Double and
	''' written with eleven decimals, so "B00=1,5" becomes "B00= 1" plus the separator and
	''' "50000000000" in the current culture. With ZeilenNr 0 or 1, the skip loop does nothing and
	''' the whole file is copied.
	''' </summary>
	Private Sub WritePMDFile(ByRef PMD As Boolean, ByRef ZeilenNr As Short)
		Dim strBuffer As String
		Dim SourceFileName As String = ""
		Dim strTarget As String
		Dim strPresOut As Double
		Dim strGMPr_se As String
		' aFile is 1-based; slot 0 stays empty and LineCount is both the last index and the number
		' of lines kept.
		Dim aFile() As String = New String() {}
		Dim LineCount As Short = 0
		If FindPFile(PMD, SourceFileName) Then
			FileOpen(1, GetSensorDir() & SourceFileName, OpenMode.Input)
			For I As Short = 1 To ZeilenNr - 1
				strBuffer = LineInput(1)

			Next
			Do While Not EOF(1)
				LineCount = LineCount + 1
				ReDim Preserve aFile(LineCount)
				aFile(LineCount) = LineInput(1)
				If InStr(1, aFile(LineCount), "=") > 0 Then

					strGMPr_se = Mid(aFile(LineCount), InStr(1, aFile(LineCount), "=") + 1)
					strGMPr_se = ConvertDecimalSeparator(strGMPr_se)
					strPresOut = CDbl(strGMPr_se)
					aFile(LineCount) = Mid(aFile(LineCount), 1, InStr(1, aFile(LineCount), "=")) & " " & strPresOut.ToString("0.00000000000")
				End If
			Loop
			FileClose(1)
            strTarget = SourceFileName
			' Replaces the last three characters, so "S123.ABC" becomes "S123.PMD"; the target
			' sits in the same sensor directory.
			Mid(strTarget, Len(strTarget) - 2, 3) = "PMD"
			' Append mode: each successful initialisation adds another block at the end of the PMD
			' file.
			FileOpen(1, GetSensorDir() & strTarget, OpenMode.Append)
			' A PMD source already ends with the four-line footer written below (blank, date,
			' source, blank). Dropping four lines keeps that footer from being copied into the new
			' block.
			If PMD Then LineCount = LineCount - 4

			For i As Short = 1 To LineCount
				PrintLine(1, aFile(i))
			Next i
            PrintLine(1)
            PrintLine(1, FLanguageUtils.GetItem(2380, "Initialisierung am: ", "") & Now.ToString("dd.MM.yyyy") & FLanguageUtils.GetItem(1035, " um ", "") & Now.ToString("HH:mm") & " " & FLanguageUtils.GetItem(1158, "Uhr", ""))
            PrintLine(1, FLanguageUtils.GetItem(2385, "Quelldatei (Sensor-Urdatei): ", "") & GetSensorDir() & SourceFileName)
            PrintLine(1)
			FileClose(1)
		End If

	End Sub

	''' <summary>
	''' Reads forward to line ZeilenNr, the B00 line, and from there takes every consecutive line
	''' containing "=" as a parameter. The block ends at the first line without "=" or at end of
	''' file.
	''' </summary>
	Private Sub SetPParams(ByRef ZeilenNr As Short, ByRef sPSensorFile As String)
		Dim strBuffer As String
		Dim Index As Short
		strBuffer = ""

		FileOpen(1, GetSensorDir() & sPSensorFile, OpenMode.Input)
		For i As Short = 1 To ZeilenNr
			strBuffer = LineInput(1)
		Next i

		Do While InStr(1, strBuffer, "=") > 0
			Index = 1
			' The first three characters of the line are compared, case-insensitively, with
			' characters 6-8 of each command name. "PSENSB00" gives "B00", and the padding space
			' turns the seven-character "PSENSY0" into "Y0 ". The search has no upper bound, so
			' each key in the block must exist in gaJobList.
			Do While UCase(Mid(gaJobList(Index).sFunction & " ", 6, 3)) <> UCase(Strings.Left(strBuffer, 3))
				Index = Index + 1
			Loop
			gaJobList(Index).sSendValue = Mid(strBuffer, InStr(1, strBuffer, "=") + 1)
			If Not EOF(1) Then
				strBuffer = LineInput(1)
			Else
				strBuffer = ""
			End If

		Loop
		FileClose(1)

		' Write jobs the file did not supply get "0.0", so no write command goes out with an empty
		' value.
		For Index = 1 To UBound(gaJobList)
			If gaJobList(Index).sSendValue = "" And gaJobList(Index).sRW = "W" Then
				gaJobList(Index).sSendValue = "0.0"
			End If
		Next Index


	End Sub

	''' <summary>
	''' Returns the sensor file name only, without directory, through sPSensorFile. It tries "S"
	''' plus the ID, then "SN" plus the ID, with either the PMD extension or any extension.
	''' </summary>
	Public Function FindPFile(ByRef PMD As Boolean, ByRef sPSensorFile As String) As Boolean
		On Error Resume Next
		Dim sExtension As String

		If PMD Then
			sExtension = "PMD"
		Else
			sExtension = "*"
		End If
		sPSensorFile = "S" & txtPID.Text & "." & sExtension
		sPSensorFile = Dir(GetSensorDir() & sPSensorFile)
		If sPSensorFile = "" Then
			sPSensorFile = "SN" & txtPID.Text & "." & sExtension
			sPSensorFile = Dir(GetSensorDir() & sPSensorFile)
		End If

		' A wildcard can match a PMD file when an original is wanted, and the reverse; Dir() then
		' moves one step to the next match of the same pattern. An empty result means no file.
		If Strings.Right(sPSensorFile, 3) = "PMD" And Not PMD Or Strings.Right(sPSensorFile, 3) <> "PMD" And PMD Then
			sPSensorFile = Dir()
		End If
		On Error GoTo 0
		If sPSensorFile = "" Then
            MsgBox(FLanguageUtils.GetItem(2390, "Keine Daten für Drucksensor" & txtPID.Text & " in " & GetSensorDir() & " vorhanden!", ""))
			FindPFile = False
		Else
			FindPFile = True
		End If

	End Function

	''' <summary>
	''' Writes pressure sensor coefficients from the original sensor file, then records them in the
	''' PMD file. The control values are filled first, and SetPParams then overrides the coefficient
	''' jobs with the file values.
	''' </summary>
	Private Sub cmdInit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInit.Click
		Dim strFileName As String = ""
		Dim strBuffer As String = ""
		Dim Index, ZeilenNr As Short
		Dim Found As Boolean = False
		If ckbPID.CheckState Then
			If FindPFile(False, strFileName) Then


				FileOpen(1, GetSensorDir() & strFileName, OpenMode.Input)
				For Index = 1 To 4
					strBuffer = LineInput(1)
				Next
				' A line that does not parse leaves Druckbereich at 0, so no fixed range matches
				' and the selection stays as it was.
				Integer.TryParse(strBuffer, Druckbereich)

				Do
					strBuffer = LineInput(1)
					If Strings.Left(strBuffer, 3) = "B00" Then
						Found = True
						Exit Do
					End If
					Index = Index + 1
					If EOF(1) Then Exit Do
				Loop
				FileClose(1)

				If Found = False Then
                    MsgBox(FLanguageUtils.GetItem(2398, "Der Parameter B00 in" & vbCr & vbLf & GetSensorDir() & strFileName & vbCr & vbLf & " wurde nicht gefunden!" & vbCr & vbLf & "Die Sensordaten werden nicht geschrieben!", ""))
					Exit Sub
				End If
				' Ranges 6 and 24 use the free entry with preset limits 0.85-6 and 3.6-24; any
				' other value selects the fixed entry whose aPIndex(n)(1) equals it.
				If Druckbereich = 6 Then
					cboPRange.SelectedIndex = 8
					txtPMin.Text = ConvertDecimalSeparator("0.85")
					txtPMax.Text = "6"
				ElseIf Druckbereich = 24 Then
					cboPRange.SelectedIndex = 8
					txtPMin.Text = ConvertDecimalSeparator("3.6")
					txtPMax.Text = "24"
				Else
					For ZeilenNr = 0 To 7
						If gcVCPC.aPIndex(ZeilenNr)(1) = Druckbereich Then cboPRange.SelectedIndex = ZeilenNr
					Next ZeilenNr
				End If
				CreateInitJobList(True, False)
				FillSendValues()
				SetPParams(Index, strFileName)
				MymdiVC.MySendForm.ShowDialog()
				If VCCommOK Then
					' 0 copies the whole original file into the PMD file.
					WritePMDFile(False, 0)
                    MsgBox(FLanguageUtils.GetItem(2391, "Sensor-Parameter geschrieben", ""))
				End If

			End If
		End If
	End Sub

	''' <summary>
	''' Writes coefficients from the PMD file and/or the temperature file, depending on the checked
	''' IDs. The job list is built for whichever files were found, before those files are parsed, so
	''' their values land in the rebuilt entries.
	''' </summary>
	Private Sub cmdPMDInit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPMDInit.Click
		Dim strFileNameP As String = ""
		Dim strFileNameT As String = ""
		Dim strBuffer As String = ""
		Dim Index, ZeilenNr As Short
		Dim TID As String = ""
		Dim Found As Boolean = False
		Dim Init1 As Boolean = False
		Dim Init2 As Boolean = False
		If ckbPID.CheckState Then Init1 = FindPFile(True, strFileNameP)
		If ckbTID.CheckState Then
			TID = txtTID.Text
			' Only the first "/" of the temperature ID is replaced, because file names cannot
			' contain it.
			If InStr(1, TID, "/") > 0 Then Mid(TID, InStr(1, TID, "/"), 1) = "_"
			strFileNameT = "TF" & TID & ".*"
			strFileNameT = Dir(GetSensorDir() & strFileNameT)
			Init2 = Not String.IsNullOrEmpty(strFileNameT)
			If Init2 = False Then MsgBox(FLanguageUtils.GetItem(2393, "Keine Temparatur-Initialisierungsdatei vorhanden", ""))
		End If
		CreateInitJobList(Init1, Init2)

		If Init1 Then 'Druckdatei
			FileOpen(1, GetSensorDir() & strFileNameP, OpenMode.Input)
			Index = 1
			' The loop does not stop at the first B00, so ZeilenNr ends as the line number of the
			' last B00, which is the newest block appended to the PMD file.
			Do
				strBuffer = LineInput(1)

				If Strings.Left(strBuffer, 3) = "B00" Then
					ZeilenNr = Index
					Found = True
				End If
				Index = Index + 1
				If EOF(1) Then Exit Do
			Loop
			FileClose(1)
			If Found = False Then
                MsgBox(FLanguageUtils.GetItem(2398, "Der Parameter B00 in" & vbCr & vbLf & GetSensorDir() & strFileNameP & vbCr & vbLf & " wurde nicht gefunden!" & vbCr & vbLf & "Die Sensordaten werden nicht geschrieben!", ""))
				Exit Sub
			End If
			SetPParams(ZeilenNr, strFileNameP)
		End If

		If Init2 Then 'Temperatur-Datei
			Dim ZL3 As String = ""
			Dim ZL4 As String = ""
			FileOpen(1, GetSensorDir() & strFileNameT, OpenMode.Input)
			Index = 1
			Do
				strBuffer = LineInput(1)
				Select Case Index
					Case 3 : ZL3 = strBuffer
					Case 4 : ZL4 = strBuffer
				End Select
				Index = Index + 1
				If EOF(1) Then Exit Do
			Loop
			FileClose(1)

			' TGAIN exists only for VC3/VCC devices (see CreateInitJobList). Clearing sFunction
			' makes FillSendValues skip the entry.
			For Index = 1 To UBound(gaJobList)
				If gaJobList(Index).sFunction = "TGAIN" Then
					If String.IsNullOrEmpty(ZL4) Then
						gaJobList(Index).sFunction = ""
					Else
						gaJobList(Index).sSendValue = ZL4
					End If
				ElseIf gaJobList(Index).sFunction = "TSENSORADJUST" Then
					If String.IsNullOrEmpty(ZL3) Then
						gaJobList(Index).sFunction = ""
					Else
						gaJobList(Index).sSendValue = ZL3
					End If
				End If
			Next Index
		End If


		If Init1 Or Init2 Then
			' FillSendValues runs after the file values here, so any job whose name also appears
			' in a control's Tag takes the control's value.
			FillSendValues()
			MymdiVC.MySendForm.ShowDialog()
			If VCCommOK Then
				If Init1 Then WritePMDFile(True, ZeilenNr - 4)
                MsgBox(FLanguageUtils.GetItem(2391, "Sensor-Parameter geschrieben", ""))
			End If
		End If

	End Sub

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		' The write list ends with a full set of read commands, so after a successful send
		' FillForm shows the values read back from the device.
		CreateJobList("W")
		FillSendValues()
		MymdiVC.MySendForm.ShowDialog()
		If VCCommOK Then FillForm()
	End Sub

	Private Sub txtBoardNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBoardNumber.TextChanged
		txtBoardNumber.Text = gMainAdjustStringLength(txtBoardNumber.Text, 14)


	End Sub

	Private Function CheckTempRange() As Boolean
		' OrElse short-circuits, so the CSng calls are reached only when both texts are numeric.
		' Valid means min ≥ -20, max ≤ 80 and a span of at least 40. For example, -10..30 passes,
		' while 0..30 is rejected.
		Dim Result As Boolean = Not IsNumeric(txtTMin.Text) OrElse Not IsNumeric(txtTMax.Text) OrElse CSng(txtTMin.Text) < -20
		Result = Result OrElse (CSng(txtTMax.Text) > 80)
		Result = Result OrElse (CSng(txtTMax.Text) - CSng(txtTMin.Text) < 40)
        If Result Then MsgBox(FLanguageUtils.GetItem(7680, "Wertebereich", "") & " -20 - 80°C; TMax - TMin >= 40°C")
		Return Not Result

	End Function

	Private Sub txtTMax_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTMax.TextChanged
		On Error Resume Next
		' FillForm converts from kelvin by subtracting 273.15, so a device value of 0 arrives as
		' -273.15 and is replaced by a default. On Error Resume Next ignores text that is not
		' numeric.
		If CDbl(txtTMax.Text) = -273.15 Then
			txtTMax.Text = "60"
		End If

	End Sub

	Private Sub txtTMin_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTMin.TextChanged
		On Error Resume Next
		If CDbl(txtTMin.Text) = -273.15 Then
			txtTMin.Text = "-10"
		End If

	End Sub


	Private Sub txtTMax_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTMax.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		' Cancelling keeps focus in the box until the range check passes.
		Cancel = Not CheckTempRange()
		eventArgs.Cancel = Cancel
	End Sub


	Private Sub txtTMin_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTMin.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Cancel = Not CheckTempRange()
		eventArgs.Cancel = Cancel
	End Sub


	''' <summary>
	''' Replaces gaJobList with POWERUP and identification, then either the write commands framed by
	''' a second identification or ROMCHECK, then the read commands, then power-down. The command
	''' counter is zeroed together with the list.
	''' </summary>
	Public Sub CreateJobList(ByRef Direction As String)
		gaJobList = Nothing
		gVCPCState.lngNumberOfJobCommands = 0
		AddCommand("POWERUP", "R", "POWERUP")
		VCIDDATA()
		If Direction = "W" Then
			AddCommand("VC2CODE", "W", "JOBWORK")
			AddCommand("DEVICETYPE", "W", "JOBWORK")
			AddCommands("W")
			VCIDDATA()
		Else
			AddCommand("ROMCHECK", "R", "JOBWORK")
		End If
		AddCommands("R")
		VCPowerDown()
	End Sub


	''' <summary>
	''' Builds a write-only list: pressure ID, limits, range and the coefficient matrix B00-B33 plus
	''' Y0-Y3 and Z0-Z3 when PInit is set, and temperature data when TInit is set. No read commands
	''' follow, so FillForm is not called after initialisation.
	''' </summary>
	Private Sub CreateInitJobList(ByRef PInit As Boolean, ByRef TInit As Boolean)
		gaJobList = Nothing
		gVCPCState.lngNumberOfJobCommands = 0
		AddCommand("POWERUP", "R", "POWERUP")
		VCIDDATA()

		If PInit Then
			AddCommand("PSENSID", "W", "JOBWORK")
			AddCommand("PMIN", "W", "JOBWORK")
			AddCommand("PMAX", "W", "JOBWORK")
			AddCommand("PRANGE", "W", "JOBWORK")
			AddCommand("PSENSB00", "W", "JOBWORK")
			AddCommand("PSENSB01", "W", "JOBWORK")
			AddCommand("PSENSB02", "W", "JOBWORK")
			AddCommand("PSENSB03", "W", "JOBWORK")
			AddCommand("PSENSB10", "W", "JOBWORK")
			AddCommand("PSENSB11", "W", "JOBWORK")
			AddCommand("PSENSB12", "W", "JOBWORK")
			AddCommand("PSENSB13", "W", "JOBWORK")
			AddCommand("PSENSB20", "W", "JOBWORK")
			AddCommand("PSENSB21", "W", "JOBWORK")
			AddCommand("PSENSB22", "W", "JOBWORK")
			AddCommand("PSENSB23", "W", "JOBWORK")
			AddCommand("PSENSB30", "W", "JOBWORK")
			AddCommand("PSENSB31", "W", "JOBWORK")
			AddCommand("PSENSB32", "W", "JOBWORK")
			AddCommand("PSENSB33", "W", "JOBWORK")
			AddCommand("PSENSY0", "W", "JOBWORK")
			AddCommand("PSENSY1", "W", "JOBWORK")
			AddCommand("PSENSY2", "W", "JOBWORK")
			AddCommand("PSENSY3", "W", "JOBWORK")
			AddCommand("PSENSZ0", "W", "JOBWORK")
			AddCommand("PSENSZ1", "W", "JOBWORK")
			AddCommand("PSENSZ2", "W", "JOBWORK")
			AddCommand("PSENSZ3", "W", "JOBWORK")
		End If
		If TInit Then
			AddCommand("TSENSID", "W", "JOBWORK")
			AddCommand("TMIN", "W", "JOBWORK")
			AddCommand("TMAX", "W", "JOBWORK")
			AddCommand("TRANGE", "W", "JOBWORK")
			AddCommand("TSENSORADJUST", "W", "JOBWORK")
			If gVCPCState.VCType = DeviceType.VC3 Or gVCPCState.VCType = DeviceType.VCC Then
				AddCommand("TGAIN", "W", "JOBWORK")
			End If
		End If

		VCPowerDown()
	End Sub

	''' <summary>
	''' The same command set is used for writing and reading back, so each written setting is read
	''' again in the same session.
	''' </summary>
	Private Sub AddCommands(ByRef Direction As String)
		AddCommand("PSENSID", Direction, "JOBWORK")
		AddCommand("PMIN", Direction, "JOBWORK")
		AddCommand("PMAX", Direction, "JOBWORK")
		AddCommand("PRANGE", Direction, "JOBWORK")

		AddCommand("TSENSID", Direction, "JOBWORK")
		AddCommand("TMIN", Direction, "JOBWORK")
		AddCommand("TMAX", Direction, "JOBWORK")
		AddCommand("TRANGE", Direction, "JOBWORK")

		AddCommand("PERRORBREPLACE", Direction, "JOBWORK")
		AddCommand("TERRORBREPLACE", Direction, "JOBWORK")
		AddCommand("LEADINGZEROS", Direction, "JOBWORK")
		AddCommand("PNORM", Direction, "JOBWORK")
		AddCommand("TNORM", Direction, "JOBWORK")
		AddCommand("BOARDNUMBER", Direction, "JOBWORK")
		AddCommand("FACTORYNUMBER", Direction, "JOBWORK")
		AddCommand("FACTORYYEAR", Direction, "JOBWORK")


	End Sub
    ''' <summary>
    ''' For each write job, every control whose Tag contains the command name supplies the value. If
    ''' several match, the last one in the control list wins. Temperatures go from °C to kelvin, so
    ''' 10 becomes 283.15.
    ''' </summary>
    Private Sub FillSendValues()
        Dim index As Short
        Dim lstControl As New List(Of Control)
        MyHelper.FindAllControls(lstControl, Me)
        ' gaJobList is 1-based, matching the ReDim Preserve and loops elsewhere.
        For index = 1 To UBound(gaJobList)
            If String.IsNullOrEmpty(gaJobList(index).sFunction) Then Continue For
            If gaJobList(index).sRW = "W" Then
                For Each CC As Control In lstControl
                    If InStr(CStr(CC.Tag), gaJobList(index).sFunction) > 0 Then
                        If TypeOf CC Is ComboBox Then
                            gaJobList(index).sSendValue = CStr(CType(CC, ComboBox).SelectedIndex)
                        ElseIf TypeOf CC Is TextBox Then
                            If gaJobList(index).sFunction = "TMIN" Or gaJobList(index).sFunction = "TMAX" Then
                                If IsNumeric(CC.Text) Then gaJobList(index).sSendValue = CStr(CSng(CC.Text) + 273.15)
                            Else
                                gaJobList(index).sSendValue = CC.Text
                            End If
                        ElseIf TypeOf CC Is DateTimePicker Then
                            gaJobList(index).sSendValue = dtpFactoryYear.Value.ToString("dd.MM.yyyy")
                        End If
                    End If
                Next
                If gaJobList(index).sFunction = "LEADINGZEROS" Then
                    gaJobList(index).sSendValue = udnLeadingZeros.Text
                    ' The display flag is stored as 16 plus the digit count, so 3 digits with
                    ' leading zeros enabled sends 19. FillForm reverses this.
                    If ckbLeadingZeros.CheckState Then gaJobList(index).sSendValue = CStr(CDbl(gaJobList(index).sSendValue) + 16)
                End If

                If gaJobList(index).sFunction = "VC2CODE" Then
                    gVCPCState.VCCode.fVBIsGoingOnDisturbation = optCounterCounts.Checked
                    ' The radio button choice goes into the shared VCCode before it is encoded, so
                    ' gVCPCState keeps the chosen value even if the send fails.
                    gaJobList(index).sSendValue = SetVCCode(gVCPCState.VCCode)
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Reads every read job that has an answer and writes the value into each control whose Tag
    ''' contains its name. Controls are enabled unless WriteLocked reports the command as locked.
    ''' Kelvin becomes °C, so 283.15 shows as 10.
    ''' </summary>
    Public Sub FillForm()
        Dim cc As Control
        Dim index8 As Short
        Dim Text2 As Object
        Dim lstControl As New List(Of Control)
        MyHelper.FindAllControls(lstControl, Me)
        'Fill RealAnswer for all Objects
        For Each cc In lstControl
            For index8 = 1 To UBound(gaJobList)
                ' A string comparison with "" is true only for a non-empty answer, so commands the
                ' device did not answer leave their controls untouched.
                If gaJobList(index8).sRW = "R" And gaJobList(index8).sRealAnswer > "" Then
                    If InStr(CStr(cc.Tag), gaJobList(index8).sFunction) > 0 Then
                        If cc.Name = "cboDeviceType" Then
                            cboDeviceType.Visible = True
                            lblDeviceType.Visible = True
                        End If
                        cc.Enabled = Not WriteLocked(gaJobList(index8).sFunction)
                        If Err.Number <> 0 Then
                            cc.Enabled = Not WriteLocked(gaJobList(index8).sFunction)
                        End If
                        If TypeOf cc Is ComboBox Then
                            CType(cc, ComboBox).SelectedIndex = CInt(VCGetValue(gaJobList(index8).sRealAnswer, gaJobList(index8).sDataType))
                        ElseIf TypeOf cc Is Label Then
                            cc.Text = VCGetValue(gaJobList(index8).sRealAnswer, gaJobList(index8).sDataType)
                        ElseIf TypeOf cc Is TextBox Then
                            If gaJobList(index8).sFunction = "TMIN" Or gaJobList(index8).sFunction = "TMAX" Then
                                cc.Text = CStr(CDbl(VCGetValue(gaJobList(index8).sRealAnswer, gaJobList(index8).sDataType)) - 273.15)
                            Else
                                cc.Text = VCGetValue(gaJobList(index8).sRealAnswer, gaJobList(index8).sDataType)
                            End If
                        ElseIf TypeOf cc Is DateTimePicker Then
                            CType(cc, DateTimePicker).Value = CDate(VCGetValue(gaJobList(index8).sRealAnswer, gaJobList(index8).sDataType))
                        End If
                        If gaJobList(index8).sFunction = "LEADINGZEROS" And ReadAllowed(gaJobList(index8).sFunction) Then
                            Text2 = VCGetValue(gaJobList(index8).sRealAnswer, gaJobList(index8).sDataType)
                            ' Values above 15 carry the leading-zeros flag. For example, 19
                            ' becomes 3 digits with the box checked.
                            If Text2 > 15 Then
                                udnLeadingZeros.Value = CDec(Text2 - 16)
                                ckbLeadingZeros.CheckState = CheckState.Checked
                            Else
                                udnLeadingZeros.Value = CDec(Text2)
                                ckbLeadingZeros.CheckState = CheckState.Unchecked
                            End If
                        End If

                    End If
                End If
            Next
        Next
        ' The count checks make sure only the free entry is removed, even when FillForm runs again
        ' after every successful send.
        If Not ReadAllowed("PMAX") And cboPRange.Items.Count > 8 Then
            cboPRange.Items.RemoveAt(8)
        End If
        If Not ReadAllowed("TMAX") And cboTRange.Items.Count > 5 Then
            cboTRange.Items.RemoveAt(5)
        End If
        If Not gVCPCState.Rights.fFTL Then cboDeviceType.Enabled = False
        ' Without the device type row, the firmware label is shortened to the space that remains.
        If Not cboDeviceType.Visible Then lblFirmware.Height = 50

        optCounterCounts.Checked = gVCPCState.VCCode.fVBIsGoingOnDisturbation
        optCounterStops.Checked = Not gVCPCState.VCCode.fVBIsGoingOnDisturbation
        ' MyCaption keeps the text from load, so the factory number is appended once.
        Me.Text = MyCaption & " " & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & gVCPCState.FactoryNumber

    End Sub

	Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        UpdateItemData()
        UpdateLanguage()

	End Sub
	Private Sub UpdateItemData()


	End Sub
	''' <summary>
	''' A leading "&amp;" turns the next letter into the keyboard mnemonic.
	''' </summary>
	Public Sub UpdateLanguage()
		optCounterStops.Text = (FLanguageUtils.GetItem(2431, "Zählwerk bleibt stehen", ""))
		Me.ToolTip1.SetToolTip(optCounterStops, (FLanguageUtils.GetItem(2430, "Zählwerk läuft bei einer Störung weiter", "")))
		lblWhenDisturbationCounterVb.Text = "&" & (FLanguageUtils.GetItem(2434, "Bei einer Störung:", ""))
		Me.ToolTip1.SetToolTip(lblWhenDisturbationCounterVb, (FLanguageUtils.GetItem(2433, "In dieser Software-Version nicht verfügbar", "")))
		Me.ToolTip1.SetToolTip(lblTypKey, (FLanguageUtils.GetItem(2462, "Ergebnis verschiedener Einstellungen", "")))
		Me.ToolTip1.SetToolTip(Label1, (FLanguageUtils.GetItem(7686, "VbDiff neu unter Ein/Ausgänge (Maske)", "")))
		Me.ToolTip1.SetToolTip(ckbLeadingZeros, (FLanguageUtils.GetItem(2493, "Aktiviert oder deaktiviert die Anzeige führender Nullen", "")))

		Me.ToolTip1.SetToolTip(udnLeadingZeros, (FLanguageUtils.GetItem(2495, "Legt die Anzhal führender Nullen im VC-Display fest", "")))
		Frame1.Text = (FLanguageUtils.GetItem(2397, "Hersteller-Angaben", ""))
		lblBoardNumber.Text = (FLanguageUtils.GetItem(2404, "Platinen&nummer:", ""))
		lblFactoryNo.Text = (FLanguageUtils.GetItem(2407, "Fabrik-Nr./Baujahr", "") & ":")
		cmdCancel.Text = (FLanguageUtils.GetItem(677, "&Abbrechen", ""))
		cmdOK.Text = (FLanguageUtils.GetItem(2593, "&Übertragen", ""))
		cmdPMDInit.Text = "&" & (FLanguageUtils.GetItem(2413, "Sensor-Daten", ""))
		cmdInit.Text = "&" & (FLanguageUtils.GetItem(2415, "Initialisierung", ""))
		cntCounterVb.Text = (FLanguageUtils.GetItem(1202, "Zählwerk Vb", ""))
		optCounterCounts.Text = (FLanguageUtils.GetItem(2428, "Zählwerk läuft weiter", ""))
		cntRangeSensors.Text = (FLanguageUtils.GetItem(2436, "Zustandsbereiche ", ""))
		lblTID.Text = (FLanguageUtils.GetItem(2447, "T&emperatursensor-ID:", ""))
		lblPID.Text = (FLanguageUtils.GetItem(2449, "&Drucksensor-ID:", ""))
		lblTLimit.Text = (FLanguageUtils.GetItem(2452, "Te&mp. - Bereich:", ""))
		lblPLimits.Text = (FLanguageUtils.GetItem(2454, "Dr&uckbereich:", ""))
		lblPUnit.Text = "bar abs."
		lblTUnit.Text = "°C"
		cntOthers.Text = (FLanguageUtils.GetItem(2001, "Sonstiges ", ""))
		lblOthersROMChecksum.Text = (FLanguageUtils.GetItem(2464, "ROM-Checksumme:", ""))
		lbOthersTypKey.Text = (FLanguageUtils.GetItem(986, "Typenschlüssel:", ""))
		frCalculationBase.Text = (FLanguageUtils.GetItem(2468, "Rechenwerte ", ""))
		lblTDefaultUnit.Text = "K"
		lblPDefaultUnit.Text = "bar abs."
		lblTDefault.Text = (FLanguageUtils.GetItem(2477, "T-E&rsatz:", ""))
		lblPDefault.Text = (FLanguageUtils.GetItem(2479, "P-&Ersatz:", ""))
		lblTNormUnit.Text = "K"
		lblPNormUnit.Text = "bar abs."
		lblPNorm.Text = (FLanguageUtils.GetItem(2484, "&P-Norm:", ""))
		lblTNorm.Text = (FLanguageUtils.GetItem(2486, "&T-Norm:", ""))
		cntSoftwareVersion.Text = (FLanguageUtils.GetItem(2487, "Software Version / Gerätetyp", ""))
        lblDeviceType.Text = (FLanguageUtils.GetItem(4233, "Gerätetyp", "") & ":")
		cntCounterDisplay.Text = (FLanguageUtils.GetItem(2491, "Display Zählerstände ", ""))
		lblLeadingZerosCheck.Text = "&" & (FLanguageUtils.GetItem(1193, "Führende Nullen", "") & ":")
		lblLeadingZeros.Text = (FLanguageUtils.GetItem(2500, "Anzahl &Vorkommastellen:", ""))
		Me.Text = (FLanguageUtils.GetItem(2396, "VC-Einstellungen", ""))

        ' Replaces the last item's text in place, so the item positions that the SelectedIndex
        ' checks rely on do not move.
        cboTRange.Items(cboTRange.Items.Count - 1) = FLanguageUtils.GetItem(2439, "frei", "")
	End Sub


	Private Sub optCounterStops_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCounterStops.CheckedChanged

	End Sub

    Private Sub frmSettings_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        MyHelpProvider.ShowVCHelp(Me, "_topic_Einstellungen")
    End Sub
End Class
