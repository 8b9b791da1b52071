' Shows the PC clock beside the date, time, clock trim, summer-time offset and switch settings
' read from the VC, and writes edited values back. Each transfer rebuilds the job list gaJobList
' through CreateJobList or CreateSyncJobList, fills the send values of its write entries in
' FillSendValues, and shows MymdiVC.MySendForm modally. When VCCommOK is set afterward, FillForm
' moves the read answers of the same list into the controls. The change flags, sOldDate and
' sClockTrim are snapshots taken at the end of FillForm, and they decide which date and trim
' commands the next CreateJobList adds. The control arrays must be built before any of the array
' event handlers run.
Option Explicit On

Imports BA_DLG

Friend Class frmDateTime
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Clock trim text as shown after the last FillForm; CreateJobList adds a CLOCKTRIM write only
    ''' when the control's text differs from it.
    ''' </summary>
    Private sClockTrim As String
    ''' <summary>
    ''' VC date as text after the last load, already moved by the summer hour; only its month is
    ''' compared with the date picker to choose between PUTDATETIME and PUTDATETIMEOVERMONTH.
    ''' </summary>
    Private sOldDate As String
    ''' <summary>
    ''' Per switch point, the stored date text, or "00.00.1980" when that point is unset.
    ''' </summary>
    Dim sSwitchDate(1) As String
	''' <summary>
	''' Caption at load time, so FillForm can append the factory number without repeating it on each
	''' reload.
	''' </summary>
	Private MyCaption As String
    ''' <summary>
    ''' Set by the picker ValueChanged handlers, including changes made by FillForm itself, and
    ''' cleared at the end of FillForm; either flag asks for the overwrite warning in cmdOK_Click.
    ''' </summary>
    Private _dtpTimeVC_DataChanged As Boolean = False
    Private _dtpDateVC_DataChanged As Boolean = False
    ''' <summary>
    ''' Control arrays indexed 0 and 1 for the two switch points (three entries for optSwitchType),
    ''' filled in InitControls.
    ''' </summary>
    Dim dtpSwitchDate() As DateTimePicker
    Dim chkSwitch() As CheckBox
	Dim lblType() As Label
	Dim optSwitchType() As System.Windows.Forms.RadioButton
	
    Private Sub frmDateTime_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        ' Stored before FillForm, which rewrites Me.Text.
        MyCaption = Me.Text
        FillForm()
    End Sub
	
    Private Sub chkSwitch_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        ' The index (0 or 1) locates the sender in chkSwitch, and the same index addresses the
        ' matching picker and label.
        Dim Index As Short = MyHelper.GetIndexOfSender(chkSwitch, eventSender)
        dtpSwitchDate(Index).Enabled = chkSwitch(Index).CheckState
        lblType(Index).Visible = chkSwitch(Index).CheckState
        dtpSwitchDate(Index).Visible = chkSwitch(Index).CheckState
        If dtpSwitchDate(Index).Visible = True Then
            ' A newly shown switch point must lie in the future, so MinDate and Value become
            ' tomorrow at midnight; for example, today 14.05 gives 15.05. This discards any date
            ' shown before the box was ticked.
            dtpSwitchDate(Index).MinDate = Date.FromOADate(Today.ToOADate + 1)
            dtpSwitchDate(Index).Value = Date.FromOADate(Today.ToOADate + 1)
        End If

        cmdOK.Enabled = True
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim bNoError As Boolean = True
        ' Plain transfers always run with gfSyncTime cleared.
        gfSyncTime = False
        ' The warning is asked only when either picker changed since the last load; declining
        ' blocks the transfer, but the switch point check below still runs.
        If _dtpTimeVC_DataChanged Or _dtpDateVC_DataChanged Then
            If ChangeWarning() = False Then
                bNoError = False
            End If
        End If
		
		' Option 2 needs at least one ticked switch point; otherwise both TIMEZONEDATE values
		' would go out as "00.00.1980".
		If optSwitchType(2).Checked Then
			If chkSwitch(0).CheckState <> CheckState.Checked And chkSwitch(1).CheckState <> CheckState.Checked Then
                MsgBox(FLanguageUtils.GetItem(780, "Kein Schaltpunkt für die manuelle Umschaltung gewählt!", ""))
				bNoError = False
			End If
		End If
		
        If bNoError = True Then
            ' The order matters: the list must exist before FillSendValues fills its write
            ' entries, and FillForm reads answers from the same list once the send form leaves
            ' VCCommOK set.
            CreateJobList("W")
            FillSendValues()
            MymdiVC.MySendForm.ShowDialog()
            If VCCommOK Then
                FillForm()
            End If
        End If
    End Sub
	
    Private Sub cmdSync_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdSync.Click
        ' The PC date and time are refreshed, and the VC date picker takes the PC date. This
        ' raises its change flag and can select the over-month command in CreateSyncJobList.
        txtDatePC.Text = DateValue(Now)
        txtTimePC.Text = TimeValue(Now)
        dtpDateVC.Value = CDate(txtDatePC.Text)
        ' Set for the whole sync send and cleared again at the end, whether or not the user
        ' confirmed.
        gfSyncTime = True

        If ChangeWarning() Then
            ' Marked as changed; only a successful reload through FillForm clears it again.
            _dtpTimeVC_DataChanged = True
            CreateSyncJobList()
            FillSendValues()
            MymdiVC.MySendForm.ShowDialog()
            If VCCommOK Then
                FillForm()
            End If
        End If
        gfSyncTime = False
    End Sub

    Private Sub dtpDateVC_Change(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles dtpDateVC.ValueChanged
        _dtpDateVC_DataChanged = True
        cmdOK.Enabled = True
    End Sub

    ''' <summary>
    ''' Labels the direction of a switch point by its month alone: months 1 to 6 show the
    ''' MEZ-&gt;MESZ text and 7 to 12 the MESZ-&gt;MEZ text, so 30.03 gives the first and 26.10 the
    ''' second.
    ''' </summary>
    Private Sub SetChangeType(ByRef Index As Short)

        If Month(dtpSwitchDate(Index).Value) < 7 Then
            lblType(Index).Text = FLanguageUtils.GetItem(781, "MEZ->MESZ", "")
        Else
            lblType(Index).Text = FLanguageUtils.GetItem(782, "MESZ->MEZ", "")
        End If
    End Sub

    Private Sub dtpSwitchDate_Change(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        ' After each edit, MinDate returns to tomorrow, so a past date picked here is raised to
        ' tomorrow by the picker.
        Dim Index As Short = MyHelper.GetIndexOfSender(dtpSwitchDate, eventSender)
        SetChangeType(Index)

        dtpSwitchDate(Index).MinDate = Date.FromOADate(Today.ToOADate + 1)
        cmdOK.Enabled = True
    End Sub

    Private Sub dtpTimeVC_Change(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles dtpTimeVC.ValueChanged
        _dtpTimeVC_DataChanged = True
        cmdOK.Enabled = True
    End Sub

    ''' <summary>
    ''' Joins three translated warning parts and the question, and returns True only when the user
    ''' answers Yes.
    ''' </summary>
    Private Function ChangeWarning() As Boolean
        Dim Text As String, Caption As String

        Text = FLanguageUtils.GetItem(783, "Verstellen Sie die Uhrzeit um mehr als Messperiode MP2, aber noch innerhalb eines Monats ", "") _
            & FLanguageUtils.GetItem(784, "so wird der Hintergrundspeicher gelöscht! Bei einer Verstellung  um mehr als  einen Monat (nur mit geöffnetem Eichschalter möglich) ", "") _
            & FLanguageUtils.GetItem(785, "wird der gesamte Inhalt des Messwertspeichers gelöscht!", "") _
            & vbNewLine & vbNewLine &
            FLanguageUtils.GetItem(786, "Möchten Sie fortfahren?", "")

        Caption = FLanguageUtils.GetItem(787, "Datum- / Uhrzeitumstellung im VC", "")
        ChangeWarning = (MsgBoxResult.Yes = MsgBox(Text, vbYesNo + MsgBoxStyle.Question, Caption))
    End Function

	''' <summary>
	''' Rebuilds gaJobList from scratch: POWERUP and ID data first, then the write entries when
	''' Direction is "W", then always the read entries and power down. The reads keep GETDATE before
	''' GETTIME before ACTIVETIMEZONE before DAYLIGHTOFFSET, which FillForm relies on.
	''' </summary>
	Public Sub CreateJobList(ByRef Direction As String)
        gaJobList = Nothing
		gVCPCState.lngNumberOfJobCommands = 0
		
		AddCommand("POWERUP", "R", "POWERUP")
        VCIDDATA()

        If Direction = "W" Then
            ' Only the month numbers are compared: 15.03 to 20.03 gives PUTDATETIME, 31.03 to
            ' 01.04 gives PUTDATETIMEOVERMONTH, and 15.03 of the next year still counts as the
            ' same month.
            If Month(sOldDate) = Month(dtpDateVC.Value) Then
                If _dtpTimeVC_DataChanged Or _dtpDateVC_DataChanged Then
                    AddCommand("PUTDATETIME", "W", "JOBWORK")
                End If
            Else
                AddCommand("PUTDATETIMEOVERMONTH", "W", "JOBWORK")
            End If

            If udnClockTrim.Text <> sClockTrim Then
                AddCommand("CLOCKTRIM", "W", "JOBWORK")
            End If

            ' The four zone settings are written on every transfer, changed or not, followed by a
            ' second ID data entry.
            AddCommand("TIMEZONEACTIVE", "W", "JOBWORK")
            AddCommand("TIMEZONEDATE1", "W", "JOBWORK")
            AddCommand("TIMEZONEDATE2", "W", "JOBWORK")
            AddCommand("DAYLIGHTOFFSET", "W", "JOBWORK")
            VCIDDATA()
        End If

        ' Read back after any writes so that FillForm shows what the VC now holds.
        AddCommand("TIMEZONEACTIVE", "R", "JOBWORK")
		AddCommand("TIMEZONEDATE1", "R", "JOBWORK")
		AddCommand("TIMEZONEDATE2", "R", "JOBWORK")
        AddCommand("GETDATE", "R", "JOBWORK")
        AddCommand("GETTIME", "R", "JOBWORK")
		AddCommand("ACTIVETIMEZONE", "R", "JOBWORK")
        AddCommand("CLOCKTRIM", "R", "JOBWORK")
		AddCommand("DAYLIGHTOFFSET", "R", "JOBWORK")
		VCPowerDown()
	End Sub

    ''' <summary>
    ''' Smaller list for AutoSync: date and time are always written, and only date, time and active
    ''' zone are read back, so FillForm leaves clock trim, offset and switch points as they were.
    ''' </summary>
    Private Sub CreateSyncJobList()
        gaJobList = Nothing
        gVCPCState.lngNumberOfJobCommands = 0

        AddCommand("POWERUP", "R", "POWERUP")
        VCIDDATA()

        '*************** Schreibvorgang **********************
        If Month(sOldDate) = Month(dtpDateVC.Value) Then
            AddCommand("PUTDATETIME", "W", "JOBWORK")
        Else
            AddCommand("PUTDATETIMEOVERMONTH", "W", "JOBWORK")
        End If
        VCIDDATA()

        '******************** Leseauftrag *******************
        AddCommand("GETDATE", "R", "JOBWORK")
        AddCommand("GETTIME", "R", "JOBWORK")
        AddCommand("ACTIVETIMEZONE", "R", "JOBWORK")

        VCPowerDown()
    End Sub

    ''' <summary>
    ''' Walks the write entries of gaJobList and stores in sSendValue the text each command needs,
    ''' converting from the form's display values.
    ''' </summary>
    Private Sub FillSendValues()

        Dim n As Short
        Dim Index As Short
        Dim dTempDate As Date

        For Index = 1 To UBound(gaJobList)
            If gaJobList(Index).sRW = "W" Then
                Select Case gaJobList(Index).sFunction
                    Case "PUTDATETIME", "PUTDATETIMEOVERMONTH"
                        ' Takes the date from one picker and the time of day from the other. When
                        ' the VC label shows the summer text, the hour FillForm added is taken off
                        ' again, so a shown 14:30 is sent as 13:30.
                        dTempDate = dtpDateVC.Value.Date + dtpTimeVC.Value.TimeOfDay
                        If lblVCTimezone.Text = FLanguageUtils.GetItem(791, "MESZ", "") Then
                            dTempDate = dTempDate.AddHours(-1)
                        End If
                        gaJobList(Index).sSendValue = dTempDate.ToString("dd.MM.yyyy HH:mm:ss")

                    Case "CLOCKTRIM"
                        ' Reverse of FillForm: a trim of 5 is sent as "205", and a read answer of
                        ' 205 shows 5.
                        gaJobList(Index).sSendValue = CStr(210 - udnClockTrim.Value)

                    Case "DAYLIGHTOFFSET"
                        ' An offset of 2 is sent as "16"; FillForm subtracts 14 again.
                        gaJobList(Index).sSendValue = CStr(Convert.ToInt16(udnDaylightOffset.Value) + 14)

                    Case "TIMEZONEACTIVE"
                        ' Options 1 and 2 both send 1; option 2 differs only by the switch dates
                        ' sent with it.
                        If optSwitchType(0).Checked Then
                            gaJobList(Index).sSendValue = CStr(0)
                        Else
                            gaJobList(Index).sSendValue = CStr(1)
                        End If

                    Case "TIMEZONEDATE1"
                        ' An unticked point, or any option other than 2, sends "00.00.1980", the
                        ' value FillForm treats as unset.
                        If optSwitchType(2).Checked And chkSwitch(0).CheckState Then
                            gaJobList(Index).sSendValue = dtpSwitchDate(0).Value.ToString("dd.MM.yyyy")
                        Else
                            gaJobList(Index).sSendValue = "00.00.1980"
                        End If
                    Case "TIMEZONEDATE2"
                        If optSwitchType(2).Checked And chkSwitch(1).CheckState Then
                            gaJobList(Index).sSendValue = dtpSwitchDate(1).Value.ToString("dd.MM.yyyy")
                        Else
                            gaJobList(Index).sSendValue = "00.00.1980"
                        End If
                End Select
            End If
        Next Index

    End Sub

    ''' <summary>
    ''' Refreshes the PC fields, then walks the read entries of gaJobList in list order and moves
    ''' each answer into its control, enabling controls by their write lock. It ends by clearing the
    ''' change flags and taking the snapshots that the next transfer compares against.
    ''' </summary>
    Public Sub FillForm()
        Dim Index As Short, Temp As Short
        Dim IsMESZ As Boolean
        Dim sValue As String
        Dim bValue As Boolean
        Dim sTime As String

        Dim MyTZInfo As New TimeZoneInfo
        txtDatePC.Text = DateValue(Now)
        ' The PC time comes from gsTimeReceive, not from Now as the date does.
        txtTimePC.Text = gsTimeReceive

        If MyTZInfo.DaylightSaving Then
            lblPCTimezone.Text = FLanguageUtils.GetItem(791, "MESZ", "")
        Else
            lblPCTimezone.Text = FLanguageUtils.GetItem(792, "MEZ", "")
        End If

        For Index = 1 To UBound(gaJobList)
            If gaJobList(Index).sRW = "R" Then
                Select Case gaJobList(Index).sFunction
                    Case "GETDATE"
                        ' Firmware above 209 enables date and time by the lock of PUTDATETIME;
                        ' older firmware uses the read entry's own lock.
                        If gVCPCState.iFirmware > 209 Then
                            dtpDateVC.Enabled = Not WriteLocked("PUTDATETIME")
                        Else
                            dtpDateVC.Enabled = Not WriteLocked(gaJobList(Index).sFunction)
                        End If
                        ' sOldDate keeps this unshifted date until ACTIVETIMEZONE may move it.
                        dtpDateVC.Value = CDate(VCGetValue(gaJobList(Index).sRealAnswer, gaJobList(Index).sDataType))
                        sOldDate = dtpDateVC.Value
                    Case "GETTIME"
                        If gVCPCState.iFirmware > 209 Then
                            dtpTimeVC.Enabled = Not WriteLocked("PUTDATETIME")
                        Else
                            dtpTimeVC.Enabled = Not WriteLocked(gaJobList(Index).sFunction)
                        End If

                        sTime = VCGetValue(gaJobList(Index).sRealAnswer, gaJobList(Index).sDataType)
                        ' Expects hour, minute and second at positions 0, 3 and 6, so "14:05:30"
                        ' gives 14:05:30 on the picker's current date; this is why GETDATE must
                        ' come first. Shorter answers leave the picker unchanged.
                        If sTime.Length >= 8 Then
                            dtpTimeVC.Value = New DateTime(dtpDateVC.Value.Year, dtpDateVC.Value.Month, dtpDateVC.Value.Day, CInt(sTime.Substring(0, 2)), CInt(sTime.Substring(3, 2)), CInt(sTime.Substring(6, 2)))
                        End If

                    Case "CLOCKTRIM"
                        udnClockTrim.Enabled = Not WriteLocked(gaJobList(Index).sFunction)
                        udnClockTrim.Enabled = Not WriteLocked(gaJobList(Index).sFunction)
                        ' A value is taken only when GetBlocNumber returns a non-empty text.
                        If GetBlocNumber(gaJobList(Index).sFunction) > "" Then
                            udnClockTrim.Value = 210 - CShort(VCGetValue(gaJobList(Index).sRealAnswer, gaJobList(Index).sDataType))

                        End If
                    Case "DAYLIGHTOFFSET"
                        udnDaylightOffset.Enabled = Not WriteLocked(gaJobList(Index).sFunction)
                        udnDaylightOffset.Enabled = Not WriteLocked(gaJobList(Index).sFunction)
                        If ReadAllowed(gaJobList(Index).sFunction) Then
                            ' An answer of 16 gives offset 2. Any other offset replaces the VC
                            ' label with a UTC text: in summer time the offset itself, otherwise
                            ' one less, so offset 3 outside summer time shows "UTC+2". IsMESZ is
                            ' set only by the earlier ACTIVETIMEZONE entry.
                            udnDaylightOffset.Value = CShort(VCGetValue(gaJobList(Index).sRealAnswer, gaJobList(Index).sDataType)) - 14
                            If udnDaylightOffset.Value <> 2 Then
                                If IsMESZ = True Then
                                    lblVCTimezone.Text = "UTC+" & udnDaylightOffset.Text

                                Else
                                    lblVCTimezone.Text = "UTC+" & CStr(udnDaylightOffset.Value - 1)

                                End If
                            End If
                        End If

                    Case "TIMEZONEACTIVE"
                        sValue = CStr(VCGetValue(gaJobList(Index).sRealAnswer, gaJobList(Index).sDataType))
                        ' Empty or 0 selects option 0, 1 or 255 selects option 1, and anything
                        ' else selects option 2; the date entries below can still force option 2.
                        If sValue = "0" Or sValue = "" Then
                            optSwitchType(0).Checked = True
                        ElseIf sValue = "1" Or sValue = "255" Then
                            optSwitchType(1).Checked = True
                        Else
                            'Datum
                            optSwitchType(2).Checked = True
                        End If
                    Case "TIMEZONEDATE1", "TIMEZONEDATE2"
                        'ON OFF
                        If gaJobList(Index).sFunction = "TIMEZONEDATE1" Then
                            Temp = 0
                        Else
                            Temp = 1
                        End If

                        sValue = CStr(VCGetValue(gaJobList(Index).sRealAnswer, gaJobList(Index).sDataType))
                        ' A real date ticks the box and selects option 2. Both raise handlers that
                        ' set tomorrow first, and the stored date then replaces it.
                        If (sValue <> "00.00.1980" And sValue <> "") And GetBlocNumber(gaJobList(Index).sFunction) > "" Then
                            chkSwitch(Temp).CheckState = System.Windows.Forms.CheckState.Checked
                            optSwitchType(2).Checked = True
                            ' The handlers above set MinDate to tomorrow; a stored date may be older.
                            RemoveHandler dtpSwitchDate(Temp).ValueChanged, AddressOf dtpSwitchDate_Change
                            dtpSwitchDate(Temp).MinDate = DateTimePicker.MinimumDateTime
                            dtpSwitchDate(Temp).Value = CDate(VCGetValue(gaJobList(Index).sRealAnswer, gaJobList(Index).sDataType))
                            AddHandler dtpSwitchDate(Temp).ValueChanged, AddressOf dtpSwitchDate_Change
                            lblType(Temp).Visible = True
                            SetChangeType(Temp)
                            sSwitchDate(Temp) = sValue
                        Else

                            ' An unset point hides its picker and label; whether its box is
                            ' enabled is decided after the loop.
                            chkSwitch(Temp).CheckState = System.Windows.Forms.CheckState.Unchecked
                            dtpSwitchDate(Temp).Visible = False
                            lblType(Temp).Visible = False
                            sSwitchDate(Temp) = CStr("00.00.1980")
                        End If

                    Case "ACTIVETIMEZONE"
                        If ReadAllowed(gaJobList(Index).sFunction) Then
                            If VCGetValue(gaJobList(Index).sRealAnswer, gaJobList(Index).sDataType) = CDbl(1) Then
                                IsMESZ = True
                                lblVCTimezone.Text = FLanguageUtils.GetItem(791, "MESZ", "")
                                ' When the active zone answer is 1, the VC time is shown one hour
                                ' later, so 23:30 on 31.03 becomes 00:30 on 01.04; FillSendValues
                                ' removes this hour before sending.
                                dtpTimeVC.Value = dtpTimeVC.Value.AddHours(1)
                                ' The added hour may pass midnight, so the date picker follows it.
                                dtpDateVC.Value = dtpTimeVC.Value.Date
                                sOldDate = dtpDateVC.Value
                            Else
                                lblVCTimezone.Text = FLanguageUtils.GetItem(792, "MEZ", "")
                            End If
                        End If
                End Select

            End If
        Next Index

        ' The lock of TIMEZONEDATE1 governs all zone controls; the pickers and boxes also need
        ' option 2 to be selected.
        bValue = Not WriteLocked("TIMEZONEDATE1")
        optSwitchType(0).Enabled = bValue
        optSwitchType(1).Enabled = bValue
        optSwitchType(2).Enabled = bValue
        dtpSwitchDate(0).Enabled = bValue And optSwitchType(2).Checked
        dtpSwitchDate(1).Enabled = bValue And optSwitchType(2).Checked
        chkSwitch(0).Enabled = bValue And optSwitchType(2).Checked
        chkSwitch(1).Enabled = bValue And optSwitchType(2).Checked
        lblType(0).Enabled = bValue
        lblType(1).Enabled = bValue

        ' Cleared last, because setting the pickers above raised both flags.
        _dtpTimeVC_DataChanged = False
        _dtpDateVC_DataChanged = False
        sClockTrim = udnClockTrim.Text
        cmdOK.Enabled = dtpTimeVC.Enabled
        cmdSync.Enabled = dtpTimeVC.Enabled
        cmdOK.Enabled = False
        Me.Text = MyCaption & " " & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & gVCPCState.FactoryNumber
    End Sub

	Private Sub optSwitchType_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' A radio change fires for both the button losing and the button gaining the check, so
		' only the checked sender acts; eventSender is late bound here.
		If eventSender.Checked Then
            Dim Index As Short = MyHelper.GetIndexOfSender(optSwitchType, eventSender)

            If optSwitchType(2).Checked Then
                chkSwitch(0).Enabled = True
                chkSwitch(1).Enabled = True
                ' Re-running the box handler shows or hides each picker and label to match its
                ' box, and resets each ticked point to tomorrow.
                chkSwitch_CheckStateChanged(chkSwitch(0), New System.EventArgs())
                chkSwitch_CheckStateChanged(chkSwitch(1), New System.EventArgs())
            Else
                chkSwitch(0).Enabled = False
                chkSwitch(1).Enabled = False
                dtpSwitchDate(0).Visible = False
                dtpSwitchDate(1).Visible = False
                lblType(0).Visible = False
                lblType(1).Visible = False
            End If
			cmdOK.Enabled = True
		End If
	End Sub

	Private Sub txtClockTrim_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udnClockTrim.ValueChanged
		cmdOK.Enabled = True
	End Sub
	
	Private Sub txtDaylightOffset_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udnDaylightOffset.ValueChanged
		cmdOK.Enabled = True
	End Sub
	
    ''' <summary>
    ''' Groups the numbered designer controls into the arrays that the shared handlers index,
    ''' attaches those handlers, then sets the translated texts.
    ''' </summary>
    Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False

        dtpSwitchDate = New DateTimePicker() {_dtpSwitchDate_0, _dtpSwitchDate_1}
        For Each dtp In dtpSwitchDate
            AddHandler dtp.ValueChanged, AddressOf dtpSwitchDate_Change
        Next dtp

        chkSwitch = New CheckBox() {_chkSwitch_0, _chkSwitch_1}
        For Each chk In chkSwitch
            AddHandler chk.CheckStateChanged, AddressOf chkSwitch_CheckStateChanged
        Next chk

        lblType = New Label() {_lblType_0, _lblType_1}
        optSwitchType = New System.Windows.Forms.RadioButton() {_optSwitchType_0, _optSwitchType_1, _optSwitchType_2}
        For Each rb In optSwitchType
            AddHandler rb.CheckedChanged, AddressOf optSwitchType_CheckedChanged
        Next rb

        UpdateLanguage()
    End Sub

    ''' <summary>
    ''' Sets each control's text from FLanguageUtils by item number; both zone labels start with the
    ''' MEZ text until FillForm reads the VC.
    ''' </summary>
    Public Sub UpdateLanguage()
        Frame1.Text = VCModul.FLanguageUtils.GetItem(794, "Zeitzonen", "")
        _chkSwitch_1.Text = VCModul.FLanguageUtils.GetItem(795, "Schaltpunkt 2", "")
        _chkSwitch_0.Text = VCModul.FLanguageUtils.GetItem(796, "Schaltpunkt 1", "")
        _optSwitchType_0.Text = VCModul.FLanguageUtils.GetItem(797, "Umschaltung MEZ/MESZ deaktiviert", "")
        _optSwitchType_1.Text = VCModul.FLanguageUtils.GetItem(799, "Umschaltung MEZ/MESZ aktiv (gesetzlich)", "")
        _optSwitchType_2.Text = VCModul.FLanguageUtils.GetItem(798, "Anderer Zeitpunkt für Umschaltung", "")
        _lblType_1.Text = VCModul.FLanguageUtils.GetItem(782, "MESZ->MEZ", "")
        _lblType_0.Text = VCModul.FLanguageUtils.GetItem(781, "MEZ->MESZ", "")
        Label2.Text = VCModul.FLanguageUtils.GetItem(3195, "Stunden", "")
        Label1.Text = VCModul.FLanguageUtils.GetItem(3196, "Sommerzeit-Offset", "")
        lblClockTrimUnit.Text = "ppm"
        cntTimeVC2.Text = VCModul.FLanguageUtils.GetItem(814, "aktuelle Zeit VC", "")
        lblVCTimezone.Text = VCModul.FLanguageUtils.GetItem(792, "MEZ", "")
        lblDateVC2.Text = VCModul.FLanguageUtils.GetItem(822, "Datum im VC:", "")
        lblTimeVC2.Text = VCModul.FLanguageUtils.GetItem(824, "Zeit im VC:", "")
        cmdOK.Text = VCModul.FLanguageUtils.GetItem(2593, "&Übertragen", "")
        cmdCancel.Text = VCModul.FLanguageUtils.GetItem(677, "&Abbrechen", "")
        cmdSync.Text = "Auto&Sync"
        cntTimePC.Text = VCModul.FLanguageUtils.GetItem(832, "aktuelle Zeit PC", "")
        lblPCTimezone.Text = VCModul.FLanguageUtils.GetItem(792, "MEZ", "")
        lblTimePC.Text = VCModul.FLanguageUtils.GetItem(834, "Zeit im PC:", "")
        lblDatePC.Text = VCModul.FLanguageUtils.GetItem(836, "Datum im PC:", "")
        Me.Text = VCModul.FLanguageUtils.GetItem(793, "Datum / Uhrzeiteinstellung VC", "")
    End Sub

End Class
