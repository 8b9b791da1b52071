Option Strict Off
Option Explicit On

''' <summary>
''' Validation of the volume conversion of the connected corrector: each reading takes pressure,
''' temperature, K-number and the conversion factor Z from the device together with its base
''' conditions, recomputes Z = (p / pn) * (Tn / T) / K and compares it with the device's Z against
''' the threshold [ErrorThreshold] ZErrThreshold (the one the series test uses).
''' </summary>
Friend Class frmTRG9_Vali
    Inherits System.Windows.Forms.Form

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdRead_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRead.Click
        ' The job list is rebuilt for each reading; MySendForm runs it modally, and VCCommOK tells
        ' whether the communication succeeded.
        CreateJobList()
        MymdiVC.MySendForm.ShowDialog()
        If VCCommOK Then
            Evaluate()
        Else
            MsgBox(FLanguageUtils.GetItem("TRG9NoData", "Die Werte konnten nicht gelesen werden.", ""))
        End If
    End Sub

    Private Sub CreateJobList()
        ' Clearing the list and the command counter first keeps jobs of an earlier reading from
        ' being sent again.
        Erase gaJobList
        gVCPCState.lngNumberOfJobCommands = 0

        ' Power-up opens the session and VCPowerDown closes it; the read jobs in between fetch the
        ' base conditions and current values that Evaluate needs.
        AddCommand("POWERUP", "R", "POWERUP")
        VCIDDATA()

        'Norm- bzw- Messbedingungen
        AddCommand("PNORM", "R", "JOBWORK")
        AddCommand("TNORM", "R", "JOBWORK")
        'Momentanwerte
        AddCommand("PRESSURE", "R", "JOBWORK")
        AddCommand("TEMPERATURE", "R", "JOBWORK")
        AddCommand("KVALUE", "R", "JOBWORK")
        AddCommand("ZVALUE", "R", "JOBWORK")
        VCPowerDown()
    End Sub

    ''' <summary>
    ''' Returns the decoded answer of a job as a number, or NaN when it is missing.
    ''' </summary>
    Private Function JobValue(ByVal sFunction As String) As Double
        Dim i As Short
        Dim s As String
        ' Takes the first successful job of that function whose decoded answer is numeric; NaN
        ' lets Evaluate detect a missing value without exceptions.
        For i = 1 To UBound(gaJobList)
            If gaJobList(i).sFunction = sFunction And gaJobList(i).fStatus Then
                s = VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType)
                If IsNumeric(ConvertDecimalSeparator(s)) Then Return CDbl(ConvertDecimalSeparator(s))
            End If
        Next i
        Return Double.NaN
    End Function

    Private Sub Evaluate()
        Dim dP, dT, dK, dZ, dPn, dTn, dZCalc, dErr, dThreshold As Double
        Dim LI As System.Windows.Forms.ListViewItem

        dPn = JobValue("PNORM")
        dTn = JobValue("TNORM")
        dP = JobValue("PRESSURE")
        dT = JobValue("TEMPERATURE")
        dK = JobValue("KVALUE")
        dZ = JobValue("ZVALUE")
        ' Threshold in percent from the INI file, with 0,5 as the default; the decimal separator
        ' is converted before parsing.
        dThreshold = CDbl(ConvertDecimalSeparator(ReadPrivateProfileString(GetVCIniFile(), "ErrorThreshold", "ZErrThreshold", "0,5", True)))

        ' Every reading adds one row, even when values are missing, so the list keeps all
        ' attempts.
        LI = lvResults.Items.Add(Now.ToString("HH:mm:ss"))
        ' The device reports the temperature in kelvin; it is shown in degrees Celsius.
        LI.SubItems.Add(dP.ToString("0.0000"))
        LI.SubItems.Add((dT - 273.15).ToString("0.00"))
        LI.SubItems.Add(dK.ToString("0.00000"))
        LI.SubItems.Add(dZ.ToString("0.0000"))

        ' Missing values or a zero pn, T or K would leave the formula below undefined; such rows
        ' show --- and are marked as error.
        If Double.IsNaN(dP) Or Double.IsNaN(dT) Or Double.IsNaN(dK) Or Double.IsNaN(dZ) Or Double.IsNaN(dPn) Or Double.IsNaN(dTn) _
           Or dPn = 0 Or dT = 0 Or dK = 0 Then
            LI.SubItems.Add("---")
            LI.SubItems.Add("---")
            LI.SubItems.Add(FLanguageUtils.GetItem(1298, "Fehler", ""))
            LI.ForeColor = System.Drawing.Color.Red
            Exit Sub
        End If

        ' p 5, pn 1.01325, Tn 273.15, T 288.15 K and K 0.98 give 4.7732; a device Z of 4.80
        ' deviates by about 0.56 % and fails a 0.5 % threshold.
        dZCalc = (dP / dPn) * (dTn / dT) / dK
        dErr = (dZ - dZCalc) * 100 / dZCalc
        LI.SubItems.Add(dZCalc.ToString("0.0000"))
        LI.SubItems.Add(dErr.ToString("0.000"))
        ' A deviation exactly at the threshold still counts as OK.
        If Math.Abs(dErr) <= dThreshold Then
            LI.SubItems.Add("OK")
            LI.ForeColor = System.Drawing.Color.DarkGreen
        Else
            LI.SubItems.Add(FLanguageUtils.GetItem(1298, "Fehler", ""))
            LI.ForeColor = System.Drawing.Color.Red
        End If
        LI.EnsureVisible()
        ' The info line is rebuilt from InfoText, so repeated readings replace the base-condition
        ' text instead of appending to it.
        lblInfo.Text = InfoText() & vbCrLf & "pn = " & dPn.ToString("0.00000") & " bar, Tn = " & dTn.ToString("0.00") & " K, " &
                       FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & gVCPCState.FactoryNumber
    End Sub

    Private Function InfoText() As String
        Return FLanguageUtils.GetItem(3521, "Zustandszahl", "") & " Z = (p / pn) * (Tn / T) / K"
    End Function

    Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        UpdateLanguage()
    End Sub

    Public Sub UpdateLanguage()
        lblInfo.Text = InfoText()
        _lvResults_ColumnHeader_1.Text = FLanguageUtils.GetItem("TRG9Zeit", "Zeit", "")
        _lvResults_ColumnHeader_2.Text = FLanguageUtils.GetItem(1210, "Druck", "") & " [bar]"
        _lvResults_ColumnHeader_3.Text = FLanguageUtils.GetItem(1769, "Temperatur", "") & " [°C]"
        _lvResults_ColumnHeader_4.Text = FLanguageUtils.GetItem(1212, "K-Zahl", "")
        _lvResults_ColumnHeader_5.Text = "Z (VC)"
        _lvResults_ColumnHeader_6.Text = "Z (" & FLanguageUtils.GetItem("TRG9Calc", "berechnet", "") & ")"
        _lvResults_ColumnHeader_7.Text = FLanguageUtils.GetItem(3920, "Abweichung", "") & " [%]"
        _lvResults_ColumnHeader_8.Text = FLanguageUtils.GetItem(20, "Ergebnis", "")
        cmdRead.Text = "&" & FLanguageUtils.GetItem(1331, "Lesen", "")
        cmdCancel.Text = FLanguageUtils.GetItem(7956, "&Schließen", "")
        Me.Text = FLanguageUtils.GetItem("TRG9Title", "Validierung nach TR-G9", "")
    End Sub
End Class
