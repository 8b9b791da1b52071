' Builds an HTML page of a device's master data from the stored readout record that matches one
' UID. Stammdaten looks up the "Auslesungen" and "Meldungen" tables through ADODatenDB.SeekRecSet
' and appends markup to one string in a fixed order: a styled header table with logo, firmware,
' factory number, readout time and program version, then sections separated by hr for identity
' fields, base values, measuring ranges with sensor numbers and input impulse, and K-factor
' settings. Labels come from FLanguageUtils.GetItem with German fallback texts, and range values
' come either from gcVCPC lookup tables or from stored min/max fields.
Imports ADODB

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form
	#Region "Methoden"
    #Region "OPROM, gesichert"

  
    ''' <summary>
    ''' The readout recordset must sit on a matching record, because its fields are read directly
    ''' with no EOF or null check, except for TRANGE, TMIN and TMAX.
    ''' </summary>
    Function Stammdaten(ByRef sUID As String) As String
        Dim sTemp1 As String
        Dim sTemp2 As String
        Dim sFirmware As String
        ' Declared as Object so it can hold either text from the range tables and GetItem or a
        ' numeric value from PMAX or the TMAX conversion.
        Dim ypBase As Object
        ' Holds the temperature range code first and is later reused as the index into the impulse
        ' value table.
        Dim iTRange As Short
        Dim iPRange As Short
        Dim rsAuslesung As New ADODB.Recordset
        Dim rsMeldung As New ADODB.Recordset

        Call ADODatenDB.SeekRecSet("Auslesungen", sUID, rsAuslesung, Nothing, True)
        Call ADODatenDB.SeekRecSet("Meldungen", sUID, rsMeldung, Nothing, True)

        ' Only the first four characters of FIRMWARE go into the title and heading; the full value
        ' is shown in the identity section.
        sFirmware = Mid$(rsAuslesung.Fields("FIRMWARE").Value, 1, 4)
            sTemp1 = "<html><head><title>" & FLanguageUtils.GetItem(904, "Aktuelle Daten des Umwerters ", "") & sFirmware & FLanguageUtils.GetItem(905, " Fabrik-Nr: ", "") & rsAuslesung.Fields("FACTORYNUMBER").Value
            sTemp1 = sTemp1 & "</title></head>"

            sTemp1 = sTemp1 & "<style type=""text/css"">"
            sTemp1 = sTemp1 & "<!-- h1 { font-size:12pt; font-weight:400} "
            sTemp1 = sTemp1 & "body { margin-left:7mm;}"
            sTemp1 = sTemp1 & "h2 { font-size:12pt; margin:1pt; font-weight:700}"
            sTemp1 = sTemp1 & "table { font-size:11pt; font-family:Arial,sans-serif; border-collapse:collapse}"
            sTemp1 = sTemp1 & "th { background-color:DDDDDD; }"
            sTemp1 = sTemp1 & "--></style>"

            sTemp1 = sTemp1 & "<body>"
            sTemp1 = sTemp1 & "<table style='border:2px solid black;' cellpadding='3' width='100%' height='92px'>"

            sTemp1 = sTemp1 & "<tr>"
            sTemp1 = sTemp1 & "<td style='border:1px solid black' width='33%' align = 'center' rowspan='2' height='88'><img border='0' height='100' src='./Logo.png' /></td>"

            ' sTemp2 is reused here for the program version; format "#0" yields at least one digit
            ' per part, so version 3.1.7 gives "VCModul V3.1.7".
            sTemp2 = "VCModul V" & My.Application.Info.Version.Major.ToString("#0") & "." & My.Application.Info.Version.Minor.ToString("#0") & "." & My.Application.Info.Version.Build.ToString("#0")
            sTemp1 = sTemp1 & "<td style='border:0px solid black' width='66%' align = 'right' valign='bottom'><h2>" & FLanguageUtils.GetItem(1815, "Umwerter", "") & " " & sFirmware & FLanguageUtils.GetItem(5171, " F.Nr: ", "") & rsAuslesung.Fields("FACTORYNUMBER").Value & "</h2></td>"
            sTemp1 = sTemp1 & "</tr>"
            sTemp1 = sTemp1 & "<tr>"
            ' PCTIME is cut by character position, which assumes a "yyyy-mm-dd hh:mm" layout:
            ' characters 9–10 give the day, 6–7 the month, 1–4 the year and 12–16 the time, so the
            ' heading reads "dd. mm. yyyy" followed by "hh:mm".
            sTemp1 = sTemp1 & "<td style='border:0px solid black' width='50%' align = 'right' valign='top'><h2>" & FLanguageUtils.GetItem(922, "Aktuelle Daten vom: ", "") & Mid$(rsAuslesung.Fields("PCTIME").Value, 9, 2) & ". " & Mid$(rsAuslesung.Fields("PCTIME").Value, 6, 2) & ". " & Mid$(rsAuslesung.Fields("PCTIME").Value, 1, 4) & FLanguageUtils.GetItem(923, " um: ", "") & Mid$(rsAuslesung.Fields("PCTIME").Value, 12, 5) & "</h2></br><sub><small>" & sTemp2 & "</small></sub><br><br></td>"
            sTemp1 = sTemp1 & "</tr>"

            sTemp1 = sTemp1 & "</table>"

            ' UMWERTER

            sTemp1 = sTemp1 & "<hr>"
            sTemp1 = sTemp1 & "<table border='0' width='100%'>"
            sTemp1 = sTemp1 & "<tr>"
            sTemp1 = sTemp1 & "<td>" & FLanguageUtils.GetItem(968, "Kundennummer:", "") & " <b>" & rsAuslesung.Fields("CUSTOMERCODE").Value & "</b></td>"
            sTemp1 = sTemp1 & "</tr>"
            sTemp1 = sTemp1 & "<tr>"
            sTemp1 = sTemp1 & "<td>" & FLanguageUtils.GetItem(970, "Messstelle:", "") & " <b>" & rsAuslesung.Fields("MEASUREPLACE").Value & "</b></td>"
            sTemp1 = sTemp1 & "</tr>"
            sTemp1 = sTemp1 & "<tr>"
            sTemp1 = sTemp1 & "<td>" & FLanguageUtils.GetItem(601, "Firmware:", "") & " <b>" & rsAuslesung.Fields("FIRMWARE").Value & "</b></td>"
            sTemp1 = sTemp1 & "</tr>"
            sTemp1 = sTemp1 & "<tr>"
            sTemp1 = sTemp1 & "<td width='50%'>" & FLanguageUtils.GetItem(980, "Baudatum:", "") & " <b>" & rsAuslesung.Fields("FACTORYYEAR").Value & "</b></td>"
            sTemp1 = sTemp1 & "</tr>"
            sTemp1 = sTemp1 & "<tr>"
            ' The type code is shown in hexadecimal, so a stored 255 appears as "FF".
            sTemp1 = sTemp1 & "<td>" & FLanguageUtils.GetItem(986, "Typenschlüssel:", "") & " <b>" & Hex(rsAuslesung.Fields("VC2CODE").Value) & "</b></td>"
            sTemp1 = sTemp1 & "</tr>"
            sTemp1 = sTemp1 & "</table>"

            'BASISWERTE
            sTemp1 = sTemp1 & "<hr>"
            sTemp1 = sTemp1 & "<table border='0' width='100%'>"
            sTemp1 = sTemp1 & "<tr>"
            sTemp1 = sTemp1 & "<td>" & FLanguageUtils.GetItem(995, "Basiswerte:", "") & " </td>"
            sTemp1 = sTemp1 & "<td>" & FLanguageUtils.GetItem(996, "P-Norm:", "") & " <b>" & rsAuslesung.Fields("PNORM").Value & "</b> bar abs </td>"
            sTemp1 = sTemp1 & "<td>" & FLanguageUtils.GetItem(998, "T-Norm:", "") & " <b>" & rsAuslesung.Fields("TNORM").Value & "</b> K </td>"
            sTemp1 = sTemp1 & "</tr>"
            sTemp1 = sTemp1 & "</table>"

            'MESSBEREICHE
            sTemp1 = sTemp1 & "<hr>"
            sTemp1 = sTemp1 & "<table border='0' width='100%'>"
            sTemp1 = sTemp1 & "<tr>"
            sTemp1 = sTemp1 & "<td>" & FLanguageUtils.GetItem(1014, "P-Sensor Nr.:", "") & " <b>" & rsAuslesung.Fields("PSENSID").Value & "</b></td>"
            ' Codes below 8 take the lower and upper limit from entries 0 and 1 of gcVCPC.aPRange;
            ' any higher code falls back to the PMIN and PMAX fields stored with the readout.
            iPRange = rsAuslesung.Fields("PRANGE").Value
            If iPRange < 8 Then
                sTemp2 = gcVCPC.aPRange(iPRange)(0)
                ypBase = CStr(gcVCPC.aPRange(iPRange)(1))
            Else
                sTemp2 = rsAuslesung.Fields("PMIN").Value
                ypBase = rsAuslesung.Fields("PMAX").Value
            End If
            sTemp1 = sTemp1 & "<td>" & FLanguageUtils.GetItem(1016, "Messbereich:", "") & " <b>" & sTemp2 & " - " & ypBase & "</b> bar abs</td>"
            sTemp1 = sTemp1 & "</tr>"
            sTemp1 = sTemp1 & "<tr>"
            sTemp1 = sTemp1 & "<td>" & FLanguageUtils.GetItem(1020, "T-Sensor Nr.:", "") & " <b>" & rsAuslesung.Fields("TSENSID").Value & "</b></td>"

            ' A TRANGE value that cannot be converted to Short, such as a database null, is
            ' replaced by 5 so the code below uses the stored TMIN and TMAX instead of the table.
            Try
                iTRange = rsAuslesung.Fields("TRANGE").Value
            Catch ex As Exception
                iTRange = 5
            End Try
            If iTRange < 5 Then
                sTemp2 = gcVCPC.aTRange(iTRange)(0)
                ypBase = CStr(gcVCPC.aTRange(iTRange)(1))
            Else
                ' TMIN and TMAX are stored in kelvin and converted to °C, so 253.15 becomes -20;
                ' if either one is null, both limits stay blank and the row shows only " - ".
                If Not IsDBNull(rsAuslesung.Fields("TMIN").Value) And Not IsDBNull(rsAuslesung.Fields("TMAX").Value) Then
                    sTemp2 = rsAuslesung.Fields("TMIN").Value - 273.15
                    ypBase = rsAuslesung.Fields("TMAX").Value - 273.15
                Else
                    sTemp2 = ""
                    ypBase = ""
                End If
            End If
            sTemp1 = sTemp1 & "<td>" & FLanguageUtils.GetItem(1016, "Messbereich:", "") & " <b>" & sTemp2 & " - " & ypBase & "</b> °C</td>"
            sTemp1 = sTemp1 & "</tr>"

            sTemp1 = sTemp1 & "<tr>"
            ' The stored impulse code is shifted by one before indexing sInputImpulsionValue, so
            ' code 0 reads element 1; the value then goes through ConvertDecimalSeparator before
            ' display.
            iTRange = CShort(rsAuslesung.Fields("IMPULSIONVALUEVB").Value) + 1
            sTemp2 = ConvertDecimalSeparator(ChannelSettings.sInputImpulsionValue(iTRange))
            sTemp1 = sTemp1 & "<td>" & FLanguageUtils.GetItem(1026, "Eingangsimpuls: 1 imp = ", "") & "<b>" & sTemp2 & "</b> m3</td>"
            sTemp1 = sTemp1 & "</tr>"
            sTemp1 = sTemp1 & "</table>"

            'K-FAKTOR
            sTemp1 = sTemp1 & "<hr>"
            ' GetVCCode decodes the type code into flags that set the two GERG texts below, one
            ' for whether it is built in and one for whether it is active.
            Dim tVCInfo As TVCCode = GetVCCode(CStr(rsAuslesung.Fields("VC2CODE").Value))

            If tVCInfo.fGERGIsBuildIn Then
                sTemp2 = FLanguageUtils.GetItem(1040, "Eingebaut", "")
            Else
                sTemp2 = FLanguageUtils.GetItem(1041, "Nicht eingebaut", "")
            End If
            If tVCInfo.fGERGIsUsed Then
                ypBase = FLanguageUtils.GetItem(1042, "Aktiv", "")
            Else
                ypBase = FLanguageUtils.GetItem(1043, "Nicht aktiv", "")
            End If

            sTemp1 = sTemp1 & "<table border='0' width='100%'>"
            sTemp1 = sTemp1 & "<tr>"
            sTemp1 = sTemp1 & "<td colspan=2 width='45%'>" & FLanguageUtils.GetItem(1046, "K-Faktor (gemäß TRG9):", "") & " </td>"
            ' Both flags are shown together as "built-in state / active state" after the S-GERG-88
            ' label.
            sTemp1 = sTemp1 & "<td colspan=2>" & "S-GERG-88: <b>" & sTemp2 & " / " & ypBase & "</b></td>"

            sTemp1 = sTemp1 & "</tr>"
            sTemp1 = sTemp1 & "<tr>"
            sTemp1 = sTemp1 & "<td colspan=2>" & FLanguageUtils.GetItem(1051, "verwendete Analysedaten:", "") & "</td>"
            ' The constant K value is printed as stored, next to the analysis data label whose
            ' values fill the row below.
            sTemp1 = sTemp1 & "<td colspan=2>" & FLanguageUtils.GetItem(1052, "Konstanter Ersatzwert: K = ", "") & "<b>" & rsAuslesung.Fields("KVALUE").Value & "</b> </td>"
            sTemp1 = sTemp1 & "</tr>"
            sTemp1 = sTemp1 & "<tr>"
            sTemp1 = sTemp1 & "<td width='28%'>Ho,n: <b>" & rsAuslesung.Fields("HON").Value & "</b> kWh/m3</td>"
            sTemp1 = sTemp1 & "<td width='28%'>rho,n: <b>" & rsAuslesung.Fields("RHON").Value & "</b> kg/m3</td>"
            sTemp1 = sTemp1 & "<td width='24%'>CO2: <b>" & rsAuslesung.Fields("CO2").Value & "</b> %mol</td>"
            sTemp1 = sTemp1 & "<td width='20%'>H2: <b>" & rsAuslesung.Fields("H2").Value & "</b> %mol</td>"
            sTemp1 = sTemp1 & "</tr>"
            sTemp1 = sTemp1 & "<tr>"
            sTemp1 = sTemp1 & "</tr>"
            sTemp1 = sTemp1 & "</table>"

            'UNTEN
            sTemp1 = sTemp1 & "<hr>"
            sTemp1 = sTemp1 & "</body></html>"

            ' The whole page is returned as one string; the function writes nothing to a file or
            ' control itself.
            Stammdaten = sTemp1
    End Function




    #End Region

    #End Region

End Class
