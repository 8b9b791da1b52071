' Two functions turn stored readings from a volume or heating-value converter into HTML that the
' form can show or print. BetriebsTagebuch finds one record in the "Auslesungen" table by its UID.
' It builds a complete operating-log page from localized labels (FLanguageUtils.GetItem) and that
' record's fields, using lookup tables in gcVCPC and ChannelSettings. ZaehlwerkeES uses the start,
' stop and target totals held by a clsADOData object, plus its "Messpunkte" records, to build
' table rows that compare counter progress with the target. Both functions build their output by
' concatenating strings and return it; neither writes to the database.
Imports System.Drawing.Printing
Imports ADODB
Imports System.Text
Imports VCModul.basConstants
Imports VCModul.basUsefull
Imports VCModul.basCommProt
Imports VCModul.basDataModul
Imports Microsoft.VisualBasic.FileIO.FileSystem
Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    'Betriebsstagebuch
    Public Function BetriebsTagebuch(ByRef sUID As String) As String
        Dim aktRS As New ADODB.Recordset
        Dim sTemp As String
        Dim sHelp As String
        Dim sPrange As String
        Dim sTrange As String
        Dim sVCType As String
        Dim sVCName As String
        ' Positions aktRS on the reading for sUID; every field read below assumes this found a
        ' record.
        basMain.ADODatenDB.SeekRecSet("Auslesungen", sUID, aktRS, Nothing, True)

        ' The device type is the first four characters of FIRMWARE, trailing space included, so a
        ' firmware text starting "VCx " gives "VCx ".
        sVCType = Mid(aktRS.Fields("FIRMWARE").Value, 1, 4)
        ' The generic "VCx " type is resolved from INPUTTYPEVREF: 3 gives "VCC ", 4 gives "MEC ",
        ' and any other value gives "VC3 ". Other firmware prefixes are kept as read.
        If sVCType = "VCx " Then
            If aktRS.Fields("INPUTTYPEVREF").Value = 3 Then
                sVCType = "VCC "
            ElseIf aktRS.Fields("INPUTTYPEVREF").Value = 4 Then
                sVCType = "MEC "
            Else
                sVCType = "VC3 "
            End If
        End If

        sHelp = "<html><head><title>" & FLanguageUtils.GetItem(3227, "Betriebstagebuch des Umwerters", "") & " " & sVCType & FLanguageUtils.GetItem(905, " Fabrik-Nr: ", "") & aktRS.Fields("FACTORYNUMBER").Value
        sHelp = sHelp & "</title></head>"

        sHelp = sHelp & "<style type=""text/css"">"
        sHelp = sHelp & "<!-- h1 {font-size:11pt; font-weight:500;} "
        sHelp = sHelp & "body {font-size:10pt; font-family:Arial,sans-serif; margin-left:7mm;} "
        sHelp = sHelp & "h2 {font-size:11pt; margin:1pt; font-weight:700;} "
        sHelp = sHelp & "table {font-size:10pt; font-family:Arial,sans-serif; border-collapse:collapse;} "
        sHelp = sHelp & "th { background-color:DDDDDD; }"
        sHelp = sHelp & "--></style>"

        sHelp = sHelp & "<body>"
        sHelp = sHelp & "<table border='0' style='border:2px solid black;' cellpadding='3' width='100%' height='92'>"
        sHelp = sHelp & "<tr>"
        ' IsNumeric is checked first so a null or non-numeric INPUTTYPEVREF never reaches the
        ' comparison. Input type 3 sets the type to "VCC" without a trailing space; the heading
        ' and the DotLeft checks further down use this value.
        If IsNumeric(aktRS.Fields("INPUTTYPEVREF").Value) AndAlso aktRS.Fields("INPUTTYPEVREF").Value = 3 Then
            sVCName = FLanguageUtils.GetItem(7286, "Brennwertumwerter", "")
            sVCType = "VCC"
        Else
            sVCName = FLanguageUtils.GetItem(7287, "Mengenumwerter", "")
        End If
        ' The logo is loaded by a relative path, so it resolves against wherever the generated
        ' HTML is loaded from.
        sHelp = sHelp & "<td style='border:1px solid black' width='40%' align = 'center' height='88'><img border='0' height='100' src='./Logo.png' ></td>"
        sHelp = sHelp & "<td style='border:0px solid black' width='60%' align = 'center' valign='middle'><h1>" & FLanguageUtils.GetItem(7288, "BETRIEBSTAGEBUCH für den", "") & " </br>" & sVCName & " " & sVCType & "</h1></td>"
        sHelp = sHelp & "</tr>"
        sHelp = sHelp & "</table>"

        sHelp = sHelp & "</br>"

        sHelp = sHelp & "</br>" & FLanguageUtils.GetItem(3241, "Dieses Betriebstagebuch ist am Aufstellungsort des Umwerters aufzubewahren und sorgfältig zu führen.", "")
        sHelp = sHelp & " " & FLanguageUtils.GetItem(3242, "Einzutragen sind alle wichtigen den Umwerter betreffenden Ereignisse und Maßnahmen.</br>Dazu gehören besonders:", "") & "</br>"
        sHelp = sHelp & "<ul>"
        sHelp = sHelp & "<li>" & FLanguageUtils.GetItem(3246, "Plausibilitätskontrolle des Umwerters unter Angabe der Zählerstände", "") & "</br>V<sub>b</sub> " & FLanguageUtils.GetItem(3247, "-Gaszähler, V<sub>b</sub>-Umwerter und V<sub>n</sub>-Umwerter", "") & " </li>"
        sHelp = sHelp & "<li>" & FLanguageUtils.GetItem(3248, "Umparametrierungen unter Angabe der neuen Werte", "") & "</li>"
        sHelp = sHelp & "<li>" & FLanguageUtils.GetItem(7018, "Quittieren von Meldungen unter Angabe der Meldungsnummern", "") & "</li>"
        sHelp = sHelp & "<li>" & FLanguageUtils.GetItem(3250, "Uhrzeitsynchronisierung unter Angabe der aufgelaufenen Differenz", "") & "</li>"
        sHelp = sHelp & "<li>" & FLanguageUtils.GetItem(3251, "Das Ergebnis von Betriebsprüfungen unter Angabe der Prüfbedingungen", "") & "</li>"
        sHelp = sHelp & "</ul>"
        sHelp = sHelp & "</br>"

        sHelp = sHelp & "<table border='0' style='border:2px solid black;' cellspacing='12' cellpadding='0' width='100%' height='92'>"
        sHelp = sHelp & "<tr>"
        sHelp = sHelp & "<td style='border:0px solid black' align='left' valign='top'>"
        sHelp = sHelp & "<u><h2> " & FLanguageUtils.GetItem(2397, "Hersteller-Angaben", "") & " </br></br></h2></u>"

        sTemp = aktRS.Fields("FACTORYNUMBER").Value
        sHelp = sHelp & "<table border='0' width='100%'>"
        sHelp = sHelp & "<tr>"
        sHelp = sHelp & "<td align='left' valign='bottom'>" & FLanguageUtils.GetItem(1433, "Fabriknummer", "") & ": <b>" & aktRS.Fields("FACTORYNUMBER").Value & "</b></td>"
        sHelp = sHelp & "<td align='left' valign='bottom'>" & FLanguageUtils.GetItem(1745, "Baujahr", "") & ": <b>" & aktRS.Fields("FACTORYYEAR").Value & "</b></td>"
        ' The version is up to seven characters that follow the four-character type prefix in
        ' FIRMWARE.
        sHelp = sHelp & "<td align='left' valign='bottom'>Version: <b>" & Mid(aktRS.Fields("FIRMWARE").Value, 5, 7) & "</b></td>"
        sHelp = sHelp & "</tr>"
        sHelp = sHelp & "</table></br>"

        '--- Druckbereiche             ---
        sPrange = aktRS.Fields("PRANGE").Value
        ' A PRANGE below 8 indexes the predefined gcVCPC.aPRange table, whose entry holds the
        ' minimum at (0) and the maximum at (1). A value of 8 or more means a custom range, read
        ' from PMIN and PMAX. The string is converted implicitly for both the comparison and the
        ' index.
        If sPrange < 8 Then
            sTemp = gcVCPC.aPRange(sPrange)(0)
            sHelp = sHelp & "<table border='0' width='100%'>"
            sHelp = sHelp & "<tr>"
            sHelp = sHelp & "<td align='left' valign='bottom'>" & FLanguageUtils.GetItem(1558, "Druck:", "") & " <b>" & sTemp & " " & FLanguageUtils.GetItem(40, "bis", "") & " " & gcVCPC.aPRange(sPrange)(1) & "</b> bar(abs.)</td>"
        Else
            sTemp = aktRS.Fields("PMIN").Value
            sHelp = sHelp & "<table border='0' width='100%'>"
            sHelp = sHelp & "<tr>"
            sHelp = sHelp & "<td align='left' valign='bottom'>" & FLanguageUtils.GetItem(1558, "Druck:", "") & " <b>" & sTemp & " " & FLanguageUtils.GetItem(40, "bis", "") & " " & aktRS.Fields("PMAX").Value & "</b> bar(abs.)</td>"
        End If

        '--- Temperaturbereiche        ---
        sTrange = aktRS.Fields("TRANGE").Value
        ' Same scheme for temperature, with a threshold of 5. Custom limits are stored in kelvin
        ' and converted by subtracting 273.15, so a TMIN of 253.15 is shown as -20.
        If sTrange < 5 Then
            sTemp = gcVCPC.aTRange(sTrange)(0)
            sHelp = sHelp & "<td align='left'>" & FLanguageUtils.GetItem(13, "Temperatur:", "") & " <b>" & sTemp & " " & FLanguageUtils.GetItem(40, "bis", "") & " " & gcVCPC.aTRange(sTrange)(1) & "</b>°C</td>"
        Else
            ' If TMIN or TMAX cannot be converted, the failing statement is skipped rather than
            ' aborting the whole page, and the temperature cell may be left out. On Error GoTo 0
            ' restores normal error handling for the rest of the function.
            On Error Resume Next
            sTemp = aktRS.Fields("TMIN").Value - 273.15
            sHelp = sHelp & "<td align='left'>" & FLanguageUtils.GetItem(13, "Temperatur:", "") & " <b>" & sTemp & " " & FLanguageUtils.GetItem(40, "bis", "") & " " & aktRS.Fields("TMAX").Value - 273.15 & "</b>°C</td>"
            On Error GoTo 0
        End If
        ' Closes the row opened in whichever pressure branch ran.
        sHelp = sHelp & "</tr>"

        sHelp = sHelp & "<tr>"
        sHelp = sHelp & "<td align='left'>" & FLanguageUtils.GetItem(7023, "Bezugswerte: P-Norm =", "") & " <b>" & aktRS.Fields("PNORM").Value & "</td>"
        sHelp = sHelp & "<td align='left'>" & FLanguageUtils.GetItem(7025, "T-Norm =", "") & " <b>" & aktRS.Fields("TNORM").Value & "</td>"

        sHelp = sHelp & "</tr>"
        sHelp = sHelp & "</table>"
        sHelp = sHelp & "</td></tr>"

        '--- Settings Impulswertigkeit ---
        sHelp = sHelp & "<tr><td align='left'>"
        ' OrElse makes sure a null INPUTTYPEVB is never compared. Null or a value below 2 shows
        ' the pulse value and counter size; any other value shows the encoder line with QMAXVB.
        If IsDBNull(aktRS.Fields("INPUTTYPEVB").Value) OrElse aktRS.Fields("INPUTTYPEVB").Value < 2 Then
            sHelp = sHelp & FLanguageUtils.GetItem(3281, "Eingangsimpulswert: 1 imp = ", "")

            ' The stored impulse-value code is shifted by one before it indexes both
            ' ChannelSettings.sOutputImpulsionValue and gcVCPC.aCounterTyp, so a stored 0 reads
            ' entry 1. sPrange is reused here as that index.
            sPrange = aktRS.Fields("IMPULSIONVALUEVB").Value + 1
            sTemp = ChannelSettings.sOutputImpulsionValue(sPrange)
            sTemp = ConvertDecimalSeparator(sTemp)
            sHelp = sHelp & "<b>" & sTemp & "</b> m3"

            sTemp = gcVCPC.aCounterTyp(sPrange)
            sHelp = sHelp & "&nbsp; " & FLanguageUtils.GetItem(3282, "anbaubar an Zähler bis zur Größe G", "") & " <b>" & sTemp & "</b>"
        Else
            sHelp = sHelp & FLanguageUtils.GetItem(7291, "Encoder bis QMax =", "") & " <b>" & aktRS.Fields("QMAXVB").Value & "</b> m3"
        End If
        sHelp = sHelp & "</br>&nbsp;"
        sHelp = sHelp & "<table style='text-indent:-3' border='0' cellpadding='3' width='100%'>"
        sHelp = sHelp & "<tr>"
        sHelp = sHelp & "<td colspan='5'>" & FLanguageUtils.GetItem(3287, "Kompressibilitätsberücksichtigung gemäß TR G9:", "") & " " & FLanguageUtils.GetItem(3288, "(Werte bei der Eichung/Konformitätsprüfung)", "") & " </td>"

        ' GetVCCode turns VC2CODE into flags. fGERGIsUsed selects the layout of the
        ' compressibility block here, and fMWSIsCalibrated is used later in the conformity box.
        Dim typVCcod As TVCCode = GetVCCode(aktRS.Fields("VC2CODE").Value)
        ' In the S-GERG-88 case the heading row is closed and two new rows follow; the shared
        ' </tr> after this block closes the last one. Otherwise the constant-K cell joins the
        ' heading row. In both cases K is formatted to five decimals, so 0.98 becomes "0.98000".
        If typVCcod.fGERGIsUsed Then
            sHelp = sHelp & "</tr><tr>"
            sHelp = sHelp & "<td colspan='2'>" & FLanguageUtils.GetItem(4038, "S-GERG-88: aktiv", "") & "</td>"
            sHelp = sHelp & "<td colspan='3'>" & FLanguageUtils.GetItem(1052, "Konstanter Ersatzwert: K = ", "") & "<b>" & CDbl(aktRS.Fields("KDEFAULTVALUE").Value).ToString("0.00000") & "</b></td>"
            sHelp = sHelp & "</tr>"

            sHelp = sHelp & "<tr>"
            sHelp = sHelp & "<td align='left'>H<sub>o,n</sub> = <b>" & aktRS.Fields("HON").Value & "</b> kWh/m3 </td>"
            sHelp = sHelp & "<td align='left'>rho<sub>n</sub> = <b>" & aktRS.Fields("RHON").Value & "</b> kg/m3 </td>"
            sHelp = sHelp & "<td align='left'>H<sub>2</sub> = <b>" & aktRS.Fields("H2").Value & "</b> mol% </td>"
            sHelp = sHelp & "<td align='left'>CO<sub>2</sub> = <b>" & aktRS.Fields("CO2").Value & "</b> mol% </td>"
        Else
            sHelp = sHelp & "<td>" & FLanguageUtils.GetItem(4040, "K = Konstant =", "") & " <b>" & CDbl(aktRS.Fields("KDEFAULTVALUE").Value).ToString("0.00000") & "</b></td>"
        End If

        sHelp = sHelp & "</tr>"
        sHelp = sHelp & "</table>"

        sHelp = sHelp & "<table style='text-indent:-3' border='0' cellpadding='3' width='100%'>"
        sHelp = sHelp & "<tr>&nbsp;</tr>"
        sHelp = sHelp & "<tr>"
        sHelp = sHelp & "<td>" & FLanguageUtils.GetItem(7033, "Höchstbelastungsanzeige und Belastungsregistriergerät (MWS)", "") & ":</td>"
        sTemp = "n/a"
        ' sTemp is preset to "n/a" before each MaxPulse lookup. If CShort or MaxPulse fails under
        ' Resume Next, the assignment is skipped and "n/a" is printed instead.
        On Error Resume Next
        sTemp = MaxPulse(CShort(aktRS.Fields("MP1").Value))
        sHelp = sHelp & "<tr><td>" & FLanguageUtils.GetItem(7034, "Daten: MP1=", "") & " <b>" & sTemp & "</b>"
        ' Reset again so that a failed MP2 lookup does not show the MP1 value.
        sTemp = "n/a"
        sTemp = MaxPulse(CShort(aktRS.Fields("MP2").Value))
        On Error GoTo 0
        sHelp = sHelp & ", MP2=<b>" & sTemp & "</b>, "
        sHelp = sHelp & FLanguageUtils.GetItem(1157, "Tageswechsel", "") & "=<b>" & DotRight("0" & aktRS.Fields("DAYCHANGE").Value, 2) & "</b> " & FLanguageUtils.GetItem(1158, "Uhr", "") & "</td>"
        sHelp = sHelp & "</tr>"
        sHelp = sHelp & "</table>"

        sHelp = sHelp & "</td></tr></table>"

        '---------------------------------
        sHelp = sHelp & "</br>"
        '---------------------------------

        sHelp = sHelp & "<table style='border:2px solid black;' cellpadding='3' width='100%' height='92'>"
        sHelp = sHelp & "<tr>"

        sHelp = sHelp & "<td style='border:1px solid black' width='50%'>"
        ' Only the first three characters are compared, so a trailing space in the type does not
        ' matter. VC2 shows the type, plus the MWS text if fMWSIsCalibrated is set. VCC shows
        ' "VCC". Every other type shows only the MWS text when calibrated, otherwise nothing.
        If DotLeft(sVCType, 3) = "VC2" Then
            If typVCcod.fMWSIsCalibrated Then
                sTemp = sVCType & FLanguageUtils.GetItem(7042, "mit MWS", "") & " "
            Else
                sTemp = sVCType
            End If
        ElseIf DotLeft(sVCType, 3) = "VCC" Then
            sTemp = "VCC"
        Else
            If typVCcod.fMWSIsCalibrated Then
                sTemp = FLanguageUtils.GetItem(7043, " MWS ", "")
            Else
                sTemp = ""
            End If
        End If

        sHelp = sHelp & FLanguageUtils.GetItem(8149, "(DE) MessEG Konformität geprüft:", "") & " " & sTemp & "</br>"
        sHelp = sHelp & "SelbeDex </br>"
        sHelp = sHelp & "-" & FLanguageUtils.GetItem(3172, "Prüfstelle", "") & "-</br>"

        sHelp = sHelp & "</br>________________________________"
        sHelp = sHelp & "</br>" & FLanguageUtils.GetItem(3317, "Datum/Unterschrift", "")
        sHelp = sHelp & "</td>"

        ' Only VC3 and VCC types get a second signature cell. For all other types the table has
        ' the single 50% cell.
        If DotLeft(sVCType, 3) = "VC3" Or DotLeft(sVCType, 3) = "VCC" Then
            sHelp = sHelp & "<td style='border:1px solid black'>"
            ' Inside that second cell, input type 3 gets the MessEG/MWS wording and every other
            ' input type gets the MID wording.
            If IsNumeric(aktRS.Fields("INPUTTYPEVREF").Value) AndAlso aktRS.Fields("INPUTTYPEVREF").Value = 3 Then
                sHelp = sHelp & FLanguageUtils.GetItem(8154, "(DE) MessEG Konformität geprüft: MWS", "") & "</br>"
                sHelp = sHelp & "SelbeDex </br>"
                sHelp = sHelp & "-" & FLanguageUtils.GetItem(3172, "Prüfstelle", "") & "-</br>"
            Else
                sHelp = sHelp & FLanguageUtils.GetItem(7050, "MID-Konformität geprüft", "") & ":</br>"
                sHelp = sHelp & "SelbeDex </br>"
                sHelp = sHelp & "-" & FLanguageUtils.GetItem(3172, "Prüfstelle", "") & "-</br>"
            End If
            sHelp = sHelp & "</br>________________________________"
            sHelp = sHelp & "</br>" & FLanguageUtils.GetItem(3317, "Datum/Unterschrift", "")
            sHelp = sHelp & "</td>"
        End If

        sHelp = sHelp & "</tr></table>"
        sHelp = sHelp & "</br>"

        sHelp = sHelp & "<table border='0' style='border:2px solid black;' cellspacing='10' cellpadding='0' width='100%' height='92'>"
        sHelp = sHelp & "<tr>"
        sHelp = sHelp & "<td style='border:0px solid black' align='left' valign='top'>"
        sHelp = sHelp & "<u><h2> " & FLanguageUtils.GetItem(3323, "Am Einbauort zu ergänzende Angaben", "") & "</br></h2></u>"
        sHelp = sHelp & "<table border='0' cellpadding='10' width='100%'>"
        sHelp = sHelp & "<tr>"
        sHelp = sHelp & "<td colspan='2'>" & FLanguageUtils.GetItem(3326, "Messstellenbezeichnung", "") & ": _____________________________________________</td>"
        sHelp = sHelp & "</tr>"
        sHelp = sHelp & "<tr>"
        sHelp = sHelp & "<td>" & FLanguageUtils.GetItem(1511, "Messstellennummer", "") & ": __________________</td>"
        sHelp = sHelp & "<td>" & FLanguageUtils.GetItem(968, "Kundennummer:", "") & " __________________</td>"

        sHelp = sHelp & "</tr>"
        sHelp = sHelp & "<tr>"
        sHelp = sHelp & "<td>" & FLanguageUtils.GetItem(3333, "Aufstellungsdatum", "") & ": ___________________</td>"
        sHelp = sHelp & "<td>" & FLanguageUtils.GetItem(3334, "Einbaumessung am:", "") & " _______________ </br></br> " & FLanguageUtils.GetItem(3315, "durch", "") & ": __________________________</td>"
        sHelp = sHelp & "</tr>"
        sHelp = sHelp & "</table>"
        sHelp = sHelp & "</td></tr></table>"

        sHelp = sHelp & "</body></html>"
        ' The recordset is closed once all fields have been read; the caller receives the finished
        ' page as a string.
        aktRS.Close()
        BetriebsTagebuch = sHelp
    End Function

    ''' <summary>
    ''' Returns only &lt;tr&gt; fragments, sized for an 8-column table that the caller provides. The
    ''' columns are setpoint T, p, (heating value), K and Z, the Vb difference and its deviation,
    ''' and the Vn target and its deviation. VCType "G959/VCC" or "KMU-C" adds the heating-value
    ''' column and switches the last pair to energy.
    ''' </summary>
    Private Function ZaehlwerkeES(ByRef ADodatendb As clsADOData, ByRef VCType As String) As String
        Dim ParamDB As New Recordset

        Dim iCnt As Integer
        Dim temp As Double
        Dim p As Double
        Dim k As Double
        Dim z As Double
        Dim OnlyHeating As Boolean
        Dim sHelp As String

        Dim rHeat As Double

        Dim vbdiff As Double
        Dim vndiff As Double
        Dim verbrauch As Double
        Dim primecnt As Double
        Dim vnprimecnt As Double

        Dim ID As Short
        Dim dbt As clsADOData
        sHelp = ""

        dbt = ADodatendb

        ' A zero target difference means the counters did not advance, so one spanning message row
        ' is written. It also keeps the division by VnSollDiff further down from ever running with
        ' zero.
        If ADodatendb.VnSollDiff = 0 Or IsDBNull(ADodatendb.VnSollDiff) Then
            sHelp = sHelp & "<tr>"
            sHelp = sHelp & "<td colspan='8'>" & FLanguageUtils.GetItem(1736, "Es fand kein Zählwerksfortschritt statt!", "") & "</td>"
            sHelp = sHelp & "</tr>"
        Else
            ' Measurement-point IDs start at 1. The loop moves forward until SeekRecSet finds a
            ' "Messpunkte" record with CounterMeasure set, or stops finding records. That record
            ' supplies the T, p, K and Z setpoints.
            ID = 1
            iCnt = ADodatendb.GetID(dbt.sUID, ID)
            Do While ADodatendb.SeekRecSet("Messpunkte", dbt.sUID, ParamDB, iCnt, True) And Not ParamDB.Fields("CounterMeasure").Value
                ID = ID + 1
                iCnt = ADodatendb.GetID(dbt.sUID, ID)
            Loop
            OnlyHeating = False

            temp = ParamDB.Fields("TSoll").Value
            p = ParamDB.Fields("PSoll").Value
            k = ParamDB.Fields("KSoll").Value
            z = ParamDB.Fields("ZSoll").Value

            ' The heating value is read only for the two heating-value device types; for all
            ' others rHeat stays 0 and is never printed.
            If VCType = "G959/VCC" Or VCType = "KMU-C" Then
                rHeat = (ParamDB.Fields("HEATINGVALUE").Value)
            End If

            ' The walk then continues over the following IDs until GetID returns no positive ID or
            ' a record has CounterMeasure set. ParamDB is left on the last record read, and ENERGY
            ' is later taken from that record. The setpoints were captured before this walk.
            Do While iCnt > 0 And Not OnlyHeating
                iCnt = ADodatendb.GetID(dbt.sUID, ID + 1)
                If iCnt > 0 Then
                    dbt.SeekRecSet("Messpunkte", dbt.sUID, ParamDB, iCnt, True)
                    OnlyHeating = ParamDB.Fields("CounterMeasure").Value
                    ID = ID + 1
                End If
            Loop

            ' primecnt is the percentage by which the Vb progress differs from the Vk progress.
            ' With a Vk difference of 100 and a Vb difference of 101, it is (101 - 100) / 100 *
            ' 100 = 1.00. It is computed only when vbdiff is positive and otherwise stays 0.
            vbdiff = ADodatendb.VkStop - ADodatendb.VkStart
            If vbdiff > 0 Then
                primecnt = (((dbt.VbStop - dbt.VbStart) - vbdiff) / vbdiff) * 100
            End If

            vndiff = ADodatendb.VnStop - ADodatendb.VnStart

            ' Deviation of the actual Vn progress from the target. With vndiff 102 and VnSollDiff
            ' 100 the result is 2.00.
            vnprimecnt = ((vndiff - ADodatendb.VnSollDiff) / ADodatendb.VnSollDiff) * 100

            sHelp = sHelp & "<tr>"
            sHelp = sHelp & "<td align='center'>" & temp.ToString("0.00") & "</td>"
            sHelp = sHelp & "<td align='center'>" & p.ToString("0.000") & "</td>"

            If VCType = "G959/VCC" Or VCType = "KMU-C" Then
                sHelp = sHelp & "<td align='center'>" & rHeat.ToString("0.000") & "</td>"
            End If

            sHelp = sHelp & "<td align='center'>" & k.ToString("0.0000") & "</td>"
            sHelp = sHelp & "<td align='center'>" & z.ToString("0.0000") & "</td>"

            ' With no Vk progress both Vb cells show a dash. A negative difference is printed with
            ' a deviation of 0.
            If vbdiff = 0 Then
                sHelp = sHelp & "<td align='center'>-</td>"
                sHelp = sHelp & "<td align='center'>-</td>"
            Else
                sHelp = sHelp & "<td align='center'>" & vbdiff.ToString("0.000") & "</td>"
                sHelp = sHelp & "<td align='center'>" & primecnt.ToString("0.00") & "</td>"
            End If

            If VCType = "G959/VCC" Or VCType = "KMU-C" Then
                ' Expected energy is the target Vn difference times the heating value, for example
                ' 100 * 11.2 = 1120. A stored ENERGY of 1131.2 then gives (1131.2 - 1120) / 1120 *
                ' 100 = 1.00.
                sHelp = sHelp & "<td align='center'>" & CDbl(dbt.VnSollDiff * rHeat).ToString("0.000") & "</td>"

                verbrauch = ((ParamDB.Fields("ENERGY").Value - (dbt.VnSollDiff * rHeat)) / (dbt.VnSollDiff * rHeat)) * 100

                sHelp = sHelp & "<td align='center'>" & verbrauch.ToString("0.00") & "</td>"
            Else
                sHelp = sHelp & "<td align='center'>" & CDbl(dbt.VnSollDiff).ToString("0.000") & "</td>"
                sHelp = sHelp & "<td align='center'>" & vnprimecnt.ToString("0.00") & "</td>"
            End If

            sHelp = sHelp & "</tr>"
        End If

        dbt = Nothing
        ' The recordset is never opened in the no-progress branch, so it is closed only when its
        ' state shows it is open.
        If ParamDB.State = ObjectStateEnum.adStateOpen Then ParamDB.Close()
        ZaehlwerkeES = sHelp
    End Function

End Class
