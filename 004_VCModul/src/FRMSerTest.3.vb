' Part of a serial test form that reads a measuring device, fills the form's set-point and
' actual-value fields, and, in serial-test mode, extends a measurement stored earlier. Loading the
' form picks a manual or serial communication object by the device's identifier, reads its ID data
' and decides between appending and starting new; the shared Komm object and the Cancel flag carry
' that outcome into the fetch button. The fetch handler computes a pressure set point, reads the
' reference devices and copies the device's values into the text boxes. Reference device ini files
' are parsed as plain text to find the range marked as normal 2.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO.File

Partial Friend Class frmSerTest
    Inherits System.Windows.Forms.Form

    Public Property FDatenDB As clsADOData
        Get
            ' The store is created lazily with an empty argument on first read, so callers never
            ' get Nothing from this property.
            If IsNothing(_pDatenDB) Then
                _pDatenDB = New clsADOData("")
            End If
            ' Assigning to the property name sets its return value.
            FDatenDB = _pDatenDB
        End Get
        Set(ByVal Value As clsADOData)
            _pDatenDB = Value
        End Set
    End Property

    ''' <summary>
    ''' Only the first call after the form loads shows the prompt and returns the answer. Every
    ''' later call returns that same answer without asking.
    ''' </summary>
    Private Function AskForAppend()
        If _bAskForAppend Then
            _bAskForAppend = False
            ' The answer is kept in _bDoAppend, so both return paths hand back the same stored
            ' value.
            _bDoAppend = (MsgBox(FLanguageUtils.GetItem(4892, "Messung innerhalb der letzten 36 Stunden gefunden! Ergänzen?", ""), MsgBoxStyle.YesNo) = MsgBoxResult.Yes)
        Else
            Return _bDoAppend
        End If
        Return _bDoAppend
    End Function
    Private Sub cmdFetch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFetch.Click
        ClearValues()
        If IsNumeric(PLUFT.Text) And IsNumeric(PUeber.Text) Then
            ' Example: PLUFT "1013" and PUeber "2" give PSoll 1.013 + 2 = 3.013; if either text is
            ' not numeric, PSoll stays as it is.
            PSoll.Text = CStr(CDbl(PLUFT.Text) / 1000 + CDbl(PUeber.Text))
        End If
        ReadNormale()

        ' The form is disabled while Fetch runs so the user cannot start a second read or edit
        ' fields meanwhile.
        Enabled = False
        Komm.Fetch("")
        Enabled = True
        ' Values are copied only when the read was not cancelled, either by the device or by the
        ' form, and Komm.BCC is set.
        If Not Komm.Cancel And Komm.BCC And Not Cancel Then
            FillHeader()
            Pressure.Text = CStr(Komm("PRESSURE"))
            Temperature.Text = CStr(Komm("TEMPERATURE"))
            KValue.Text = CStr(Komm("KVALUE"))
            ZValue.Text = CStr(Komm("ZVALUE"))
            txtVNIstStart.Text = CStr(Komm("VN"))
            txtVBIstStart.Text = CStr(Komm("VB"))
        End If
    End Sub
    Private Sub FactoryNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FactoryNumber.TextChanged
        ' Only manual entry is capped, at 17 characters.
        If gVCPCState.sCommunication = "gcManual" And Len(FactoryNumber.Text) > 17 Then
            FactoryNumber.Text = RTrim(DotLeft(MyFactoryNumber, 17))
        End If
    End Sub

    Private Sub frmSerTest_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Re-arms AskForAppend so the first call after this load prompts again.
        _bAskForAppend = True
        If FTLLizenz = LabVersion() Then
            InitPrfConst()
        End If

        InitNormale()

        Dim Result As Short
        Dim sIniFile As String

        sIniFile = GetVCIniFile()
        ' Each threshold defaults to "0,5", written with a comma, and goes through
        ' ConvertDecimalSeparator before CSng.
        PErr.Threshold = CSng(ConvertDecimalSeparator(ReadPrivateProfileString(sIniFile, "ErrorThreshold", "PErrThreshold", "0,5", True)))
        TErr.Threshold = CSng(ConvertDecimalSeparator(ReadPrivateProfileString(sIniFile, "ErrorThreshold", "TErrThreshold", "0,5", True)))
        KErr.Threshold = CSng(ConvertDecimalSeparator(ReadPrivateProfileString(sIniFile, "ErrorThreshold", "KErrThreshold", "0,5", True)))
        ZErr.Threshold = CSng(ConvertDecimalSeparator(ReadPrivateProfileString(sIniFile, "ErrorThreshold", "ZErrThreshold", "0,5", True)))

        Text = FLanguageUtils.GetItem(TestType, "?Prüfung", "")
        ' The cyclic frame is only shown for the gcBetrTest test type.
        fraZykl.Visible = (TestType = "gcBetrTest")
        fraJustage.Visible = False
        If gVCPCState.sCommunication = "gcManual" Then
            Manuell = New CManuell()
            Komm = Manuell
            cmdReadData.Text = FLanguageUtils.GetItem(2127, "Eingabe", "")
        Else
            IECKomm = New CIECKomm()
            Komm = IECKomm
            Komm.ReadKennung()
            ' An identifier starting with "VC", an empty identifier or "MEC" replaces the serial
            ' object with a CFTLKomm; KMU-T and TC2 devices lock the pressure inputs, and KMU-P
            ' locks the temperature set point.
            If Mid(Komm.Kennung, 1, 2) = "VC" Or Komm.Kennung = "" Or Komm.Kennung = "MEC" Then
                Komm = New CFTLKomm()
            ElseIf Komm.Kennung5 = "KMU-T" Or Komm.Kennung = "TC2" Then
                PLUFT.Enabled = False
                PUeber.Enabled = False

            ElseIf Komm.Kennung5 = "KMU-P" Then
                TSoll.Enabled = False
            End If
        End If
        If Not Komm.Cancel Then
            Komm.ReadIDData()
            If Komm.BCC And Not Komm.Cancel Then
                FillHeader()
                ' An empty key means no stored measurement is open yet.
                key = ""
            End If
        End If

        If TestType = "gcSerTest" And Not Komm.Cancel Then
            HelpContextID = 620
            If Append Then
                StartTime = ""
                ' In append mode the stored measurement for this factory number is looked up; an
                ' empty key means none was found, and the user either cancels or falls back to a
                ' new measurement.
                key = FDatenDB.OpenMeasr(MyFactoryNumber, "", 1)
                If key = "" Then
                    Result = MsgBox(FLanguageUtils.GetItem(2277, "Keine zu ergänzende Messung gefunden - Neue beginnen?", ""), MsgBoxStyle.YesNo)
                    If Result = MsgBoxResult.No Then
                        Cancel = True
                    Else
                        Append = False
                    End If
                Else
                    Dim maxIdx As Short
                    Dim Punkte As Short
                    Punkte = FDatenDB.MeasrPointCount(key, -1, maxIdx)
                    ' The form is filled from the stored record only when it already has points;
                    ' with zero points nothing is loaded.
                    If Punkte > 0 Then
                        ID = FDatenDB.GetID(key, Punkte)
                        If Not FDatenDB.SeekRecSet("Messungen", key, MRS, Nothing, True) Then
                            MsgBox(FLanguageUtils.GetItem(2189, "Record nicht gefunden", ""))
                        End If
                        FillForm(key, ID, False)

                    End If
                End If
            Else
                ' Only a new measurement gets the current time as start; an append leaves
                ' StartTime empty.
                StartTime = Now.ToString(C_DTFormat_PCTime)
            End If
            cmdReadData.Enabled = True

            lblAvgSoll.Visible = False
            lblAvgIst.Visible = False

            PSollAVG.Visible = False
            TSollAVG.Visible = False
            KSollAVG.Visible = False
            ZSollAVG.Visible = False
            PIstAVG.Visible = False
            TIstAVG.Visible = False
            KIstAVG.Visible = False
            ZIstAVG.Visible = False

            ' Once the average columns are hidden, the error fields and their label move into the
            ' column the averages used.
            PErr.Left = PSollAVG.Left
            TErr.Left = PSollAVG.Left
            KErr.Left = PSollAVG.Left
            ZErr.Left = PSollAVG.Left
            lblError.Left = PSollAVG.Left

        Else
            StartTime = Now.ToString(C_DTFormat_PCTime)
        End If
        If Not Komm.Cancel Then
            ' Energy counter and heating value fields are shown for a device type above zero or a
            ' KMU-C identifier.
            If CInt(Komm("DEVICETYPE")) > 0 Or Komm.Kennung = "KMU-C" Then ' Als COR-Geräte gelten alle Hardwarenummern > 0
                txtEnergyStart.Visible = True
                txtEnergyStop.Visible = True
                txtEnergyDiff.Visible = True
                lblEnergyCounter.Visible = True
                HeatingValue.Visible = True
                lblBrennwert.Visible = True
            End If
        End If
        ' Only values above -300 are written to the ambient temperature field.
        If EnvironmentTemperature > -300 Then
            txtTLuft.Text = CStr(EnvironmentTemperature)
        End If
        cmdCounterEnd.Enabled = Append
        ' Cancel keeps any earlier cancel, such as declining a new measurement, and adds a cancel
        ' from the communication object.
        Cancel = Komm.Cancel Or Cancel

        Exit Sub
    End Sub
    Private Sub BestimmeNormalEigenschaften(ByVal iNormal As Integer)
        ' "device0" is skipped without reading a file or changing sNormalID.
        If devices(iNormal) = "device0" Then
            Exit Sub
        End If
        Dim sNormalfile As String
        sNormalfile = System.IO.Path.Combine(DataDir, devices(iNormal) & ".ini")
        If Not System.IO.File.Exists(sNormalfile) Then
            Dim dRet As Short = CShort(MessageBox.Show(sNormalfile & " nicht gefunden!" + vbNewLine + "Bitte kopieren Sie die Dateien für die Normale ins VCMODUL-Verzeichnis!",
                                                "Device.ini fehlt", MessageBoxButtons.OK, MessageBoxIcon.Error))
            ' A missing file leaves sNormalID unchanged.
            Exit Sub
        End If
        ' Trim removes the leading space on the first device: an empty sNormalID plus "device1"
        ' gives "device1".
        sNormalID = Trim(sNormalID & " " & devices(iNormal))
        Dim sznd_ini As Object
        sznd_ini = ReadAllText(sNormalfile)

        Dim devtype As String = ""
        Dim bereich As String
        Dim sValue As String
        Dim iState As Integer
        Dim iStateEnd As Integer
        Dim iEndPos As Integer
        Dim iStart As Integer
        Dim iEnd As Integer

        ' The key of the first range marked "_Normal=2" names the range. Example:
        ' "Bereich3_Normal=2" gives bereich "Bereich3". The search for "Bereich" starts 12
        ' characters before the match, or at the start of the text if the match is nearer.
        iState = InStr(1, CStr(sznd_ini), "_Normal=2", CompareMethod.Text)
        iStateEnd = iState
        If iState > 0 Then
            iEndPos = InStr(Math.Max(1, iState - 12), CStr(sznd_ini), "Bereich", CompareMethod.Text)
            bereich = Mid(CStr(sznd_ini), iEndPos, iState - iEndPos)
            ' The range's own "Bereich3=" line is searched next, and its value runs from after the
            ' "=" to the next line break.
            iState = InStr(1, CStr(sznd_ini), bereich & "=", CompareMethod.Text)
            iStart = InStr(iState, CStr(sznd_ini), "=", CompareMethod.Text)
            iEnd = InStr(iStart, CStr(sznd_ini), vbNewLine, CompareMethod.Text)
            sValue = Mid(CStr(sznd_ini), iStart + 1, iEnd - iStart - 1)
            ' Example: "0 10" becomes "0 - 10", and with the unit line "Bereich3_Einheit=bar" the
            ' result is "0 - 10 bar".
            sValue = VB.Replace(sValue, " ", " - ")
            iState = InStr(1, CStr(sznd_ini), bereich & "_Einheit=", CompareMethod.Text)
            iStart = InStr(iState, CStr(sznd_ini), "=", CompareMethod.Text)
            iEnd = InStr(iStart, CStr(sznd_ini), vbNewLine, CompareMethod.Text)
            sValue = sValue & " " & Mid(CStr(sznd_ini), iStart + 1, iEnd - iStart - 1)
        End If

        ' Searches for a second "_Normal=2" after the first match, or from the start of the text
        ' if there was none.
        iState = InStr(iStateEnd + 1, CStr(sznd_ini), "_Normal=2", CompareMethod.Text)
        If iState > 0 Then
            Exit Sub
        End If
    End Sub ' BestimmeNormalEigenschaften
End Class
