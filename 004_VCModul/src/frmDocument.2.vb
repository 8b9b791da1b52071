' Builds one HTML page that reports a gas volume converter's stored readout from the current row
' of a caller-supplied ADO recordset, and returns it as a string. The page is built top to bottom
' in fixed order: a header with the device label and read time, then sections separated by rules
' for clocks and time zones, identity data, sensors, inputs, K-factor and gas data, pulse outputs,
' interfaces, the measurement store, registers, live values, battery, and archive fill levels.
' Coded field values are turned into text through lookup tables and FLanguageUtils.GetItem, which
' takes a text id and a fallback text. A few scratch variables are reused from section to section.
' Stretches run under On Error Resume Next, so a missing or unconvertible field there leaves the
' cell text as it was.
Imports System
Imports ADODB
Imports VCModul.ADODataBase
Imports VCModul.basConstants
Imports VCModul.ComTasks
Imports VCModul.basDatabase
Imports VCModul.basSystem

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the complete HTML document for the row RS is positioned on. RS must expose every
    ''' field named below; sUID is only passed on to the message lookup. The function result is
    ''' built up in place by repeated concatenation, so the order of the statements is the order of
    ''' the page.
    ''' </summary>
    Public Function VC3Auslesung(ByRef sUID As String, ByRef RS As ADODB.Recordset) As String
        '*
        ' Reads all of the VC3 / VC3 / MEC data for the document
        '*
        Dim adoRoh As ADODB.Recordset
        ' Holds the function code of pulse output 1; it picks how that row's value cell is built.
        Dim a_xT As Short
        Dim iPCTimeZone As Short
        Dim sSource As String

        Dim FileHead As String

        ' TimeDiffReadToHere starts as the absolute clock difference in seconds and ends as the
        ' leftover seconds. TimeZone is reused later to hold debounce times in milliseconds.
        Dim TimeDiffReadToHere, TimeZone As Integer
        ' After the split below, DAYCHANGE_MIN holds whole days, DAYCHANGE_SEC whole hours and
        ' TimediffMin whole minutes of the clock difference. All stay 0 when the device date
        ' cannot be parsed.
        Dim DAYCHANGE_MIN, DAYCHANGE_SEC, TimediffMin As Short
        Dim dtPCTime As Date

        ' Scratch text, reused for the counter type, for the MWS activity text and for the
        ' "(Inaktiv)" marker.
        Dim rundung As String
        Dim idle As Short
        ' Scratch text despite its name: it carries the device time of day, then range limits,
        ' input type names, switch-point cells, row counts and other cell text.
        Dim sActiveTimeZone As String
        Dim sRst As String
        ' Starts as False and only becomes True if the disturbance bit test further down succeeds.
        Dim DisturbeSet As Boolean
        Dim iBit As Short
        ' Decoded flag set from VC2CODE. It drives the GERG, IEC, gas computer, MWS and
        ' Vb-on-disturbance texts.
        Dim VcCode As TVCCode

        'Ablegen in die Selben Feldern wie bei VC3
        '
        '===> sollte auch mit VC2 funktionieren...

        adoRoh = New ADODB.Recordset
        ' GT / MEF  lesen besonderheiten wegen CSC
        Dim CscToTest As String = Mid(RS.Fields("FIRMWARE").Value, 1, 4)

        ' Firmware that reports the generic "VCx " type is relabelled from INPUTTYPEVREF: 3 gives
        ' "VCC ", 4 gives "MEC ", and any other value or a null gives "VC3 ". Every other firmware
        ' prefix is used unchanged as the four-character device label in the title and heading.
        If CscToTest = "VCx " Then
            Dim get_iTypeVC As Object
            get_iTypeVC = RS.Fields("INPUTTYPEVREF").Value

            ' Both checks are needed: Nothing covers an absent value and IsDBNull covers a
            ' database null. Without them the numeric comparisons below would fail on an empty
            ' field.
            If get_iTypeVC IsNot Nothing AndAlso Not IsDBNull(get_iTypeVC) Then
                If RS.Fields("INPUTTYPEVREF").Value = 3 Then
                    CscToTest = "VCC "
                Else
                    If RS.Fields("INPUTTYPEVREF").Value = 4 Then
                        CscToTest = "MEC "
                    Else
                        CscToTest = "VC3 "
                    End If
                End If
            Else
                CscToTest = "VC3 "
            End If
        End If

        ADODatenDB.SeekRecSet("Meldungen", sUID, adoRoh, Nothing, True)
        If adoRoh IsNot Nothing AndAlso adoRoh.State <> ADODB.ObjectStateEnum.adStateClosed Then adoRoh.Close()
        adoRoh = Nothing


        ' BEGIN HEAD
        ' CREATE HEADER +++++++++++++++++++++++++++
        FileHead = "<html><head><!DOCTYPE HTML><title>" + FLanguageUtils.GetItem(904, "Aktuelle Daten des Umwerters ", "") + CscToTest + FLanguageUtils.GetItem(905, " Fabrik-Nr: ", "") + GetFieldValueAsString(RS, "FACTORYNUMBER", "")
        FileHead = FileHead + "</title></head>"
        FileHead = FileHead + "<style type=" + Chr(34) + "text/css" + Chr(34) + ">"
        FileHead = FileHead + "<!-- h1 { font-size:12pt; font-weight:400} "
        FileHead = FileHead + "body { margin-left:7mm;}"
        FileHead = FileHead + "h2 { font-size:12pt; margin:1pt; font-weight:700}"
        FileHead = FileHead + "table { font-size:11pt; font-family:Arial,sans-serif; border-collapse:collapse}"
        FileHead = FileHead + "th { background-color:DDDDDD; }"
        FileHead = FileHead + "--></style>"
        FileHead = FileHead + "<body>"
        FileHead = FileHead + "<table style='border:2px solid black;' cellpadding='3' width='100%' height='92px'>"
        FileHead = FileHead + "<tr>"
        ' The logo is loaded from Logo.png relative to the page's own location. The image cell
        ' spans both header rows.
        FileHead = FileHead + "<td style='border:1px solid black' width='33%' align = 'center' rowspan='2' height='88'><img border='0' height='100' src='./Logo.png' /></td>"
        VC3Auslesung = FileHead
        ' sSource first holds this program's version as Major.Minor.Build, for example "VCModul
        ' V3.2.15". It is printed under the read time and then reused for cell text.
        sSource = "VCModul V" & My.Application.Info.Version.Major.ToString("#0") & "." & My.Application.Info.Version.Minor.ToString("#0") & "." & My.Application.Info.Version.Build.ToString("#0")

        VC3Auslesung = VC3Auslesung & "<td style='border:0px solid black' width='66%' align = 'right' valign='bottom'>" & "<h2>" & FLanguageUtils.GetItem(1815, "Umwerter", "") & " " & CscToTest & FLanguageUtils.GetItem(5171, " F.Nr: ", "") & GetFieldValueAsString(RS, "FACTORYNUMBER", "") & "</h2></td>"
        VC3Auslesung = VC3Auslesung & "</tr>"

        VC3Auslesung = VC3Auslesung & "<tr>"
        ' PCTIME is read as text laid out as year-month-day hour:minute. Characters 9-10, 6-7 and
        ' 1-4 are rearranged into day. month. year, and characters 12-16 give hh:mm.
        VC3Auslesung = VC3Auslesung & "<td style='border:0px solid black' width='50%' align = 'right' valign='top'>" &
        "<h2>" & FLanguageUtils.GetItem(922, "Aktuelle Daten vom: ", "") & Mid(RS.Fields("PCTIME").Value, 9, 2) & ". " & Mid(RS.Fields("PCTIME").Value, 6, 2) & ". " & Mid(RS.Fields("PCTIME").Value, 1, 4) & FLanguageUtils.GetItem(923, " um: ", "") & Mid(RS.Fields("PCTIME").Value, 12, 5) & "</h2></br>" &
        "<sub>" &
            "<small>" & sSource & "</small>" &
        "</sub>" &
        "<br><br>" & "</td>"
        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "</table>"

        VC3Auslesung = VC3Auslesung & "<hr>"
        ' From here, runtime errors are skipped until the On Error GoTo 0 that follows the clock
        ' trim value. A null or badly formed time field therefore leaves the variable it feeds
        ' unchanged instead of stopping the report.
        On Error Resume Next

        Dim switch_This As Object

        ' PCTIMEZONE 1 is labelled MEZ and 2 is labelled MESZ. Any other number is printed as "UTC
        ' + n", and a null gives no label.
        If IsDBNull(RS.Fields("PCTIMEZONE").Value) Then
            sSource = ""
        Else
            switch_This = RS.Fields("PCTIMEZONE").Value

            If switch_This = 1 Then
                sSource = FLanguageUtils.GetItem(792, "MEZ", "")
            Else
                If switch_This = 2 Then
                    sSource = FLanguageUtils.GetItem(791, "MESZ", "")
                Else
                    sSource = "UTC + " & RS.Fields("PCTIMEZONE").Value
                End If
            End If
        End If


        On Error Resume Next

        VC3Auslesung = VC3Auslesung & "<table border='0' width='100%'>"

        VC3Auslesung = VC3Auslesung & "<tr>"
        ' This line uses the same character positions as the header, but takes 8 characters of
        ' time so that seconds are included.
        VC3Auslesung = VC3Auslesung & "<td width='50%'>" & FLanguageUtils.GetItem(930, "PC-Zeit: ", "") & "<b>" & Mid(RS.Fields("PCTIME").Value, 9, 2) & "." & Mid(RS.Fields("PCTIME").Value, 6, 2) & "." & Mid(RS.Fields("PCTIME").Value, 1, 4) & " " & Mid(RS.Fields("PCTIME").Value, 12, 8) & " " & sSource & "</b></td>"

        ' Sets the device clock's zone label and its time of day. A null TIMEZONEACTIVE prints
        ' GETTIME as stored, with no label.
        If IsDBNull(RS.Fields("TIMEZONEACTIVE").Value) Then
            sSource = ""
            sActiveTimeZone = RS.Fields("GETTIME").Value
        Else
            If RS.Fields("ACTIVETIMEZONE").Value = 1 Then
                sSource = FLanguageUtils.GetItem(791, "MESZ", "")
                ' Adds one hour to the device time of day and keeps only the fraction of a day, so
                ' the result wraps past midnight. For example, 23:30 plus 01:00 gives 00:30.
                sActiveTimeZone = Date.FromOADate((TimeValue(RS.Fields("GETTIME").Value).ToOADate() + TimeValue("01:00:00").ToOADate()) Mod 1.0)

            Else
                sSource = FLanguageUtils.GetItem(792, "MEZ", "")
                sActiveTimeZone = RS.Fields("GETTIME").Value
            End If

        End If

        On Error Resume Next
        ' When both fields are present, iPCTimeZone becomes DAYLIGHTOFFSET minus 14, with 1 more
        ' subtracted when ACTIVETIMEZONE is not 1. For example, an offset of 16 gives 2 in the
        ' first case and 1 in the second. If either field is null, iPCTimeZone keeps its default
        ' of 0.
        If IsDBNull(RS.Fields("DAYLIGHTOFFSET").Value) Or IsDBNull(RS.Fields("TIMEZONEACTIVE").Value) Then
        Else
            If RS.Fields("ACTIVETIMEZONE").Value = 1 Then
                iPCTimeZone = RS.Fields("DAYLIGHTOFFSET").Value - 14
            Else
                iPCTimeZone = RS.Fields("DAYLIGHTOFFSET").Value - 14 - 1
            End If

            ' The MEZ or MESZ label is kept only when DAYLIGHTOFFSET minus 14 equals 2. Otherwise
            ' it is replaced by "UTC + " and iPCTimeZone; for example, an offset of 15 with
            ' ACTIVETIMEZONE 0 prints "UTC + 0".
            If RS.Fields("DAYLIGHTOFFSET").Value - 14 <> 2 Then sSource = "UTC + " & iPCTimeZone
        End If

        VC3Auslesung = VC3Auslesung & "<td width='50%'>" & FLanguageUtils.GetItem(936, "VC-Zeit: ", "") & "<b>" & RS.Fields("GETDATE").Value & "  " &
        sActiveTimeZone & " " &
        sSource & "</b></td>"
        VC3Auslesung = VC3Auslesung & "</tr>"

        VC3Auslesung = VC3Auslesung & "<tr>"
        ' Moves the PC time onto the device's zone before the two clocks are compared. The shift
        ' in hours is iPCTimeZone minus the whole part of PCTIMEZONE; for example, 1 minus 2 moves
        ' PCTIME back one hour. A null field or a DAYLIGHTOFFSET of 0 leaves PCTIME unshifted.
        If IsDBNull(RS.Fields("DAYLIGHTOFFSET").Value) Or IsDBNull(RS.Fields("PCTIMEZONE").Value) Then
            dtPCTime = RS.Fields("PCTIME").Value
        Else
            If RS.Fields("DAYLIGHTOFFSET").Value = 0 Then
                dtPCTime = RS.Fields("PCTIME").Value
            Else
                dtPCTime = DateAdd(Microsoft.VisualBasic.DateInterval.Hour, iPCTimeZone - Int(CDbl(RS.Fields("PCTIMEZONE").Value)), RS.Fields("PCTIME").Value)
            End If
        End If
        On Error Resume Next
        If IsDate(RS.Fields("GETDATE").Value) Then


            ' The device date and time of day are joined and parsed, and the absolute difference
            ' to the PC time is split by integer division. For example, 90061 s gives 1 day
            ' (86400), then 3661 s gives 1 hour, then 61 s gives 1 minute and 1 second left over.
            TimeDiffReadToHere = Math.Abs(DateDiff(Microsoft.VisualBasic.DateInterval.Second, dtPCTime, CDate(RS.Fields("GETDATE").Value & " " & sActiveTimeZone)))
            DAYCHANGE_MIN = TimeDiffReadToHere \ 86400
            TimeDiffReadToHere = TimeDiffReadToHere - DAYCHANGE_MIN * 24 * 60 * 60
            DAYCHANGE_SEC = TimeDiffReadToHere \ 3600
            TimeDiffReadToHere = TimeDiffReadToHere - DAYCHANGE_SEC * 60 * 60
            TimediffMin = TimeDiffReadToHere \ 60
            TimeDiffReadToHere = TimeDiffReadToHere - TimediffMin * 60
        End If
        VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(938, "Differenz: ", "") & "<b>"
        ' Day, hour and minute parts are printed only when above zero, while seconds are always
        ' printed. A 61-second gap therefore shows as "1 Min 1 s", and an unparseable device date
        ' shows "0 s".
        If DAYCHANGE_MIN > 0 Then VC3Auslesung = VC3Auslesung & DAYCHANGE_MIN & FLanguageUtils.GetItem(939, " Tag(e) ", "")
        If DAYCHANGE_SEC > 0 Then VC3Auslesung = VC3Auslesung & DAYCHANGE_SEC & FLanguageUtils.GetItem(940, " Std ", "")
        If TimediffMin > 0 Then VC3Auslesung = VC3Auslesung & TimediffMin & FLanguageUtils.GetItem(941, " Min ", "")
        VC3Auslesung = VC3Auslesung & TimeDiffReadToHere & " s</b> </td>"

        On Error Resume Next
        ' sSource is cleared first so that, if CLOCKTRIM is null and the conversion below fails
        ' under Resume Next, the trim cell stays empty instead of showing the previous label.
        sSource = ""

        ' The value shown is 210 minus the stored CLOCKTRIM; for example, a stored 205 prints 5.
        sSource = 210 - CShort(RS.Fields("CLOCKTRIM").Value)
        ' Ends the error-skipping stretch; conversion errors after this point stop the function
        ' until the next On Error Resume Next.
        On Error GoTo 0

        VC3Auslesung = VC3Auslesung & "<td> " & FLanguageUtils.GetItem(943, "Uhr-Trimmwert: ", "") & "<b>" & sSource & "</b></td>"

        VC3Auslesung = VC3Auslesung & "</tr>"

        VC3Auslesung = VC3Auslesung & "<tr>"
        ' Time zone switching counts as active for a TIMEZONEACTIVE of 1 or 255. "00.00.1980"
        ' marks a switch point that is not set. When both dates carry that marker, a single
        ' "Gesetzlich" cell is shown. Otherwise each point shows its date or "nicht gesetzt".
        If Not IsDBNull(RS.Fields("TIMEZONEACTIVE").Value) AndAlso (RS.Fields("TIMEZONEACTIVE").Value = 1 Or RS.Fields("TIMEZONEACTIVE").Value = 255) Then
            sSource = "Aktiv"
            If RS.Fields("TIMEZONEDATE1").Value <> "00.00.1980" Or RS.Fields("TIMEZONEDATE2").Value <> "00.00.1980" Then
                If RS.Fields("TIMEZONEDATE1").Value <> "00.00.1980" Then
                    sActiveTimeZone = "<td>" & FLanguageUtils.GetItem(796, "Schaltpunkt 1", "") & ": <b>" & RS.Fields("TIMEZONEDATE1").Value & "</b></td>"
                Else
                    sActiveTimeZone = "<td>" & FLanguageUtils.GetItem(796, "Schaltpunkt 1", "") & ": <b>" & FLanguageUtils.GetItem(956, "nicht gesetzt", "") & "</b></td>"
                End If
                If RS.Fields("TIMEZONEDATE2").Value <> "00.00.1980" Then
                    sActiveTimeZone = sActiveTimeZone & "<td>" & FLanguageUtils.GetItem(795, "Schaltpunkt 2", "") & ": <b>" & RS.Fields("TIMEZONEDATE2").Value & "</b></td>"
                Else
                    sActiveTimeZone = sActiveTimeZone & "<td>" & FLanguageUtils.GetItem(795, "Schaltpunkt 2", "") & ": <b> " & FLanguageUtils.GetItem(956, "nicht gesetzt", "") & "</b></td>"
                End If
            Else
                sActiveTimeZone = "<td width='22%'>" & FLanguageUtils.GetItem(4117, "Schaltpunkte:", "") & " <b>" & FLanguageUtils.GetItem(948, "Gesetzlich", "") & "</b></td>"
            End If
        Else
            sSource = FLanguageUtils.GetItem(949, "Aus", "")
            sActiveTimeZone = ""
        End If
        VC3Auslesung = VC3Auslesung & "<td width='23%'>" & FLanguageUtils.GetItem(951, "Zeitzonenumschaltung:", "") & " <b>" & sSource & sActiveTimeZone & "</b></td>"

        VC3Auslesung = VC3Auslesung & "</tr>"

        VC3Auslesung = VC3Auslesung & "</table>"

        VC3Auslesung = VC3Auslesung & "<hr>"

        VC3Auslesung = VC3Auslesung & "<table border='0' width='100%'>"

        VC3Auslesung = VC3Auslesung & "<tr>"
        VC3Auslesung = VC3Auslesung & "<td width='45%'>" & FLanguageUtils.GetItem(968, "Kundennummer:", "") & " <b>" & GetFieldValueAsString(RS, "CUSTOMERCODE", "") & "</b></td>"
        VC3Auslesung = VC3Auslesung & "<td width='55%'>" & FLanguageUtils.GetItem(970, "Messstelle:", "") & " <b>" & GetFieldValueAsString(RS, "MEASUREPLACE", "") & "</b></td>"
        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "<tr>"
        VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(974, "VV-Tarifnummer:", "") & " <b>" & GetFieldValueAsString(RS, "VVOSCALENUMBER", "") & "</b></td>"
        ' VVOCUSTOMERNUMBER is cut into characters 1-2, 3-8, 9-13 and 14-33 and joined with
        ' dashes. For example, "AB123456CDEFGH" prints as "AB-123456-CDEFG-H". The question-mark
        ' fallbacks fill the first three parts when the field is empty.
        VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(976, "VV-Mbez.:", "") & " <b>" & Mid(GetFieldValueAsString(RS, "VVOCUSTOMERNUMBER", "???????"), 1, 2) & "-" & Mid(GetFieldValueAsString(RS, "VVOCUSTOMERNUMBER", "???????"), 3, 6) & "-" & Mid(GetFieldValueAsString(RS, "VVOCUSTOMERNUMBER", "????????????????"), 9, 5) & "-" & Mid(GetFieldValueAsString(RS, "VVOCUSTOMERNUMBER", ""), 14, 20) & "</b></td>"
        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "<tr>"
        VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(980, "Baudatum:", "") & " <b>" & GetFieldValueAsString(RS, "FACTORYYEAR", "") & "</b></td>"
        ' VC2 / VC3
        VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(601, "Firmware:", "") & " <b>" & Mid(GetFieldValueAsString(RS, "FIRMWARE", ""), 1, 11) & " # " & GetFieldValueAsString(RS, "ROMCHECK", "") & "</b></td>"
        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "<tr>"
        ' Hex converts the stored decimal text to hexadecimal before display; for example, "255"
        ' prints as "FF".
        VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(986, "Typenschlüssel:", "") & " <b>" & Hex(GetFieldValueAsString(RS, "VC2CODE", "")) & "</b></td>"
        VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(988, "Platinen-Nummer:", "") & " <b>" & GetFieldValueAsString(RS, "BOARDNUMBER", "") & "</b></td>"
        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "</table>"

        VC3Auslesung = VC3Auslesung & "<hr>"

        VC3Auslesung = VC3Auslesung & "<table border='0' width='100%'>"
        VC3Auslesung = VC3Auslesung & "<tr>"
        VC3Auslesung = VC3Auslesung & "<td width='10%'></td>"
        VC3Auslesung = VC3Auslesung & "<td width='10%'>" & FLanguageUtils.GetItem(6459, "Sensor-Nr.", "") & ": </td>"
        VC3Auslesung = VC3Auslesung & "<td width='10%'>" & FLanguageUtils.GetItem(6460, "Messbereich", "") & ": </td>"
        VC3Auslesung = VC3Auslesung & "<td width='10%'>" & FLanguageUtils.GetItem(6461, "Basiswert", "") & ": </td>"
        VC3Auslesung = VC3Auslesung & "<td width='10%'>" & FLanguageUtils.GetItem(3469, "Ersatzwert", "") & ": </td>"
        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "<tr>"
        VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(1210, "Druck", "") & "</td>"
        VC3Auslesung = VC3Auslesung & "<td><b>" & GetFieldValueAsString(RS, "PSENSID", "") & "</b></td>"
        ' PRANGE below 8 takes the printed range limits from entry 0 and entry 1 of the matching
        ' gcVCPC.aPRange row. Any higher index prints the device's own PMIN and PMAX instead.
        Dim s As Object = CShort(RS.Fields("PRANGE").Value)

        If s < 8 Then
            sSource = gcVCPC.aPRange(s)(0)
            sActiveTimeZone = gcVCPC.aPRange(s)(1)
        Else
            sSource = GetFieldValueAsString(RS, "PMIN", "")
            sActiveTimeZone = GetFieldValueAsString(RS, "PMAX", "")
        End If
        VC3Auslesung = VC3Auslesung & "<td><b>" & sSource & " - " & sActiveTimeZone & "</b> bar abs</td>"
        VC3Auslesung = VC3Auslesung & "<td><b>" & RS.Fields("PNORM").Value & "</b> bar abs </td>"
        ' The substitute pressure is always printed with five decimals, for example 1.01325 as
        ' "1.01325".
        VC3Auslesung = VC3Auslesung & "<td><b>" & CDbl(RS.Fields("PERRORBREPLACE").Value).ToString("0.00000") & "</b> bar abs </td>"

        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "<tr>"
        VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(1769, "Temperatur", "") & "</td>" & vbCrLf
        VC3Auslesung = VC3Auslesung & "<td><b>" & GetFieldValueAsString(RS, "TSENSID", "") & "</b></td>"

        ' TRANGE below 5 uses the aTRange table. A higher index converts the device's TMIN and
        ' TMAX from kelvin to °C by subtracting 273.15; for example, 253.15 becomes -20.
        s = CShort(RS.Fields("TRANGE").Value)

        If s < 5 Then
            sSource = gcVCPC.aTRange(s)(0)
            sActiveTimeZone = gcVCPC.aTRange(s)(1)
        Else
            ' array overflow Error

            On Error Resume Next
            ' Errors are skipped here so that a null TMIN or TMAX does not stop the report.
            sSource = RS.Fields("TMIN").Value - 273.15
            sActiveTimeZone = RS.Fields("TMAX").Value - 273.15
            On Error GoTo 0
        End If

        VC3Auslesung = VC3Auslesung & "<td><b>" & sSource & " - " & sActiveTimeZone & "</b> °C</td>"

        VC3Auslesung = VC3Auslesung & "<td><b>" & RS.Fields("TNORM").Value & "</b> K </td>"
        VC3Auslesung = VC3Auslesung & "<td><b>" & RS.Fields("TERRORBREPLACE").Value & "</b> K </td>"

        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "</table>"

        VC3Auslesung = VC3Auslesung & "<hr>"

        ' One encoder read-rate index serves both the Vb and Vref encoder rows below; it indexes
        ' EncoderAccessRates.
        idle = RS.Fields("ENCODERACCESSRATE").Value

        VC3Auslesung = VC3Auslesung & "<table border='0' width='100%'>"
        ' The input type index picks the type name from InputTypes. A type below 2 is printed as a
        ' pulse input; any other type is printed as an encoder with timeout, read rate and Qmax.
        s = CShort(RS.Fields("INPUTTYPEVB").Value)

        sActiveTimeZone = InputTypes(s)

        If s < 2 Then
            ' 19.08.2009       Problem by MBUS (NewKind of Digital-Modul With Auto-CableDedection...)
            s = CShort(RS.Fields("IMPULSIONVALUEVB").Value) + 1

            sSource = basSystem.ConvertDecimalSeparator(ChannelSettings.sInputImpulsionValue(s))
            rundung = gcVCPC.aCounterTyp(s)
            ' The debounce time is stored in tens of milliseconds; for example, a stored 5 prints
            ' 50 ms.
            TimeZone = CShort(RS.Fields("VBDEBOUNCETIME").Value) * 10          'Entprellzeit x10 für die aufbereitung der Values in Millisekunden
            VC3Auslesung = VC3Auslesung & "<tr>" & "<td width='12%'><b>" & "Vb" & "</b></td>" & "<td width='16%'><b>" & sActiveTimeZone & "</b></td>" & "<td width='22%'>" & "1 imp = <b>" & sSource & "</b> m3" & "</td>" & "<td width='22%'>" & FLanguageUtils.GetItem(6439, "Entprellzeit", "") & ": <b>" & TimeZone & "</b> ms " & "</td>" & "<td width='29%'>" & FLanguageUtils.GetItem(6475, "bis G", "") & " </b>" & rundung & "</b></td></tr>"
        Else
            VC3Auslesung = VC3Auslesung & "<tr>" & "<td width='12%'><b>" & "Vb" & "</b></td>" & "<td width='16%'><b>" & sActiveTimeZone & "</b></td>" & "<td width='22%'>" & "Timeout:" & "<b> " & RS.Fields("VBENCTIMEOUT").Value & " </b>s</td>" & "<td width='22%'>" & FLanguageUtils.GetItem(6479, "Leserate", "") + ": <b>" & basConstants.EncoderAccessRates(idle) & "</b> s</td>" & "<td width='29%'>Qmax: <b>" & RS.Fields("QMAXVB").Value & "</b> m3/h</td></tr>"
        End If
        ' Vref follows the same pulse-or-encoder split and the same table offsets as Vb, using the
        ' Vref fields and the shared read rate.
        s = CShort(RS.Fields("INPUTTYPEVREF").Value)
        sActiveTimeZone = InputTypes(s)

        If s < 2 Then
            s = CShort(RS.Fields("IMPULSIONVALUEVREF").Value) + 1
            sSource = basSystem.ConvertDecimalSeparator(ChannelSettings.sInputImpulsionValue(s))
            rundung = gcVCPC.aCounterTyp(s)
            TimeZone = CShort(RS.Fields("VREFDEBOUNCETIME").Value) * 10          'Entprellzeit x10 für die aufbereitung der Values in Millisekunden
            VC3Auslesung = VC3Auslesung & "<tr>" & "<td width='12%'><b>" & FLanguageUtils.GetItem(211, "Vref", "") & "</b></td>" & "<td width='16%'><b>" & sActiveTimeZone & "</b></td>" & "<td width='22%'>" & "1 imp = <b>" & sSource & "</b> m3" & "</td>" & "<td width='22%'>" & FLanguageUtils.GetItem(6439, "Entprellzeit", "") & ": <b>" & TimeZone & "</b> ms " & "</td>" & "<td width='29%'>" & FLanguageUtils.GetItem(6475, "bis G", "") & " </b>" & rundung & "</b></td></tr>"
        Else
            VC3Auslesung = VC3Auslesung & "<tr>" & "<td width='12%'><b>" & FLanguageUtils.GetItem(211, "Vref", "") & "</b></td>" & "<td width='16%'><b>" & sActiveTimeZone & "</b></td>" & "<td width='22%'>" & "Timeout:" & "<b> " & RS.Fields("VREFENCTIMEOUT").Value & " </b>s</td>" & "<td width='22%'>" & FLanguageUtils.GetItem(6479, "Leserate", "") & ": <b>" & EncoderAccessRates(idle) & "</b> s</td>" & "<td width='29%'>" & "Qmax:" & " <b>" & RS.Fields("QMAXVREF").Value & "</b> m3/h</td></tr>"
        End If
        VC3Auslesung = VC3Auslesung & "</table>"
        VC3Auslesung = VC3Auslesung & "<hr>"
        ' GetVCCode decodes the type code once; the flags read from VcCode below all come from
        ' this single call.
        VcCode = basCommProt.GetVCCode(RS.Fields("VC2CODE").Value)

        ' The GERG cell combines two flags as "built in / active", for example "Eingebaut / aktiv"
        ' or "Nicht eingebaut / Nicht aktiv".
        If VcCode.fGERGIsBuildIn Then
            sSource = FLanguageUtils.GetItem(1040, "Eingebaut", "")
        Else
            sSource = FLanguageUtils.GetItem(1041, "Nicht eingebaut", "")
        End If
        If VcCode.fGERGIsUsed Then
            sActiveTimeZone = "aktiv"
        Else
            sActiveTimeZone = FLanguageUtils.GetItem(1043, "Nicht aktiv", "")
        End If
        VC3Auslesung = VC3Auslesung & "<table border='0' width='100%'>"
        VC3Auslesung = VC3Auslesung & "<tr>"
        VC3Auslesung = VC3Auslesung & "<td width='28%'>" & FLanguageUtils.GetItem(1046, "K-Faktor (gemäß TRG9):", "") & " </td>"
        VC3Auslesung = VC3Auslesung & "<td width='42%'>" & "S-GERG-88:" & " <b>" & sSource & " / " & sActiveTimeZone & "</b></td>"
        VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(6494, "Ersatzwert: K = ", "") & "<b>" & CDbl(RS.Fields("KDEFAULTVALUE").Value).ToString("0.00000") & "</b> </td>"
        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "</table>"

        VC3Auslesung = VC3Auslesung & "<table border='0' width='100%'>"
        VC3Auslesung = VC3Auslesung & "<tr>"
        ' Calorific value, standard density, CO2 and H2 are printed as stored, with an empty
        ' string for a missing field.
        VC3Auslesung = VC3Auslesung & "<td width='28%'>" & "Ho,n:" & " <b>" & GetFieldValueAsString(RS, "HON", "") & "</b> kWh/m3</td>"
        VC3Auslesung = VC3Auslesung & "<td width='28%'>" & "rho,n:" & " <b>" & GetFieldValueAsString(RS, "RHON", "") & "</b> kg/m3</td>"
        VC3Auslesung = VC3Auslesung & "<td width='24%'>" & "CO2:" & " <b>" & GetFieldValueAsString(RS, "CO2", "") & "</b> %mol</td>"
        VC3Auslesung = VC3Auslesung & "<td width='20%'>" & "H2:" & " <b>" & GetFieldValueAsString(RS, "H2", "") & "</b> %mol</td>"
        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "<tr>"

        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "</table>"
        VC3Auslesung = VC3Auslesung & "<hr>"

        VC3Auslesung = VC3Auslesung & "<table border='0' width='100%'>"
        VC3Auslesung = VC3Auslesung & "<tr>"
        VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(1071, "Impuls-Ausgänge:", "") & " </td>"
        VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(6495, "Impulswert", "") & "</td>"
        VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(6130, "Ein-Dauer", "") & "</td>"
        VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(6497, "Aus-Dauer", "") & "</td>"
        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "<tr>"
        ' Each of the four pulse outputs follows the same rules. Function code 8 or 9 shows
        ' ALARMMASK when it is above 0, or "----" otherwise. Any other code shows the pulse value
        ' from sOutputImpulsionValue at the stored index plus 1, in kWh for code 10 and above and
        ' in m3 below that.
        a_xT = RS.Fields("IMPULSIONFUNCTIONPORT1").Value
        VC3Auslesung = VC3Auslesung & "<td>" & "IA1:" & " <b>" & sKindofImp(a_xT) & "</b> "
        VC3Auslesung = VC3Auslesung & "</td>"

        If a_xT = 8 Or a_xT = 9 Then
            If RS.Fields("ALARMMASK").Value > 0 Then
                VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(7569, "Maske", "") & ": <b>" & RS.Fields("ALARMMASK").Value & "</b></td>"
            Else
                VC3Auslesung = VC3Auslesung & "<td> ---- </td>"
            End If
        Else
            s = CShort(RS.Fields("IMPULSIONVALUEPORT1").Value) + 1
            sSource = basSystem.ConvertDecimalSeparator(ChannelSettings.sOutputImpulsionValue(s))

            If a_xT >= 10 Then
                VC3Auslesung = VC3Auslesung & "<td>" & " 1 imp = <b>" & sSource & "</b> kWh</td>"
            Else
                VC3Auslesung = VC3Auslesung & "<td>" & " 1 imp = <b>" & sSource & "</b> m3</td>"
            End If
        End If

        ' Cleared so that the unit suffix written after each on and off time is empty for all four
        ' outputs.
        sActiveTimeZone = ""
        ' Dreiecknotation statt gleich statt nicht gleich
        sSource = CShort(RS.Fields("IMPULSIONONTIMEPORT1").Value) * 10
        If sSource = "0" Then sSource = "50"
        VC3Auslesung = VC3Auslesung & "<td><b>" & sSource & "</b> ms " & sActiveTimeZone & "</td>"
        sSource = CShort(RS.Fields("IMPULSIONOFFTIMEPORT1").Value) * 10
        If sSource = "0" Then sSource = "40"

        VC3Auslesung = VC3Auslesung & "<td><b>" & "&gt;&nbsp;" & sSource & "</b> ms " & sActiveTimeZone & "</td>"

        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "<tr>"
        ' Output 2 repeats the output 1 logic. The function code is converted with CShort at each
        ' use instead of being kept in a variable.
        VC3Auslesung = VC3Auslesung & "<td>" & "IA2:" & " <b>" & sKindofImp(CShort(RS.Fields("IMPULSIONFUNCTIONPORT2").Value)) & "</b></td>"

        If CShort(RS.Fields("IMPULSIONFUNCTIONPORT2").Value) = 8 Or CShort(RS.Fields("IMPULSIONFUNCTIONPORT2").Value) = 9 Then
            If RS.Fields("ALARMMASK").Value > 0 Then
                VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(7569, "Maske", "") & ": <b>" & RS.Fields("ALARMMASK").Value & "</b></td>"
            Else
                VC3Auslesung = VC3Auslesung & "<td> ---- </td>"
            End If
        Else
            s = CShort(RS.Fields("IMPULSIONVALUEPORT2").Value) + 1
            sSource = basSystem.ConvertDecimalSeparator(ChannelSettings.sOutputImpulsionValue(s))

            If CShort(RS.Fields("IMPULSIONFUNCTIONPORT2").Value) >= 10 Then
                VC3Auslesung = VC3Auslesung & "<td>" & " 1 imp = <b>" & sSource & "</b> kWh</td>"
            Else
                VC3Auslesung = VC3Auslesung & "<td>" & " 1 imp = <b>" & sSource & "</b> m3</td>"
            End If
        End If

        sSource = CShort(RS.Fields("IMPULSIONONTIMEPORT2").Value) * 10
        If sSource = "0" Then sSource = "50"

        VC3Auslesung = VC3Auslesung & "<td><b>" & sSource & "</b> ms " & sActiveTimeZone & "</td>"

        sSource = CShort(RS.Fields("IMPULSIONOFFTIMEPORT2").Value) * 10
        If sSource = "0" Then sSource = "40"

        VC3Auslesung = VC3Auslesung & "<td><b>" & "&gt;&nbsp;" & sSource & "</b> ms " & sActiveTimeZone & "</td>"

        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "<tr>"
        ' Output 3, with the same rules as the outputs above.
        VC3Auslesung = VC3Auslesung & "<td>" & "IA3:" & " <b>" & sKindofImp(CShort(RS.Fields("IMPULSIONFUNCTIONPORT3").Value)) & "</b></td>"

        If CShort(RS.Fields("IMPULSIONFUNCTIONPORT3").Value) = 8 Or CShort(RS.Fields("IMPULSIONFUNCTIONPORT3").Value) = 9 Then
            If RS.Fields("ALARMMASK").Value > 0 Then
                VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(7569, "Maske", "") & ": <b>" & RS.Fields("ALARMMASK").Value & "</b></td>"
            Else
                VC3Auslesung = VC3Auslesung & "<td> ---- </td>"
            End If
        Else
            s = CShort(RS.Fields("IMPULSIONVALUEPORT3").Value) + 1
            sSource = basSystem.ConvertDecimalSeparator(ChannelSettings.sOutputImpulsionValue(s))

            If CShort(RS.Fields("IMPULSIONFUNCTIONPORT3").Value) >= 10 Then
                VC3Auslesung = VC3Auslesung & "<td>" & " 1 imp = <b>" & sSource & "</b> kWh</td>"
            Else
                VC3Auslesung = VC3Auslesung & "<td>" & " 1 imp = <b>" & sSource & "</b> m3</td>"
            End If
        End If

        sSource = CShort(RS.Fields("IMPULSIONONTIMEPORT3").Value) * 10
        If sSource = "0" Then sSource = "50"

        VC3Auslesung = VC3Auslesung & "<td><b>" & sSource & "</b> ms " & sActiveTimeZone & "</td>"

        sSource = CShort(RS.Fields("IMPULSIONOFFTIMEPORT3").Value) * 10
        If sSource = "0" Then sSource = "40"

        VC3Auslesung = VC3Auslesung & "<td><b>" & "&gt;&nbsp;" & sSource & "</b> ms " & sActiveTimeZone & "</td>"

        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "<tr>"
        ' Output 4, with the same rules as the outputs above.
        VC3Auslesung = VC3Auslesung & "<td>" & "IA4:" & " <b>" & sKindofImp(CShort(RS.Fields("IMPULSIONFUNCTIONPORT4").Value)) & "</b></td>"

        If CShort(RS.Fields("IMPULSIONFUNCTIONPORT4").Value) = 8 Or CShort(RS.Fields("IMPULSIONFUNCTIONPORT4").Value) = 9 Then
            If RS.Fields("ALARMMASK").Value > 0 Then
                VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(7569, "Maske", "") & ": <b>" & RS.Fields("ALARMMASK").Value & "</b></td>"
            Else
                VC3Auslesung = VC3Auslesung & "<td> ---- </td>"
            End If
        Else
            s = CShort(RS.Fields("IMPULSIONVALUEPORT4").Value) + 1
            sSource = basSystem.ConvertDecimalSeparator(ChannelSettings.sOutputImpulsionValue(s))

            If CShort(RS.Fields("IMPULSIONFUNCTIONPORT4").Value) >= 10 Then
                VC3Auslesung = VC3Auslesung & "<td>" & " 1 imp = <b>" & sSource & "</b> kWh</td>"
            Else
                VC3Auslesung = VC3Auslesung & "<td>" & " 1 imp = <b>" & sSource & "</b> m3</td>"
            End If
        End If

        sSource = CShort(RS.Fields("IMPULSIONONTIMEPORT4").Value) * 10
        If sSource = "0" Then sSource = "50"

        VC3Auslesung = VC3Auslesung & "<td><b>" & sSource & "</b> ms " & sActiveTimeZone & "</td>"

        sSource = CShort(RS.Fields("IMPULSIONOFFTIMEPORT4").Value) * 10
        If sSource = "0" Then sSource = "40"

        VC3Auslesung = VC3Auslesung & "<td><b>" & "&gt;&nbsp;" & sSource & "</b> ms " & sActiveTimeZone & "</td>"
        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "</table>"

        VC3Auslesung = VC3Auslesung & "<hr>"

        VC3Auslesung = VC3Auslesung & "<table border='0' width='100%'>"
        VC3Auslesung = VC3Auslesung & "<tr>"
        ' Each baud rate index is read under Resume Next. A failed conversion or a stored 0 falls
        ' back to gVCPCState.iIndexBaudrate plus 1, and the index then picks the text from
        ' ComSettings.sBaudrate. Every On Error statement resets Err, so one field's failure does
        ' not carry over into the next test.
        On Error Resume Next
        s = CShort(RS.Fields("TTLBAUDRATE").Value)
        If Err.Number > 0 Or s = 0 Then
            'Werden jetzt erhalten für TTL-Rechner
            s = gVCPCState.iIndexBaudrate + 1
        End If
        On Error GoTo 0
        sSource = ComSettings.sBaudrate(s)
        VC3Auslesung = VC3Auslesung & "<td width='38%'> " & FLanguageUtils.GetItem(1879, "Schnittstellen", "") & ":  " & " TTL: <b>" & sSource & "</b> Baud</td>"

        On Error Resume Next
        ' The CL interface uses the same fallback rule as TTL.
        s = CShort(RS.Fields("CLBAUDRATE").Value)
        If Err.Number > 0 Or s = 0 Then
            'Werden jetzt erhalten für TTL-Rechner
            s = gVCPCState.iIndexBaudrate + 1
        End If
        On Error GoTo 0
        sSource = ComSettings.sBaudrate(s)
        VC3Auslesung = VC3Auslesung & "<td width='31%'> CL: <b>" & sSource & "</b> Baud</td>"

        On Error Resume Next
        ' The IR interface uses the same fallback rule as TTL.
        s = CShort(RS.Fields("BAUDRATE").Value)
        If Err.Number > 0 Or s = 0 Then
            'Werden jetzt erhalten für TTL-Rechner
            s = gVCPCState.iIndexBaudrate + 1
        End If
        On Error GoTo 0
        sSource = ComSettings.sBaudrate(s)
        VC3Auslesung = VC3Auslesung & "<td width='31%'> IR: <b>" & sSource & "</b> Baud</td>"
        VC3Auslesung = VC3Auslesung & "</tr>"

        ' The IEC mode reads "fix" or "var" from the decoded type code.
        If VcCode.fIECfix Then
            sSource = FLanguageUtils.GetItem(1082, "fix", "")
        Else
            sSource = FLanguageUtils.GetItem(1084, "var", "")
        End If

        VC3Auslesung = VC3Auslesung & "<td> " & FLanguageUtils.GetItem(1128, "IEC-Modus:", "") & " <b>" & sSource & "</b> </td>"

        On Error Resume Next
        ' The IEC password cell is added only when IECPWACTIVE converts without error. A value of
        ' 1 reads as active and any other value as off; when the field fails, the cell is left out
        ' altogether.
        s = CShort(RS.Fields("IECPWACTIVE").Value)
        If Err.Number = 0 Then
            If s = 1 Then   ' Aktiv
                sSource = FLanguageUtils.GetItem(1042, "Aktiv", "")
            Else
                sSource = FLanguageUtils.GetItem(949, "Aus", "")
            End If
            VC3Auslesung = VC3Auslesung & "<td colspan=1> " & FLanguageUtils.GetItem(6985, "IEC-Passwort", "") & ": <b>" & sSource & "</b> </td>"
        End If
        On Error GoTo 0

        ' Both gas computer flags give "Normal", only the second gives "DSfG", only the first
        ' gives "Analog", and neither gives "Aus".
        If (VcCode.fGSRI And VcCode.fGSRII) Then
            sSource = FLanguageUtils.GetItem(1131, "Normal", "")  ' Normal
        Else
            If VcCode.fGSRII Then
                sSource = "DSfG"
            Else
                If VcCode.fGSRI Then
                    sSource = FLanguageUtils.GetItem(1133, "Analog", "")  ' Analog
                Else
                    sSource = FLanguageUtils.GetItem(949, "Aus", "")  ' Aus
                End If
            End If
        End If
        VC3Auslesung = VC3Auslesung & "<td colspan=1> " & FLanguageUtils.GetItem(1134, "Gasrechner-Modus:", "") & " <b>" & sSource & "</b> </td>"

        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "</table>"

        VC3Auslesung = VC3Auslesung & "<hr>"

        ' For a built-in measurement store the text is put together as calibration, then
        ' "eingebaut", then activity; for example, "eichpflichtig eingebaut und aktiv". Without
        ' one, only "Nicht eingebaut" is printed.
        If VcCode.fMWSIsBuildIn Then
            sSource = FLanguageUtils.GetItem(1139, " eingebaut", "")
            If VcCode.fMWSIsCalibrated Then
                sActiveTimeZone = FLanguageUtils.GetItem(1135, "eichpflichtig", "")
            Else
                sActiveTimeZone = FLanguageUtils.GetItem(1141, "ungeeicht", "")
            End If
            If VcCode.fMWSIsUsed Then
                rundung = FLanguageUtils.GetItem(1142, " und aktiv", "")
            Else
                rundung = FLanguageUtils.GetItem(1143, ", nicht aktiviert", "")
            End If
        Else
            sSource = FLanguageUtils.GetItem(1041, "Nicht eingebaut", "")
            sActiveTimeZone = ""
            rundung = ""
        End If
        VC3Auslesung = VC3Auslesung & "<table border='0' width='100%'>"
        VC3Auslesung = VC3Auslesung & "<tr>"
        VC3Auslesung = VC3Auslesung & "<td colspan='2'> " & FLanguageUtils.GetItem(1147, "Messwertspeicher MWS", "") & ": <b>" & sActiveTimeZone & sSource & rundung & "</b></td>"
        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "</table>"

        VC3Auslesung = VC3Auslesung & "<table border='0' width='100%'>"
        VC3Auslesung = VC3Auslesung & "<tr>"
        ' Each clock cell is preset to "n/a", so a MaxPulse lookup that fails under Resume Next
        ' leaves "n/a" in that cell.
        sSource = "n/a"
        On Error Resume Next
        sSource = MaxPulse(CShort(RS.Fields("MP1").Value))
        VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(1153, "Maximumtakt MP1:", "") & " <b>" & sSource & "</b></td>"
        sSource = "n/a"
        sSource = MaxPulse(CShort(RS.Fields("MP2").Value))

        On Error GoTo 0
        VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(1155, "Lastprofiltakt MP2:", "") & " <b>" & sSource & "</b></td>"
        ' A leading zero is added to the day-change hour before it is passed to DotRight with
        ' width 2.
        VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(1157, "Tageswechsel", "") & ": <b>" & DotRight("0" & GetFieldValueAsString(RS, "DAYCHANGE", ""), 2) & "</b> " & FLanguageUtils.GetItem(1158, "Uhr", "") & "</td>"
        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "</table>"

        VC3Auslesung = VC3Auslesung & "<hr>"

        ' LEADINGZEROS above 15 means leading zeros are on, and the digit count is the value minus
        ' 16. That count of zeros, followed by ".000", becomes the format for every register
        ' below. For example, 24 gives 8 digits and "00000000.000". Values up to 15 use "0.000"
        ' and print the value itself as the digit count.
        s = CShort(RS.Fields("LEADINGZEROS").Value)
        If s > 15 Then
            sSource = FLanguageUtils.GetItem(1162, "Ja", "")
            s = s - 16
            sRst = "" & New String("0"c, s) & ".000"
        Else
            sSource = FLanguageUtils.GetItem(1163, "Nein", "")
            sRst = "0.000"
        End If
        VC3Auslesung = VC3Auslesung & "<table border='0' width='100%'>" & "<tr>" & "<td>" & FLanguageUtils.GetItem(1191, "Vorkomma-Stellen:", "") & " <b>" & s & "</b></td>" & "<td>" & FLanguageUtils.GetItem(1193, "Führende Nullen", "") & ": <b>" & sSource & "</b></td>"
        rundung = ""
        ' A positive Vb difference threshold is printed in m3. When ALARMMASK is positive but its
        ' bit &H10 is clear, "(Inaktiv)" is appended. A threshold of 0 or less prints "Nicht
        ' aktiv".
        If RS.Fields("THRESHOLDVBALARM").Value > 0 Then
            sSource = RS.Fields("THRESHOLDVBALARM").Value
            sActiveTimeZone = "m3"
            If RS.Fields("ALARMMASK").Value > 0 Then
                If (RS.Fields("ALARMMASK").Value And CDbl(&H10)) = 0 Then
                    rundung = FLanguageUtils.GetItem(7611, "(Inaktiv)", "")
                End If
            End If
        Else
            sSource = FLanguageUtils.GetItem(1043, "Nicht aktiv", "")
            sActiveTimeZone = ""
        End If

        VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(1196, "Alarm bei VbDiffMax:", "") & " <b>" & sSource & "</b> " & sActiveTimeZone & " <b>" & rundung & "</b></td>"
        VC3Auslesung = VC3Auslesung & "</tr>"
        If VcCode.fVBIsGoingOnDisturbation Then
            sSource = FLanguageUtils.GetItem(1199, " läuft bei Störung weiter", "")
        Else
            sSource = FLanguageUtils.GetItem(1200, " bleibt bei Störung stehen", "")
        End If
        VC3Auslesung = VC3Auslesung & "<tr>" & "<td colspan='2'>" & FLanguageUtils.GetItem(1202, "Zählwerk Vb", "") & ":" & "<b>" & sSource & "</b></td>"
        ' Auf Disturbation prüfen
        For iBit = 7 To 7
            DisturbeSet = DisturbeSet Or (basCommProt.mclIsBitTrue(CInt(RS.Fields("DISTURBATIONSTATE").Value), iBit) And basCommProt.mclIsBitTrue(CInt(RS.Fields("ALARMMASK").Value), iBit))
        Next iBit
        If DisturbeSet Then
            sSource = FLanguageUtils.GetItem(1587, "Störung aktiv", "")
        Else
            sSource = FLanguageUtils.GetItem(7699, "Keine Störung", "")
        End If
        VC3Auslesung = VC3Auslesung & "<td colspan='2'><b>" & sSource & "</b></td>"
        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "</table>"

        VC3Auslesung = VC3Auslesung & "<table border='0' width='100%'>"
        VC3Auslesung = VC3Auslesung & "<tr>"
        VC3Auslesung = VC3Auslesung & "<td width='13%'><u>" & FLanguageUtils.GetItem(759, "Kanal", "") & "</u> </td>"
        VC3Auslesung = VC3Auslesung & "<td width='29%' align='right'>" & FLanguageUtils.GetItem(1173, "Hauptzählwerk", "") & "</td>"
        VC3Auslesung = VC3Auslesung & "<td width='29%' align='right'>" & FLanguageUtils.GetItem(1182, "Störmengenzählwerk", "") & "</td>"
        VC3Auslesung = VC3Auslesung & "<td width='29%' align='right'>" & "V-Org" & "</td>"
        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "<tr>"
        VC3Auslesung = VC3Auslesung & "<td>" & "Vn" & "</td>"
        ' Register values are stored in thousandths and divided by 1000 before formatting with the
        ' pattern built above. For example, VN 12345678 with 8 digits prints "00012345.678".
        VC3Auslesung = VC3Auslesung & "<td align='right'><b>" & (CDbl(RS.Fields("VN").Value) / 1000).ToString(sRst) & "</b> m3</td>"
        VC3Auslesung = VC3Auslesung & "<td align='right'><b>" & (CDbl(RS.Fields("VNST").Value) / 1000).ToString(sRst) & "</b> m3</td>"
        VC3Auslesung = VC3Auslesung & "<td align='right'>" & "---" & "</td>"
        VC3Auslesung = VC3Auslesung & "</tr>"
        ' The original Vb count (V-Org) is shown only for input type 2; every other type prints
        ' "---".
        Select Case CShort(RS.Fields("INPUTTYPEVB").Value)
            Case 2
                sSource = "<b>" & (CDbl(RS.Fields("VBORG").Value) / 1000).ToString(sRst) & "</b> m3"
            Case Else
                sSource = "---"
        End Select
        VC3Auslesung = VC3Auslesung & "<tr>"
        VC3Auslesung = VC3Auslesung & "<td>" & "Vb" & "</td>"
        VC3Auslesung = VC3Auslesung & "<td align='right'><b>" & (CDbl(RS.Fields("VB").Value) / 1000).ToString(sRst) & "</b> m3</td>"
        VC3Auslesung = VC3Auslesung & "<td align='right'><b>" & (CDbl(RS.Fields("VBST").Value) / 1000).ToString(sRst) & "</b> m3</td>"
        VC3Auslesung = VC3Auslesung & "<td align='right'>" & sSource & "</td>"
        VC3Auslesung = VC3Auslesung & "</tr>"

        ' The same V-Org rule applies to Vref, using its own input type.
        Select Case CShort(RS.Fields("INPUTTYPEVREF").Value)
            Case 2
                sSource = "<b>" & (CDbl(RS.Fields("VREFORG").Value) / 1000).ToString(sRst) & "</b> m3"
            Case Else
                sSource = "---"
        End Select
        VC3Auslesung = VC3Auslesung & "<tr>"
        ' An input type below 3 prints the Vref register, with an empty disturbance cell. Types 3
        ' and above, the ones labelled VCC or MEC in the header, print the energy main and
        ' disturbance registers in kWh in this row instead.
        If CShort(RS.Fields("INPUTTYPEVREF").Value) < 3 Then
            VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(211, "Vref", "") & "</td>"
            VC3Auslesung = VC3Auslesung & "<td align='right'><b>" & (CDbl(RS.Fields("VREF").Value) / 1000).ToString(sRst) & "</b> m3</td>"
            VC3Auslesung = VC3Auslesung & "<td></td>"
        Else
            VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(7233, "Energie", "") & "</td>"
            VC3Auslesung = VC3Auslesung & "<td align='right'><b>" & (CDbl(RS.Fields("ENERGY").Value) / 1000).ToString(sRst) & "</b> kWh</td>"
            VC3Auslesung = VC3Auslesung & "<td align='right'><b>" & (CDbl(RS.Fields("ENERGYST").Value) / 1000).ToString(sRst) & "</b> kWh</td>"
        End If
        VC3Auslesung = VC3Auslesung & "<td align='right'>" & sSource & "</td>"
        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "</table>"

        VC3Auslesung = VC3Auslesung & "<hr>"

        VC3Auslesung = VC3Auslesung & "<table border='0' width='100%'>"
        VC3Auslesung = VC3Auslesung & "<tr>"
        VC3Auslesung = VC3Auslesung & "<td width='120'><u>" & FLanguageUtils.GetItem(1209, "Messwerte", "") & "</u> </td>"
        ' Pressure, K value and Z value are printed with five decimals. Temperature is converted
        ' from kelvin; for example, 288.15 prints as "15.00".
        VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(1210, "Druck", "") & ": <b>" & CDbl(RS.Fields("PRESSURE").Value).ToString("0.00000") & "</b> bar abs</td>"
        VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(1212, "K-Zahl", "") & ": <b>" & CDbl(RS.Fields("KVALUE").Value).ToString("0.00000") & "</b></td>"
        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "<tr>"
        VC3Auslesung = VC3Auslesung & "<td></td>"
        VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(13, "Temperatur:", "") & " <b>" & (CSng(RS.Fields("TEMPERATURE").Value) - 273.15).ToString("##.00") & "</b> °C</td>"
        VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(1554, "Z-Zahl:", "") & " <b>" & CDbl(RS.Fields("ZVALUE").Value).ToString("0.00000") & "</b></td>"
        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "</table>"

        VC3Auslesung = VC3Auslesung & "<hr>"

        VC3Auslesung = VC3Auslesung & "<table border='0' width='100%'>"
        VC3Auslesung = VC3Auslesung & "<tr>"
        ' Battery dates and capacities are printed as stored; missing fields give empty text.
        VC3Auslesung = VC3Auslesung & "<td colspan='3'>" & FLanguageUtils.GetItem(1227, "Batterie eingesetzt am:", "") & " <b>" & GetFieldValueAsString(RS, "BATTERYINSERTDATE", "") & "</b> " & FLanguageUtils.GetItem(1228, "mit", "") & " <b>" & GetFieldValueAsString(RS, "BATTERYINITIALCAPACITY", "") & "</b> mAh</td>"
        VC3Auslesung = VC3Auslesung & "<td width='16%'>" & FLanguageUtils.GetItem(696, "Rest:", "") & " <b>" & GetFieldValueAsString(RS, "BATTERYRESTCAPACITY", "") & " %</b> </td>"
        VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(6532, "Laufzeit bis:", "") & " <b>" & GetFieldValueAsString(RS, "BATTERYCHANGEDATEFORECAST", "") & "</b></td>"
        VC3Auslesung = VC3Auslesung & "</tr>"
        ' This row appears only when VOLTAGESUPPLY is not empty. Its first three characters are
        ' read as a byte: bit &H80 gives internal supply on and bit &H20 gives external supply on.
        ' For example, "160" is &HA0, so both show "Ein".
        If GetFieldValueAsString(RS, "VOLTAGESUPPLY", "") > "" Then
            VC3Auslesung = VC3Auslesung & "<tr>"
            VC3Auslesung = VC3Auslesung & "<td width='90px'>" & FLanguageUtils.GetItem(4676, "Stromversorgung", "") & "</td>"
            s = CByte(Mid(GetFieldValueAsString(RS, "VOLTAGESUPPLY", ""), 1, 3))
            If CShort(s And &H80) = &H80 Then
                sSource = FLanguageUtils.GetItem(950, "Ein", "")
            Else
                sSource = FLanguageUtils.GetItem(949, "Aus", "")
            End If
            If CShort(s And &H20) = &H20 Then
                sActiveTimeZone = FLanguageUtils.GetItem(950, "Ein", "")
            Else
                sActiveTimeZone = FLanguageUtils.GetItem(949, "Aus", "")
            End If
            VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(7620, "Intern", "") & ": <b>" & sSource & "</b></td>"
            VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(7622, "Extern", "") & ": <b>" & sActiveTimeZone & "</b></td>"
            ' The voltage is taken from the same field text, with "N" appended, through
            ' basCommProt.gclVCGetFloat with 2 as its second argument.
            VC3Auslesung = VC3Auslesung & "<td colspan='2'>" & FLanguageUtils.GetItem(7624, "Spannung", "") & ": <b>" & basCommProt.gclVCGetFloat(GetFieldValueAsString(RS, "VOLTAGESUPPLY", "") & "N", 2) & "</b>  Volt</td>"
            VC3Auslesung = VC3Auslesung & "</tr>"
        End If

        VC3Auslesung = VC3Auslesung & "</table>"

        VC3Auslesung = VC3Auslesung & "<hr>"

        VC3Auslesung = VC3Auslesung & "<table border='0' width='100%'>"
        VC3Auslesung = VC3Auslesung & "<tr>"
        VC3Auslesung = VC3Auslesung & "<td width='17%'><u>" & FLanguageUtils.GetItem(6533, "Archiv", "") & "</u> </td>"
        VC3Auslesung = VC3Auslesung & "<td width='14%' align=center><u>" & FLanguageUtils.GetItem(6534, "Füllstand", "") & " %</u> </td>"
        VC3Auslesung = VC3Auslesung & "<td width='11%' align=right><u>" & FLanguageUtils.GetItem(1496, "Anzahl", "") & "</u> </td>"
        VC3Auslesung = VC3Auslesung & "<td width='13%' align=right><u>" & FLanguageUtils.GetItem(39, "von", "") & "</u> </td>"
        VC3Auslesung = VC3Auslesung & "<td width='14%' align=right><u>" & FLanguageUtils.GetItem(6537, "unquittiert", "") & "</u> </td>"
        VC3Auslesung = VC3Auslesung & "<td width='6%' align=right> </td>"
        VC3Auslesung = VC3Auslesung & "<td width='23%' align=center><u>" & FLanguageUtils.GetItem(6539, "seit", "") & "</u> </td>"
        VC3Auslesung = VC3Auslesung & "</tr>"

        ' The fill level is the number of entries divided by the archive size, times 100. For
        ' example, 250 entries of 1000 gives 25.00. Error 6 (overflow), or for the meter
        ' readings a zero or missing size, replaces the percentage with "---"; any other
        ' error leaves sSource as it was. The meter-reading
        ' count is new minus old, without the +1 used for the two logs below.
        sActiveTimeZone = CStr(CInt(RS.Fields("ORDNRZSTNEW").Value - RS.Fields("ORDNRZSTOLD").Value))
        On Error Resume Next
        sSource = (CInt(sActiveTimeZone) / CInt(RS.Fields("ZSTSIZE").Value) * 100).ToString("0.00")
        If Err.Number = 6 Or Val(GetFieldValueAsString(RS, "ZSTSIZE", "")) = 0 Then
            sSource = "---"
        End If
        On Error GoTo 0
        VC3Auslesung = VC3Auslesung & "<tr>"
        VC3Auslesung = VC3Auslesung & "<td>" & FLanguageUtils.GetItem(1166, "Zählerstände", "") & " </td>"
        VC3Auslesung = VC3Auslesung & "<td align=center>" & sSource & "</td>"
        VC3Auslesung = VC3Auslesung & "<td align=right>" & sActiveTimeZone & " </td>"
        VC3Auslesung = VC3Auslesung & "<td align=right>" & GetFieldValueAsString(RS, "ZSTSIZE", "") & "</td>"
        VC3Auslesung = VC3Auslesung & "<td align=right> - </td>"
        VC3Auslesung = VC3Auslesung & "<td align=right> </td>"
        VC3Auslesung = VC3Auslesung & "<td align=center>" & GetFieldValueAsString(RS, "TIMEZSTOLD", "") & "</td>"
        VC3Auslesung = VC3Auslesung & "</tr>"

        ' The eLog row count is newest order number minus oldest plus 1. For example, 120 and 21
        ' give 100 entries, which for a size of 500 is "20.00" percent.
        sActiveTimeZone = CStr(CInt(RS.Fields("ORDNRELOGNEW").Value - RS.Fields("ORDNRELOGOLD").Value) + 1)
        On Error Resume Next
        sSource = (CInt(sActiveTimeZone) / CInt(RS.Fields("ELOGSIZE").Value) * 100).ToString("0.00")
        ' Only an overflow (error 6) replaces the eLog percentage with "---".
        If Err.Number = 6 Then
            sSource = "---"
        End If
        On Error GoTo 0
        VC3Auslesung = VC3Auslesung & "<tr>"
        VC3Auslesung = VC3Auslesung & "<td>eLog </td>"
        VC3Auslesung = VC3Auslesung & "<td align=center>" & sSource & "</td>"
        VC3Auslesung = VC3Auslesung & "<td align=right>" & sActiveTimeZone & " </td>"
        VC3Auslesung = VC3Auslesung & "<td align=right>" & GetFieldValueAsString(RS, "ELOGSIZE", "") & "</td>"
        VC3Auslesung = VC3Auslesung & "<td align=right>" & GetFieldValueAsString(RS, "ELOGNOTACK", "") & " </td>"
        VC3Auslesung = VC3Auslesung & "<td align=right> </td>"
        VC3Auslesung = VC3Auslesung & "<td align=center>" & GetFieldValueAsString(RS, "TIMEELOGOLD", "") & "</td>"
        VC3Auslesung = VC3Auslesung & "</tr>"

        ' The neLog row uses the same count, the same plus 1 and the same overflow rule as eLog.
        sActiveTimeZone = CStr(CInt(RS.Fields("ORDNRNELOGNEW").Value - RS.Fields("ORDNRNELOGOLD").Value) + 1)
        On Error Resume Next
        sSource = (CInt(sActiveTimeZone) / CInt(RS.Fields("NELOGSIZE").Value) * 100).ToString("0.00")
        If Err.Number = 6 Then
            sSource = "---"
        End If
        On Error GoTo 0
        VC3Auslesung = VC3Auslesung & "<tr>"
        VC3Auslesung = VC3Auslesung & "<td>neLog </td>"
        VC3Auslesung = VC3Auslesung & "<td align=center>" & sSource & "</td>"
        VC3Auslesung = VC3Auslesung & "<td align=right>" & sActiveTimeZone & " </td>"
        VC3Auslesung = VC3Auslesung & "<td align=right>" & GetFieldValueAsString(RS, "NELOGSIZE", "") & "</td>"
        VC3Auslesung = VC3Auslesung & "<td align=right>" & GetFieldValueAsString(RS, "NELOGNOTACK", "") & " </td>"
        VC3Auslesung = VC3Auslesung & "<td align=right> </td>"
        VC3Auslesung = VC3Auslesung & "<td align=center>" & GetFieldValueAsString(RS, "TIMENELOGOLD", "") & "</td>"
        VC3Auslesung = VC3Auslesung & "</tr>"

        VC3Auslesung = VC3Auslesung & "</table>"
        VC3Auslesung = VC3Auslesung & "</tr>"
        VC3Auslesung = VC3Auslesung & "</table>"

        VC3Auslesung = VC3Auslesung & "<hr>"
        VC3Auslesung = VC3Auslesung & "</body></html>"
        ' Cancels any pending edit on the caller's recordset before the finished page is returned.
        ' The recordset itself is not closed here.
        RS.CancelUpdate()
    End Function

End Class
