' Runs the operator side of a meter test form: it reads setpoint values from up to three reference
' devices, reads the meter through Komm, and stores each reading in the Messungen (test header)
' and Messpunkte (measurement point) tables under the test key. InitNormale must run first,
' because it fills the devices array, PressureType and the cmdAuto buttons that all later steps
' use. ReadNormale drives cmdAuto_Click for each device slot. The three read handlers then share
' one path: clear, validate, read the devices and the meter, open or create the test, write the
' rows and refresh the display. The shared fields key, ID, MRS, MPRS and Cancel carry state
' between these methods.
Imports Microsoft.VisualBasic
Imports VB = Microsoft.VisualBasic
Partial Class frmSerTest
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each slot i (1 = air pressure PLUFT, 2 = overpressure PUeber, 3 = temperature TSoll) gets a
    ''' device name from the Zuordnung section; an empty name or "device0" means no device. Because
    ''' And binds tighter than Or, a manual field is editable when (no device And lab licence) Or
    ''' full licence. So in the full version every field stays editable, and no auto-read button is
    ''' ever shown.
    ''' </summary>
    Private Sub InitNormale()
        Dim i As Short
        For i = 1 To 3
            devices(i) = ReadPrivateProfileString(basMain.GetVCIniFile, "Zuordnung", "Normal" & CStr(i), "", True)
            If devices(i) <> "" And FTLLizenz = basMain.LabVersion Then BestimmeNormalEigenschaften(i)
            cmdAuto(i - 1).Visible = (devices(i) <> "device0" And devices(i) <> "") And FTLLizenz = basMain.LabVersion

            ToolTip1.SetToolTip(cmdAuto(i - 1), ReadPrivateProfileString(basMain.DataDir & "\" & devices(i) & ".ini", "General", "Name", "n/a", True))

            Select Case i
                Case 1
                    PLUFT.Enabled = (devices(i) = "device0" Or devices(i) = "") And FTLLizenz = basMain.LabVersion Or FTLLizenz = basMain.FullVersion
                Case 2
                    PUeber.Enabled = (devices(i) = "device0" Or devices(i) = "") And FTLLizenz = basMain.LabVersion Or FTLLizenz = basMain.FullVersion
                Case 3
                    TSoll.Enabled = (devices(i) = "device0" Or devices(i) = "") And FTLLizenz = basMain.LabVersion Or FTLLizenz = basMain.FullVersion
            End Select
        Next
        ' Taken from slot 2's device ini, defaulting to 2. Value 1 moves the slot 2 button to the
        ' PSoll row, and cmdAuto_Click then writes that device's result into PSoll instead of
        ' PUeber. PLUFT is locked in that case even in the full version, since this runs after the
        ' loop.
        PressureType = CShort(ReadPrivateProfileString(basMain.DataDir & "\" & devices(2) & ".ini", "General", "PressureType", "2", True))
        If PressureType = 1 Then
            cmdAuto(1).Top = PSoll.Top
            PLUFT.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Writes the checkbox state at once to the current measurement point, found by the test key
    ''' and the shared ID; nothing is saved if that point is missing.
    ''' </summary>
    Private Sub ckbPVerw_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles ckbPVerw.CheckStateChanged
        If Not FDatenDB.SeekRecSet("Messpunkte", key, MPRS, CStr(ID), True) Then
            MsgBox(FLanguageUtils.GetItem(2189, "Record nicht gefunden", ""))
            Exit Sub
        End If
        MPRS.Fields("PVerw").Value = ckbPVerw.CheckState
        MPRS.Update()
    End Sub

    Private Sub ckbTVerw_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles ckbTVerw.CheckStateChanged
        If Not FDatenDB.SeekRecSet("Messpunkte", key, MPRS, CStr(ID), True) Then
            MsgBox(FLanguageUtils.GetItem(2189, "Record nicht gefunden", ""))
            Exit Sub
        End If
        MPRS.Fields("TVerw").Value = ckbTVerw.CheckState
        MPRS.Update()
    End Sub

    ''' <summary>
    ''' Seeks MRS itself, so callers may use MRS for the test header right after this call. The
    ''' start handler depends on this when a brand-new key has not been sought yet.
    ''' </summary>
    Private Sub WriteMeasureHeader()
        If FDatenDB.SeekRecSet("Messungen", key, MRS) Then
            MRS.Fields("PCTIME").Value = Now.ToString(C_DTFormat_PCTime)
            MRS.Fields("PRUEFER").Value = User
            MRS.Fields("Ort").Value = City
            MRS.Fields("KCALC").Value = Komm("KCALC")
            MRS.Fields("NORMALID").Value = sNormalID
            MRS.Update()
        Else
            MsgBox(FLanguageUtils.GetItem(2216, "Record nicht gefunden - darf nicht passieren!"))
        End If
    End Sub
    ''' <summary>
    ''' Reads one reference device; Index 0, 1 and 2 maps to device slots 1, 2 and 3. Without the
    ''' lab licence DeviceType stays -1 and no case matches, so nothing is read and Cancel stays
    ''' False. A failed read sets Cancel, which stops ReadNormale and the calling handler.
    ''' </summary>
    Private Sub cmdAuto_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        Dim Index As Short = MyHelper.GetIndexOfSender(Me.cmdAuto, eventSender)
        Dim sDevice As String = ""
        Dim DeviceType As Short = -1
        Cancel = False
        If FTLLizenz = basMain.LabVersion Then
            sDevice = devices(Index + 1)
            DeviceType = CShort(ReadPrivateProfileString(basMain.DataDir & "\" & sDevice & ".ini", "General", "DeviceType", "-1", True))
        End If
        Select Case DeviceType
            Case 3
                ' Beamex
                Dim frmBeamex As New frmBeamex
                frmBeamex.Normal = Index + 1
                frmBeamex.Init(sDevice, 0)
                frmBeamex.Show()
                Me.Cursor = Cursors.WaitCursor
                frmBeamex.Read()
                Dim NoOfLoops As Integer = 0
                ' Polls up to 100 times at 500 ms, so it waits about 50 seconds at most, with
                ' DoEvents keeping the UI responsive. A timeout shows up as a failure only through
                ' frmBeamex.success.
                Do While Not frmBeamex.Ready And NoOfLoops < 100
                    Application.DoEvents()
                    Kernel32.Sleep(500)
                    NoOfLoops = NoOfLoops + 1
                Loop
                Me.Cursor = Cursors.Default
                If frmBeamex.success Then
                    Select Case Index
                        Case 0 : PLUFT.Text = frmBeamex.Result.ToString("0.00")
                        Case 1
                            If PressureType = 1 Then
                                PSoll.Text = frmBeamex.Result.ToString("0.0000")
                            Else
                                PUeber.Text = frmBeamex.Result.ToString("0.0000")
                            End If
                        Case 2 : TSoll.Text = frmBeamex.Result.ToString("0.000")
                    End Select
                Else
                    Cancel = True
                End If
                frmBeamex.Dispose()

            Case 7
                ' BMeasure
                Dim frmBMeasure As New frmBeamexMC6
                frmBMeasure.FNormal = Index + 1
                frmBMeasure.Init(sDevice)
                frmBMeasure.Show()
                Me.Cursor = Cursors.WaitCursor
                frmBMeasure.Read()
                Dim NoOfLoops As Integer = 0
                ' Same bounded wait of about 50 seconds as for the Beamex device, using the MC6
                ' form's FReady flag.
                Do While Not frmBMeasure.FReady And NoOfLoops < 100
                    Application.DoEvents()
                    Kernel32.Sleep(500)
                    NoOfLoops = NoOfLoops + 1
                Loop
                Me.Cursor = Cursors.Default
                If frmBMeasure.FSuccess Then
                    Select Case Index
                        Case 0 : PLUFT.Text = frmBMeasure.FResult.ToString("0.00")
                        Case 1
                            If PressureType = 1 Then
                                PSoll.Text = frmBMeasure.FResult.ToString("0.0000")
                            Else
                                PUeber.Text = frmBMeasure.FResult.ToString("0.0000")
                            End If
                        Case 2 : TSoll.Text = frmBMeasure.FResult.ToString("0.000")
                    End Select
                Else
                    Cancel = True
                End If
                frmBMeasure.Dispose()

            Case 5
                ' dpi620
                Dim frmTemp As New frmdpi620
                frmTemp.sDevice = sDevice
                frmTemp.Normal = Index + 1
                frmTemp.Show()
                Me.Cursor = Cursors.WaitCursor
                frmTemp.Read()
                Me.Cursor = Cursors.Default
                ' In ReadParallel mode the result is neither written nor treated as a cancel, and
                ' the form stays open rather than being closed and disposed.
                If frmTemp.success And Not ReadParallel Then
                    Select Case Index
                        Case 0 : PLUFT.Text = frmTemp.Result.ToString("0.00")
                        Case 1
                            If PressureType = 1 Then
                                PSoll.Text = frmTemp.Result.ToString("0.0000")
                            Else
                                PUeber.Text = frmTemp.Result.ToString("0.0000")
                            End If
                        Case 2 : TSoll.Text = frmTemp.Result.ToString("0.000")
                    End Select
                Else
                    Cancel = Not frmTemp.success And Not ReadParallel
                End If
                If Not ReadParallel Then
                    frmTemp.Close()
                    frmTemp.Dispose()
                End If
            Case 6
                ' VC-Normale
                Dim frmVCNormal As New clsVCNormal
                frmVCNormal.Normal = Index + 1
                frmVCNormal.Read()
                ' Index 0 has no branch, so a VC normal in slot 1 gives no value. For slot 2 the
                ' result goes to PSoll. If slot 3 has the same device, its TSoll is taken from
                ' this read too, and NormaleDone makes ReadNormale skip slot 3.
                If frmVCNormal.success Then
                    Select Case Index
                        Case 1
                            PSoll.Text = frmVCNormal.Result.ToString("0.0000")
                            If sDevice = devices(Index + 2) Then
                                TSoll.Text = frmVCNormal.TSoll.ToString("0.00")
                                NormaleDone = True
                            End If
                        Case 2 : TSoll.Text = frmVCNormal.Result.ToString("0.00")
                    End Select
                Else
                    Cancel = Not frmVCNormal.success
                End If

        End Select
    End Sub
    ''' <summary>
    ''' Records the end counter reading, which needs an existing test whose VbStart is already set.
    ''' Only the end and difference counter fields are cleared, so the start values shown stay
    ''' visible.
    ''' </summary>
    Private Sub cmdCounterEnd_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCounterEnd.Click
        ClearValues()
        ClearCounterValues(False)
        If TestType = "gcSerTest" And Not CheckSollwerte() Then
            MsgBox(FLanguageUtils.GetItem(2201, "Bitte geben Sie gültige Sollwerte ein!", ""))
            Exit Sub
        End If
        ReadNormale()
        Komm.Read("")
        Me.Enabled = True
        ' On a device or meter cancel, the else branch only redisplays the active record, and
        ' nothing is written.
        If Komm.Cancel = False And Cancel = False Then
            FillHeader()
            If TestType = "gcSerTest" Then
                ' Mode 1 looks for a serial test for this factory number and start time. Other
                ' test types keep the key they already have.
                key = FDatenDB.OpenMeasr(MyFactoryNumber, StartTime, 1)
                If key = "" Then key = NewTest()
            End If

            EndClicked = True
            ' Ungültig if End before start
            If Not FDatenDB.SeekRecSet("Messungen", key, MRS, Nothing, True) Then
                MsgBox(FLanguageUtils.GetItem(7671, "Keine Startdaten gefunden", ""))
                Exit Sub
            End If
            If IsDBNull(MRS.Fields("VbStart").Value) = False Then
                PutAverage()
                WriteMeasureHeader()

                ' The True flag marks this point as a counter measurement. Its VB, VN and ENERGY
                ' values become the stop values of the test header.
                ID = WriteMesspunkt(key, True)
                FDatenDB.SeekRecSet("Messpunkte", key, MPRS, CStr(ID), True)
                MRS.Fields("VbStop").Value = MPRS.Fields("VB").Value
                MRS.Fields("VNStop").Value = MPRS.Fields("VN").Value
                If IsNumeric(txtVBSollEnd.Text) Then
                    MRS.Fields("VkStop").Value = txtVBSollEnd.Text
                Else
                    MRS.Fields("VkStop").Value = "0"
                End If
                MRS.Fields("ESTOP").Value = MPRS.Fields("ENERGY").Value
                MRS.Update()

                ThresholdErr = False
                FillForm(key, ID, ThresholdErr)
                If ThresholdErr Then Beep()

                FillEnd(True)
                ' A serial test stays open for more reads and another end reading; other test
                ' types lock both buttons once the end is recorded.
                cmdReadData.Enabled = TestType = "gcSerTest"
                cmdCounterEnd.Enabled = TestType = "gcSerTest"
                cmdEnd.Text = FLanguageUtils.GetItem(2200, "Beenden", "")
            Else
                MsgBox(FLanguageUtils.GetItem(7113, "Keine Startwerte erfasst!", ""))
            End If

        Else
            ID = FDatenDB.GetID(key, ActiveRecord)
            If ID > 0 Then FillForm(key, ID, False)
        End If

    End Sub
    ''' <summary>
    ''' Records the start counter reading. If a test for this factory number already exists, its
    ''' earlier counter data is reset first, so the test starts over.
    ''' </summary>
    Private Sub cmdCounterStart_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCounterStart.Click
        ClearValues()
        ClearCounterValues(True)
        SetTimer()
        If TestType = "gcSerTest" And Not CheckSollwerte() Then
            MsgBox(FLanguageUtils.GetItem(2201, "Bitte geben Sie gültige Sollwerte ein!", ""))
            Exit Sub
        End If
        ' Ungültig if not IsNumeric(txtVBSollStart.Text)
        If Not IsNumeric(txtVBSollStart.Text) And Err.Number > 0 Then
            MsgBox(FLanguageUtils.GetItem(2193, "Bitte geben Sie einen gültigen Startwert ein!", ""))
            Exit Sub
        End If
        ReadNormale()
        Komm.Read("")
        Me.Enabled = True
        If Komm.Cancel = False And Cancel = False Then
            FillHeader()
            If TestType = "gcSerTest" Then
                key = FDatenDB.OpenMeasr(MyFactoryNumber, StartTime, 1)
            Else
                key = FDatenDB.OpenMeasr(MyFactoryNumber, StartTime, 0)
            End If
            If key = "" Then
                key = NewTest()
            Else  ' Prüfung bereits begonnen, neuer Counterstart
                ' Alle Counterstrings löschen
                If FDatenDB.SeekRecSet("Messungen", key, MRS, Nothing, True) = False Then
                    MsgBox(FLanguageUtils.GetItem(2189, "Record nicht gefunden", ""))
                    Exit Sub
                Else
                    ' Single quotes in the key are doubled so the UID literal stays intact. These
                    ' two statements zero the counter fields of the header and of every point of
                    ' this test before the new start is written.
                    FDatenDB.gdbdata.Execute("UPDATE Messungen SET VbStart = 0, VbStop = 0, VnStart = 0, VnStop = 0, VNSollDiff = 0, VkStart = 0, VkStop = 0 WHERE UID = '" & Replace(key, "'", "''") & "'")
                    FDatenDB.gdbdata.Execute("UPDATE Messpunkte SET VB = 0, VN = 0, CounterMeasure = False WHERE UID = '" & Replace(key, "'", "''") & "'")
                End If
            End If
            WriteMeasureHeader()

            ID = WriteMesspunkt(key, True)
            FDatenDB.SeekRecSet("Messpunkte", key, MPRS, CStr(ID), True)
            txtVBIstStart.Text = MPRS.Fields("VB").Value
            txtVNIstStart.Text = MPRS.Fields("VN").Value
            ' MRS is positioned here by WriteMeasureHeader, which also covers the case where
            ' NewTest has just made the key.
            MRS.Fields("VbStart").Value = MPRS.Fields("VB").Value
            MRS.Fields("VNStart").Value = MPRS.Fields("VN").Value
            If IsNumeric(txtVBSollStart.Text) Then
                MRS.Fields("VkStart").Value = CDbl(txtVBSollStart.Text)
            Else
                MRS.Fields("VkStart").Value = "0"
            End If
            MRS.Fields("ESTART").Value = MPRS.Fields("ENERGY").Value
            MRS.Update()

            ' sonst speichern und anzeigen
            ThresholdErr = False
            FillForm(key, ID, ThresholdErr)
            If ThresholdErr Then Beep()
            cmdCounterStart.Enabled = TestType = "gcSerTest"
            ' While a timer repeat is pending (TimerRepeats not 0), the end reading and, for
            ' non-serial tests, plain reads stay locked.
            cmdCounterEnd.Enabled = TimerRepeats = 0
            If TestType = "gcSerTest" Then
                cmdReadData.Enabled = False
            Else
                cmdReadData.Enabled = TimerRepeats = 0
            End If

        Else
            ID = FDatenDB.GetID(key, ActiveRecord)
            If ID > 0 Then FillForm(key, ID, False)
        End If


    End Sub

    ''' <summary>
    ''' After deletion the average is recalculated. ActiveRecord is clamped to the new point count,
    ''' for example 5 becomes 4 when only 4 points remain, but it stays at 1 so an empty list still
    ''' points at the first row.
    ''' </summary>
    Private Sub cmdDel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdDel.Click
        'Datenzeile löschen
        FDatenDB.DeleteMeasrPoint(key, CStr(ID))
        WriteAverage()

        If ActiveRecord >= FDatenDB.MeasrPointCount(key, ID, ActiveRecord) Then
            If ActiveRecord <> 1 Then
                ActiveRecord = FDatenDB.MeasrPointCount(key, ID, ActiveRecord)
            End If
        End If
        ID = FDatenDB.GetID(key, ActiveRecord)
        FillForm(key, ID, False)

        If EndClicked Then
            FillEnd(False)
        End If

    End Sub

    ''' <summary>
    ''' Each setpoint field must be blank or numeric, or the result is False whatever buttons exist.
    ''' After that, at least one numeric value is needed unless some auto-read button is visible.
    ''' For example, all blank with no visible button gives False, but all blank with slot 1's
    ''' button visible gives True, because the device will supply the value.
    ''' </summary>
    Private Function CheckSollwerte() As Boolean
        CheckSollwerte = LTrim(PLUFT.Text) = "" Or IsNumeric(PLUFT.Text)
        CheckSollwerte = CheckSollwerte And (LTrim(PUeber.Text) = "" Or IsNumeric(PUeber.Text))
        CheckSollwerte = CheckSollwerte And (LTrim(TSoll.Text) = "" Or IsNumeric(TSoll.Text))
        If CheckSollwerte Then
            ' mind. ein Sollwert muss eingegeben sein
            CheckSollwerte = CheckSollwerte And (IsNumeric(PUeber.Text) Or IsNumeric(PLUFT.Text) Or IsNumeric(TSoll.Text))
            ' und zwar nur wenn der betreffende Messwert nicht einlesbar ist
            For i As Short = 1 To 3
                If cmdAuto(i - 1).Visible Then CheckSollwerte = True
            Next
        End If
    End Function

    ''' <summary>
    ''' Reads the three slots in order and stops at the first Cancel. A meter whose Kennung starts
    ''' with "TC" needs only temperature, so slots 1 and 2 are skipped. Slot 3 is also skipped when
    ''' the slot 2 VC normal already filled TSoll.
    ''' </summary>
    Private Sub ReadNormale()
        Reading = True
        NormaleDone = False

        If Mid(Komm.Kennung, 1, 2) <> "TC" Then cmdAuto_Click(cmdAuto(0), New System.EventArgs())
        If Mid(Komm.Kennung, 1, 2) <> "TC" And Not Cancel Then cmdAuto_Click(cmdAuto(1), New System.EventArgs())
        If Not NormaleDone And Not Cancel Then cmdAuto_Click(cmdAuto(2), New System.EventArgs())

        Reading = False
    End Sub

    ''' <summary>
    ''' Takes one plain measurement point (WriteMesspunkt with False). Unlike the counter handlers,
    ''' the meter is not read after a device cancel, and the meter's BCC flag must also be True
    ''' before anything is stored.
    ''' </summary>
    Private Sub cmdReadData_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdReadData.Click
        ClearValues()
        SetTimer()
        If TestType = "gcSerTest" And Not CheckSollwerte() Then
            MsgBox(FLanguageUtils.GetItem(2201, "Bitte geben Sie gültige Sollwerte ein!", ""))
            Exit Sub
        End If
        ' Absolute setpoint pressure = PLUFT / 1000 + PUeber; for example, 1013.25 and 0.5 give
        ' 1.51325. A slot 2 device with PressureType 1 may overwrite PSoll later in ReadNormale.
        If IsNumeric(PLUFT.Text) And IsNumeric(PUeber.Text) Then
            PSoll.Text = CStr(CDbl(PLUFT.Text) / 1000 + CDbl(PUeber.Text))
        End If

        ReadNormale()
        If Not Cancel Then Komm.Read("")
        Me.Enabled = True

        If Komm.Cancel = False And Komm.BCC = True And Cancel = False Then
            FillHeader()

            If TestType = "gcSerTest" Then
                key = FDatenDB.OpenMeasr(MyFactoryNumber, StartTime, 1)
                If key = "" Then
                    ' Es wurde noch kein Record mit dieser fabrikNr angelegt
                    ' evtl. ist obige Abfrage falsch, weil Startdatum ...
                    Dim AppendStartTime As String = DateAdd(DateInterval.Hour, -36, Now).ToString(C_DTFormat_PCTime)
                    ' Alte Messung noch innerhalb 36 Stunden
                    key = FDatenDB.OpenMeasr(MyFactoryNumber, AppendStartTime, 1)
                    ' OrElse asks the operator about appending only when a test from the last 36
                    ' hours was found. Otherwise, or if the operator declines, a new test is
                    ' created.
                    If key = "" OrElse Not AskForAppend() Then key = NewTest()
                End If
                cmdEnd.Text = FLanguageUtils.GetItem(2200, "Beenden", "")
            End If
            WriteMeasureHeader()

            ID = WriteMesspunkt(key, False)

            'Messwerte in die Felder eintragen
            ThresholdErr = False
            FillForm(key, ID, ThresholdErr)
            If ThresholdErr Then Beep()
        Else
            ID = FDatenDB.GetID(key, ActiveRecord)
            If ID > 0 Then FillForm(key, ID, False)
        End If
    End Sub

    Private Sub cmdFetchData_Click()
    End Sub

    ''' <summary>
    ''' Resets Cancel and clears the display before a read. A device-fed setpoint field is cleared
    ''' only when its button is visible and its device type is not 1 or 2, so values from types 1
    ''' and 2 stay in place. Without the lab licence every type is -1, and devtype(0) is never used.
    ''' </summary>
    Private Sub ClearValues()
        Dim devtype(3) As Short
        Cancel = False
        For i As Short = 1 To 3
            If FTLLizenz = basMain.LabVersion Then
                devtype(i) = CShort(ReadPrivateProfileString(basMain.DataDir & "\" & devices(i) & ".ini", "General", "DeviceType", "-1", True))
            Else
                devtype(i) = -1
            End If
        Next
        If cmdAuto(0).Visible And devtype(1) <> 1 And devtype(1) <> 2 Then
            PLUFT.Text = "" ' PLUFT nur dann leeren, wenn kein DPI-Wandler dranhängt
        End If
        If cmdAuto(1).Visible And devtype(2) <> 1 And devtype(2) <> 2 Then
            PUeber.Text = "" ' PUeber nur dann leeren, wenn kein DPI-Wandler dranhängt
        End If
        If cmdAuto(2).Visible And devtype(3) <> 1 And devtype(3) <> 2 Then
            TSoll.Text = "" ' TSoll nur dann leeren, wenn kein TCV dranhängt
        End If
        PSoll.Text = ""
        KSoll.Text = ""
        ZSoll.Text = ""
        Pressure.Text = ""
        Temperature.Text = ""
        KValue.Text = ""
        ZValue.Text = ""
        PErr.Text = ""
        TErr.Text = ""
        KErr.Text = ""
        ZErr.Text = ""
    End Sub

    ''' <summary>
    ''' Start True also resets the start readings for a new counter start; the end and difference
    ''' fields are always set to "0".
    ''' </summary>
    Private Sub ClearCounterValues(ByRef Start As Boolean)
        If Start Then
            txtVBIstStart.Text = "0"
            txtVNIstStart.Text = "0"
            txtEnergyStart.Text = "0"
        End If
        txtVBIstEnd.Text = "0"
        txtVNIstEnd.Text = "0"
        txtEnergyStop.Text = "0"
        txtVBSollDiff.Text = "0"
        txtVBIstDiff.Text = "0"
        txtVNIstDiff.Text = "0"
        txtVNSollVNIstDiff.Text = "0"
        txtVNSollDiff.Text = "0"
        txtVNErr.Text = "0"
    End Sub
End Class
