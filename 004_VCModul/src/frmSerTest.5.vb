Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmSerTest
    Inherits System.Windows.Forms.Form

    '**************************************************************************
    '
    ' Teil 5: Anzeige, Speichern der Messungen/Messpunkte, zyklische Messung
    '
    '**************************************************************************

    Private Sub InitControls()
        DoubleBuffered = MyHelper.InitThisForm(Me, False)

        ' Steuerelement-Arrays (VB6-Stil); Klicks nur über AddHandler
        cmdAuto = New Button() {_cmdAuto_0, _cmdAuto_1, _cmdAuto_2}
        Command1 = New Button() {_Command1_0, _Command1_1, _Command1_2, _Command1_3}
        ' Every button of both arrays shares one handler, which tells the buttons apart by the
        ' sender's position in its array, so the array order here fixes the meaning of each index.
        For Each btn As Button In cmdAuto
            AddHandler btn.Click, AddressOf cmdAuto_Click
        Next
        For Each btn As Button In Command1
            AddHandler btn.Click, AddressOf Command1_Click
        Next

        ' Starting values come from the boxes' current text; Val yields 0 for non-numeric text,
        ' and a zero interval or repeat count keeps SetTimer from starting a cycle.
        TimerInitInterval = CInt(Val(txtInterval.Text))
        TimerRepeats = CShort(Val(txtRepeats.Text))

        UpdateLanguage()
    End Sub

    Public Sub UpdateLanguage()
        ' TestType doubles as the language key for the window title; with no test type the title
        ' is left as it is.
        If Not String.IsNullOrEmpty(TestType) Then Text = FLanguageUtils.GetItem(TestType, "?Prüfung", "")

        Frame2.Text = FLanguageUtils.GetItem(1166, "Zählerstände", "")
        lblBrennwert.Text = FLanguageUtils.GetItem(3483, "Brennwert", "")
        lblEnergyCounter.Text = FLanguageUtils.GetItem(7233, "Energie", "")
        Label6.Text = FLanguageUtils.GetItem(2318, "Start", "") & ":"
        Label8.Text = Trim(FLanguageUtils.GetItem(938, "Differenz: ", ""))
        Label9.Text = FLanguageUtils.GetItem(3920, "Abweichung", "") & ":"
        Label1.Text = FLanguageUtils.GetItem(39, "von", "") & ":"
        cmdCounterStart.Text = FLanguageUtils.GetItem(8539, "&Start", "")
        ' Nach der ersten gespeicherten Messung heißt der Knopf "Beenden"
        If key = "" Then
            cmdEnd.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        Else
            cmdEnd.Text = FLanguageUtils.GetItem(2200, "Beenden", "")
        End If

        cntTestContext.Text = FLanguageUtils.GetItem(1423, "Rahmenbedingungen", "")
        lblTestDate.Text = FLanguageUtils.GetItem(1429, "Datum:", "")
        lblTestTime.Text = FLanguageUtils.GetItem(3737, "Zeit", "") & ":"
        lblTestFactoryNumber.Text = FLanguageUtils.GetItem(1433, "Fabriknummer", "") & ":"
        lblTestMessurePlace.Text = FLanguageUtils.GetItem(970, "Messstelle:", "")
        lblTestCustomerNumber.Text = FLanguageUtils.GetItem(968, "Kundennummer:", "")

        cntTestLatestValues.Text = FLanguageUtils.GetItem(1506, "Aktuelle Werte", "")
        ckbPVerw.Text = FLanguageUtils.GetItem(1210, "Druck", "")
        ckbTVerw.Text = FLanguageUtils.GetItem(1769, "Temperatur", "")
        fraZykl.Text = FLanguageUtils.GetItem(6140, "Zyklisch", "")
        lblZyklRepeats.Text = FLanguageUtils.GetItem(1496, "Anzahl", "") & ":"

        lblTestPAbs.Text = FLanguageUtils.GetItem(2356, "P abs", "") & " [bar]"
        lblTestPAir.Text = FLanguageUtils.GetItem(2358, "P Luft", "") & " [mbar]"
        lblTestPOver.Text = FLanguageUtils.GetItem(2360, "P Über", "") & " [bar]"
        lblTestTGas.Text = FLanguageUtils.GetItem(2362, "T Gas", "") & " [°C]"
        lblTestKNumber.Text = FLanguageUtils.GetItem(1212, "K-Zahl", "")
        lblTestZNumber.Text = FLanguageUtils.GetItem(1219, "Z-Zahl", "")
        lblError.Text = FLanguageUtils.GetItem(1298, "Fehler", "") & "[%]"
    End Sub

    ''' <summary>
    ''' Umgebungstemperatur der fortgesetzten Messung (Messungen.TLuft); -300 = kein Wert.
    ''' </summary>
    Private ReadOnly Property EnvironmentTemperature As Integer
        Get
            ' Each read re-seeks the shared MRS recordset, so reading this property repositions
            ' MRS on the current measurement. -300 is returned when there is no key, no header row
            ' or an empty TLuft.
            If key <> "" AndAlso FDatenDB.SeekRecSet("Messungen", key, MRS, Nothing, True) Then
                If Not IsDBNull(MRS.Fields("TLuft").Value) Then Return CInt(MRS.Fields("TLuft").Value)
            End If
            Return -300
        End Get
    End Property

    ' Kopf (Gerätedaten) aus der Kommunikation übernehmen
    Private Sub FillHeader()
        Dim vValue As Object

        ' Each device value is copied only when KommValue delivers one, so a field the device does
        ' not report keeps whatever its box showed before.
        vValue = KommValue("FACTORYNUMBER")
        If Not IsDBNull(vValue) Then
            ' MyFactoryNumber zuerst, FactoryNumber_TextChanged kürzt daraus
            MyFactoryNumber = Trim(CStr(vValue))
            FactoryNumber.Text = MyFactoryNumber
        End If
        vValue = KommValue("CUSTOMERCODE")
        If Not IsDBNull(vValue) Then CustomerCode.Text = Trim(CStr(vValue))
        vValue = KommValue("MEASUREPLACE")
        If Not IsDBNull(vValue) Then MeasurePlace.Text = Trim(CStr(vValue))
        vValue = KommValue("HEATINGVALUE")
        If Not IsDBNull(vValue) Then HeatingValue.Text = CStr(vValue)

        ' Date and time always come from the PC clock, whatever the device returned.
        txtDate.Text = Now.ToString("dd.MM.yyyy")
        txtTime.Text = Now.ToString("HH:mm:ss")
    End Sub

    ''' <summary>
    ''' Zeigt den Messpunkt iID der Messung sKey an. bThresholdErr wird True, wenn ein Fehler
    ''' seine Schwelle überschreitet.
    ''' </summary>
    Private Sub FillForm(ByVal sKey As String, ByVal iID As Integer, ByRef bThresholdErr As Boolean)
        Dim iCount As Short
        Dim iIndex As Short

        ' MeasrPointCount returns the number of points and sets iIndex to the 1-based position of
        ' iID among them; ActiveRecord keeps that position for the browse buttons.
        iCount = FDatenDB.MeasrPointCount(sKey, iID, iIndex)
        ActiveRecord = iIndex
        txtRecCount.Text = CStr(iCount)
        txtRecNr.Text = CStr(iIndex)
        For Each btn As Button In Command1
            ' Browsing needs at least two points, deleting needs one.
            btn.Enabled = iCount > 1
        Next
        cmdDel.Enabled = iCount > 0
        ' Auswahl der Punkte für die Justage nur bei der Serienprüfung
        Dim bJustage As Boolean = TestType = "gcSerTest" And iCount > 0
        ' And evaluates both sides; with no points the adjustment controls are hidden for every
        ' test type.
        fraJustage.Visible = bJustage
        ckbPVerw.Visible = bJustage
        ckbTVerw.Visible = bJustage
        lblTestVerw.Visible = bJustage

        ' Kopfwerte der Messung (Zählerstart, Umgebung)
        If FDatenDB.SeekRecSet("Messungen", sKey, MRS, Nothing, True) Then
            ' The header values are shown before the point check below, so they appear even when
            ' the measurement has no points yet.
            ShowValue(txtTLuft, MRS.Fields("TLuft").Value)
            ShowValue(txtVBIstStart, MRS.Fields("VbStart").Value)
            ShowValue(txtVNIstStart, MRS.Fields("VnStart").Value)
            ShowValue(txtVBSollStart, MRS.Fields("VkStart").Value)
            ShowValue(txtEnergyStart, MRS.Fields("ESTART").Value)
        End If

        ' Without points, or when point iID is not found, the point and error boxes keep their
        ' previous text.
        If iCount = 0 OrElse Not FDatenDB.SeekRecSet("Messpunkte", sKey, MPRS, CStr(iID), True) Then Exit Sub

        ' ShowValue skips DBNull, so a field that is empty in this point leaves the value of the
        ' previously shown point in its box.
        ShowValue(PLUFT, MPRS.Fields("PLuft").Value)
        ShowValue(PUeber, MPRS.Fields("PUeber").Value)
        ShowValue(PSoll, MPRS.Fields("PSoll").Value)
        ShowValue(TSoll, MPRS.Fields("TSoll").Value)
        ShowValue(KSoll, MPRS.Fields("KSoll").Value)
        ShowValue(ZSoll, MPRS.Fields("ZSoll").Value)
        ShowValue(Pressure, MPRS.Fields("PRESSURE").Value)
        ShowValue(Temperature, MPRS.Fields("TEMPERATURE").Value)
        ShowValue(KValue, MPRS.Fields("KVALUE").Value)
        ShowValue(ZValue, MPRS.Fields("ZVALUE").Value)
        ShowValue(HeatingValue, MPRS.Fields("HEATINGVALUE").Value)
        ' ShowError only ever sets bThresholdErr to True, so the caller passes False in and gets
        ' the combined result of all four errors.
        ShowError(PErr, MPRS.Fields("PErr").Value, bThresholdErr)
        ShowError(TErr, MPRS.Fields("TErr").Value, bThresholdErr)
        ShowError(KErr, MPRS.Fields("KErr").Value, bThresholdErr)
        ShowError(ZErr, MPRS.Fields("ZErr").Value, bThresholdErr)

        ' Nur bei Änderung setzen, sonst schreibt CheckStateChanged denselben Wert zurück
        Dim bPVerw As Boolean = Not IsDBNull(MPRS.Fields("PVerw").Value) AndAlso CBool(MPRS.Fields("PVerw").Value)
        ' A DBNull flag counts as unchecked.
        Dim bTVerw As Boolean = Not IsDBNull(MPRS.Fields("TVerw").Value) AndAlso CBool(MPRS.Fields("TVerw").Value)
        If ckbPVerw.Checked <> bPVerw Then ckbPVerw.Checked = bPVerw
        If ckbTVerw.Checked <> bTVerw Then ckbTVerw.Checked = bTVerw
    End Sub

    ' Zählerauswertung (Start/Ende/Differenz, Normvolumen Soll/Ist) anzeigen und speichern
    Private Sub FillEnd(ByVal bNewEnd As Boolean)
        Dim dVbStart, dVbStop, dVnStart, dVnStop, dVkStart, dVkStop, dEStart, dEStop As Double
        Dim dZSollAvg, dVnSollDiff As Double

        ' Nothing is shown or stored when the header row of key cannot be found.
        If Not FDatenDB.SeekRecSet("Messungen", key, MRS, Nothing, True) Then Exit Sub
        ' Missing or non-numeric counter readings count as 0, so an unread stop value yields a
        ' difference of minus the start value.
        dVbStart = DblOrZero(MRS.Fields("VbStart").Value)
        dVbStop = DblOrZero(MRS.Fields("VbStop").Value)
        dVnStart = DblOrZero(MRS.Fields("VnStart").Value)
        dVnStop = DblOrZero(MRS.Fields("VnStop").Value)
        dVkStart = DblOrZero(MRS.Fields("VkStart").Value)
        dVkStop = DblOrZero(MRS.Fields("VkStop").Value)
        dEStart = DblOrZero(MRS.Fields("ESTART").Value)
        dEStop = DblOrZero(MRS.Fields("ESTOP").Value)

        ' Normvolumen Soll = Betriebsvolumen des Kontrollzählers * mittlere Soll-Zustandszahl
        dZSollAvg = FDatenDB.ReadAvg("ZSoll", key)
        ' With VkStart 100, VkStop 110 and an average ZSoll of 4.5 this gives 45; an actual
        ' difference VnStop - VnStart of 45.9 then shows 0.9 in txtVNSollVNIstDiff and VnErr 0.9 *
        ' 100 / 45 = 2 %.
        dVnSollDiff = (dVkStop - dVkStart) * dZSollAvg

        txtVBIstStart.Text = CStr(dVbStart)
        txtVBIstEnd.Text = CStr(dVbStop)
        txtVBIstDiff.Text = CStr(dVbStop - dVbStart)
        txtVNIstStart.Text = CStr(dVnStart)
        txtVNIstEnd.Text = CStr(dVnStop)
        txtVNIstDiff.Text = CStr(dVnStop - dVnStart)
        txtVBSollStart.Text = CStr(dVkStart)
        txtVBSollEnd.Text = CStr(dVkStop)
        txtVBSollDiff.Text = CStr(dVkStop - dVkStart)
        txtVNSollDiff.Text = CStr(dVnSollDiff)
        txtVNSollVNIstDiff.Text = CStr((dVnStop - dVnStart) - dVnSollDiff)
        txtEnergyStart.Text = CStr(dEStart)
        txtEnergyStop.Text = CStr(dEStop)
        txtEnergyDiff.Text = CStr(dEStop - dEStart)

        ' The differences go into the same header row that was read; MRS.Update below commits them
        ' together with VnErr.
        MRS.Fields("VbDiff").Value = dVbStop - dVbStart
        MRS.Fields("VnDiff").Value = dVnStop - dVnStart
        MRS.Fields("VkDiff").Value = dVkStop - dVkStart
        MRS.Fields("VnSollDiff").Value = dVnSollDiff
        ' A zero target volume, for example with equal Vk start and stop readings, leaves txtVNErr
        ' and VnErr untouched instead of dividing by zero.
        If dVnSollDiff <> 0 Then
            Dim dVnErr As Double = ((dVnStop - dVnStart) - dVnSollDiff) * 100 / dVnSollDiff
            txtVNErr.Text = CStr(dVnErr)
            MRS.Fields("VnErr").Value = dVnErr
            ' The beep sounds only for a newly entered counter end, only when a threshold is set
            ' and only when the absolute error exceeds it; redisplaying an existing end stays
            ' silent.
            If bNewEnd And txtVNErr.Threshold > 0 And Math.Abs(dVnErr) > txtVNErr.Threshold Then Beep()
        End If
        MRS.Update()
    End Sub

    ' Neue Messung (Kopfsatz in Messungen) mit den Gerätedaten anlegen, gibt die UID zurück
    Private Function NewTest() As String
        Dim sKey As String

        ' An empty key from NewRecord or a header row that cannot be found makes the function
        ' return an empty string, which callers must treat as failure.
        sKey = FDatenDB.NewRecord("Messungen")
        If sKey = "" OrElse Not FDatenDB.SeekRecSet("Messungen", sKey, MRS, Nothing, True) Then Return ""

        ' PCTIME is stored here as text in the C_DTFormat_PCTime format, whereas WriteMesspunkt
        ' stores a Date value for each point.
        MRS.Fields("PCTIME").Value = Now.ToString(C_DTFormat_PCTime)
        ' Art 1 = Serienprüfung, 0 = Betriebsprüfung (wie OpenMeasr sucht)
        MRS.Fields("Art").Value = If(TestType = "gcSerTest", 1, 0)
        ' The factory number comes from MyFactoryNumber, set by FillHeader from the device, not
        ' from the text box.
        MRS.Fields("FACTORYNUMBER").Value = MyFactoryNumber
        ' Zählerfelder wie in Jet mit 0 vorbelegt (das Eichprotokoll vergleicht VnSollDiff mit 0)
        For Each sName As String In New String() {"VbStart", "VbStop", "VnStart", "VnStop", "VkStart", "VkStop", "VnSollDiff"}
            MRS.Fields(sName).Value = 0
        Next
        For Each sName As String In New String() {"MEASUREPLACE", "CUSTOMERCODE", "FACTORYYEAR", "FIRMWARE",
                                                  "IMPULSIONVALUEVB", "PSENSID", "PRANGE", "PMIN", "PMAX",
                                                  "TSENSID", "TRANGE", "TMIN", "TMAX", "DEVICETYPE", "INPUTTYPEVREF",
                                                  "KCALC", "HON", "RHON", "CO2", "H2", "METHANE", "NITROGEN", "AGACO2",
                                                  "ETHANE", "PROPANE", "WATER", "HYDROGENSULFIDE", "HYDROGEN", "CO",
                                                  "OXYGEN", "ISOBUTANE", "NBUTANE", "ISOPENTANE", "NPENTANE", "NHEXANE",
                                                  "NHEPTANE", "NOKTANE", "NNONANE", "NDECANE", "HELIUM", "ARGON"}
            ' Device fields that KommValue reports as missing are left unset in the new row.
            Dim vValue As Object = KommValue(sName)
            If Not IsDBNull(vValue) Then MRS.Fields(sName).Value = vValue
        Next
        ' Ja/Nein-Feld wie in Jet nie leer (das Eichprotokoll wertet es als Boolean aus)
        MRS.Fields("Gerg").Value = If(IsDBNull(KommValue("GERG")), False, KommValue("GERG"))
        ' The ambient temperature is stored only when the box holds a number;
        ' EnvironmentTemperature reads it back from TLuft.
        If IsNumeric(txtTLuft.Text) Then MRS.Fields("TLuft").Value = CDbl(txtTLuft.Text)
        MRS.Update()

        NewTest = sKey
    End Function

    ''' <summary>
    ''' Speichert einen Messpunkt (Gerätewerte, Sollwerte, Fehler) zur Messung sKey und gibt seine
    ''' ID zurück. bCounterMeasure kennzeichnet die Zählerstart-/-endpunkte.
    ''' </summary>
    Private Function WriteMesspunkt(ByRef sKey As String, ByVal bCounterMeasure As Boolean) As Integer
        ' The insert uses its own local recordset and leaves MPRS untouched; it is closed again
        ' before the header update below.
        Dim rs As New Recordset
        Dim vPSoll, vTSoll, vKSoll, vZSoll As Object

        rs.Open("Messpunkte", FDatenDB.gdbdata, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockPessimistic)
        rs.AddNew()
        ' sKey links the point to its header row in Messungen; it is passed ByRef but never
        ' changed here.
        rs.Fields("UID").Value = sKey
        rs.Fields("PCTIME").Value = Now
        ' Raw device values are copied only when delivered, so missing values leave their columns
        ' empty.
        For Each sName As String In New String() {"PRESSURE", "TEMPERATURE", "KVALUE", "ZVALUE", "VB", "VN",
                                                  "ENERGY", "ENERGYST", "HEATINGVALUE", "TNORM", "PNORM",
                                                  "BRIDGEOUTPUTVOLTAGE", "BRIDGERESISTANCE", "PT1000RESISTANCE", "TEMPPSENSOR"}
            Dim vValue As Object = KommValue(sName)
            If Not IsDBNull(vValue) Then rs.Fields(sName).Value = vValue
        Next

        If IsNumeric(PLUFT.Text) Then rs.Fields("PLuft").Value = CDbl(PLUFT.Text)
        If IsNumeric(PUeber.Text) Then rs.Fields("PUeber").Value = CDbl(PUeber.Text)
        ' Targets whose boxes are not numeric become DBNull, which CalcSoll and RelError pass
        ' through as missing.
        vPSoll = If(IsNumeric(PSoll.Text), CDbl(PSoll.Text), DBNull.Value)
        vTSoll = If(IsNumeric(TSoll.Text), CDbl(TSoll.Text), DBNull.Value)
        ' K and Z targets are derived from the device's current pressure, K-number and base
        ' conditions; see CalcSoll for the cases that leave them DBNull.
        CalcSoll(vPSoll, vTSoll, KommValue("PRESSURE"), KommValue("KVALUE"), KommValue("PNORM"), KommValue("TNORM"), vKSoll, vZSoll)
        rs.Fields("PSoll").Value = vPSoll
        rs.Fields("TSoll").Value = vTSoll
        rs.Fields("KSoll").Value = vKSoll
        rs.Fields("ZSoll").Value = vZSoll
        rs.Fields("PErr").Value = RelError(KommValue("PRESSURE"), vPSoll, vPSoll)
        ' The temperature error is relative to the target in kelvin: a difference of 0.3 at a
        ' target of 15 gives 0.3 * 100 / 288.15, about 0.104 %.
        rs.Fields("TErr").Value = RelError(KommValue("TEMPERATURE"), vTSoll, If(IsDBNull(vTSoll), vTSoll, vTSoll + 273.15))
        rs.Fields("KErr").Value = RelError(KommValue("KVALUE"), vKSoll, vKSoll)
        rs.Fields("ZErr").Value = RelError(KommValue("ZVALUE"), vZSoll, vZSoll)

        ' Ja/Nein-Felder nie leer lassen (Justage und Protokoll lesen sie als Boolean)
        rs.Fields("CounterMeasure").Value = bCounterMeasure
        rs.Fields("PVerw").Value = False
        rs.Fields("TVerw").Value = False
        rs.Fields("Exclude").Value = False
        rs.Update()
        ' The ID is read back after Update and before Close, and is returned to the caller.
        WriteMesspunkt = CInt(rs.Fields("ID").Value)
        rs.Close()

        ' Umgebungstemperatur im Kopf nachführen
        If IsNumeric(txtTLuft.Text) AndAlso FDatenDB.SeekRecSet("Messungen", sKey, MRS, Nothing, True) Then
            MRS.Fields("TLuft").Value = CDbl(txtTLuft.Text)
            MRS.Update()
        End If
    End Function

    ''' <summary>
    ''' Fehlen allen Messpunkten die Sollwerte, werden Durchschnitts-Sollwerte abgefragt und in
    ''' alle Punkte eingetragen (clsADOData.putAvg); danach die Mittelwerte schreiben.
    ''' </summary>
    Private Sub PutAverage()
        ' A cancelled dialog stores no targets, but WriteAverage below still runs either way.
        If FDatenDB.ReadAvg("PSoll", key) = 0 And FDatenDB.ReadAvg("TSoll", key) = 0 Then
            Dim frmAVG As New frmAVGEnter
            frmAVG.ShowDialog()
            If frmAVG.Buttonpressed = System.Windows.Forms.DialogResult.OK Then
                ' Air pressure in mbar plus overpressure in bar gives the absolute target pressure
                ' in bar: 1013 mbar and 4 bar give 5.013 bar.
                Dim vPSoll As Object = frmAVG.PLuft / 1000 + frmAVG.PUeber
                Dim vTSoll As Object = frmAVG.TGas
                Dim vKSoll, vZSoll As Object
                ' Averages of the device values over all points take the place of the single
                ' readings that WriteMesspunkt passes.
                CalcSoll(vPSoll, vTSoll, FDatenDB.ReadAvg("PRESSURE", key), FDatenDB.ReadAvg("KVALUE", key),
                         FDatenDB.ReadAvg("PNORM", key), FDatenDB.ReadAvg("TNORM", key), vKSoll, vZSoll)
                ' Targets are written only when CalcSoll yielded both K and Z.
                If Not IsDBNull(vKSoll) And Not IsDBNull(vZSoll) Then
                    FDatenDB.sUID = key
                    FDatenDB.putAvg(vPSoll, vTSoll, vKSoll, vZSoll, key)
                End If
            End If
            frmAVG.Close()
        End If
        WriteAverage()
    End Sub

    ' Mittelwerte über alle Messpunkte in den Kopfsatz schreiben und anzeigen
    Private Sub WriteAverage()
        ' aFields and aColumns pair up by index: the average of each Messpunkte column goes into
        ' the header column at the same position.
        Dim aFields() As String = {"PSoll", "TSoll", "KSoll", "ZSoll", "PRESSURE", "TEMPERATURE", "KVALUE", "ZVALUE", "PErr", "TErr", "KErr", "ZErr"}
        Dim aColumns() As String = {"PSollAvg", "TSollAvg", "KSollAvg", "ZSollAvg", "PIstAvg", "TIstAvg", "KIstAvg", "ZIstAvg", "PErrAvg", "TErrAvg", "KErrAvg", "ZErrAvg"}
        ' Only the first eight averages, targets and actual values, have a box; the four error
        ' averages are stored in the header but not shown.
        Dim aBoxes() As numTextBox = {PSollAVG, TSollAVG, KSollAVG, ZSollAVG, PIstAVG, TIstAVG, KIstAVG, ZIstAVG}
        Dim aAvg(UBound(aFields)) As Double
        Dim i As Short

        For i = 0 To UBound(aFields)
            aAvg(i) = FDatenDB.ReadAvg(aFields(i), key)
        Next
        ' When the header row is missing the averages are still displayed, only not stored.
        If FDatenDB.SeekRecSet("Messungen", key, MRS, Nothing, True) Then
            For i = 0 To UBound(aColumns)
                MRS.Fields(aColumns(i)).Value = aAvg(i)
            Next
            MRS.Update()
        End If
        For i = 0 To UBound(aBoxes)
            aBoxes(i).Text = CStr(aAvg(i))
        Next
    End Sub

    ''' <summary>
    ''' K- und Z-Sollwert zu den Sollwerten P (bar abs.) und T (°C). Die K-Zahl des Geräts wird
    ''' mit einem linearen Realgasansatz Z(p) = 1 + B·p (B aus dem Gerätewert bei P Ist, gleiche
    ''' Temperatur angenommen) auf P Soll umgerechnet; Z = (P/Pn)·(Tn/T)/K.
    ''' </summary>
    Private Sub CalcSoll(ByVal vPSoll As Object, ByVal vTSoll As Object, ByVal vPIst As Object, ByVal vKIst As Object,
                         ByVal vPNorm As Object, ByVal vTNorm As Object, ByRef vKSoll As Object, ByRef vZSoll As Object)
        ' Defaults used when the device supplies no base conditions: 1.01325 bar and 273.15 K.
        Dim dPn As Double = 1.01325
        Dim dTn As Double = 273.15
        Dim dB As Double

        vKSoll = DBNull.Value
        vZSoll = DBNull.Value
        ' A missing or non-positive base pressure keeps the default; on the next line a base
        ' temperature below 200 is read as °C, so 15 becomes 288.15 K while 288.15 stays
        ' unchanged.
        If Not IsDBNull(vPNorm) AndAlso CDbl(vPNorm) > 0 Then dPn = CDbl(vPNorm)
        ' Normtemperatur in °C oder K
        If Not IsDBNull(vTNorm) AndAlso CDbl(vTNorm) <> 0 Then dTn = If(CDbl(vTNorm) < 200, CDbl(vTNorm) + 273.15, CDbl(vTNorm))
        ' Without a usable device K-number both outputs stay DBNull.
        If IsDBNull(vKIst) OrElse CDbl(vKIst) = 0 Then Exit Sub

        ' K Soll falls back to the device K-number when a pressure is missing or the correction
        ' below cannot be computed.
        vKSoll = CDbl(vKIst)
        If Not IsDBNull(vPSoll) And Not IsDBNull(vPIst) Then
            If CDbl(vPIst) - CDbl(vKIst) * dPn <> 0 Then
                ' B is solved so that (1 + B·PIst)/(1 + B·Pn) equals KIst, hence a target pressure
                ' equal to the actual pressure returns KIst unchanged; KIst 0.98, PIst 5 and Pn
                ' 1.01325 give B ≈ -0.00499.
                dB = (CDbl(vKIst) - 1) / (CDbl(vPIst) - CDbl(vKIst) * dPn)
                If 1 + dB * dPn <> 0 Then vKSoll = (1 + dB * CDbl(vPSoll)) / (1 + dB * dPn)
            End If
            If Not IsDBNull(vTSoll) Then
                ' PSoll 5, TSoll 15, Pn 1.01325, Tn 273.15 and K 0.98 give Z ≈ 4.773; Z stays
                ' DBNull when PSoll, PIst or TSoll is missing.
                vZSoll = (CDbl(vPSoll) / dPn) * (dTn / (CDbl(vTSoll) + 273.15)) / CDbl(vKSoll)
            End If
        End If
    End Sub

    ' Relativer Fehler in %, DBNull wenn ein Wert fehlt
    Private Function RelError(ByVal vIst As Object, ByVal vSoll As Object, ByVal vBase As Object) As Object
        ' Or checks all three values; Ist 5.05, Soll 5 and base 5 give 1 %, and a zero base yields
        ' DBNull instead of a division by zero.
        If IsDBNull(vIst) Or IsDBNull(vSoll) Or IsDBNull(vBase) Then Return DBNull.Value
        If CDbl(vBase) = 0 Then Return DBNull.Value
        Return (CDbl(vIst) - CDbl(vSoll)) * 100 / CDbl(vBase)
    End Function

    ' Wert aus der Gerätekommunikation, DBNull wenn nicht geliefert
    Private Function KommValue(ByVal sName As String) As Object
        Dim vValue As Object
        Try
            ' Any exception from Komm counts as not delivered, as do Nothing, DBNull and blank
            ' strings, so callers only need IsDBNull.
            vValue = Komm(sName)
        Catch ex As Exception
            Return DBNull.Value
        End Try
        If vValue Is Nothing OrElse IsDBNull(vValue) OrElse (TypeOf vValue Is String AndAlso Trim(vValue) = "") Then Return DBNull.Value
        Return vValue
    End Function

    Private Function DblOrZero(ByVal vValue As Object) As Double
        ' DBNull and non-numeric values both count as 0.
        If IsDBNull(vValue) OrElse Not IsNumeric(vValue) Then Return 0
        Return CDbl(vValue)
    End Function

    Private Sub ShowValue(ByVal txtBox As numTextBox, ByVal vValue As Object)
        ' DBNull leaves the box's previous text in place.
        If Not IsDBNull(vValue) Then txtBox.Text = CStr(vValue)
    End Sub

    Private Sub ShowError(ByVal txtBox As numTextBox, ByVal vValue As Object, ByRef bThresholdErr As Boolean)
        If IsDBNull(vValue) Then Exit Sub
        txtBox.Text = CStr(vValue)
        ' An error equal to the threshold still counts as normal; with threshold 0 any non-zero
        ' error turns red, and the colour is reset when a later point is within range.
        If Math.Abs(CDbl(vValue)) > txtBox.Threshold Then
            bThresholdErr = True
            txtBox.ForeColor = Color.Red
        Else
            txtBox.ForeColor = SystemColors.ControlText
        End If
    End Sub

    ' Blättern in den Messpunkten: |< < > >|
    Private Sub Command1_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        ' Index is the position in Command1: 0 first, 1 previous, 2 next, 3 last.
        Dim Index As Short = MyHelper.GetIndexOfSender(Command1, eventSender)
        ' ActiveRecord is refreshed from the current point ID before moving, so each step starts
        ' from the point actually shown.
        Dim iCount As Short = FDatenDB.MeasrPointCount(key, ID, ActiveRecord)

        If iCount = 0 Then Exit Sub
        Select Case Index
            Case 0 : ActiveRecord = 1
            ' Previous and next stop at the ends instead of wrapping around.
            Case 1 : If ActiveRecord > 1 Then ActiveRecord = ActiveRecord - 1
            Case 2 : If ActiveRecord < iCount Then ActiveRecord = ActiveRecord + 1
            Case 3 : ActiveRecord = iCount
        End Select
        ' GetID maps the position back to a point ID; a result of 0 or less leaves the display
        ' unchanged.
        ID = FDatenDB.GetID(key, ActiveRecord)
        If ID > 0 Then FillForm(key, ID, False)
    End Sub

    ''' <summary>
    ''' Zyklische Messung (Betriebsprüfung): läuft noch eine Wiederholung aus, wird der Countdown
    ''' von txtInterval Sekunden neu gestartet; Timer2 löst danach die Messung aus.
    ''' </summary>
    Private Sub SetTimer()
        ' Or evaluates all three tests; outside the operational test, or with no repeats or no
        ' interval, any running cycle is stopped and its display hidden.
        If TestType <> "gcBetrTest" Or TimerRepeats <= 0 Or TimerInitInterval <= 0 Then
            StopCycle()
            Exit Sub
        End If
        RestInterval = CShort(TimerInitInterval)
        lblCountDown.Text = CStr(RestInterval)
        lblCountDown.Visible = True
        lblcountdownSek.Visible = True
        lblZyklAkt.Visible = True
        cmdStopZykl.Enabled = True
        ' Timer1 ticks once a second and counts RestInterval down to zero.
        Timer1.Interval = 1000
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' True while Timer2_Tick runs a cyclic read, so a tick arriving during that read does not
    ''' start a second one.
    ''' </summary>
    Private _bCycleRead As Boolean

    Private Sub StopCycle()
        ' Both countdown and trigger timer are stopped, so no pending read fires after a stop or
        ' close.
        Timer1.Stop()
        Timer2.Stop()
        lblCountDown.Visible = False
        lblcountdownSek.Visible = False
        lblZyklAkt.Visible = False
        cmdStopZykl.Enabled = False
    End Sub

    ' Countdown bis zur nächsten zyklischen Messung
    Private Sub Timer1_Tick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Timer1.Tick
        RestInterval = RestInterval - 1
        lblCountDown.Text = CStr(RestInterval)
        If RestInterval <= 0 Then
            Timer1.Stop()
            ' The read is handed to Timer2 with a 1 ms interval, so it runs in its own tick after
            ' the countdown timer has stopped.
            Timer2.Interval = 1
            Timer2.Start()
        End If
    End Sub

    ' Zyklische Messung auslösen (außerhalb des Countdown-Ticks)
    Private Sub Timer2_Tick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Timer2.Tick
        ' Läuft noch eine Messung (zyklisch, Normale oder Gerät, auch von Hand), beim nächsten Tick
        If _bCycleRead Or Reading Or Komm.transactionActive Then Exit Sub
        ' While a read is busy Timer2 keeps running and retries on its next tick.
        Timer2.Stop()
        ' Writing txtRepeats fires txtRepeats_TextChanged, which lowers TimerRepeats: 3 remaining
        ' repeats become 2 before this read starts.
        txtRepeats.Text = CStr(TimerRepeats - 1)
        _bCycleRead = True
        Try
            ' The cyclic read reuses the manual read button's handler; Finally resets the flag
            ' even if the read throws.
            cmdReadData_Click(cmdReadData, New EventArgs())
        Finally
            _bCycleRead = False
        End Try
        If TimerRepeats <= 0 Then
            ' Zyklus beendet: Messung und Zählerende wieder freigeben
            StopCycle()
            cmdReadData.Enabled = True
            ' Counter end is enabled once counter start has been used, its button then being
            ' disabled, and always in the series test.
            cmdCounterEnd.Enabled = Not cmdCounterStart.Enabled Or TestType = "gcSerTest"
        End If
    End Sub

    Private Sub cmdStopZykl_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdStopZykl.Click
        ' Setting the text to 0 also sets TimerRepeats to 0 through txtRepeats_TextChanged.
        txtRepeats.Text = "0"
        StopCycle()
        cmdReadData.Enabled = True
        cmdCounterEnd.Enabled = Not cmdCounterStart.Enabled Or TestType = "gcSerTest"
    End Sub

    Private Sub cmdEnd_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdEnd.Click
        ' The timers are stopped before closing so no tick reaches the closed form.
        StopCycle()
        Close()
    End Sub

    ' Intervall in Sekunden, 1 .. 32767 (RestInterval ist Short)
    Private Sub txtInterval_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtInterval.Validating
        If IsNumeric(txtInterval.Text) AndAlso Val(txtInterval.Text) >= 1 AndAlso Val(txtInterval.Text) <= Short.MaxValue Then
            TimerInitInterval = CInt(Val(txtInterval.Text))
        Else
            Beep()
            ' Cancel keeps focus in the box and leaves TimerInitInterval at its last valid value.
            eventArgs.Cancel = True
        End If
    End Sub

    Private Sub txtRepeats_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtRepeats.TextChanged
        ' Non-numeric or out-of-range text sets TimerRepeats to 0, which SetTimer treats as no
        ' cycle.
        If IsNumeric(txtRepeats.Text) AndAlso Val(txtRepeats.Text) >= 0 AndAlso Val(txtRepeats.Text) <= Short.MaxValue Then
            TimerRepeats = CShort(Val(txtRepeats.Text))
        Else
            TimerRepeats = 0
        End If
    End Sub
End Class
