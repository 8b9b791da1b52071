' Builds one HTML report string from the fields of a single recordset row, and returns it. The
' report covers a header, a comparison of PC time and device time, customer and type data, base
' and substitute values, sensor ranges, pulse inputs and outputs, interface and storage settings,
' counter readings, measurements and battery. It ends with the message list and the message
' statistics. Every label comes from basConstants.FLanguageUtils.GetItem with a German fallback,
' and stored index codes are turned into display text through lookup arrays in basConstants. A
' second recordset, filled through ADODatenDB.SeekRecSet with sUID, supplies the message list.
' Many sections run under On Error Resume Next, so a field that is missing or can't be converted
' leaves an empty or default value instead of stopping the report.
Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
	' Function which read the VC2 parameter
	Function VC2Auslesung(ByRef sUID As String, ByRef RS As ADODB.Recordset) As String
        ' iHelp is a shared scratch value reused in turn as the sensor range code, the lookup
        ' index, the baud index, the message count and the number of integer digits.
        Dim iHelp As Short
        ' These hold the day/hour/minute split of the clock difference; as freshly declared Shorts
        ' they stay 0 when GETDATE is null, and the difference is then printed as "0 s".
        Dim ihDays, ihHour, ihMinutes As Short
        Dim iSeconds As Integer
		Dim sTabellenInhalt As String
		' sTimeVC and sTimePC are reused far beyond time text, for GERG status, pulse "fix"
		' labels, MWS wording and the statistics text, so each section sets them before use.
		Dim sTimeVC, sTimePC, sHelp, sTemp As String
		Dim rs2 As ADODB.Recordset
		
		' rs2 stays empty until the message-list section fills it through SeekRecSet, and it is
		' closed right after the list is written.
		rs2 = New ADODB.Recordset
		
		' The first four characters of FIRMWARE serve as the device label in the title and the
		' header; the empty fallback yields an empty label when the field has no value.
		sHelp = Mid(basDatabase.GetFieldValueAsString(RS, "FIRMWARE", ""), 1, 4)
		sTabellenInhalt = "<html><head><title>" & basConstants.FLanguageUtils.GetItem(904, "Aktuelle Daten des Umwerters ") & sHelp & basConstants.FLanguageUtils.GetItem(905, " Fabrik-Nr: ") & basDatabase.GetFieldValueAsString(RS, "FACTORYNUMBER", "")
		sTabellenInhalt = sTabellenInhalt & "</title></head>"
		' The inline style block sets heading sizes, the table font, collapsed borders and a grey
		' header background for every table that follows.
		sTabellenInhalt = sTabellenInhalt & "<style type=""text/css"">"
		sTabellenInhalt = sTabellenInhalt & "<!-- h1 { font-size:12pt; font-weight:400} "
		sTabellenInhalt = sTabellenInhalt & "body { margin-left:7mm;}"
		sTabellenInhalt = sTabellenInhalt & "h2 { font-size:12pt; margin:1pt; font-weight:700}"
		sTabellenInhalt = sTabellenInhalt & "table { font-size:11pt; font-family:Arial,sans-serif; border-collapse:collapse}"
		sTabellenInhalt = sTabellenInhalt & "th { background-color:DDDDDD; }"
		sTabellenInhalt = sTabellenInhalt & "--></style>"
		sTabellenInhalt = sTabellenInhalt & "<body>"
		
		'Überschrift
		sTabellenInhalt = sTabellenInhalt & "<table style='border:2px solid black;' cellpadding='3' width='100%' height='92px'>"
		sTabellenInhalt = sTabellenInhalt & "<tr>"
		' The logo is referenced by a relative path, so it only shows when Logo.png sits next to
		' wherever the HTML is loaded from.
		sTabellenInhalt = sTabellenInhalt & "<td style='border:1px solid black' width='33%' align = 'center' rowspan='2' height='88'><img border='0' height='100' src='./Logo.png' /></td>"
		' sTimePC briefly holds the application version text; "#0" prints at least one digit, so
		' Major 3, Minor 1, Build 12 gives "VCModul V3.1.12".
		sTimePC = "VCModul V" & My.Application.Info.Version.Major.ToString("#0") & "." & My.Application.Info.Version.Minor.ToString("#0") & "." & My.Application.Info.Version.Build.ToString("#0")
		sTabellenInhalt = sTabellenInhalt & "<td style='border:0px solid black' width='66%' align = 'right' valign='bottom'><h2>" & basConstants.FLanguageUtils.GetItem(1815, "Umwerter") & " " & sHelp & basConstants.FLanguageUtils.GetItem(5171, " F.Nr: ") & basDatabase.GetFieldValueAsString(RS, "FACTORYNUMBER", "") & "</h2></td>"
		
		sTabellenInhalt = sTabellenInhalt & "</tr>"
		sTabellenInhalt = sTabellenInhalt & "<tr>"
		' PCTIME is cut by character position, assuming a yyyy-MM-dd HH:mm:ss layout: characters
		' 9-10 are the day, 6-7 the month, 1-4 the year and 12-16 give HH:mm, which is shown
		' reordered as day. month. year.
		sTabellenInhalt = sTabellenInhalt & "<td style='border:0px solid black' width='50%' align = 'right' valign='top'><h2>" & basConstants.FLanguageUtils.GetItem(922, "Aktuelle Daten vom: ") & Mid(RS.Fields("PCTIME").Value, 9, 2) & ". " & Mid(RS.Fields("PCTIME").Value, 6, 2) & ". " & Mid(RS.Fields("PCTIME").Value, 1, 4) & basConstants.FLanguageUtils.GetItem(923, " um: ") & Mid(RS.Fields("PCTIME").Value, 12, 5) & "</h2></br><sub><small>" & sTimePC & "</small></sub><br><br></td>"
		sTabellenInhalt = sTabellenInhalt & "</tr>"
		sTabellenInhalt = sTabellenInhalt & "</table>"
		sTabellenInhalt = sTabellenInhalt & "<hr>"
		
		'Zeitvergleich AP-VC
		
		If IsDBNull(RS.Fields("PCTIMEZONE").Value) Then
			sTimePC = ""
		Else
			' Code 1 and code 2 map to the localized zone names of items 792 and 791; any other
			' value is printed raw, so 3 gives "UTC + 3".
			Select Case RS.Fields("PCTIMEZONE").Value
				Case 1
					sTimePC = basConstants.FLanguageUtils.GetItem(792, "MEZ")
				Case 2
					sTimePC = basConstants.FLanguageUtils.GetItem(791, "MESZ")
				Case Else
					sTimePC = "UTC + " & RS.Fields("PCTIMEZONE").Value
			End Select
		End If
		
		sTabellenInhalt = sTabellenInhalt & "<table border='0' width='100%'>"
		sTabellenInhalt = sTabellenInhalt & "<tr>"
		' Unlike the header, this takes 8 characters from position 12, so the seconds are
		' included.
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(930, "PC-Zeit: ") & "<b>" & Mid(RS.Fields("PCTIME").Value, 9, 2) & "." & Mid(RS.Fields("PCTIME").Value, 6, 2) & "." & Mid(RS.Fields("PCTIME").Value, 1, 4) & " " & Mid(RS.Fields("PCTIME").Value, 12, 8) & " " & sTimePC & "</b></td>"
		sTabellenInhalt = sTabellenInhalt & "</tr>"
		sTabellenInhalt = sTabellenInhalt & "<tr>"
		
		' Resume Next covers reading ACTIVETIMEZONE and GETTIME; if either fails, the Err check
		' below clears the zone suffix, while sTimeVC keeps whatever it last received.
		On Error Resume Next
		
		If RS.Fields("ACTIVETIMEZONE").Value = 1 Then
			sTimePC = basConstants.FLanguageUtils.GetItem(791, "MESZ")
			' With the zone flag at 1, the device time is moved one hour forward as a fraction of
			' a day, and Mod 1 drops whole days: 23:30 plus 01:00 is about 1.0208 days, which
			' gives 0.0208 and so 00:30; GETDATE is not advanced.
			sTimeVC = System.DateTime.FromOADate((TimeValue(RS.Fields("GETTIME").Value).ToOADate + TimeValue("01:00:00").ToOADate) Mod 1)
		Else
			sTimePC = basConstants.FLanguageUtils.GetItem(792, "MEZ")
			sTimeVC = RS.Fields("GETTIME").Value
		End If

        If Err.Number > 0 Then
            sTimePC = ""
        End If
        On Error GoTo 0
		
		' The device cell combines GETDATE, the possibly shifted device time and the zone name
		' chosen above.
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(936, "VC-Zeit: ") & "<b>" & RS.Fields("GETDATE").Value & "  " & sTimeVC & " " & sTimePC & "</b></td>"
		
		' This picks the PC time to compare with the device: the raw PCTIME when zone data is
		' missing, otherwise PCTIME shifted by the offset worked out below.
		If IsDBNull(RS.Fields("PCTIMEZONE").Value) Or IsDBNull(RS.Fields("TIMEZONEACTIVE").Value) Then
			sTimePC = RS.Fields("PCTIME").Value
		Else
			If RS.Fields("ACTIVETIMEZONE").Value = 1 Then
				' The hour offset is DAYLIGHTOFFSET minus 14, and one less when the zone flag is
				' not 1; for example, 16 gives 2 when active and 1 when not.
				iHelp = RS.Fields("DAYLIGHTOFFSET").Value - 14
			Else
				iHelp = RS.Fields("DAYLIGHTOFFSET").Value - 14 - 1
			End If
			' A DAYLIGHTOFFSET of 0 means no shift, so PCTIME is used unchanged.
			If RS.Fields("DAYLIGHTOFFSET").Value = 0 Then
				sTimePC = RS.Fields("PCTIME").Value
			Else
				' PCTIME is moved by the offset minus the whole-hour part of PCTIMEZONE; an offset
				' of 2 with PCTIMEZONE 2 leaves it unchanged, and an offset of 1 with PCTIMEZONE 2
				' moves it back one hour.
				sTimePC = DateAdd(DateInterval.Hour, iHelp - Int(CDbl(RS.Fields("PCTIMEZONE").Value)), CDate(RS.Fields("PCTIME").Value))
			End If
		End If
		
		If Not IsDBNull(RS.Fields("GETDATE").Value) Then
			' Math.Abs drops the sign, so the report shows how large the gap between the clocks is
			' but not which clock is ahead; both strings must parse as dates under the current
			' culture.
			iSeconds = CInt(Math.Abs(DateDiff(DateInterval.Second, CDate(sTimePC), CDate(RS.Fields("GETDATE").Value & " " & sTimeVC))))
			' The seconds are split by integer division: 93784 s gives 1 day (86400), then 7384 s
			' gives 2 h (7200), then 184 s gives 3 min and 4 s left over.
			ihDays = iSeconds \ 86400
			iSeconds = iSeconds - ihDays * 24 * 60 * 60
			ihHour = iSeconds \ 3600
			iSeconds = iSeconds - ihHour * 60 * 60
			ihMinutes = iSeconds \ 60
			iSeconds = iSeconds - ihMinutes * 60
		End If
		
		' Parts that are zero are left out but seconds are always printed, so the example above
		' reads "1 Tag(e) 2 Std 3 Min 4 s".
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(938, "Differenz: ") & "<b>"
		If ihDays > 0 Then
			sTabellenInhalt = sTabellenInhalt & ihDays & basConstants.FLanguageUtils.GetItem(939, " Tag(e) ")
		End If
		If ihHour > 0 Then
			sTabellenInhalt = sTabellenInhalt & ihHour & basConstants.FLanguageUtils.GetItem(940, " Std ")
		End If
		If ihMinutes > 0 Then
			sTabellenInhalt = sTabellenInhalt & ihMinutes & basConstants.FLanguageUtils.GetItem(941, " Min ")
		End If
		sTabellenInhalt = sTabellenInhalt & iSeconds & " s</b> </td>"
		
		
		' The trim value is shown as 210 minus CLOCKTRIM, so a stored 200 displays as 10; if the
		' field is null or not numeric, the conversion fails under Resume Next and the cell stays
		' empty.
		On Error Resume Next
		sTimePC = ""
		sTimePC = 210 - CShort(RS.Fields("CLOCKTRIM").Value)
		
		On Error GoTo 0
		
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(943, "Uhr-Trimmwert: ") & "<b>" & sTimePC & "</b></td>"
		sTabellenInhalt = sTabellenInhalt & "</tr>"
		sTabellenInhalt = sTabellenInhalt & "<tr>"
		
		
		'Zeitzone-Switch
		If Not (IsDBNull(RS.Fields("TIMEZONEACTIVE").Value)) AndAlso (RS.Fields("TIMEZONEACTIVE").Value = 1 Or RS.Fields("TIMEZONEACTIVE").Value = 255) Then 
			sTimePC = basConstants.FLanguageUtils.GetItem(1042, "Aktiv")
			' "00.00.1980" marks a switch point as unset; when both are unset, only the
			' "Gesetzlich" text is shown, otherwise each point is printed or labelled as not set.
			If RS.Fields("TIMEZONEDATE1").Value <> "00.00.1980" Or RS.Fields("TIMEZONEDATE2").Value <> "00.00.1980" Then
				If RS.Fields("TIMEZONEDATE1").Value <> "00.00.1980" Then
					sTemp = "<td>" & basConstants.FLanguageUtils.GetItem(796, "Schaltpunkt 1") & ": <b>" & RS.Fields("TIMEZONEDATE1").Value & "</b></td>"
				Else
					sTemp = "<td>" & basConstants.FLanguageUtils.GetItem(796, "Schaltpunkt 1") & ": <b>" & basConstants.FLanguageUtils.GetItem(956, "nicht gesetzt") & "</b></td>"
				End If
				If RS.Fields("TIMEZONEDATE2").Value <> "00.00.1980" Then
					sTemp = sTemp & "<td>" & basConstants.FLanguageUtils.GetItem(795, "Schaltpunkt 2") & ": <b>" & RS.Fields("TIMEZONEDATE2").Value & "</b></td>"
				Else
					sTemp = sTemp & "<td>" & basConstants.FLanguageUtils.GetItem(795, "Schaltpunkt 2") & ": <b> " & basConstants.FLanguageUtils.GetItem(956, "nicht gesetzt") & "</b></td>"
				End If
				
			Else
				sTemp = "<td>" & basConstants.FLanguageUtils.GetItem(4117, "Schaltpunkte:") & " <b>" & basConstants.FLanguageUtils.GetItem(948, "Gesetzlich") & "</b></td>"
			End If
		Else
			sTimePC = basConstants.FLanguageUtils.GetItem(949, "Aus")
			sTemp = ""
		End If
		' The switch-point cells in sTemp are appended straight after the status word, inside the
		' same outer cell.
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(951, "Zeitzonenumschaltung:") & " <b>" & sTimePC & sTemp & "</b></td>"
		sTabellenInhalt = sTabellenInhalt & "</tr>"
		sTabellenInhalt = sTabellenInhalt & "</table>"
		sTabellenInhalt = sTabellenInhalt & "<hr>"
		
		' Kundendaten
		On Error Resume Next
		
		' The Resume Next set above stays in force until the next On Error GoTo 0 that actually
		' runs, which is in the temperature-range else branch or otherwise in the interface
		' section, so unreadable fields in between just leave gaps.
		sTabellenInhalt = sTabellenInhalt & "<table border='0' width='100%'>"
		sTabellenInhalt = sTabellenInhalt & "<tr>"
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(968, "Kundennummer:") & " <b>" & RS.Fields("CUSTOMERCODE").Value & "</b></td>"
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(970, "Messstelle:") & " <b>" & RS.Fields("MEASUREPLACE").Value & "</b></td>"
		sTabellenInhalt = sTabellenInhalt & "</tr>"
		sTabellenInhalt = sTabellenInhalt & "<tr>"
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(974, "VV-Tarifnummer:") & " <b>" & RS.Fields("VVOSCALENUMBER").Value & "</b></td>"
		' VVOCUSTOMERNUMBER is split into groups at positions 1-2, 3-8, 9-13 and 14 onward (up to
		' 20 characters), joined with hyphens.
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(976, "VV-Mbez.:") & " <b>" & Mid(RS.Fields("VVOCUSTOMERNUMBER").Value, 1, 2) & "-" & Mid(RS.Fields("VVOCUSTOMERNUMBER").Value, 3, 6) & "-" & Mid(RS.Fields("VVOCUSTOMERNUMBER").Value, 9, 5) & "-" & Mid(RS.Fields("VVOCUSTOMERNUMBER").Value, 14, 20) & "</b></td>"
		sTabellenInhalt = sTabellenInhalt & "</tr>"
		sTabellenInhalt = sTabellenInhalt & "<tr>"
		sTabellenInhalt = sTabellenInhalt & "<td width='50%'>" & basConstants.FLanguageUtils.GetItem(980, "Baudatum:") & " <b>" & RS.Fields("FACTORYYEAR").Value & "</b></td>"
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(601, "Firmware:") & " <b>" & Mid(RS.Fields("FIRMWARE").Value, 1, 11) & "</b></td>"
		
		sTabellenInhalt = sTabellenInhalt & "</tr>"
		sTabellenInhalt = sTabellenInhalt & "<tr>"
		' VC2CODE is shown in hexadecimal here and decoded into feature flags further down through
		' GetVCCode.
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(986, "Typenschlüssel:") & " <b>" & Hex(RS.Fields("VC2CODE").Value) & "</b></td>"
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(988, "Platinen-Nummer:") & " <b>" & RS.Fields("BOARDNUMBER").Value & "</b></td>"
		sTabellenInhalt = sTabellenInhalt & "</tr>"
		sTabellenInhalt = sTabellenInhalt & "</table>"
		sTabellenInhalt = sTabellenInhalt & "<hr>"
		
		' Basiswerte
		sTabellenInhalt = sTabellenInhalt & "<table border='0' width='100%'>"
		sTabellenInhalt = sTabellenInhalt & "<tr>"
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(995, "Basiswerte:") & " </td>"
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(996, "P-Norm:") & " <b>" & RS.Fields("PNORM").Value & "</b> bar abs </td>"
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(998, "T-Norm:") & " <b>" & RS.Fields("TNORM").Value & "</b> K </td>"
		sTabellenInhalt = sTabellenInhalt & "</tr>"
		sTabellenInhalt = sTabellenInhalt & "<tr>"
		
		' Ersatzwerte
		sTabellenInhalt = sTabellenInhalt & "<tr>"
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1003, "Ersatzwerte:") & " </td>"
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1004, "P-Ersatz:") & " <b>" & RS.Fields("PERRORBREPLACE").Value & "</b> bar abs </td>"
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1006, "T-Ersatz:") & " <b>" & RS.Fields("TERRORBREPLACE").Value & "</b> K </td>"
		sTabellenInhalt = sTabellenInhalt & "</tr>"
		sTabellenInhalt = sTabellenInhalt & "<tr>"
		sTabellenInhalt = sTabellenInhalt & "</table>"
		sTabellenInhalt = sTabellenInhalt & "<hr>"
		
		' sensoren
		sTabellenInhalt = sTabellenInhalt & "<table border='0' width='100%'>"
		sTabellenInhalt = sTabellenInhalt & "<tr>"
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1014, "P-Sensor Nr.:") & " <b>" & RS.Fields("PSENSID").Value & "</b></td>"
		
		' PRANGE values below 8 select a fixed minimum/maximum pair from aPRange; larger values
		' use the PMIN and PMAX stored in the row.
		iHelp = RS.Fields("PRANGE").Value
		If iHelp < 8 Then
			sHelp = basConstants.gcVCPC.aPRange(iHelp)(0)
			sTemp = basConstants.gcVCPC.aPRange(iHelp)(1)
		Else
			sHelp = RS.Fields("PMIN").Value
			sTemp = RS.Fields("PMAX").Value
		End If
		
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1016, "Messbereich:") & " <b>" & sHelp & " - " & sTemp & "</b> bar abs</td>"
		
		sTabellenInhalt = sTabellenInhalt & "</tr>"
		sTabellenInhalt = sTabellenInhalt & "<tr>"
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1020, "T-Sensor Nr.:") & " <b>" & RS.Fields("TSENSID").Value & "</b></td>"
		
		' TRANGE values below 5 use the fixed pairs in aTRange; otherwise TMIN and TMAX are
		' treated as Kelvin and converted to °C, so 253.15 shows as -20.
		iHelp = RS.Fields("TRANGE").Value
		If iHelp < 5 Then
			sHelp = basConstants.gcVCPC.aTRange(iHelp)(0)
			sTemp = basConstants.gcVCPC.aTRange(iHelp)(1)
		Else
			On Error Resume Next
			sHelp = (RS.Fields("TMIN").Value - 273.15)
			sTemp = (RS.Fields("TMAX").Value - 273.15)
			On Error GoTo 0
		End If
		
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1016, "Messbereich:") & " <b>" & sHelp & " - " & sTemp & "</b> °C</td>"
		
		sTabellenInhalt = sTabellenInhalt & "</tr>"
		sTabellenInhalt = sTabellenInhalt & "<tr>"
		
		'	Impulseingang
		iHelp = CShort(RS.Fields("IMPULSIONVALUEVB").Value) + 1
		' IMPULSIONVALUEVB is a zero-based code, and the +1 above turns it into the index used for
		' sInputImpulsionValue; the decimal separator is then adjusted for display.
		sHelp = basSystem.ConvertDecimalSeparator(basConstants.ChannelSettings.sInputImpulsionValue(iHelp))
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1026, "Eingangsimpuls: 1 imp = ") & "<b>" & sHelp & "</b> m3</td>"
		' The same index also selects the maximum counter size from aCounterTyp, so pulse value
		' and counter size follow one stored code.
		sHelp = basConstants.gcVCPC.aCounterTyp(iHelp)
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1028, "Max. Zählergröße: G") & "<b> " & sHelp & "</b></td>"
		sTabellenInhalt = sTabellenInhalt & "</tr>"
		sTabellenInhalt = sTabellenInhalt & "<tr>"
		
		'	Vref-Impuls
		iHelp = CShort(RS.Fields("IMPULSIONVALUEVREF").Value) + 1
		' The reference pulse uses the same +1 mapping into sInputImpulsionValue as the main
		' input.
		sHelp = basSystem.ConvertDecimalSeparator(basConstants.ChannelSettings.sInputImpulsionValue(iHelp))
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1032, "Referenzimpuls: 1 imp = ") & "<b>" & sHelp & "</b> m3</td>"
		
		' DATELASTPARAM is also cut by position: the first 10 characters are the date and
		' characters 13-17 the time, so positions 11-12 are skipped.
		sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1034, "Zuletzt parametriert am:") & " <b>" & Mid(RS.Fields("DATELASTPARAM").Value, 1, 10) & "</b>" & basConstants.FLanguageUtils.GetItem(1035, " um ") & "<b>" & Mid(RS.Fields("DATELASTPARAM").Value, 13, 5) & "</b></td>"
		sTabellenInhalt = sTabellenInhalt & "</tr>"
		sTabellenInhalt = sTabellenInhalt & "</table>"
		sTabellenInhalt = sTabellenInhalt & "<hr>"
		
		'Gas
		Dim uiVCCode As basConstants.TVCCode
		' GetVCCode turns VC2CODE into a TVCCode structure, and every .f flag read inside the With
		' block below comes from it.
		uiVCCode = basCommProt.GetVCCode(RS.Fields("VC2CODE").Value)
		With uiVCCode
			' The GERG cell shows built-in state and use state together as "built-in text / active
			' text".
			If .fGERGIsBuildIn = True Then
				sTimePC = basConstants.FLanguageUtils.GetItem(1040, "Eingebaut")
			Else
				sTimePC = basConstants.FLanguageUtils.GetItem(1041, "Nicht eingebaut")
			End If
			If .fGERGIsUsed = True Then
				sTimeVC = basConstants.FLanguageUtils.GetItem(1042, "Aktiv")
			Else
				sTimeVC = basConstants.FLanguageUtils.GetItem(1043, "Nicht aktiv")
			End If
			
			sTabellenInhalt = sTabellenInhalt & "<table border='0' width='100%'>"
			sTabellenInhalt = sTabellenInhalt & "<tr>"
			sTabellenInhalt = sTabellenInhalt & "<td colspan=2 width='50%'>" & basConstants.FLanguageUtils.GetItem(1046, "K-Faktor (gemäß TRG9):") & " </td>"
			sTabellenInhalt = sTabellenInhalt & "<td colspan=2>S-GERG-88: <b>" & sTimePC & " / " & sTimeVC & "</b></td>"
			sTabellenInhalt = sTabellenInhalt & "</tr>"
			
			sTabellenInhalt = sTabellenInhalt & "<tr>"
			sTabellenInhalt = sTabellenInhalt & "<td colspan=2>" & basConstants.FLanguageUtils.GetItem(1051, "verwendete Analysedaten:") & "</td>"
			sTabellenInhalt = sTabellenInhalt & "<td colspan=2>" & basConstants.FLanguageUtils.GetItem(1052, "Konstanter Ersatzwert: K = ") & "<b>" & RS.Fields("KDEFAULTVALUE").Value & "</b> </td>"
			sTabellenInhalt = sTabellenInhalt & "</tr>"
			
			sTabellenInhalt = sTabellenInhalt & "<tr>"
            sTabellenInhalt = sTabellenInhalt & "<td width='28%'>Ho,n: <b>" & RS.Fields("HON").Value & "</b> kWh/m3</td>"
            sTabellenInhalt = sTabellenInhalt & "<td width='28%'>rho,n: <b>" & RS.Fields("RHON").Value & "</b> kg/m3</td>"
			sTabellenInhalt = sTabellenInhalt & "<td width='24%'>CO2: <b>" & RS.Fields("CO2").Value & "</b> %mol</td>"
			sTabellenInhalt = sTabellenInhalt & "<td width='20%'>H2: <b>" & RS.Fields("H2").Value & "</b> %mol</td>"
			
			sTabellenInhalt = sTabellenInhalt & "</tr>"
			sTabellenInhalt = sTabellenInhalt & "<tr>"
			sTabellenInhalt = sTabellenInhalt & "</tr>"
			sTabellenInhalt = sTabellenInhalt & "</table>"
			sTabellenInhalt = sTabellenInhalt & "<hr>"
			
			'  Impulsausgänge
			sTabellenInhalt = sTabellenInhalt & "<table border='0' width='100%'>"
			sTabellenInhalt = sTabellenInhalt & "<tr>"
			sTabellenInhalt = sTabellenInhalt & "<td >" & basConstants.FLanguageUtils.GetItem(1071, "Impuls-Ausgänge:") & " </td>"
			' The pulse duration is fixed text and is not read from the record.
			sTabellenInhalt = sTabellenInhalt & "<td >" & basConstants.FLanguageUtils.GetItem(1072, "Impulsdauer:") & " 50 ms </td>"
			sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1073, "Impulsabstand")
			sTabellenInhalt = sTabellenInhalt & " <span style='mso-char-type: symbol; mso-symbol-font-family: Wingdings 3; font-size: 12.0pt; font-family: Wingdings 3; mso-ascii-font-family: Times New Roman; mso-fareast-font-family: Times New Roman; mso-hansi-font-family: Times New Roman; mso-bidi-font-family: Times New Roman; mso-ansi-language: DE; mso-fareast-language: DE; mso-bidi-language: AR-SA'>=g=</span></td>"
			sTabellenInhalt = sTabellenInhalt & "</tr>"
			sTabellenInhalt = sTabellenInhalt & "<tr>"
			
			' The port's function code, converted to Short, goes through sKindofImp, and the
			' result is shown in bold.
			sTabellenInhalt = sTabellenInhalt & "<td>IA1: <b>" & sKindofImp(CShort(RS.Fields("IMPULSIONFUNCTIONPORT1").Value)) & "</b> "
			sTabellenInhalt = sTabellenInhalt & "<span style='mso-char-type: symbol; mso-symbol-font-family: Webdings; font-size: 12.0pt; font-family: Webdings; mso-ascii-font-family: Wingdings; mso-fareast-font-family: Times New Roman; mso-hansi-font-family: Wingdings; mso-bidi-font-family: Times New Roman; mso-ansi-language: DE; mso-fareast-language: DE; mso-bidi-language: AR-SA'>Ï</span>"
			sTabellenInhalt = sTabellenInhalt & "</td>"
			' A function code of 5, or 8 and above, has no volume per pulse and shows "----";
			' otherwise IMPULSIONVALUEPORT1 plus 1 indexes sOutputImpulsionValue.
			If CShort(RS.Fields("IMPULSIONFUNCTIONPORT1").Value) >= 8 Or CShort(RS.Fields("IMPULSIONFUNCTIONPORT1").Value) = 5 Then
				sTabellenInhalt = sTabellenInhalt & "<td> ---- </td>"
			Else
				iHelp = CShort(RS.Fields("IMPULSIONVALUEPORT1").Value) + 1
				sHelp = basSystem.ConvertDecimalSeparator(basConstants.ChannelSettings.sOutputImpulsionValue(iHelp))
				sTabellenInhalt = sTabellenInhalt & "<td> 1 imp = <b>" & sHelp & "</b> m3</td>"
			End If
			sTimeVC = ""
			' The stored distance is multiplied by 10 and converted to text, so 5 shows "50"; a
			' stored 0 becomes a fixed "90" labelled with the "fix" text.
			sHelp = CShort(RS.Fields("IMPULSIONDISTANCEPORT1").Value) * 10
			If sHelp = "0" Then
				sHelp = "90"
				sTimeVC = basConstants.FLanguageUtils.GetItem(1082, "fix")
			End If
			
			sTabellenInhalt = sTabellenInhalt & "<td><b>" & sHelp & "</b> ms " & sTimeVC & "</td>"
			sTabellenInhalt = sTabellenInhalt & "</tr>"
			sTabellenInhalt = sTabellenInhalt & "<tr>"
			
			' Ports 2 to 4 repeat the port 1 logic field for field, so a change to one port's
			' handling has to be copied to the others.
			sTabellenInhalt = sTabellenInhalt & "<td>IA2: <b>" & sKindofImp(CShort(RS.Fields("IMPULSIONFUNCTIONPORT2").Value)) & "</b></td>"
			If CShort(RS.Fields("IMPULSIONFUNCTIONPORT2").Value) >= 8 Or CShort(RS.Fields("IMPULSIONFUNCTIONPORT2").Value) = 5 Then
				sTabellenInhalt = sTabellenInhalt & "<td> ---- </td>"
			Else
				iHelp = CShort(RS.Fields("IMPULSIONVALUEPORT2").Value) + 1
				sHelp = basSystem.ConvertDecimalSeparator(basConstants.ChannelSettings.sOutputImpulsionValue(iHelp))
				sTabellenInhalt = sTabellenInhalt & "<td> 1 imp = <b>" & sHelp & "</b> m3</td>"
			End If
			sTimeVC = ""
			sHelp = CShort(RS.Fields("IMPULSIONDISTANCEPORT2").Value) * 10
			If sHelp = "0" Then
				sHelp = "90"
				sTimeVC = basConstants.FLanguageUtils.GetItem(1082, "fix")
			End If
			
			sTabellenInhalt = sTabellenInhalt & "<td><b>" & sHelp & "</b> ms " & sTimeVC & "</td>"
			sTabellenInhalt = sTabellenInhalt & "</tr>"
			sTabellenInhalt = sTabellenInhalt & "<tr>"
			
			sTabellenInhalt = sTabellenInhalt & "<td>IA3: <b>" & sKindofImp(CShort(RS.Fields("IMPULSIONFUNCTIONPORT3").Value)) & "</b></td>"
			If CShort(RS.Fields("IMPULSIONFUNCTIONPORT3").Value) >= 8 Or CShort(RS.Fields("IMPULSIONFUNCTIONPORT3").Value) = 5 Then
				sTabellenInhalt = sTabellenInhalt & "<td> ---- </td>"
			Else
				iHelp = CShort(RS.Fields("IMPULSIONVALUEPORT3").Value) + 1
				sHelp = basSystem.ConvertDecimalSeparator(basConstants.ChannelSettings.sOutputImpulsionValue(iHelp))
				sTabellenInhalt = sTabellenInhalt & "<td> 1 imp = <b>" & sHelp & "</b> m3</td>"
			End If
			
			sTimeVC = ""
			sHelp = CShort(RS.Fields("IMPULSIONDISTANCEPORT3").Value) * 10
			If sHelp = "0" Then
				sHelp = "90"
				sTimeVC = basConstants.FLanguageUtils.GetItem(1082, "fix")
			End If
			
			sTabellenInhalt = sTabellenInhalt & "<td><b>" & sHelp & "</b> ms " & sTimeVC & "</td>"
			sTabellenInhalt = sTabellenInhalt & "</tr>"
			sTabellenInhalt = sTabellenInhalt & "<tr>"
			
			sTabellenInhalt = sTabellenInhalt & "<td>IA4: <b>" & sKindofImp(CShort(RS.Fields("IMPULSIONFUNCTIONPORT4").Value)) & "</b></td>"
			If CShort(RS.Fields("IMPULSIONFUNCTIONPORT4").Value) >= 8 Or CShort(RS.Fields("IMPULSIONFUNCTIONPORT4").Value) = 5 Then
				sTabellenInhalt = sTabellenInhalt & "<td> ---- </td>"
			Else
				iHelp = CShort(RS.Fields("IMPULSIONVALUEPORT4").Value) + 1
				sHelp = basSystem.ConvertDecimalSeparator(basConstants.ChannelSettings.sOutputImpulsionValue(iHelp))
				sTabellenInhalt = sTabellenInhalt & "<td> 1 imp = <b>" & sHelp & "</b> m3</td>"
			End If
			sTimeVC = ""
			sHelp = CShort(RS.Fields("IMPULSIONDISTANCEPORT4").Value) * 10
			If sHelp = "0" Then
				sHelp = "90"
				sTimeVC = basConstants.FLanguageUtils.GetItem(1082, "fix")
			End If
			
			sTabellenInhalt = sTabellenInhalt & "<td><b>" & sHelp & "</b> ms " & sTimeVC & "</td>"
			sTabellenInhalt = sTabellenInhalt & "</tr>"
			sTabellenInhalt = sTabellenInhalt & "</table>"
			sTabellenInhalt = sTabellenInhalt & "<hr>"
			
			' Schnittstelle
			sTabellenInhalt = sTabellenInhalt & "<table border='0' width='100%'>"
			sTabellenInhalt = sTabellenInhalt & "<tr>"
			
			On Error Resume Next
			
			' BAUDRATE is used as an index as read; if reading it fails, the global iIndexBaudrate
			' plus 1 is used instead, and either value indexes ComSettings.sBaudrate.
			iHelp = RS.Fields("BAUDRATE").Value
			
			If Err.Number > 0 Then
				iHelp = basConstants.gVCPCState.iIndexBaudrate + 1
			End If
			
			On Error GoTo 0
			
			sHelp = basConstants.ComSettings.sBaudrate(iHelp)
			sTabellenInhalt = sTabellenInhalt & "<td> " & basConstants.FLanguageUtils.GetItem(1880, "Schnittstelle") & ": <b>" & sHelp & "</b> Baud</td>"
			
			' The IEC mode comes from the decoded type flags, not from a record field.
			If .fIECfix = True Then
				sHelp = basConstants.FLanguageUtils.GetItem(1082, "fix")
			Else
				sHelp = basConstants.FLanguageUtils.GetItem(1084, "var")
			End If
			sTabellenInhalt = sTabellenInhalt & "<td> " & basConstants.FLanguageUtils.GetItem(1128, "IEC-Modus:") & " <b>" & sHelp & "</b> </td>"
			
			On Error Resume Next
			' The IEC password cell is only added when IECPWACTIVE can be read, so this row has
			' three or four cells; 1 means active and any other value means off.
			iHelp = RS.Fields("IECPWACTIVE").Value
			If Err.Number = 0 Then
				If iHelp = 1 Then
					sHelp = basConstants.FLanguageUtils.GetItem(1042, "Aktiv")
				Else
					sHelp = basConstants.FLanguageUtils.GetItem(949, "Aus")
				End If
				sTabellenInhalt = sTabellenInhalt & "<td> " & basConstants.FLanguageUtils.GetItem(6985, "IEC-Passwort") & ": <b>" & sHelp & "</b> </td>"
			End If
			On Error GoTo 0
			' Both GSR flags give "Normal", only the second gives "DSfG", only the first gives
			' "Analog", and neither gives the "off" text.
			If .fGSRI = True And .fGSRII = True Then
				sHelp = basConstants.FLanguageUtils.GetItem(1131, "Normal")
			Else
				If .fGSRII = True Then
					sHelp = "DSfG"
				Else
					If .fGSRI = True Then
						sHelp = basConstants.FLanguageUtils.GetItem(1133, "Analog")
					Else
						sHelp = basConstants.FLanguageUtils.GetItem(949, "Aus")
					End If
				End If
			End If
			sTabellenInhalt = sTabellenInhalt & "<td> " & basConstants.FLanguageUtils.GetItem(1134, "Gasrechner-Modus:") & " <b>" & sHelp & "</b> </td>"
			
			sTabellenInhalt = sTabellenInhalt & "</tr>"
			sTabellenInhalt = sTabellenInhalt & "</table>"
			sTabellenInhalt = sTabellenInhalt & "<hr>"
			'  MWS
			If .fMWSIsBuildIn = True Then
				sHelp = basConstants.FLanguageUtils.GetItem(1139, " eingebaut")
				If .fMWSIsCalibrated = True Then
					sTemp = basConstants.FLanguageUtils.GetItem(1135, "eichpflichtig")
				Else
					sTemp = basConstants.FLanguageUtils.GetItem(1141, "ungeeicht")
				End If
				
				If .fMWSIsUsed = True Then
					sTimePC = basConstants.FLanguageUtils.GetItem(1142, " und aktiv")
				Else
					sTimePC = basConstants.FLanguageUtils.GetItem(1143, ", nicht aktiviert")
				End If
			Else
				sHelp = basConstants.FLanguageUtils.GetItem(1041, "Nicht eingebaut")
				sTemp = ""
				sTimePC = ""
			End If
			sTabellenInhalt = sTabellenInhalt & "<table border='0' width='100%'>"
			sTabellenInhalt = sTabellenInhalt & "<tr>"
			sTabellenInhalt = sTabellenInhalt & "<td> " & basConstants.FLanguageUtils.GetItem(1147, "Messwertspeicher MWS") & ": <b>" & sTemp & sHelp & sTimePC & "</b></td>"
			sTabellenInhalt = sTabellenInhalt & "</tr>"
			sTabellenInhalt = sTabellenInhalt & "</table>"
			
			sTabellenInhalt = sTabellenInhalt & "<table border='0' width='100%'>"
			sTabellenInhalt = sTabellenInhalt & "<tr>"
			' sHelp is set to "n/a" before each MaxPulse lookup, so if the field or the index
			' fails under Resume Next, the assignment is skipped and "n/a" stays.
			sHelp = "n/a"
			On Error Resume Next
			
			sHelp = basConstants.MaxPulse(CShort(RS.Fields("MP1").Value))
			
			sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1153, "Maximumtakt MP1:") & " <b>" & sHelp & "</b></td>"
			sHelp = "n/a"
			
			sHelp = basConstants.MaxPulse(CShort(RS.Fields("MP2").Value))
			
			On Error GoTo 0
			sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1155, "Lastprofiltakt MP2:") & " <b>" & sHelp & "</b></td>"
			
			' DAYCHANGE is given a leading "0" before DotRight is called with width 2.
			sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1157, "Tageswechsel") & ": <b>" & DotRight("0" & RS.Fields("DAYCHANGE").Value, 2) & "</b> " & basConstants.FLanguageUtils.GetItem(1158, "Uhr") & "</td>"
			
			sTabellenInhalt = sTabellenInhalt & "</tr>"
			sTabellenInhalt = sTabellenInhalt & "</table>"
			sTabellenInhalt = sTabellenInhalt & "<hr>"
			' Die Zählwerke
			iHelp = RS.Fields("LEADINGZEROS").Value
			' LEADINGZEROS above 15 means leading zeros are on, and the value minus 16 is the
			' number of integer digits; 21 gives 5, so the format is "00000.000" and 12.345 prints
			' as "00012.345".
			If iHelp > 15 Then
				sHelp = basConstants.FLanguageUtils.GetItem(1162, "Ja")
				iHelp = iHelp - 16
				' With leading zeros off, the format is "0.000" and iHelp keeps the raw field
				' value, which is what the digits cell shows.
				sTemp = New String("0"c, iHelp) & ".000"
			Else
				sHelp = basConstants.FLanguageUtils.GetItem(1163, "Nein")
				sTemp = "0.000"
			End If
			sTabellenInhalt = sTabellenInhalt & "<table border='0' width='100%'>"
			sTabellenInhalt = sTabellenInhalt & "<tr>"
			sTabellenInhalt = sTabellenInhalt & "<td width='32%'><u>" & basConstants.FLanguageUtils.GetItem(1166, "Zählerstände") & "</u> </td>"
			sTabellenInhalt = sTabellenInhalt & "<td align='right'>" & basConstants.FLanguageUtils.GetItem(1167, "Umgewertetes Vol.") & "</td>"
			sTabellenInhalt = sTabellenInhalt & "<td align='right'>" & basConstants.FLanguageUtils.GetItem(1168, "Betriebsvolumen") & "</td>"
			sTabellenInhalt = sTabellenInhalt & "<td align='right'>" & basConstants.FLanguageUtils.GetItem(1169, "Referenzvolumen") & "</td>"
			sTabellenInhalt = sTabellenInhalt & "</tr>"
			sTabellenInhalt = sTabellenInhalt & "<tr>"
			sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1173, "Hauptzählwerk") & ":</td>"
			' The counter fields are divided by 1000 before formatting with the chosen pattern, so
			' 12345678 shows as 12345.678 under "0.000"; the decimal separator follows the current
			' culture.
			sTabellenInhalt = sTabellenInhalt & "<td align='right'><b>" & (CDbl(RS.Fields("VN").Value) / 1000).ToString(sTemp) & "</b> m3</td>"
			sTabellenInhalt = sTabellenInhalt & "<td align='right'><b>" & (CDbl(RS.Fields("VB").Value) / 1000).ToString(sTemp) & "</b> m3</td>"
			' The reference volume spans both counter rows because there is no separate
			' disturbance value for it.
			sTabellenInhalt = sTabellenInhalt & "<td rowspan='2' align='right'><b>" & (CDbl(RS.Fields("VREF").Value) / 1000).ToString(sTemp) & "</b> m3</td>"
			sTabellenInhalt = sTabellenInhalt & "</tr>"
			sTabellenInhalt = sTabellenInhalt & "<tr>"
			sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1182, "Störmengenzählwerk") & ": </td>"
			sTabellenInhalt = sTabellenInhalt & "<td align='right'><b>" & (CDbl(RS.Fields("VNST").Value) / 1000).ToString(sTemp) & "</b> m3</td>"
			sTabellenInhalt = sTabellenInhalt & "<td align='right'><b>" & (CDbl(RS.Fields("VBST").Value) / 1000).ToString(sTemp) & "</b> m3</td>"
			
			sTabellenInhalt = sTabellenInhalt & "</tr>"
			sTabellenInhalt = sTabellenInhalt & "</table>"
			sTabellenInhalt = sTabellenInhalt & "<table border='0' width='100%'>"
			sTabellenInhalt = sTabellenInhalt & "<tr>"
			
			' iHelp here is the digit count decoded from LEADINGZEROS, and sHelp is the yes/no
			' text for leading zeros.
			sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1191, "Vorkomma-Stellen:") & " <b>" & iHelp & "</b></td>"
			sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1193, "Führende Nullen") & ": <b>" & sHelp & "</b></td>"
			' Only a positive threshold is shown with the m3 unit; zero or a negative value shows
			' the "not active" text.
			If RS.Fields("THRESHOLDVBALARM").Value > 0 Then
				sHelp = RS.Fields("THRESHOLDVBALARM").Value
				sTemp = "m3"
			Else
				sHelp = basConstants.FLanguageUtils.GetItem(1043, "Nicht aktiv")
				sTemp = ""
			End If
			sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1196, "Alarm bei VbDiffMax:") & " <b>" & sHelp & "</b> " & sTemp & "</td>"
			
			sTabellenInhalt = sTabellenInhalt & "</tr>"
			
			If .fVBIsGoingOnDisturbation Then
				sHelp = basConstants.FLanguageUtils.GetItem(1199, " läuft bei Störung weiter")
			Else
				sHelp = basConstants.FLanguageUtils.GetItem(1200, " bleibt bei Störung stehen")
			End If
			sTabellenInhalt = sTabellenInhalt & "<tr>"
			sTabellenInhalt = sTabellenInhalt & "<td colspan='3'>" & basConstants.FLanguageUtils.GetItem(1202, "Zählwerk Vb") & ":<b>" & sHelp & "</b></td>"
			sTabellenInhalt = sTabellenInhalt & "</tr>"
			sTabellenInhalt = sTabellenInhalt & "</table>"
			sTabellenInhalt = sTabellenInhalt & "<hr>"
			
			' Messwerte
			sTabellenInhalt = sTabellenInhalt & "<table border='0' width='100%'>"
			sTabellenInhalt = sTabellenInhalt & "<tr>"
			sTabellenInhalt = sTabellenInhalt & "<td width='120'><u>" & basConstants.FLanguageUtils.GetItem(1209, "Messwerte") & "</u> </td>"
			' Pressure, K value and Z value are formatted to five decimal places.
			sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1210, "Druck") & ": <b>" & CDbl(RS.Fields("PRESSURE").Value).ToString("0.00000") & "</b> bar abs</td>"
			sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1212, "K-Zahl") & ": <b>" & CDbl(RS.Fields("KVALUE").Value).ToString("0.00000") & "</b></td>"
			sTabellenInhalt = sTabellenInhalt & "</tr>"
			
			sTabellenInhalt = sTabellenInhalt & "<tr>"
			sTabellenInhalt = sTabellenInhalt & "<td></td>"
			' The temperature is stored in Kelvin; with the "##.00" format, a result under one
			' degree has no leading digit, so 273.65 prints as ".50".
			sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(13, "Temperatur:") & " <b>" & (CSng(RS.Fields("TEMPERATURE").Value) - 273.15).ToString("##.00") & "</b> °C</td>"
			sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1554, "Z-Zahl:") & " <b>" & CDbl(RS.Fields("ZVALUE").Value).ToString("0.00000") & "</b></td>"
			sTabellenInhalt = sTabellenInhalt & "</tr>"
			sTabellenInhalt = sTabellenInhalt & "</table>"
			sTabellenInhalt = sTabellenInhalt & "<hr>"
			
			' Batterie
			sTabellenInhalt = sTabellenInhalt & "<table border='0' width='100%'>"
			sTabellenInhalt = sTabellenInhalt & "<tr>"
			sTabellenInhalt = sTabellenInhalt & "<td width='120'><u>" & basConstants.FLanguageUtils.GetItem(644, "Batterie") & ": </u> </td>"
			sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(6539, "seit") & ": <b>" & RS.Fields("BATTERYINSERTDATE").Value & "</b>" & " " & basConstants.FLanguageUtils.GetItem(1228, "mit") & " " & "<b>" & RS.Fields("BATTERYINITIALCAPACITY").Value & "</b> mAh</td>"
			sTabellenInhalt = sTabellenInhalt & "</tr>"
			sTabellenInhalt = sTabellenInhalt & "<tr>"
			sTabellenInhalt = sTabellenInhalt & "<td></td>"
			sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(696, "Rest:") & " <b>" & RS.Fields("BATTERYRESTCAPACITY").Value & " %</b>, " & basConstants.FLanguageUtils.GetItem(6532, "Laufzeit bis:") & " <b>" & RS.Fields("BATTERYCHANGEDATEFORECAST").Value & "</b></td>"
			sTabellenInhalt = sTabellenInhalt & "</tr>"
			sTabellenInhalt = sTabellenInhalt & "</table>"
			sTabellenInhalt = sTabellenInhalt & "<hr>"
			
			'Meldeliste
			ADODatenDB.SeekRecSet("Meldungen", sUID, rs2)
			iHelp = 0
			
			' Counting by walking to EOF leaves the cursor at the end, which is why MoveFirst is
			' needed before the rows are listed.
			While Not rs2.EOF
				iHelp = iHelp + 1
				rs2.MoveNext()
			End While
			sTabellenInhalt = sTabellenInhalt & "<table border='0' width='100%'>"
			sTabellenInhalt = sTabellenInhalt & "<tr>"
			
			If iHelp > 0 Then
				sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1242, "Meldeliste:") & " <b>" & iHelp & "</b></b> " & basConstants.FLanguageUtils.GetItem(1243, "Einträge, siehe Folgeblatt") & "</td>"
			Else
				sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1244, "Keine Einträge in der Meldeliste") & "</td>"
			End If
			sTabellenInhalt = sTabellenInhalt & "</tr>"
			sTabellenInhalt = sTabellenInhalt & "</table>"
			sTabellenInhalt = sTabellenInhalt & "<hr>"
			
			If iHelp > 0 Then
                ' The page-break style starts the detailed message list on a new page when the
                ' report is printed.
                sTabellenInhalt = sTabellenInhalt & "<table style='page-break-before:always' border='0' width='100%'>"
                sTabellenInhalt = sTabellenInhalt & "<table border='0' width='100%'>"
				sTabellenInhalt = sTabellenInhalt & "<tr>"
				sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1251, "Inhalt der Meldeliste:") & " </td>"
				sTabellenInhalt = sTabellenInhalt & "</tr>"
				
				' Do...Loop Until reads a row before it checks EOF, so it depends on the count
				' being above zero.
				If iHelp > 0 Then
					rs2.MoveFirst()
					Do 
						sTabellenInhalt = sTabellenInhalt & "<tr>"
						' Each message's Code field is passed to GetMeldlistEntry, and the
						' returned text fills one row.
						sTabellenInhalt = sTabellenInhalt & "<td>" & basCommProt.GetMeldlistEntry(rs2.Fields("Code").Value) & "</td>"
						sTabellenInhalt = sTabellenInhalt & "</tr>"
						rs2.MoveNext()
					Loop Until rs2.EOF
				End If
				sTabellenInhalt = sTabellenInhalt & "</table>"
				sTabellenInhalt = sTabellenInhalt & "<hr>"
			End If
			
			
			' rs2 is closed once both the counting pass and the listing pass are done.
			rs2.Close()
			
			' From here any error jumps to Fehlerbehandlung2 and skips the rest of the statistics,
			' but the closing body and html tags are still added.
			On Error GoTo Fehlerbehandlung2
			
			'Meldestatistik
            sTimePC = basCommProt.GetMeldstatEntries(RS.Fields("MELDSTATISTIC").Value)
			While InStr(sTimePC, "<") <> 0
				' Every "<" in the statistics text becomes "&lt" before it is wrapped in table
				' cells.
				sTimePC = Mid(sTimePC, 1, InStr(sTimePC, "<") - 1) & "&lt" & Mid(sTimePC, InStr(sTimePC, "<") + 1)
			End While

			sHelp = ""
			' Each CRLF-ended line becomes a row: the first cell takes everything up to five
			' characters before the CRLF, and the second takes the three characters just before
			' it. For "Alarm X 012", that gives "Alarm X" and "012". Text after the last CRLF is
			' dropped.
			While InStr(sTimePC, Chr(13) & Chr(10)) <> 0
				sHelp = sHelp & "<tr>" & "<td>" & Mid(sTimePC, 1, InStr(sTimePC, Chr(13) & Chr(10)) - 5) & "</td>" & "<td>" & Mid(sTimePC, InStr(sTimePC, Chr(13) & Chr(10)) - 3, 3) & "</td>" & "</tr>"
				sTimePC = Mid(sTimePC, InStr(sTimePC, Chr(13) & Chr(10)) + 2)
			End While
			
			' If any rows were produced, they go into one cell under the statistics heading;
			' otherwise a single "no entries" line is written.
			If sHelp <> "" Then
				sTabellenInhalt = sTabellenInhalt & "<table  border='0' width='50%'>"
				sTabellenInhalt = sTabellenInhalt & "<tr>"
				sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1267, "Inhalt der Meldestatistik:") & " </td>"
				sTabellenInhalt = sTabellenInhalt & "</tr>"
				sTabellenInhalt = sTabellenInhalt & "<tr>"
				sTabellenInhalt = sTabellenInhalt & "<td>" & sHelp & "</td>"
			Else
				sTabellenInhalt = sTabellenInhalt & "<table border='0' width='50%'>"
				sTabellenInhalt = sTabellenInhalt & "<tr>"
				sTabellenInhalt = sTabellenInhalt & "<td>" & basConstants.FLanguageUtils.GetItem(1274, "Keine Einträge in der Meldestatistik:") & " </td>"
			End If
			sTabellenInhalt = sTabellenInhalt & "</tr>"
			sTabellenInhalt = sTabellenInhalt & "</table>"
			sTabellenInhalt = sTabellenInhalt & "<hr>"
' The label is reached either by falling through normally or by an error in the statistics
' section, and both paths then end the With block.
Fehlerbehandlung2: 
		End With
		' The document is always closed here, even after an error in the statistics section.
		sTabellenInhalt = sTabellenInhalt & "</body></html>"
		
		' The finished HTML is returned through the function name.
		VC2Auslesung = sTabellenInhalt
		
	End Function
End Class
