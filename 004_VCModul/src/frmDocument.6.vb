' Builds a printable HTML test report for one measurement, looked up by its UID, and returns it as
' a string. The first matching Messungen row is read through a parameterised ADO command on the
' shared ADODatenDB connection. The device type, approval text and firmware come from the FIRMWARE
' field, and GetZulassung supplies the approval, which also sets ZulError. The HTML is then built
' in fixed order: header, device and sensor table, K-number method and gas data, test points read
' from ADODatenDB's Messpunkte records, counter rows from ZaehlwerkeES, stamp and action
' checkboxes, remark and signature line. ADODatenDB's current record is moved as a side effect,
' and the Messungen recordset is closed in a Finally block.
Imports ADODB

Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Returns the complete HTML document and reports through ByRef ZulError whether the approval
    ''' lookup gave "n/a". Every field value read from recMessung comes from the first row the UID
    ''' query returns, because the recordset is never moved.
    ''' </summary>
    Public Function Eichprotokoll(ByRef sUID As String, ByRef ZulError As Boolean) As String

        Dim sCO2, sH2, sCity As String

        ' Stays open across the whole report, because almost every section reads further fields
        ' from the same row. It is closed only in the Finally block at the end.
        Dim recMessung As ADODB.Recordset = New ADODB.Recordset
        Dim cmdDaten As ADODB.Command


        Dim sTypen As String
        Dim iTemp As Short
        Dim KZahl As String

        Dim sTGer, sPGer, sKGer As String

        Dim j As Short, k As Short


        Dim sBehoerde As String = ""
        Dim sPrueftyp As String
        Dim sValue1, sValue2, sValue3 As String
        Dim sRemark As String

        Dim i As Short

        Dim sFirmware As String = ""
        Dim sFirmwareText As String = ""
        Dim dtFactorydate As Date

        cmdDaten = New ADODB.Command

        cmdDaten.ActiveConnection = ADODatenDB.gdbdata
        ' The UID goes in as a bound parameter rather than being concatenated into the SQL.
        ' Because the comparison uses LIKE, only the first row matching the pattern is used.
        cmdDaten.CommandText = "Select * FROM Messungen WHERE UID like ?"
        cmdDaten.CommandType = ADODB.CommandTypeEnum.adCmdText
        ' ADO needs a nonzero size for a variable-length parameter. Math.Max keeps the size at
        ' least 1, so an empty sUID gives size 1 instead of 0. A 12-character UID gives size 12.
        cmdDaten.Parameters.Append(cmdDaten.CreateParameter("UID", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(sUID)), sUID))
        ' The Open comes before the Try, so the Finally close only applies once the recordset has
        ' opened successfully. A failure here propagates straight to the caller.
        recMessung.Open(cmdDaten)
        ' The outer Try has no Catch. Any error while building the report propagates to the
        ' caller, but the Finally still closes recMessung.
        Try

        Try
            ' Assigning Value to a String throws when the field is missing or holds a null. That
            ' sends control to the Catch, and sFirmwareText stays empty.
            sFirmwareText = recMessung.Fields("FIRMWARE").Value
            ' The first five characters hold the type code. Five are kept so that KMU types such
            ' as "KMU-Z" stay whole.
            sTypen = Mid(sFirmwareText, 1, 5)
        Catch ex As Exception
            ' Falls back to asking the user for the device type. The answer goes through the same
            ' trimming and mapping below, and an empty answer ends up in the "VC2 " / "" case.
            sTypen = InputBox(basConstants.FLanguageUtils.GetItem(6136, "Bitte geben Sie den Gerätetyp ein!", ""))
        End Try

        ' Non-KMU codes are cut to four characters. A three-character result is padded with a
        ' space so it matches the four-character Case labels: "VC3" becomes "VC3 ", and "VC2xy"
        ' becomes "VC2x".
        If Mid(sTypen, 1, 3) <> "KMU" Then
            sTypen = Mid(sTypen, 1, 4)
            ' An empty input stays empty, because its length is 0 and not 3. That is why the
            ' Select below lists "" next to "VC2 ".
            If Len(sTypen) = 3 Then sTypen = sTypen & " "
        End If

        ' Only the VC types read the firmware version here, as characters 7 to 11 with spaces
        ' trimmed. The MEC, TC2 and KMU branches below take it from other offsets. An empty sTypen
        ' leaves sFirmware empty.
        If sTypen = "VC2 " Or sTypen = "VCx " Or sTypen = "VC3 " Then
            sFirmware = Trim(Mid(sFirmwareText, 7, 5))
        End If

        ' KMU and TC2 types skip the factory date, so dtFactorydate keeps the default Date value,
        ' which equals Date.MinValue. That default is what GetZulassung receives for them. An
        ' empty typed-in type still reads FACTORYYEAR.
        If Mid(sTypen, 1, 3) <> "KMU" And Mid(sTypen, 1, 3) <> "TC2" Then
            ' DotRight takes the right-hand seven characters of FACTORYYEAR before the implicit
            ' conversion to Date. The four-character form of the same field is shown in the device
            ' table.
            dtFactorydate = DotRight(recMessung.Fields("FACTORYYEAR").Value, 7)
        End If

        ' Maps the short code to the label printed throughout the report and picks the
        ' GetZulassung key. Later branches compare against the mapped labels ("G954/TC2",
        ' "G959/VCC"), so renaming a label here changes those layouts too.
        Select Case sTypen
            ' An empty type, from an unreadable FIRMWARE with an empty answer at the prompt, is
            ' reported as a VC2 device.
            Case "VC2 ", ""
                sTypen = "K902/VC2"
                sBehoerde = GetZulassung("VC2", sFirmware, dtFactorydate)
                sPrueftyp = "4140 AX"

            Case "VC3 "
                sTypen = "G951/VC3"
                sBehoerde = GetZulassung("VC3", sFirmware, dtFactorydate)
                sPrueftyp = "TD 19"

            Case "VCx "

                ' For "VCx " the INPUTTYPEVREF field decides the model: 3 gives the VCC label, 4
                ' the MEC label, and any other value falls back to VC3.
                If recMessung.Fields("INPUTTYPEVREF").Value = 3 Then
                    sTypen = "G959/VCC"
                    sBehoerde = GetZulassung("VCC", sFirmware, dtFactorydate)
                    sPrueftyp = "TD 19"

                ElseIf recMessung.Fields("INPUTTYPEVREF").Value = 4 Then
                    sTypen = "G967/MEC"
                    sBehoerde = GetZulassung("MEC", sFirmware, dtFactorydate)
                    sPrueftyp = "TD 19"

                Else
                    sTypen = "G951/VC3"
                    '21.11.2011:
                    sBehoerde = GetZulassung("VC3", sFirmware, dtFactorydate)
                    sPrueftyp = "TD 19"

                End If

            Case Else
                ' MEC types reaching here keep their raw four-character code as sTypen, for
                ' example "MEC ". They are not renamed, so none of the VCC or TC2 layout special
                ' cases apply to them.
                If DotLeft(sTypen, 3) = "MEC" Then
                    ' For this firmware layout the version sits at characters 5 to 9. The factory
                    ' date is passed explicitly as Date.MinValue, because dtFactorydate was set
                    ' from FACTORYYEAR for MEC codes.
                    sFirmware = Trim(Mid(sFirmwareText, 5, 5))
                    sBehoerde = GetZulassung("MEC", sFirmware, Date.MinValue)
                    sPrueftyp = "TD 19"
                ElseIf DotLeft(sTypen, 3) = "TC2" Then
                    ' TC2 is renamed to "G954/TC2". That label later suppresses the meter size,
                    ' pressure sensor and impulse value cells and changes the heading.
                    sTypen = "G954/TC2"
                    ' The TC2 firmware version is read from characters 6 to 10.
                    sFirmware = Trim(Mid(sFirmwareText, 6, 5))
                    '21.11.2011:
                    sBehoerde = GetZulassung("TC2", sFirmware, dtFactorydate)
                    sPrueftyp = "---"
                ElseIf sTypen = "KMU-Z" Then
                    ' The KMU variants read characters 8 to 12 directly from the field, not from
                    ' sFirmwareText. They pass their own code, for example "KMU-Z", as the
                    ' GetZulassung key.
                    sFirmware = Trim(Mid(recMessung.Fields("FIRMWARE").Value, 8, 5))
                    sBehoerde = GetZulassung(sTypen, sFirmware, dtFactorydate)
                    sPrueftyp = "TD 19"
                ElseIf sTypen = "KMU-C" Then
                    sFirmware = Trim(Mid(recMessung.Fields("FIRMWARE").Value, 8, 5))
                    sBehoerde = GetZulassung(sTypen, sFirmware, dtFactorydate)
                    sPrueftyp = "TD 19"
                ElseIf sTypen = "KMU-P" Then
                    sFirmware = Trim(Mid(recMessung.Fields("FIRMWARE").Value, 8, 5))
                    sBehoerde = GetZulassung(sTypen, sFirmware, dtFactorydate)
                    sPrueftyp = "TD 19"
                ElseIf sTypen = "KMU-T" Then
                    sFirmware = Trim(Mid(recMessung.Fields("FIRMWARE").Value, 8, 5))
                    ' KMU-T also selects the layout where the pressure row is left empty.
                    sBehoerde = GetZulassung(sTypen, sFirmware, dtFactorydate)
                Else
                    ' An unrecognised type shows the first five firmware characters, or the typed
                    ' type when the firmware cannot be read, and gets no
                    ' approval lookup. sBehoerde stays empty, so ZulError stays False.
                    If sFirmwareText <> "" Then sTypen = Mid(sFirmwareText, 1, 5)
                End If
        End Select


        Dim Profile As String
        ' The settings file path is read once and reused for the inspector name, the remark text
        ' and the signature city below.
        Profile = GetVCIniFile()
        ' ZulError is True only when GetZulassung returned exactly "n/a". Any other text,
        ' including the empty string left for unrecognised types, leaves it False.
        ZulError = (sBehoerde = "n/a")

        ' The report is built by repeated string concatenation onto the function's return
        ' variable. The order of the appends below is the order of the HTML, so moving a block
        ' moves it in the document.
        Eichprotokoll = "<html><head>"
        ' The window title combines the mapped type label with the FACTORYNUMBER field, for
        ' example "... K902/VC2 Fabrik-Nr: " followed by the number.
        Eichprotokoll = Eichprotokoll & "<title>" & "Messprotokoll des Umwerters " & sTypen & FLanguageUtils.GetItem(905, " Fabrik-Nr: ", "") & recMessung.Fields("FACTORYNUMBER").Value & "</title>"
        Eichprotokoll = Eichprotokoll & "</head>"
        ' The style block sits after </head>, inside the body part of the markup. The CSS is
        ' wrapped in an HTML comment.
        Eichprotokoll = Eichprotokoll & "<style type=""text/css"">"
        Eichprotokoll = Eichprotokoll & "<!-- h1 { font-size:14pt; font-weight:500} "
        Eichprotokoll = Eichprotokoll & "body { font-size:11pt; font-family:Arial,sans-serif; margin-left:1mm; margin-right:1mm;}"
        Eichprotokoll = Eichprotokoll & "h2 { font-size:12pt; margin:1pt; font-weight:700}"
        Eichprotokoll = Eichprotokoll & "table { font-size:9pt; font-family:Arial,sans-serif; border-collapse:collapse}"
        Eichprotokoll = Eichprotokoll & "th { background-color:DDDDDD; }"
        Eichprotokoll = Eichprotokoll & "td { border:1px solid black; height:10px}"
        Eichprotokoll = Eichprotokoll & "--></style>"
        Eichprotokoll = Eichprotokoll & "<body>"
        Eichprotokoll = Eichprotokoll & "<p align='left' style='font-size:1.2em;'>"
        ' Opens the bold heading. Each branch below appends the device-kind text and the closing
        ' </b>, so every path has to close the tag.
        Eichprotokoll = Eichprotokoll & "<b>" & FLanguageUtils.GetItem(3382, "Messprotokoll", "") & ": "

        ' The heading depends on the mapped label. TC2 gets the temperature-converter text, VCC
        ' the calorific-value text, and every other type, MEC and KMU included, the
        ' state-converter text.
        If sTypen = "G954/TC2" Then
            Eichprotokoll = Eichprotokoll & FLanguageUtils.GetItem(3384, "Elektronischer Temperatur-Mengenumwerter", "") & "</b>"
        ElseIf sTypen = "G959/VCC" Then
            Eichprotokoll = Eichprotokoll & FLanguageUtils.GetItem(3385, "Elektronischer Brennwert-Mengenumwerter", "") & "</b>"
        Else
            Eichprotokoll = Eichprotokoll & FLanguageUtils.GetItem(3383, "Elektronischer Zustands-Mengenumwerter", "") & "</b>"
        End If

        Eichprotokoll = Eichprotokoll & "</p>"

        Eichprotokoll = Eichprotokoll & "<p style='line-height:8px;'>"
        ' The device table has seven columns. The header cells use colspans 3+2+2 and 3+1+1+2, and
        ' the sensor rows below use 4 single cells plus 1+2, so widths stay aligned.
        Eichprotokoll = Eichprotokoll & "<table border='0' style='border:1px solid black;' cellspacing='0' cellpadding='1' width='100%'>"
        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td colspan='3'>" & FLanguageUtils.GetItem(1746, "Besitzer", "") & ": </td>"
        ' MEASUREPLACE and Ort are inserted as raw field values with no HTML escaping.
        Eichprotokoll = Eichprotokoll & "<td colspan='2'>Station: " & recMessung.Fields("MEASUREPLACE").Value & "</td>"
        Eichprotokoll = Eichprotokoll & "<td colspan='2'>" & FLanguageUtils.GetItem(3187, "Prüfort:", "") & " " & recMessung.Fields("Ort").Value & "</b></td>"
        Eichprotokoll = Eichprotokoll & "</tr>"


        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td colspan='3'>" & FLanguageUtils.GetItem(3394, "Eigen-Nr.:", "") & " </td>"
        ' The inspector name comes from key Eichbeamter in section Eichung of the settings file,
        ' with an empty default.
        sValue1 = ReadPrivateProfileString(Profile, "Eichung", "Eichbeamter", "", True)
        Eichprotokoll = Eichprotokoll & "<td colspan='1'>" & FLanguageUtils.GetItem(1740, "Prüfer:", "") & " " & sValue1 & "</td>"
        ' Prints the running application's version as V plus major.minor.build, for example
        ' "V3.2.15". The revision part is left out.
        sValue1 = "V" & My.Application.Info.Version.Major.ToString("#0") & "." & My.Application.Info.Version.Minor.ToString("#0") & "." & My.Application.Info.Version.Build.ToString("#0")
        Eichprotokoll = Eichprotokoll & "<td colspan='1'>" & sValue1 & "</td>"

        ' PCTIME is converted with CDate and printed as day.month.year followed by a space. A null
        ' PCTIME makes CDate throw, which ends the report through the Finally.
        Eichprotokoll = Eichprotokoll & "<td colspan='2' width='30%'>" & FLanguageUtils.GetItem(1429, "Datum:", "") & " " & CDate(recMessung.Fields("PCTIME").Value).ToString("dd.MM.yyyy ") & "</td>"
        Eichprotokoll = Eichprotokoll & "</tr>"


        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td width='16%'>" & FLanguageUtils.GetItem(3405, "Messgeräte", "") & "- </td>"
        Eichprotokoll = Eichprotokoll & "<td width='14%'>" & FLanguageUtils.GetItem(1744, "Hersteller", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "<td width='14%'>" & FLanguageUtils.GetItem(3407, "Typ", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "<td width='18%'>" & FLanguageUtils.GetItem(2407, "Fabrik-Nr./Baujahr", "") & "</td>"
        ' The approval text from GetZulassung is printed as is, including "n/a" when ZulError is
        ' set, or empty for unrecognised types.
        Eichprotokoll = Eichprotokoll & "<td colspan='3'>" & FLanguageUtils.GetItem(1793, "Zulassung:", "") & " " & sBehoerde & "</td>"
        Eichprotokoll = Eichprotokoll & "</tr>"

        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td>" & FLanguageUtils.GetItem(3416, "Rechner", "") & " </td>"
        Eichprotokoll = Eichprotokoll & "<td>RMA</td>"
        Eichprotokoll = Eichprotokoll & "<td>" & sTypen & "</td>"
        ' Prints the factory number in bold, followed by the rightmost four characters of
        ' FACTORYYEAR taken through DotRight.
        Eichprotokoll = Eichprotokoll & "<td><b>" & recMessung.Fields("FACTORYNUMBER").Value & "</b> / " & DotRight(recMessung.Fields("FACTORYYEAR").Value, 4) & "</td>"
        Eichprotokoll = Eichprotokoll & "<td style='border-right:0px;' colspan='2' width=20%>" & FLanguageUtils.GetItem(3421, "Verw.bereich:", "") & " </td>"
        ' The operating range cell is a fixed text and is the same for every device type.
        Eichprotokoll = Eichprotokoll & "<td style='border-left:0px;' colspan='1'>  -10/+60 °C</td>"
        Eichprotokoll = Eichprotokoll & "</tr>"


        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td>" & FLanguageUtils.GetItem(3425, "Gaszähler", "") & " </td>"
        Eichprotokoll = Eichprotokoll & "<td></td>"
        Eichprotokoll = Eichprotokoll & "<td></td>"
        Eichprotokoll = Eichprotokoll & "<td></td>"

        ' IMPULSIONVALUEVB is stored zero-based and the tables are read one-based. A stored 2
        ' reads entry 3 of aCounterTyp, and a stored -1 gives 0.
        iTemp = CShort(recMessung.Fields("IMPULSIONVALUEVB").Value) + 1
        ' The meter size is shown only when Err.Number is 0 and the device is not TC2. Otherwise
        ' one empty three-column cell keeps the row at seven columns.
        If Err.Number = 0 And sTypen <> "G954/TC2" Then
            sValue1 = gcVCPC.aCounterTyp(iTemp)
            Eichprotokoll = Eichprotokoll & "<td style='border-right:0px;' colspan='1'>" & FLanguageUtils.GetItem(3429, "Größe bis:", "") & " </td>"
            ' The looked-up size gets a "G" prefix. An aCounterTyp entry of "16" prints "G16".
            Eichprotokoll = Eichprotokoll & "<td style='border-left:0px;' colspan='2'>" & "G" & sValue1 & "</td>"
        Else
            Eichprotokoll = Eichprotokoll & "<td style='border-right:0px;' colspan='3'></td>"
        End If
        Eichprotokoll = Eichprotokoll & "</tr>"

        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td>" & FLanguageUtils.GetItem(3434, "p-Aufnehmer", "") & " </td>"
        ' Devices without a pressure input, TC2 and KMU-T, get two empty cells instead of the
        ' sensor description and range.
        If sTypen <> "G954/TC2" And sTypen <> "KMU-T" Then
            Eichprotokoll = (Eichprotokoll & "<td>" & FLanguageUtils.GetItem(3435, "integriert", "")) & "</td>"
            Eichprotokoll = (Eichprotokoll & "<td>" & FLanguageUtils.GetItem(3436, "Piezo-sensitiv", "")) & "</td>"
            ' PRANGE values 0 to 7 select a preset from aPRange, whose elements 0 and 1 are the
            ' lower and upper bounds. A value of 8 or more means a custom range, so PMIN and PMAX
            ' are printed instead.
            iTemp = recMessung.Fields("PRANGE").Value
            If iTemp < 8 Then
                sValue1 = gcVCPC.aPRange(iTemp)(0)
                sValue2 = gcVCPC.aPRange(iTemp)(1)
            Else
                sValue1 = recMessung.Fields("PMIN").Value
                sValue2 = recMessung.Fields("PMAX").Value
            End If
            Eichprotokoll = Eichprotokoll & "<td style='border-right:0px;' colspan='1'>" & FLanguageUtils.GetItem(1016, "Messbereich:", "") & " </td>"
            Eichprotokoll = Eichprotokoll & "<td style='border-left:0px;' colspan='2'>" & sValue1 & " " & FLanguageUtils.GetItem(40, "bis", "") & " " & sValue2 & " bar</td>"
        Else
            ' In this branch the row gets only these two cells before the sensor ID cell, fewer
            ' than the seven that other rows carry.
            Eichprotokoll = Eichprotokoll & "<td></td>"
            Eichprotokoll = Eichprotokoll & "<td></td>"
        End If
        ' The pressure sensor ID is printed for every type, including those whose pressure cells
        ' were left empty.
        Eichprotokoll = Eichprotokoll & "<td>" & recMessung.Fields("PSENSID").Value & "</td>"
        Eichprotokoll = Eichprotokoll & "</tr>"

        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td>" & FLanguageUtils.GetItem(3445, "T-Aufnehmer", "") & " </td>"
        ' KMU-P skips the entire temperature row content and leaves only the label cell.
        If sTypen <> "KMU-P" Then
            Eichprotokoll = Eichprotokoll & "<td>" & FLanguageUtils.GetItem(3435, "integriert", "") & "</td>"
            Eichprotokoll = Eichprotokoll & "<td>PT1000</td>"
            ' TRANGE values 0 to 4 select a preset pair from aTRange. Any higher value uses TMIN
            ' and TMAX, converted with TempUtils.GetCelsius before printing.
            iTemp = recMessung.Fields("TRANGE").Value
            If iTemp < 5 And Err.Number = 0 Then
                sValue1 = gcVCPC.aTRange(iTemp)(0)
                sValue2 = gcVCPC.aTRange(iTemp)(1)
            Else
                sValue1 = TempUtils.GetCelsius(recMessung.Fields("TMIN").Value)
                sValue2 = TempUtils.GetCelsius(recMessung.Fields("TMAX").Value)
            End If
            Eichprotokoll = Eichprotokoll & "<td style='border-right:0px;' colspan='1'>" & FLanguageUtils.GetItem(1016, "Messbereich:", "") & " </td>"
            Eichprotokoll = Eichprotokoll & "<td style='border-left:0px;' colspan='2'>" & sValue1 & " " & FLanguageUtils.GetItem(40, "bis", "") & " " & sValue2 & " °C</td>"
            sValue1 = recMessung.Fields("TSENSID").Value
            ' A leading "(" is stripped from the temperature sensor ID, so "(12345" prints as
            ' "12345". Other characters are left alone.
            If DotLeft(sValue1, 1) = "(" Then sValue1 = Mid(sValue1, 2)
            Eichprotokoll = Eichprotokoll & "<td>" & sValue1 & "</td>"
        Else
        End If
        Eichprotokoll = Eichprotokoll & "</tr>"

        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td>" & FLanguageUtils.GetItem(3456, "Impulseingänge", "") & " </td>"
        Eichprotokoll = Eichprotokoll & "<td></td>"
        Eichprotokoll = Eichprotokoll & "<td></td>"
        Eichprotokoll = Eichprotokoll & "<td></td>"
        ' TC2 gets no impulse value cells, so its impulse row ends after the three empty cells.
        If sTypen <> "G954/TC2" Then
            Eichprotokoll = Eichprotokoll & "<td style='border-right:0px;' colspan='1'>" & FLanguageUtils.GetItem(1751, "Impulswert: V", "") & "<sub>b</sub> </td>"
            ' Uses the same zero-based to one-based shift as the meter size. A stored -1 becomes 0
            ' and is shown as "n/a" rather than used as an index.
            iTemp = CShort(recMessung.Fields("IMPULSIONVALUEVB").Value) + 1
            If iTemp = 0 Then
                Eichprotokoll = Eichprotokoll & "<td style='border-left:0px;' colspan='2'>" & "n/a" & "</td>"
            Else
                ' The impulse value from ChannelSettings is passed through ConvertDecimalSeparator
                ' before it is printed as m³ per impulse.
                sValue1 = ConvertDecimalSeparator(ChannelSettings.sOutputImpulsionValue(iTemp))
                Eichprotokoll = Eichprotokoll & "<td style='border-left:0px;' colspan='2'>" & sValue1 & " m<sup>3</sup>/imp</td>"
            End If
        End If
        Eichprotokoll = Eichprotokoll & "</tr>"

        ' Positions ADODatenDB on the Messpunkte records for this UID so that KSoll can be read.
        ' The same call is repeated before the result loop, which starts over from this position.
        ADODatenDB.FindRec("Messpunkte", sUID, Nothing, True)
        ' A non-numeric KSoll, for example an empty value, prints "n/a". A numeric one goes
        ' through Single and prints with four decimals: 0.95 gives "0.9500".
        If IsNumeric(ADODatenDB.KSoll) Then
            sValue1 = CSng(ADODatenDB.KSoll).ToString("0.0000")
        Else
            sValue1 = "n/a"
        End If

        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td>" & FLanguageUtils.GetItem(1212, "K-Zahl", "") & " </td>"

        ' The K-number method is chosen from KCALC. Null, 0 and any value above 5 print the fixed
        ' value from KSoll. 1 to 3 print the S-GERG-88 text, 4 prints AGA8 and 5 prints TRG15.
        If IsDBNull(recMessung.Fields("KCALC").Value) Then
            ' Colspan 6 after the label fills the seven-column width of the device table.
            Eichprotokoll = Eichprotokoll & "<td style='border-right:3px;' colspan='6'>" & FLanguageUtils.GetItem(3470, "Festwert", "") & ": " & sValue1 & " </td>"
        Else
            If recMessung.Fields("KCALC").Value > 0 And recMessung.Fields("KCALC").Value < 4 Then
                Eichprotokoll = Eichprotokoll & "<td colspan='6'>" & FLanguageUtils.GetItem(4858, "S-GERG-88 aktiv", "") & "</td>"
            ElseIf (recMessung.Fields("KCALC").Value = 4) Then
                Eichprotokoll = Eichprotokoll & "<td colspan='6'>AGA8</td>"
            ElseIf (recMessung.Fields("KCALC").Value = 5) Then
                Eichprotokoll = Eichprotokoll & "<td colspan='6'>TRG15</td>"
            Else
                Eichprotokoll = Eichprotokoll & "<td style='border-right:3px;' colspan='6'>" & FLanguageUtils.GetItem(3470, "Festwert", "") & ": " & sValue1 & " </td>"
            End If
        End If

        Eichprotokoll = Eichprotokoll & "</tr>"


        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td>" & FLanguageUtils.GetItem(3474, "Sonstige Teile", "") & " </td>"
        Eichprotokoll = Eichprotokoll & "<td colspan='6'></td>"
        Eichprotokoll = Eichprotokoll & "</tr>"
        ' Closes the device table. The gas data tables that may follow are separate tables with
        ' their own column counts.
        Eichprotokoll = Eichprotokoll & "</table>"

        ' Gas data is printed only when KCALC is not null. For KCALC 5 (TRG15) and for fixed
        ' values no composition table appears unless the GERG flag is set.
        If Not IsDBNull(recMessung.Fields("KCALC").Value) Then
            ' The GERG flag wins over KCALC: a true GERG prints the five-value table even when
            ' KCALC is 4. The AGA8 table is printed only when GERG is false.
            If recMessung.Fields("GERG").Value Or (recMessung.Fields("KCALC").Value > 0 And recMessung.Fields("KCALC").Value < 4) Then

                Eichprotokoll = Eichprotokoll & "<table border='0' style='border:1px solid black;' cellspacing='0' cellpadding='1' width='100%'>"
                Eichprotokoll = Eichprotokoll & "<tr>"
                Eichprotokoll = Eichprotokoll & "<td width='25%'>" & FLanguageUtils.GetItem(3479, "Im ZMU zur Berechnung der K-Zahl berücksichtigte Gasbeschaffenheitsdaten", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "<td width='75%'>"

                ' The five values sit in a table nested inside the right-hand cell. They appear in
                ' three rows: names, units, then the stored values.
                Eichprotokoll = Eichprotokoll & "<table border='0' style='border:1px solid black;' cellspacing='0' cellpadding='0' width='100%'>"

                Eichprotokoll = Eichprotokoll & "<tr>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='17%'>" & FLanguageUtils.GetItem(3483, "Brennwert", "") & " H<sub>o,n</sub/></td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='17%'>" & FLanguageUtils.GetItem(3484, "Normdichte", "") & " p<sub>n</sub/></td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='17%'>" & "CO<sub>2</sub/>-" & FLanguageUtils.GetItem(8700, "Anteil", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='17%'>" & "H<sub>2</sub/>-" & FLanguageUtils.GetItem(8700, "Anteil", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='17%'>" & FLanguageUtils.GetItem(3487, "Dichteverhältnis", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "</tr>"

                Eichprotokoll = Eichprotokoll & "<tr>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='17%'>" & "kWh/m<sup>3</sup/></td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='17%'>" & "kg/m<sup>3</sup/></td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='17%'>" & "mol%</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='17%'>" & "mol%</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='17%'>" & " ./. </td>"
                Eichprotokoll = Eichprotokoll & "</tr>"

                Eichprotokoll = Eichprotokoll & "<tr>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='17%'>" & recMessung.Fields("HON").Value & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='17%'>" & recMessung.Fields("RHON").Value & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='17%'>" & recMessung.Fields("CO2").Value & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='17%'>" & recMessung.Fields("H2").Value & "</td>"

                ' The last column divides RHON by the constant 1.292918 and prints the result with
                ' four decimals. A RHON of 0.8 gives 0.8 / 1.292918 ≈ 0.61875, printed as
                ' "0.6188".
                Eichprotokoll = Eichprotokoll & "<td align='center' width='17%'>" & CDbl(recMessung.Fields("RHON").Value / 1.292918).ToString("0.0000") & "</td>"
                Eichprotokoll = Eichprotokoll & "</tr>"

                Eichprotokoll = Eichprotokoll & "</table>"

                Eichprotokoll = Eichprotokoll & "</td>"
                Eichprotokoll = Eichprotokoll & "</tr>"
                Eichprotokoll = Eichprotokoll & "</table>"

            ElseIf recMessung.Fields("KCALC").Value = 4 Then
                ' The AGA8 layout is one seven-column table. A title row is followed by three
                ' pairs of rows, each pair holding seven component names and their stored values,
                ' 21 components in all.
                Eichprotokoll = Eichprotokoll & "<table border='0' style='border:1px solid black;' cellspacing='0' cellpadding='1' width='100%'>"
                Eichprotokoll = Eichprotokoll & "<tr>"
                ' The title cell spans all seven columns and adds "/ Mol-%", since the AGA8 values
                ' are printed without individual units.
                Eichprotokoll = Eichprotokoll & "<td colspan=7 align='center' width='100%'>" & FLanguageUtils.GetItem(3479, "Im ZMU zur Berechnung der K-Zahl berücksichtigte Gasbeschaffenheitsdaten", "") & " / Mol-%</td>"
                Eichprotokoll = Eichprotokoll & "</tr><tr>"
                ' These component names are looked up by text key rather than by number. Each name
                ' lines up above the field of the same name in the value row below, so both rows
                ' must keep the same order.
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & FLanguageUtils.GetItem("METHANE", "Methan", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & FLanguageUtils.GetItem("NITROGEN", "Stickstoff", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & "CO<sub>2</sub/>-" & FLanguageUtils.GetItem(8700, "Anteil", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & FLanguageUtils.GetItem("ETHANE", "Ethan", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & FLanguageUtils.GetItem("PROPANE", "Propan", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & FLanguageUtils.GetItem("WATER", "Wasser", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & FLanguageUtils.GetItem("HYDROGENSULFIDE", "Hydrogensulfid", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "</tr><tr>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & recMessung.Fields("METHANE").Value & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & recMessung.Fields("NITROGEN").Value & "</td>"
                ' The CO2 value in the AGA8 table comes from the AGACO2 field, not the CO2 field
                ' used by the GERG table.
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & recMessung.Fields("AGACO2").Value & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & recMessung.Fields("ETHANE").Value & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & recMessung.Fields("PROPANE").Value & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & recMessung.Fields("WATER").Value & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & recMessung.Fields("HYDROGENSULFIDE").Value & "</td>"
                Eichprotokoll = Eichprotokoll & "</tr><tr>"

                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & FLanguageUtils.GetItem("HYDROGEN", "Wasserstoff", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & FLanguageUtils.GetItem("CO", "Kohlenmonoxid", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & FLanguageUtils.GetItem("OXYGEN", "Sauerstoff", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & FLanguageUtils.GetItem("ISOBUTANE", "Iso-Butan", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & FLanguageUtils.GetItem("NBUTANE", "N-Butan", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & FLanguageUtils.GetItem("ISOPENTANE", "Iso-Pentan", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & FLanguageUtils.GetItem("NPENTANE", "N-Pentan", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "</tr><tr>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & recMessung.Fields("HYDROGEN").Value & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & recMessung.Fields("CO").Value & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & recMessung.Fields("OXYGEN").Value & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & recMessung.Fields("ISOBUTANE").Value & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & recMessung.Fields("NBUTANE").Value & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & recMessung.Fields("ISOPENTANE").Value & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & recMessung.Fields("NPENTANE").Value & "</td>"
                Eichprotokoll = Eichprotokoll & "</tr><tr>"

                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & FLanguageUtils.GetItem("NHEXANE", "n-Hexan", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & FLanguageUtils.GetItem("NHEPTANE", "n-Heptan", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & FLanguageUtils.GetItem("NOKTANE", "n-Oktan", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & FLanguageUtils.GetItem("NNONANE", "n-Nonan", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & FLanguageUtils.GetItem("NDECANE", "n-Decan", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & FLanguageUtils.GetItem("HELIUM", "Helium", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & FLanguageUtils.GetItem("ARGON", "Argon", "") & "</td>"
                Eichprotokoll = Eichprotokoll & "</tr><tr>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & recMessung.Fields("NHEXANE").Value & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & recMessung.Fields("NHEPTANE").Value & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & recMessung.Fields("NOKTANE").Value & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & recMessung.Fields("NNONANE").Value & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & recMessung.Fields("NDECANE").Value & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & recMessung.Fields("HELIUM").Value & "</td>"
                Eichprotokoll = Eichprotokoll & "<td align='center' width='14%'>" & recMessung.Fields("ARGON").Value & "</td>"
                Eichprotokoll = Eichprotokoll & "</tr>"

                Eichprotokoll = Eichprotokoll & "</table>"
            End If
        End If

        ' 08.03.2008
        Eichprotokoll = Eichprotokoll & "<table width=100% border='0' cellpadding=1 style='border:0px solid blue'>"

        Eichprotokoll = Eichprotokoll & "<tr>"
        ' The result table has nine columns: the test number plus four Sollwert/deviation pairs
        ' for temperature, pressure, K-number and Z-number.
        Eichprotokoll = Eichprotokoll & "<td colspan='9' align='center'>" & FLanguageUtils.GetItem(3514, "Ergebnisse der Prüfungen über die Z-Anzeige", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "</tr>"

        Eichprotokoll = Eichprotokoll & "<tr>"
        ' 15.02.2008:
        Eichprotokoll = Eichprotokoll & "<td width='4%' rowspan='3'>" & FLanguageUtils.GetItem(3517, "Prf.</br>Nr.", "") & "</td>"
        ' Together with rowspan 3 on the number cell, these four colspan-2 cells and the two rows
        ' below give every data row exactly nine cells.
        Eichprotokoll = Eichprotokoll & "<td align='center' colspan='2' >" & FLanguageUtils.GetItem(1769, "Temperatur", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "<td align='center' colspan='2' >" & FLanguageUtils.GetItem(3519, "Gesamtdruck", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "<td align='center' colspan='2' >" & FLanguageUtils.GetItem(1212, "K-Zahl", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "<td align='center' colspan='2' >" & FLanguageUtils.GetItem(3521, "Zustandszahl", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "</tr>"

        Eichprotokoll = Eichprotokoll & "<tr>"
        ' The second header row names each pair's set value and deviation. The third row gives the
        ' units in the same order.
        Eichprotokoll = Eichprotokoll & "<td width='12%' align='center'>" & FLanguageUtils.GetItem(3524, "Sollwert", "") & " <i>t</i></td>"
        ' 15.02.2008:
        Eichprotokoll = Eichprotokoll & "<td width='12%' align='center'>" & FLanguageUtils.GetItem(3525, "Messabw.", "") & " <i>f<sub>t</sub></i></td>"
        Eichprotokoll = Eichprotokoll & "<td width='12%' align='center'>" & FLanguageUtils.GetItem(3524, "Sollwert", "") & " <i>p</i></td>"
        Eichprotokoll = Eichprotokoll & "<td width='12%' align='center'>" & FLanguageUtils.GetItem(3525, "Messabw.", "") & " <i>f<sub>p</sub></i></td>"
        Eichprotokoll = Eichprotokoll & "<td width='12%' align='center'>" & FLanguageUtils.GetItem(3524, "Sollwert", "") & " <i>K</i></td>"
        Eichprotokoll = Eichprotokoll & "<td width='12%' align='center'>" & FLanguageUtils.GetItem(3526, "Abw.", "") & " <i>f<sub>K</sub></i></td>"
        Eichprotokoll = Eichprotokoll & "<td width='12%' align='center'>" & FLanguageUtils.GetItem(3524, "Sollwert", "") & " <i>Z</i></td>"
        Eichprotokoll = Eichprotokoll & "<td width='12%' align='center'>" & FLanguageUtils.GetItem(3525, "Messabw.", "") & " <i>f<sub>Z</sub></i></td>"
        Eichprotokoll = Eichprotokoll & "</tr>"

        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td align='center'>°C</td>"
        Eichprotokoll = Eichprotokoll & "<td align='center'>%</td>"
        Eichprotokoll = Eichprotokoll & "<td align='center'>bar</td>"
        Eichprotokoll = Eichprotokoll & "<td align='center'>%</td>"
        Eichprotokoll = Eichprotokoll & "<td align='center'>./.</td>"
        Eichprotokoll = Eichprotokoll & "<td align='center'>%</td>"
        Eichprotokoll = Eichprotokoll & "<td align='center'>./.</td>"
        Eichprotokoll = Eichprotokoll & "<td align='center'>%</td>"
        Eichprotokoll = Eichprotokoll & "</tr>"

        ' Messwerte aufsteigend ausdrucken
        k = 0
        ' Moves back to the first Messpunkte record for the UID, because the KSoll lookup above
        ' may have left ADODatenDB elsewhere.
        ADODatenDB.FindRec("Messpunkte", sUID, Nothing, True)
        ' The loop walks grsData forward from that record. It relies on all points of one UID
        ' being adjacent in grsData's order, since it stops at the first row with a different UID.
        Do
            ' Sets iID to the current row's ID before the TSoll to ZErr values are read from
            ' ADODatenDB for the printed row.
            ADODatenDB.iID = ADODatenDB.grsData.Fields("ID").Value
            ' This check also covers the first pass, because a Do ... Loop Until body runs once
            ' before the UID condition is tested.
            If ADODatenDB.grsData.Fields("UID").Value = sUID Then
                ' Points flagged Exclude are skipped and get no number. They still advance the
                ' loop through the MoveNext below.
                If Not ADODatenDB.grsData.Fields("Exclude").Value Then
                    ' k numbers only the printed points. Points 1, 2 and 3 with point 2 excluded
                    ' print as 1 and 2.
                    k = k + 1
                    Eichprotokoll = Eichprotokoll & "<tr align='right'>"
                    Eichprotokoll = Eichprotokoll & "<td>" & k & "</td>"
                    Eichprotokoll = Eichprotokoll & "<td>" & ADODatenDB.TSoll & "&nbsp;&nbsp;&nbsp;</td>"
                    Eichprotokoll = Eichprotokoll & "<td>" & ADODatenDB.TErr & "&nbsp;&nbsp;&nbsp;</td>"
                    Eichprotokoll = Eichprotokoll & "<td>" & ADODatenDB.PSoll & "&nbsp;&nbsp;&nbsp;</td>"
                    Eichprotokoll = Eichprotokoll & "<td>" & ADODatenDB.PErr & "&nbsp;&nbsp;&nbsp;</td>"
                    Eichprotokoll = Eichprotokoll & "<td>" & ADODatenDB.KSoll & "&nbsp;&nbsp;&nbsp;</td>"
                    Eichprotokoll = Eichprotokoll & "<td>" & ADODatenDB.KErr & "&nbsp;&nbsp;&nbsp;</td>"
                    Eichprotokoll = Eichprotokoll & "<td>" & ADODatenDB.ZSoll & "&nbsp;&nbsp;&nbsp;</td>"
                    Eichprotokoll = Eichprotokoll & "<td>" & ADODatenDB.ZErr & "&nbsp;&nbsp;&nbsp;</td>"
                    Eichprotokoll = Eichprotokoll & "</tr>"
                End If
            End If
            ' Moves forward before the end checks. Checking EOF first keeps the Loop Until from
            ' reading fields when there is no current row.
            ADODatenDB.grsData.MoveNext()
            If ADODatenDB.grsData.EOF Then Exit Do
        Loop Until ADODatenDB.grsData.Fields("UID").Value <> sUID
        ' Closes the result table. With no included points it holds only the three header rows.
        Eichprotokoll = Eichprotokoll & "</table>"


        Eichprotokoll = Eichprotokoll & "<table width=100% border='0' style='border:0px solid red'>"
        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td colspan='10' align='center'>" & FLanguageUtils.GetItem(3571, "Ergebnisse der Zählwerksprüfung", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "</tr>"

        ' j is the width percentage of each counter column. VCC has nine columns, so 9 × 11 = 99%.
        ' The eight-column layout at 12% comes to 96%.
        If sTypen = "G959/VCC" Then
            j = 11
        Else
            j = 12
        End If

        Eichprotokoll = Eichprotokoll & "<tr>"
        ' The first cell spans 99 rows and acts as an empty left margin for the header rows and
        ' for all rows ZaehlwerkeES adds.
        Eichprotokoll = Eichprotokoll & "<td rowspan='99'></td>"
        Eichprotokoll = Eichprotokoll & "<td width='" & j & "%' align='center'>" & "<i>" & "t" & "</i>" & "</td>"
        Eichprotokoll = Eichprotokoll & "<td width='" & j & "%' align='center'>" & "<i>" & "P" & "</i>" & "<sub>abs</sub></td>"
        ' 15.02.2008:
        If sTypen = "G959/VCC" Or sTypen = "KMU-C" Then
            ' VCC and KMU-C get an extra calorific value column after pressure. They also print
            ' energy set value and deviation instead of the volume pair, so their header and unit
            ' rows differ from the others by one column.
            Eichprotokoll = Eichprotokoll & "<td width='" & j & "%' align='center'>" & "<i>" & "Hon" & "</i>-life</td>"
        End If
        Eichprotokoll = Eichprotokoll & "<td width='" & j & "%' align='center'>" & "<i>" & FLanguageUtils.GetItem(3577, "K</i>-Zahl", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "<td width='" & j & "%' align='center'>" & "<i>" & FLanguageUtils.GetItem(3578, "Z</i>-Zahl", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "<td width='" & j & "%' align='center'>" & "<i>" & FLanguageUtils.GetItem(3579, "V</i><sub>bSoll", "") & "</sub></td>"
        Eichprotokoll = Eichprotokoll & "<td width='" & j & "%' align='center'>" & "<i>" & FLanguageUtils.GetItem(3580, "f</i><sub>vb", "") & "</sub></td>"
        ' The last two columns depend on the type: VCC and KMU-C show energy set value and
        ' deviation, all others show the second volume set value and deviation.
        If sTypen = "G959/VCC" Or sTypen = "KMU-C" Then
            Eichprotokoll = Eichprotokoll & "<td width='" & j & "%' align='center'>" & "<i>" & FLanguageUtils.GetItem(3583, "E</i><sub>Soll", "") & "</sub></td>"
            Eichprotokoll = Eichprotokoll & "<td width='" & j & "%' align='center'>" & "<i>" & "f" & "</i><sub>E" & "</sub></td>"
        Else
            Eichprotokoll = Eichprotokoll & "<td width='" & j & "%' align='center'>" & "<i>" & FLanguageUtils.GetItem(3581, "V</i><sub>nSoll", "") & "</sub></td>"
            Eichprotokoll = Eichprotokoll & "<td width='" & j & "%' align='center'>" & "<i>" & FLanguageUtils.GetItem(3582, "f</i><sub>vn", "") & "</sub></td>"
        End If
        Eichprotokoll = Eichprotokoll & "</tr>"

        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td width='" & j & "%' align='center'>" & "°C" & "</td>"
        Eichprotokoll = Eichprotokoll & "<td width='" & j & "%' align='center'>" & "bar" & "</td>"
        ' The unit row repeats the column choices of the header row above. Both rows have to
        ' change together to keep the columns aligned.
        If sTypen = "G959/VCC" Or sTypen = "KMU-C" Then
            Eichprotokoll = Eichprotokoll & "<td width='" & j & "%' align='center'>" & "kWh/m<sup>3</sup>" & "</td>"
        End If
        Eichprotokoll = Eichprotokoll & "<td width='" & j & "%' align='center'>" & "./." & "</td>"
        Eichprotokoll = Eichprotokoll & "<td width='" & j & "%' align='center'>" & "./." & "</td>"
        Eichprotokoll = Eichprotokoll & "<td width='" & j & "%' align='center'>" & "m<sup>3</sup>" & "</td>"
        Eichprotokoll = Eichprotokoll & "<td width='" & j & "%' align='center'>" & "%" & "</td>"
        If sTypen = "G959/VCC" Or sTypen = "KMU-C" Then
            Eichprotokoll = Eichprotokoll & "<td width='" & j & "%' align='center'>" & "kWh/m<sup>3</sup>" & "</td>"
            Eichprotokoll = Eichprotokoll & "<td width='" & j & "%' align='center'>" & "%" & "</td>"
        Else
            Eichprotokoll = Eichprotokoll & "<td width='" & j & "%' align='center'>" & "m<sup>3</sup>" & "</td>"
            Eichprotokoll = Eichprotokoll & "<td width='" & j & "%' align='center'>" & "%" & "</td>"
        End If
        Eichprotokoll = Eichprotokoll & "</tr>"

        ' *** Get Zählwerksprüfungseinträge ***
        Eichprotokoll = Eichprotokoll & ZaehlwerkeES(ADODatenDB, sTypen)

        ' ZaehlwerkeES was given ADODatenDB and the same sTypen that chose the header columns, and
        ' its rows were appended just before this closing tag.
        Eichprotokoll = Eichprotokoll & "</table>"

        Eichprotokoll = Eichprotokoll & "<table border='0' style='border:1px solid black;' cellspacing='0' cellpadding='1' width='100%'>"
        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td width='16%'>" & FLanguageUtils.GetItem(3597, "Hinweise/</br>Bemerkungen", "") & "</td>"
        ' The remark text comes from key EichProtCommentMehrsprachig in section FTL of the
        ' settings file. When the key is missing, the text in the default argument is used.
        sValue1 = ReadPrivateProfileString(Profile, "FTL", "EichProtCommentMehrsprachig", FLanguageUtils.GetItem(7003, "Die erweiterte Messunsicherheit U für die Bestimmung der Messabweichung bei dieser Prüfung ist kleiner als 1/3 der Eichfehlergrenze", ""), False)
        Eichprotokoll = Eichprotokoll & "<td width='84%'>" & sValue1 & "</td>"
        Eichprotokoll = Eichprotokoll & "</tr>"
        Eichprotokoll = Eichprotokoll & "</table></br>"

        ' The stamp area is an outer one-row table with three cells: 70% for the stamp checklist,
        ' a 5% spacer and 25% for the action checkboxes.
        Eichprotokoll = Eichprotokoll & "<table border='0' style='border:0px solid red;' cellspacing='0' cellpadding='0' width='100%'>"
        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td width='70%' style='border:0px;' align='left'>"
        Eichprotokoll = Eichprotokoll & "<table border='0' style='border:0px solid black;' cellspacing='0' cellpadding='0' width='100%'>"
        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td colspan='4' align='center'><b>" & FLanguageUtils.GetItem(3603, "Stempelung", "") & "</b></td>"

        Eichprotokoll = Eichprotokoll & "</tr>"
        Eichprotokoll = Eichprotokoll & "<tr>"
        ' These are plain HTML checkboxes with no names. The preset ticks are only a default for
        ' the printed or edited form, and nothing from them is read back here.
        Eichprotokoll = Eichprotokoll & "<td colspan='2'>" & FLanguageUtils.GetItem(3608, "Vor der Maßnahme vollständig und unverletzt?", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "<td><input type='checkbox'>" & FLanguageUtils.GetItem(1162, "Ja", "") & "</td>"
        ' "Nein" is ticked by default and "Ja" is left open.
        Eichprotokoll = Eichprotokoll & "<td><input type='checkbox' checked=true>" & FLanguageUtils.GetItem(1163, "Nein", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "</tr>"

        Eichprotokoll = Eichprotokoll & "<td>" & FLanguageUtils.GetItem(3613, "Hauptstempel(Jahr)", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "<td>"
        Eichprotokoll = Eichprotokoll & "<select>"

        ' The year list runs from seven years before to seven years after the current year, 15
        ' options. Only the current year is preselected, and i.ToString("0000") prints every year
        ' with four digits.
        For i = Year(Now()) - 7 To Year(Now()) + 7
            If i = Year(Now()) Then
                Eichprotokoll = Eichprotokoll & "<option value='" & i.ToString("0000") & "'selected>" & i.ToString("0000") & "</option>"
            Else
                Eichprotokoll = Eichprotokoll & "<option value='" & i.ToString("0000") & "'>" & i.ToString("0000") & "</option>"
            End If
        Next i
        Eichprotokoll = Eichprotokoll & "</select>"

        Eichprotokoll = Eichprotokoll & "</td>"
        ' For the main stamp, "angebracht" is ticked and "vorhanden" is left open. The same
        ' default is used for the switch and housing seals.
        Eichprotokoll = Eichprotokoll & "<td><input type='checkbox'>" & FLanguageUtils.GetItem(3611, "vorhanden", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "<td><input type='checkbox' checked=true>" & FLanguageUtils.GetItem(3612, "angebracht", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td>" & FLanguageUtils.GetItem(3618, "Sicherung", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "<td>" & FLanguageUtils.GetItem(3619, "am Eichschalter", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "<td><input type='checkbox'>" & FLanguageUtils.GetItem(3611, "vorhanden", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "<td><input type='checkbox' checked=true>" & FLanguageUtils.GetItem(3612, "angebracht", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "</tr>"
        Eichprotokoll = Eichprotokoll & "<tr>"

        Eichprotokoll = Eichprotokoll & "<td></td>"
        Eichprotokoll = Eichprotokoll & "<td>" & FLanguageUtils.GetItem(3625, "am Gehäuse", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "<td><input type='checkbox'>" & FLanguageUtils.GetItem(3611, "vorhanden", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "<td><input type='checkbox' checked=true>" & FLanguageUtils.GetItem(3612, "angebracht", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "</tr>"
        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td></td>"
        Eichprotokoll = Eichprotokoll & "<td>" & FLanguageUtils.GetItem(3631, "am Temperatursensor", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "<td><input type='checkbox'>" & FLanguageUtils.GetItem(3611, "vorhanden", "") & "</td>"
        ' Neither box is ticked by default for the temperature sensor and pressure sensor seals.
        Eichprotokoll = Eichprotokoll & "<td><input type='checkbox'>" & FLanguageUtils.GetItem(3612, "angebracht", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "</tr>"

        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td></td>"
        Eichprotokoll = Eichprotokoll & "<td>" & FLanguageUtils.GetItem(3637, "am Druckaufnehmer", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "<td><input type='checkbox'>" & FLanguageUtils.GetItem(3611, "vorhanden", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "<td><input type='checkbox'>" & FLanguageUtils.GetItem(3612, "angebracht", "") & "</td>"
        Eichprotokoll = Eichprotokoll & "</tr>"

        Eichprotokoll = Eichprotokoll & "</table>"
        Eichprotokoll = Eichprotokoll & "</td> "
        Eichprotokoll = Eichprotokoll & "<td style='border:0px solid cyan; vertical-align:top;' cellspacing='0' cellpadding='0' width='5%'></td>"

        Eichprotokoll = Eichprotokoll & "<td style='border:0px solid cyan; vertical-align:top;' cellspacing='0' cellpadding='0' width='25%'>"
        Eichprotokoll = Eichprotokoll & "<table style='border:0px solid blue;' cellspacing='0' cellpadding='0' width='100%'>"

        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td align='center'><b>" & FLanguageUtils.GetItem(3604, "Maßnahme", "") & "</b></td>"
        Eichprotokoll = Eichprotokoll & "</tr>"

        ' The four action checkboxes share the name Massnahme but are checkboxes, so more than one
        ' can be ticked. Each label's for attribute matches its checkbox id.
        Eichprotokoll = Eichprotokoll & "<fieldset><tr>"


        ' Konformitätsbewertung:
        Eichprotokoll = Eichprotokoll & "<td><input type='checkbox' checked=true id='Ko' name='Massnahme' value='Konform'>" & "<label for='Ko'> " & FLanguageUtils.GetItem(4757, "Konformitätsbewertung", "") & "</label></td>"
        Eichprotokoll = Eichprotokoll & "</tr>"
        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td><input type='checkbox' id='Ei' name='Massnahme' value='Eichung'>" & "<label for='Ei'> " & FLanguageUtils.GetItem(3167, "Eichung", "") & "</label></td>"
        Eichprotokoll = Eichprotokoll & "</tr>"
        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td><input type='checkbox' id='Ue' name='Massnahme' value='Ueber'>" & "<label for='Ue'> " & FLanguageUtils.GetItem(4755, "Überwachung", "") & "</label></td>"
        Eichprotokoll = Eichprotokoll & "</tr>"
        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td><input type='checkbox' id='Be' name='Massnahme' value='Betrieb'>" & "<label for='Be'> " & FLanguageUtils.GetItem(4756, "Betriebspunktprüfung", "") & "</label></td>"
        Eichprotokoll = Eichprotokoll & "</tr></fieldset>"

        Eichprotokoll = Eichprotokoll & "</table>"
        Eichprotokoll = Eichprotokoll & "</td>"

        Eichprotokoll = Eichprotokoll & "</tr>"
        Eichprotokoll = Eichprotokoll & "</table>"

        ' Looking for remark
        If Not IsDBNull(recMessung.Fields("Remark").Value) Then
            ' The remark table is added only for a non-null, non-empty Remark. The > "" comparison
            ' fails only for the empty string.
            If recMessung.Fields("Remark").Value > "" Then
                Eichprotokoll = Eichprotokoll & "<table width='100%'>"
                Eichprotokoll = Eichprotokoll & "<tr>"
                ' The remark is joined with + and inserted as raw text, so markup in it is
                ' rendered as HTML.
                Eichprotokoll = Eichprotokoll & "<td style='border:0px solid black;'>" & FLanguageUtils.GetItem(1738, "Kommentar:", "") & (" " + recMessung.Fields("Remark").Value + "</td>")
                Eichprotokoll = Eichprotokoll & "</tr>"
                Eichprotokoll = Eichprotokoll & "</table>"
            End If
        End If

        ' The line breaks leave vertical space above the signature line. The right-hand cell of
        ' the first row holds the underline.
        Eichprotokoll = Eichprotokoll & "</br></br></br></br></br></br>"
        Eichprotokoll = Eichprotokoll & "<table width='100%' style='border:0px;'>"
        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td style='border:0px;'width='67%'></td>"
        Eichprotokoll = Eichprotokoll & "<td style='border:0px;'>______________________________________________</td>"
        Eichprotokoll = Eichprotokoll & "</tr>"
        Eichprotokoll = Eichprotokoll & "<tr>"
        Eichprotokoll = Eichprotokoll & "<td style='border:0px;'></td>"
        ' The place is read from key City in section User of the settings file, with "Musterstadt"
        ' as default. The date is the current date when the report is built, not the measurement
        ' date printed in the header.
        Eichprotokoll = Eichprotokoll & "<td style='border:0px;'>" & ReadPrivateProfileString(Profile, "User", "City", "Musterstadt", True) & ", " & Now().ToString("dd.MM.yyyy ") & "</td>"
        Eichprotokoll = Eichprotokoll & "</tr>"
        Eichprotokoll = Eichprotokoll & "</table>"

        Eichprotokoll = Eichprotokoll & "</p>"
        Eichprotokoll = Eichprotokoll & "</body></html>"
        Finally
            ' Closes the Messungen recordset on both normal return and error, and only when it is
            ' not already closed, so Close is never called on a closed recordset.
            If recMessung.State <> ADODB.ObjectStateEnum.adStateClosed Then recMessung.Close()
        End Try
    End Function
End Class
