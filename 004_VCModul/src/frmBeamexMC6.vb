Imports ZenriTec

''' <summary>
''' Reads one reference value from the calibrator per request. FNormal selects the channel: 1
''' pressure, 2 relative pressure, 3 module temperature. The result goes into FResult and one of
''' FPLuft, FPSoll, FPUeber or FTSoll, and FReady and FSuccess report the outcome.
''' </summary>
Friend Class frmBeamexMC6
    Inherits System.Windows.Forms.Form

    Private _pDevice As BeamexDevice = Nothing
    Private _bDoCancel As Boolean
    Private _pBereiche As TRange()
    Private _bKorrTab As Boolean
    Private _iTrys As Short
    Const C_MaxTrys As Short = 4

    Public FNormal As Short      'Messkanal der Normale (1 = Druck oder 2 = Druck relativ oder 3 = Temperatur)
    Public FResult As Single      'Reading-Ergebnis
    Public FPressureType As Short 'Druckart für den VCMessages (Relativdruck oder Absolutdruck oder gar kein Druck) 
    Public FReady As Boolean  'Flag, das signalisiert, dass ein Reading-Job beendet wurde (egal, ob mit oder ohne Erfolg)
    Public FSuccess As Boolean 'Der Reading-Job wurde erfolgreich abgeschlossen
    Public FDevice As String
    Public FDeviceID As String
    Public FTSoll, FPLuft, FPUeber, FPSoll As Single

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        InitControls()
    End Sub

    Public Function Init(DeviceName As String) As Boolean
        Dim sKey As String = ""
        Dim s As String

        FDevice = DeviceName   'z.B.: "MCV" oder "GMH2" wie in INI-Datei

        FReady = False
        FSuccess = False
        ' The retry budget is reset on every Init, so a form reused for several devices starts
        ' fresh each time.
        _iTrys = C_MaxTrys

        Dim txt As String = IO.Path.Combine(DataDir, FDevice & ".ini")

        ' If the device file is missing, Init returns False and leaves FReady and FSuccess False.
        If IO.File.Exists(txt) Then
            'Device-Datei lesen
            FDeviceID = "BEAMEXMC6"
            ' CShort throws if the entry is not numeric.
            FPressureType = CShort(IniFileUtils.ReadConfigString(txt, "General", "PressureType", "1", True))
            'device details
            s = IniFileUtils.ReadConfigString(txt, "General", "Name", "", True)
            Me.Text = String.Format("{0} ({1})", Me.Text, s)

            _pDevice = GetBeamexMC6(s)
            If _pDevice IsNot Nothing Then
                ' Only the exact text "1" turns the correction table on.
                _bKorrTab = IniFileUtils.ReadConfigString(txt, "General", "KorrTab", "0", True) = "1"
                'Korrekturwerte einlesen
                If _bKorrTab Then
                    FillRange(sKey, FDevice, _pBereiche)
                    s = IniFileUtils.ReadConfigString(txt, "General", "Check", "", True)
                    ' A checksum mismatch only shows a message. The correction table is still
                    ' used.
                    If s <> GeneriereBCC2(sKey) Then MsgBox(FLanguageUtils.GetItem(3897, "Prüfsumme falsch", ""))
                End If
                Init = True
            Else
                MsgBox(FLanguageUtils.GetItem(3959, "Schnittstelle konnte nicht geöffnet werden! Bitte überprüfen Sie die Einstellungen.", ""))
                FReady = True 'Wert ist gescheitert und deshalb Reading abgeschlossen
                FSuccess = False
                Init = False
            End If
        Else

        End If

    End Function

    Private Sub cmdCancel_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdCancel.Click
        _bDoCancel = True
        Kernel32.Sleep(100)
        Me.Close()
    End Sub

    Private Sub Command1_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Command1.Click
        FNormal = 1
        ReadValueFromDevice()
    End Sub

    Private Sub Command2_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Command2.Click
        FNormal = 2
        ReadValueFromDevice()
    End Sub

    Private Sub Command3_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Command3.Click
        FNormal = 3
        ReadValueFromDevice()
    End Sub

    ''' <summary>
    ''' Retries ReadValue until it succeeds, a cancel is seen or the retry budget runs out.
    ''' </summary>
    Private Sub ReadValueFromDevice()
        Dim iCount As Short = 1
        _bDoCancel = False

        While Not _bDoCancel
            ' ReadValue also returns True when the correction fails, so the outcome is in
            ' FSuccess, not in this return value.
            If ReadValue() Then
                AssignResult()

                _bDoCancel = True
            Else
                ' The global cancel flag is checked only after a failed read, never before the
                ' first attempt.
                If gVCPCState.bCancel Then
                    FReady = True 'Wert ist gescheitert und deshalb Reading abgeschlossen
                    FSuccess = False
                    _bDoCancel = True
                Else
                    ' With _iTrys set to C_MaxTrys (4) by Init, the loop reads at most four times,
                    ' sleeping one second after each failure. After the last failed read it shows
                    ' the no-answer message and ends with FReady set.
                    If (iCount >= _iTrys) Then
                        MsgBox(FLanguageUtils.GetItem(3964, "Keine Antwort vom Prüfkoffer!", "") & vbCr & vbCr &
                               FLanguageUtils.GetItem(4324, "Bitte überprüfen Sie die Verbindung und die Kommunikationseinstellungen.", ""))
                        FReady = True 'Wert ist gescheitert und deshalb Reading abgeschlossen
                        FSuccess = False
                        _bDoCancel = True
                    Else
                        Kernel32.Sleep(1000)
                        iCount += 1
                        _bDoCancel = (iCount > _iTrys)
                    End If
                End If
            End If
        End While
    End Sub

    ''' <summary>
    ''' Returns True only when the device delivered a usable value. FReady is set only on that path.
    ''' </summary>
    Private Function ReadValue() As Boolean
        If _pDevice Is Nothing Then
            Return False
        End If
        Dim idxModule As ZenriTec.BeamexMeasurementModuleIndex = 0
        Dim res As String = ""
        Dim Value As Double = Double.MinValue
        Dim sUnit As String = ""
        Dim FRes1 As Single, FRes2 As Single

        ' This is the sentinel left in FResult when a read or correction fails. AssignResult still
        ' copies it into the target field.
        FResult = Single.MinValue
        Select Case (FNormal)
            Case 1
                'Druck
                idxModule = BeamexMeasurementModuleIndex.PressureInternal
                res = _pDevice.GetPressureValue(idxModule, 0, 2, 1, Value, sUnit)
            Case 2
                'Druck relativ
                Dim df = _pDevice.GetDisplayedValue(BeamexMeasurementDisplayIndex.PressureInternal)
                If df IsNot Nothing Then
                    Value = df.FValueBase
                    If FNormal = 1 Then
                        Value = Value * 10                   'in [mbar] weil Konverter auch [mbar] hat - sonst ist FResult immer 0
                        sUnit = "mbar"
                    ElseIf FNormal = 2 Then
                        Value = Value / 100                  'in [bar] weil Konverter auch [bar] hat - sonst ist FResult richtig aber mit sehr geringer Genauigkeit
                        sUnit = "bar"
                    Else
                        Value = df.FValueMain
                        sUnit = df.FUnit  'passt für Reading von Luft oder Übered, nicht aber für Druckschalter am BSM und für Temp nie!
                    End If
                    res = Value.ToString
                End If
            Case 3
                'Modultemperatur - ohne Berücksichtung von Druck- und Temperaturänderung sauber ist hier noch nichts getestet!
                Dim df = _pDevice.GetDisplayedValue(BeamexMeasurementDisplayIndex.ModulTemperature)
                If df IsNot Nothing Then
                    Value = df.FValueBase
                    sUnit = "°C"
                    res = Value.ToString
                End If
        End Select

        ' Value starts at Double.MinValue, which is below Single.MinValue, so a read that never
        ' set Value fails here even if res is not empty.
        If res.Length > 0 AndAlso Value > Single.MinValue Then 'gültiges Ergebnis 
            FRes1 = CSng(Value)
            If _bKorrTab Then
                'Korrektur von FRes1
                Dim er As Boolean
                FRes2 = CSng(Value)
                er = CorrectValue(FRes2, _pBereiche, FNormal, FRes1)
                Value = CDbl(FRes2) 'egal, weil nur Referenzübergabe an CorrectValue
                If er Then
                    'korrigierter Wert in FRes1
                    FResult = FRes1
                    FSuccess = True
                Else
                    FSuccess = False
                End If
            Else
                FResult = CSng(Value)
                FSuccess = True
            End If
            FReady = True
            LogPrint($"Interpretedata ok: Normal = {FNormal}", False)
            Return True
        Else
            LogPrint($"!!!Interpretedata not ok: Normal = {FNormal}", False)
            Return False
        End If
    End Function

    Private Sub AssignResult()
        Select Case FNormal
            Case 1
                FPLuft = FResult
            Case 2
                ' Only PressureType 1 writes FPSoll. Any other value, including an unknown one,
                ' writes FPUeber.
                If FPressureType = 1 Then FPSoll = FResult Else FPUeber = FResult
            Case 3
                FTSoll = FResult
        End Select
    End Sub

    ''' <summary>
    ''' Called once from Dispose. It sets FReady so a caller that is waiting stops, even without a
    ''' result.
    ''' </summary>
    Private Sub Form_Terminate_Renamed()
        LogPrint("Form_Terminate", False)
        FReady = True 'Wert ist gescheitert und deshalb Reading abgeschlossen
    End Sub

    'Kann keine neuen Meldungen empfangen!!!
    Public Sub Read()
        'keine VC-Message im Protokoll! 
        Select Case FNormal
            ' FNormal must be set before calling. Any value other than 1 to 3 does nothing and
            ' leaves FReady as it was.
            Case 1
                Command1_Click(Command1, New System.EventArgs)
            Case 2
                Command2_Click(Command2, New System.EventArgs)
            Case 3
                Command3_Click(Command3, New System.EventArgs)
        End Select
    End Sub


    Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)

        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        UpdateLanguage()
    End Sub
    Public Sub UpdateLanguage()

        'UPGRADE_WARNING: Der Standardeigenschaftswert von Control kann sich geändert haben. Klicken Sie hier, um weitere Informationen zu erhalten.

        cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        'UPGRADE_WARNING: Der Standardeigenschaftswert von Control kann sich geändert haben. Klicken Sie hier, um weitere Informationen zu erhalten.

        cmdOK.Text = "&OK"
        'UPGRADE_WARNING: Der Standardeigenschaftswert von Control kann sich geändert haben. Klicken Sie hier, um weitere Informationen zu erhalten.

        Label2.Text = FLanguageUtils.GetItem(3967, "Werte der Normale werden eingelesen - Bitte warten!", "")
        'UPGRADE_WARNING: Der Standardeigenschaftswert von Control kann sich geändert haben. Klicken Sie hier, um weitere Informationen zu erhalten.

        Label6.Text = FLanguageUtils.GetItem(3968, "Korrektur", "")
        'UPGRADE_WARNING: Der Standardeigenschaftswert von Control kann sich geändert haben. Klicken Sie hier, um weitere Informationen zu erhalten.

        Label5.Text = FLanguageUtils.GetItem(3969, "AbweichDiff", "")
        'UPGRADE_WARNING: Der Standardeigenschaftswert von Control kann sich geändert haben. Klicken Sie hier, um weitere Informationen zu erhalten.

        Label3.Text = FLanguageUtils.GetItem(3971, "Antwort:", "")
        'UPGRADE_WARNING: Der Standardeigenschaftswert von Control kann sich geändert haben. Klicken Sie hier, um weitere Informationen zu erhalten.

        Label1.Text = FLanguageUtils.GetItem(3973, "Antwort korrig.:", "")

        Me.Text = FLanguageUtils.GetItem(3965, "Kontrollanzeige Prüfkoffer", "")

    End Sub

    Private Sub frmBeamex_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        Dim txt As String = "Dispose"
        LogPrint(txt, False)
        _bDoCancel = True
    End Sub

    Private Sub frmBeamex_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim txt As String = "Form Closing"
        LogPrint(txt, False)
        ' This stops the read loop if the form closes while a read is in progress.
        _bDoCancel = True
        Kernel32.Sleep(100)
    End Sub

End Class
