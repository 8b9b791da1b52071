' Edits the settings of the connected unit's measurement memory (day change, MP1, MP2, query
' password, VC2 compatibility and calibration state), and can also preset or delete that memory.
' Each button builds the shared gaJobList through CreateJobList, copies control values into its
' write entries with FillSendValues, and runs the list in the modal send form. If VCCommOK is set
' afterwards, FillForm loads the read answers back into the controls. FillForm then records the
' current values, so that a later OK writes only what changed. Controls are tied to job entries by
' their Tag text, not by their names.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class frmMWS
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Values recorded at the end of FillForm. AddCommands compares the controls against them to
	''' decide which write commands to queue.
	''' </summary>
	Private sDayChange As String
	Private sIECPassWord As String
	Private iIndexMP1 As Short
	Private iIndexMP2 As Short
	''' <summary>
	''' Four characters with a trailing space, matching the four-space value sent when the box is
	''' unchecked. FillForm compares the read answer against the trimmed form.
	''' </summary>
	Private Const gsVC2Compatible As String = "VC2 "
	
	''' <summary>
	''' InitControls fills the combo items first, so the SelectedIndex assignments in FillForm have
	''' entries to select.
	''' </summary>
	Private Sub frmMWS_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Call InitControls()
		Call FillForm()
	End Sub
	
	Private Sub cmdMWSPreset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMWSPreset.Click
        ' If the user answers No, nothing is queued or sent.
        If MsgBox(FLanguageUtils.GetItem(1981, "Alle im Meßwertspeicher vorhandenen Daten werden überschrieben. Sind Sie sicher?", ""), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            Call CreateJobList("MWSPRESET")
            Call FillSendValues()
            MymdiVC.MySendForm.ShowDialog()
            ' The modal send dialog has closed at this point. The controls are refreshed from the
            ' read answers only when communication succeeded.
            If VCCommOK Then
                Call FillForm()
                MsgBox(FLanguageUtils.GetItem(1982, "Messwertspeicher erfolgreich vorbesetzt", ""))
            Else
                MsgBox(FLanguageUtils.GetItem(1983, "Messwertspeicher NICHT vorbesetzt", ""))
            End If
        End If


	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
		Exit Sub


	End Sub
	
	Private Sub cmdMWSDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMWSDelete.Click
        If MsgBox(FLanguageUtils.GetItem(1984, "Alle im Meßwertspeicher vorhandenen Daten werden gelöscht. Sind Sie sicher?", ""), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' Delete is carried out as a stop of the memory followed by a restart.
            Call CreateJobList("Delete")
            Call FillSendValues()
            MymdiVC.MySendForm.ShowDialog()
            If VCCommOK Then
                Call FillForm()
                MsgBox(FLanguageUtils.GetItem(1986, "Messwertspeicher gelöscht", ""))
            Else
                MsgBox(FLanguageUtils.GetItem(1987, "Messwertspeicher NICHT gelöscht", ""))
            End If
        End If

	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		' Writes only the settings changed since the last FillForm, and IECDEVICEID on every run.
		Call CreateJobList("OK")
		Call FillSendValues()
        MymdiVC.MySendForm.ShowDialog()
        If VCCommOK Then
            Call FillForm()
        End If
	End Sub
	
	Private Sub InitControls()
        ' The helper's return value decides whether the form is double buffered.
        DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Dim I As Short
        Me.cboMP1.Items.Clear()
        ' MP1 offers the first five MaxPulse entries and MP2 the first four. The index is one
        ' below the device value: FillSendValues sends SelectedIndex + 1 and FillForm selects
        ' value - 1, so a read value of 3 selects index 2.
        For I = 1 To 5
            Me.cboMP1.Items.Add(MaxPulse(I))
        Next I
        Me.cboMP1.SelectedIndex = 0
        Me.cboMP2.Items.Clear()
        For I = 1 To 4
            Me.cboMP2.Items.Add(MaxPulse(I))
        Next I
        Me.cboMP2.SelectedIndex = 0


        Call UpdateLanguage()

    End Sub
	
	Private Sub txtDayChange_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDayChange.TextChanged
        With txtDayChange
            ' Every edit is passed through gMainAdjustCounter with the arguments 2 and 0. Setting
            ' Text from inside TextChanged raises the event again whenever the adjusted text
            ' differs.
            .Text = gMainAdjustCounter((Me.txtDayChange.Text), 2, 0)
        End With
    End Sub
	
	''' <summary>
	''' Rebuilds gaJobList from scratch. It always starts with POWERUP and the ID data and always
	''' ends with the reads and VCPowerDown. Because the reads follow the writes, FillForm shows the
	''' state after the changes. An unknown sFunction queues no writes, only reads.
	''' </summary>
	Public Sub CreateJobList(ByRef sFunction As String)
	
        Erase gaJobList
        gVCPCState.lngNumberOfJobCommands = 0
        Call AddCommand("POWERUP", "R", "POWERUP")
        Call VCIDDATA()
        Select Case sFunction
            Case "MWSPRESET"
                Call AddCommand("MWSPRESET", "W", "JOBWORK")
            Case "Delete"
                Call AddCommand("MWSSTOP", "W", "JOBWORK")
                Call AddCommand("MWSSTART", "W", "JOBWORK")
            Case "OK"
                Call AddCommands()
        End Select
        Call VCIDDATA()
        Call AddCommand("IECDEVICEID", "R", "JOBWORK")
        ' The DUMMYCOMMAND read is queued only when one of these three rights flags is set.
        If gVCPCState.Rights.fEichschalter Or gVCPCState.Rights.fFTL Or gVCPCState.Rights.fSupplier Then
            Call AddCommand("DUMMYCOMMAND", "R", "JOBWORK")
        End If
        Call AddCommand("DAYCHANGE", "R", "JOBWORK")
        Call AddCommand("MP1", "R", "JOBWORK")
        Call AddCommand("MP2", "R", "JOBWORK")
        Call VCPowerDown()

	End Sub
	
	''' <summary>
	''' Queues writes by comparing the controls with the values recorded in FillForm. If FillForm
	''' has not run, those fields still hold their defaults.
	''' </summary>
	Private Sub AddCommands()
        If (txtDayChange.Text <> sDayChange) Then
            Call AddCommand("DAYCHANGE", "W", "JOBWORK")
        End If
        If (cboMP1.SelectedIndex <> iIndexMP1) Then
            Call AddCommand("MP1", "W", "JOBWORK")
        End If
        If (cboMP2.SelectedIndex <> iIndexMP2) Then
            Call AddCommand("MP2", "W", "JOBWORK")
        End If
        If (txtIECPassWord.Text <> sIECPassWord) Then
            Call AddCommand("DUMMYCOMMAND", "W", "JOBWORK")
        End If
        ' IECDEVICEID is written on every OK, whether or not the checkbox changed.
        Call AddCommand("IECDEVICEID", "W", "JOBWORK")
        ' Acts only when the selected radio differs from the state held in gVCPCState. Both
        ' directions queue the OFF/ON pair, and FillSendValues gives each of them its radio
        ' button's state. Switching to calibrated first queues build-in and start.
        If (optMWSCalibrated.Checked <> gVCPCState.VCCode.fMWSIsCalibrated) Then
            If (optMWSCalibrated.Checked = True) Then
                Call AddCommand("MWSBUILDIN", "W", "JOBWORK")
                Call AddCommand("MWSSTART", "W", "JOBWORK")
                Call AddCommand("MWSCALIBRATIONTURNOFF", "W", "JOBWORK")
                Call AddCommand("MWSCALIBRATIONTURNON", "W", "JOBWORK")
            Else
                Call AddCommand("MWSCALIBRATIONTURNOFF", "W", "JOBWORK")
                Call AddCommand("MWSCALIBRATIONTURNON", "W", "JOBWORK")
            End If

        End If

	End Sub
	
	''' <summary>
	''' For each write entry, scans every control on the form. The last matching control sets
	''' sSendValue, and fixed overrides are applied afterwards for the memory commands. Entries are
	''' read from index 1 up to UBound.
	''' </summary>
	Private Sub FillSendValues()

        Dim Function_Renamed As String
        Dim ctlControl As System.Windows.Forms.Control
        Dim ctlControls As List(Of Control) = New List(Of Control)
        MyHelper.FindAllControls(ctlControls, Me)
        Dim I As Short
        For I = 1 To UBound(gaJobList)
            If gaJobList(I).sRW = "W" Then
                For Each ctlControl In ctlControls
                    ' A control matches when its Tag contains the function name anywhere, so one
                    ' Tag can serve several functions.
                    If InStr(ctlControl.Tag, gaJobList(I).sFunction) > 0 Then
                        If TypeOf ctlControl Is System.Windows.Forms.ComboBox Then
                            gaJobList(I).sSendValue = CStr(CType(ctlControl, System.Windows.Forms.ComboBox).SelectedIndex + 1)
                        ElseIf TypeOf ctlControl Is System.Windows.Forms.TextBox Then
                            gaJobList(I).sSendValue = ctlControl.Text
                        ElseIf TypeOf ctlControl Is System.Windows.Forms.CheckBox Then
                            ' Among checkboxes only IECDEVICEID has a defined value. Any other
                            ' tagged checkbox leaves sSendValue unchanged and shows a message.
                            If gaJobList(I).sFunction = "IECDEVICEID" Then
                                If chkIECDEVICEID.CheckState = System.Windows.Forms.CheckState.Checked Then
                                    gaJobList(I).sSendValue = gsVC2Compatible
                                Else
                                    gaJobList(I).sSendValue = "    "
                                End If
                            Else
                                MsgBox("FillsendValues - No value")
                            End If
                        Else
                            ' Control types not handled above send their ToString text.
                            gaJobList(I).sSendValue = ctlControl.ToString
                        End If
                    End If
                Next ctlControl
                'Handle AnswerValue
                'Answervalue is the send value
                Function_Renamed = gaJobList(I).sFunction
                Select Case Function_Renamed
                    ' These commands get their value here rather than from a control. A value set
                    ' by a tagged control is overwritten.
                    Case "MWSSTART", "MWSBUILDIN"
                        gaJobList(I).sSendValue = "1"
                    Case "MWSCALIBRATIONTURNON"
                        gaJobList(I).sSendValue = CStr(BoolToInt(CBool(Me.optMWSCalibrated.Checked)))
                    Case "MWSCALIBRATIONTURNOFF"
                        gaJobList(I).sSendValue = CStr(BoolToInt(CBool(Me.optMWSNotCalibrated.Checked)))
                End Select
            End If

        Next I
    End Sub
	
	''' <summary>
	''' Loads the answers of every read entry into the controls whose Tag names that function, and
	''' enables or disables each control through WriteLocked. The calibration radios and buttons are
	''' then set from shared state, and finally the change-detection values are recorded.
	''' </summary>
	Public Sub FillForm()
        Dim I As Short
        Dim ctlControl As System.Windows.Forms.Control
        Dim ctlControls As List(Of Control) = New List(Of Control)
        MyHelper.FindAllControls(ctlControls, Me)
        For Each ctlControl In ctlControls
            For I = 1 To UBound(gaJobList)
                If gaJobList(I).sRW = "R" Then 'comes JobWork or JobReturn to the line
                    If InStr(ctlControl.Tag, gaJobList(I).sFunction) > 0 Then 'has the control tag value in  the joblist
                        ' Enabling depends only on the function's write lock, even for controls
                        ' that are filled only by reads.
                        ctlControl.Enabled = Not WriteLocked(gaJobList(I).sFunction)
                        If TypeOf ctlControl Is System.Windows.Forms.ComboBox Then
                            'Combobox - fill Value
                            CType(ctlControl, System.Windows.Forms.ComboBox).SelectedIndex = CInt(VCGetValue(gaJobList(I).sRealAnswer, gaJobList(I).sDataType) - 1)
                        ElseIf TypeOf ctlControl Is System.Windows.Forms.Label Then
                            'Label - fill Value
                            ctlControl.Text = VCGetValue(gaJobList(I).sRealAnswer, gaJobList(I).sDataType)
                        ElseIf TypeOf ctlControl Is System.Windows.Forms.TextBox Then
                            'Textbox - fill Value
                            ctlControl.Text = VCGetValue(gaJobList(I).sRealAnswer, gaJobList(I).sDataType)
                        ElseIf TypeOf ctlControl Is System.Windows.Forms.CheckBox Then
                            'CheckBox - fill Value
                            If gaJobList(I).sFunction = "IECDEVICEID" Then
                                ' The answer is compared with the constant without its trailing
                                ' space.
                                If VCGetValue(gaJobList(I).sRealAnswer, gaJobList(I).sDataType) = RTrim(gsVC2Compatible) Then
                                    chkIECDEVICEID.CheckState = System.Windows.Forms.CheckState.Checked
                                Else
                                    chkIECDEVICEID.CheckState = System.Windows.Forms.CheckState.Unchecked
                                End If
                            End If
                            ctlControl.Enabled = Not WriteLocked(gaJobList(I).sFunction)
                        ElseIf TypeOf ctlControl Is System.Windows.Forms.RadioButton Then
                            ctlControl.Enabled = Not WriteLocked(gaJobList(I).sFunction)
                        End If
                    End If
                End If
            Next

        Next ctlControl
        ' The calibration radios follow fVCCode.fMWSIsCalibrated, not a job-list answer. Setting
        ' both keeps exactly one checked.
        Me.optMWSCalibrated.Checked = gVCPCState.VCCode.fMWSIsCalibrated
        Me.optMWSCalibrated.Enabled = Not WriteLocked("MWSCALIBRATIONTURNON")
        Me.optMWSNotCalibrated.Checked = Not gVCPCState.VCCode.fMWSIsCalibrated
        Me.optMWSNotCalibrated.Enabled = Not WriteLocked("MWSCALIBRATIONTURNOFF")
        ' The password box is both read-only and disabled when IECPASSWORD is write-locked.
        Me.txtIECPassWord.ReadOnly = WriteLocked("IECPASSWORD")
        Me.txtIECPassWord.Enabled = Not WriteLocked("IECPASSWORD")
        Me.cmdMWSDelete.Enabled = Not WriteLocked("MWSSTOP")
        Me.cmdMWSPreset.Enabled = Not WriteLocked("MWSPRESET")
        ' This must run after the controls are filled, so that AddCommands compares against what
        ' the user was shown.
        sDayChange = Me.txtDayChange.Text
        sIECPassWord = Me.txtIECPassWord.Text
        iIndexMP1 = CShort(Me.cboMP1.SelectedIndex)
        iIndexMP2 = CShort(Me.cboMP2.SelectedIndex)
    End Sub
	
	''' <summary>
	''' Each text is looked up by its numeric ID, with the German default as fallback. Two items
	''' prefix "&amp;" so their first letter becomes the access key. The title appends the factory
	''' number from gVCPCState.
	''' </summary>
	Sub UpdateLanguage()
		Me.cmdOK.Text = FLanguageUtils.GetItem(2593, "&Übertragen", "")
		Me.cmdMWSPreset.Text = "&" & FLanguageUtils.GetItem(1995, "Vorbesetzen", "")
		Me.cmdMWSDelete.Text = FLanguageUtils.GetItem(1821, "&Löschen", "")
		Me.cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
		Me.cntOther.Text = FLanguageUtils.GetItem(2001, "Sonstiges ", "")
		Me.chkIECDEVICEID.Text = "&" & FLanguageUtils.GetItem(7667, "VC2-Kompatibilitätsmodus", "")
        Me.Label1.Text = FLanguageUtils.GetItem(2005, "Passwort für Abfrage:", "")
		Me.cntMWSState.Text = FLanguageUtils.GetItem(2007, "MWS Status ", "")
		Me.optMWSNotCalibrated.Text = FLanguageUtils.GetItem(1136, "nicht eichpflichtig", "")
		Me.optMWSCalibrated.Text = FLanguageUtils.GetItem(1135, "eichpflichtig", "")
		Me.cntTimeSettings.Text = FLanguageUtils.GetItem(2013, "Zeitangaben", "")
		Me.lblDayChange.Text = FLanguageUtils.GetItem(1157, "Tageswechsel", "") & ":"
		Me.lblDayChangeUnit.Text = FLanguageUtils.GetItem(1158, "Uhr", "")
		Me.lblMP2.Text = FLanguageUtils.GetItem(2022, "DS-Takt", "") & " (MP2):"
		Me.lblMP1.Text = FLanguageUtils.GetItem(2024, "Max. Zeit", "") & " (MP1):"
		Me.Text = FLanguageUtils.GetItem(1147, "Messwertspeicher MWS", "") & " " & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & gVCPCState.FactoryNumber

	End Sub
End Class
