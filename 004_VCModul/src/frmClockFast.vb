' Window that shows the device's date, time and time zone and lets the user switch the clock
' between fast mode and normal mode. The OK handler builds the shared global job list, puts the
' selected mode into the write job, runs the jobs through a modal frmSend dialog, and then calls
' FillForm to redisplay the answers if communication succeeded. FillForm only reads answers
' already stored in gaJobList. InitControls must run first, because it fills the radio-button
' array that the other methods index.
Option Strict Off
Option Explicit On

Friend Class frmClockFast
	Inherits System.Windows.Forms.Form
	Private Cancel As Boolean
	Private MyCaption As String
	''' <summary>
	''' Index 0 is the normal-mode button and index 1 is the fast-mode button, as assigned in
	''' InitControls.
	''' </summary>
	Private optClockisFast() As RadioButton
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		' The form is disposed explicitly after ShowDialog, because a modal form is not disposed
		' when it closes.
		Dim frmS As New frmSend
        Dim Direction As String
        Direction = "W"
		CreateJobList(Direction)
		FillSendValues()
		frmS.ShowDialog()
		frmS.Dispose()
		If VCCommOK Then
            FillForm()
        End If
    End Sub
	
    Private Sub frmClockFast_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        FillForm()
    End Sub
	
	Public Sub CreateJobList(ByRef Direction As String)
		Dim Command As String
        Dim Param As String
		Dim Jobfunction As String
		
		' Clears the global list and its counter so that the AddCommand calls below start a new
		' sequence.
		gaJobList = Nothing
		gVCPCState.lngNumberOfJobCommands = 0
		Command = "POWERUP"
		Param = "R"
		Jobfunction = "POWERUP"
		AddCommand(Command, Param, Jobfunction)
		VCIDDATA()
		' GETTIME is queued before ACTIVETIMEZONE and DAYLIGHTOFFSET. FillForm relies on this
		' order when it adjusts the displayed time.
		Command = "GETDATE"
		Param = "R"
		Jobfunction = "JOBWORK"
		AddCommand(Command, Param, Jobfunction)
        Command = "GETTIME"
		Param = "R"
        Jobfunction = "JOBWORK"
        AddCommand(Command, Param, Jobfunction)
		Command = "ACTIVETIMEZONE"
		Param = "R"
		Jobfunction = "JOBWORK"
		AddCommand(Command, Param, Jobfunction)
		Command = "DAYLIGHTOFFSET"
		Param = "R"
		Jobfunction = "JOBWORK"
		AddCommand(Command, Param, Jobfunction)
		If Direction = "W" Then
			' The mode write and the VC2CODE reread are queued only when the selected option
			' differs from the stored flag.
			If CShort(optClockisFast(1).Checked) <> BoolToInt(gVCPCState.VCCode.fClockIsFast) Then 
				Command = "CLOCKFAST"
				Param = "W"
				Jobfunction = "JOBWORK"
				AddCommand(Command, Param, Jobfunction)
				Command = "VC2CODE"
				Param = "R"
				Jobfunction = "IDDATA"
				AddCommand(Command, Param, Jobfunction)
			End If 
		End If
        VCPowerDown()
    End Sub
	
	Private Sub FillSendValues()
		Dim i As Short
		
		For i = 1 To UBound(gaJobList)
			If gaJobList(i).sFunction = "CLOCKFAST" Then
				If gaJobList(i).sRW = "W" Then
					' Copies the current radio selection into every CLOCKFAST write entry just
					' before the jobs are sent.
					gaJobList(i).sSendValue = BoolToInt(optClockisFast(1).Checked)
				End If
			End If
		Next i
	End Sub
	
	Public Sub FillForm()
        Dim lngItem As Integer
        Dim fMESZ As Boolean
        Dim iOffset As Short
		For lngItem = 1 To UBound(gaJobList)
			If gaJobList(lngItem).sFunction = "ACTIVETIMEZONE" Then 
				fMESZ = CDbl(VCGetValue(gaJobList(lngItem).sRealAnswer, gaJobList(lngItem).sDataType)) = 1
			End If
			If gaJobList(lngItem).sFunction = "DAYLIGHTOFFSET" Then 
				' The raw offset is reduced by 14. For example, a raw value of 16 gives 2, which
				' is shown as MEZ or MESZ. A raw value of 17 gives 3, which is shown as UTC+3 in
				' summer time and UTC+2 otherwise.
				iOffset = CShort(CDbl(VCGetValue(gaJobList(lngItem).sRealAnswer, gaJobList(lngItem).sDataType)) - 14)
				If iOffset = 2 Then
					If fMESZ Then
						lblVCTimezone.Text = FLanguageUtils.GetItem(791, "MESZ", "")
						' Adds one hour to the time shown in the label. Mod 1 keeps only the
						' time-of-day fraction, so 23:30 becomes 00:30.
						lblGetTime.Text = DateTime.FromOADate((TimeValue(lblGetTime.Text).ToOADate() + TimeValue("01:00:00").ToOADate()) Mod 1)
					Else
						lblVCTimezone.Text = FLanguageUtils.GetItem(792, "MEZ", "")
					End If
				Else
					If fMESZ Then
						lblVCTimezone.Text = "UTC+" & iOffset
						lblGetTime.Text = DateTime.FromOADate((TimeValue(lblGetTime.Text).ToOADate() + TimeValue("01:00:00").ToOADate()) Mod 1)
					Else
						lblVCTimezone.Text = "UTC+" & iOffset - 1
					End If
				End If
			End If
			If gaJobList(lngItem).sFunction = "GETDATE" Then 
				lblGetdate.Text = VCGetValue(gaJobList(lngItem).sRealAnswer, gaJobList(lngItem).sDataType)
			End If
			If gaJobList(lngItem).sFunction = "GETTIME" Then 
                lblGetTime.Text = VCGetValue(gaJobList(lngItem).sRealAnswer, gaJobList(lngItem).sDataType)
            End If
        Next lngItem
        ' The radio buttons reflect the flag stored in gVCPCState, not the raw job answers.
        optClockisFast(1).Checked = CBool(gVCPCState.VCCode.fClockIsFast)
        optClockisFast(0).Checked = Not optClockisFast(1).Checked
        ' Both options are disabled when WriteLocked reports CLOCKFAST as locked.
        optClockisFast(0).Enabled = Not (WriteLocked("CLOCKFAST"))
        optClockisFast(1).Enabled = Not (WriteLocked("CLOCKFAST"))
        Text = MyCaption & " " & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & gVCPCState.FactoryNumber
    End Sub
	
	Private Sub InitControls()
		' The DoubleBuffered setting comes from the value returned by MyHelper.InitThisForm.
		Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
		StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		MaximizeBox = False
        optClockisFast = { _optClockisFast_0, _optClockisFast_1 }
        UpdateLanguage()
	End Sub
	Public Sub UpdateLanguage()
		cntTimeVC2.Text = FLanguageUtils.GetItem(814, "aktuelle Zeit VC", "")
		lblGetTime.Text = FLanguageUtils.GetItem(824, "Zeit im VC:", "")
		lblGetdate.Text = FLanguageUtils.GetItem(822, "Datum im VC:", "")
		lblTimeVC2.Text = FLanguageUtils.GetItem(824, "Zeit im VC:", "")
		lblDateVC2.Text = FLanguageUtils.GetItem(822, "Datum im VC:", "")
		lblVCTimezone.Text = FLanguageUtils.GetItem(792, "MEZ", "")
		_optClockisFast_1.Text = FLanguageUtils.GetItem(7587, "Schnelllauf", "")
		_optClockisFast_0.Text = FLanguageUtils.GetItem(7588, "Normalmodus", "")
		cmdOK.Text = FLanguageUtils.GetItem(2593, "&Übertragen", "")
        cmdCancel.Text = FLanguageUtils.GetItem(7956, "&Schließen", "")
		' MyCaption is stored separately so that FillForm can append the factory number to it.
		MyCaption = FLanguageUtils.GetItem(7576, "Uhrenschnelllauf", "")
		Text = MyCaption
	End Sub
	
	Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
