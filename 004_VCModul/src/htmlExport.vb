' Turns stored device parameters into readable report text and supplies the helpers around it:
' device-type detection, template naming, number and time formatting, and printer selection.
' ReadParaFileForPDFReport is the central path. It reads an XML export (elements under MWSEICH) or
' a .par telegram file line by line and passes each value through XMLInhaltLeserlich or
' ParaInhaltLeserlich. It then emits raw and converted key|value pairs plus fixed @*...*@ entries,
' which CreatePDFReport and CreatePDFReport_Preview hand to Utilities.PDFReport.
' ParaInhaltLeserlich keeps state in the private szdaa..szdad fields between calls, so in a .par
' file the mode lines zdaa..zdad must come before the zdb* and zec* lines that depend on them.
' Numbers and times go through FormatZahlen and ZeitstringZuZeitansicht.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Xml

Partial Friend Class htmlExport

    Public szhda As String = ""
    Public szcba As String = "" ' K8 Zählerkonstante 1 und 2
    Public szcbb As String = ""
    Public szeaa As String = "" ' Bezugsmengenüberwachung (Volumen u. Impuls)
    Public szeab As String = ""
    Public szeba As String = ""
    Public szebb As String = ""
    Public szcfa As String = "" 'Programmiergrenzen Impulseing.
    Public szcfb As String = ""
    Public szcca As String = ""
    Public szccb As String = ""
    Public szcda As String = ""
    Public szcdb As String = ""
    Public szhca As String = ""
    Public szjba As String = "" ' Volumen-Zählerstand am Tag ...
    Public szjbb As String = ""
    Public szjbc As String = ""
    Public szjbd As String = ""
    Public szjca As String = "" ' Z-Zahlen
    Public szjcb As String = ""
    Public szjcc As String = ""
    Public szjcd As String = ""
    Public szjda As String = "" ' Impulswerte Volumen Eingang 1 und 2
    Public szjdb As String = ""
    Public szjdc As String = ""
    Public szjdd As String = ""
    Public szjad As String = "" ' Betriebsdatum, Stempelzeit 1, Datum und Zeit Alarm 3
    Public szjae As String = ""
    Public szjaa As String = ""
    Public szjac As String = ""
    Public szjha As String = "" ' Datum und Zeit Alarm 2, Stempelzeit 2, Datum ex. Stempelzeit 1, Datum ex. Stempelzeit 2
    Public szjhb As String = ""
    Public szjhc As String = ""
    Public szjhd As String = ""
    Public szjia As String = "" ' Parameter 1 bis 5
    Public szjib As String = ""
    Public szjic As String = ""
    Public szjid As String = ""
    Public szjie As String = ""
    Public szjif As String = "" ' Parameter 6 bis 10
    Public szjig As String = ""
    Public szjih As String = ""
    Public szjii As String = ""
    Public szjij As String = ""
    Public szjik As String = "" ' Parameter 11 bis 15
    Public szjil As String = ""
    Public szjim As String = ""
    Public szjin As String = ""
    Public szjio As String = ""
    Public szjip As String = "" ' Parameter 16 bis 20
    Public szjiq As String = ""
    Public szjir As String = ""
    Public szjis As String = ""
    Public szjit As String = ""
    Public szjiu As String = "" ' Parameter 21 bis 22
    Public szjiv As String = ""
    Public sE1AktZeit As String = "" 'Zeit des Vorzeichenwechsels an Eingang 1 und 2 (nur KMU-Z oder nach Erhöhung der Messperiode oder Rückwärtszählung)
    Public sE2AktZeit As String = ""
    Public bModemzurückAktuell As Boolean = False ' Flag DFÜ mit parazurück
    ''' <summary>
    ''' Last raw mode seen for zdaa..zdad, kept across calls of ParaInhaltLeserlich on this instance
    ''' and never reset. Until a mode line is read they hold "-1", so the dependent zec* values and
    ''' FormatImpuls yield n.v.
    ''' </summary>
    Private szdaa As String = "-1"
    Private szdab As String = "-1"
    Private szdac As String = "-1"
    Private szdad As String = "-1"

    ' Druckerauswahl Standarddrucker
    <DllImport("winspool.drv", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function SetDefaultPrinter(ByVal Name As String) As Boolean
    End Function

    ' Text in Datei schreiben
    Public Function TxtDateiSchreiben(sDateiname As String, sDateiinhalt As String, lAppend As Boolean) As Boolean
        ' erg only becomes True after the write and Close succeed. Any exception is logged and
        ' rethrown, so the function either returns True or throws. lAppend True adds to an
        ' existing file; False replaces its contents.
        Dim erg As Boolean = False
        Try
            ' Write-Accessor öffnen - Lock wird automatisch gesetzt
            Dim sw As New StreamWriter(sDateiname, lAppend)
            ' Daten schreiben
            ' Schließen
            sw.Write(sDateiinhalt)
            ' Close flushes the buffered text to the file and releases the lock taken when the
            ' writer was opened.
            sw.Close()
            erg = True
        Catch ex As Exception
            WriteExceptionLog(ex)
            Throw ex
        End Try
        Return erg
    End Function

    ' Gesamten Dateiinhalt lesen, Datei muss existieren
    Public Function TxtDateiLesenInString(sDateiname As String) As String
        Dim sDateiinhalt As String = "" ' Inhalt der Datei
        '1. Datei öffnen
        If File.Exists(sDateiname) = False Then
            ' A missing file is reported to the user and yields an empty string rather than an
            ' exception.
            MessageBox.Show("Fehler 108: Datei " & sDateiname & " existiert nicht!")
            Return sDateiinhalt
        End If
        Try
            Using fs As FileStream = New FileStream(sDateiname, FileMode.Open, FileAccess.Read)
                Using sr As StreamReader = New StreamReader(fs)

                    ' Daten lesen
                    Do While sr.Peek <> -1
                        ' ReadToEnd consumes the whole stream on the first pass, so Peek then
                        ' returns -1 and the body runs at most once; an empty file leaves the
                        ' result empty.
                        sDateiinhalt = sr.ReadToEnd()
                    Loop
                    sr.Close()
                End Using
            End Using
        Catch exc As IndexOutOfRangeException
            ' Only IndexOutOfRangeException is handled here; other I/O exceptions propagate to the
            ' caller.
            WriteLog(exc.Message & " Fehler 003", "INFO")
        End Try
        Return sDateiinhalt
    End Function


    ' Anzeigen des Parameterinhalts in Klartext
    Public Function ParaInhaltLeserlich(sElementinhalt As String, sDelName As String,
                        sGerTyp As String, sMC2Sensoren As String) As String
        ' Maps one raw .par value, chosen by its element name, to display text; names without a
        ' case and values without a matching sub-case come back unchanged. Many sub-cases compare
        ' the string with integer literals, which converts it to a number. A non-numeric value
        ' then throws, the Catch below logs it, and the input is returned as it came.
        Try
            ' Besonderheiten nach Namen
            Select Case sDelName
                Case "zhaa"
                    ' zhaa and UTC_PC_aktuell are shown as date and time, zhbb as date only, using
                    ' the yyMMddHHmmss layout read by ZeitstringzuDatetime.
                    sElementinhalt = ZeitstringZuZeitansicht(sElementinhalt, "Zeit")
                Case "Zeitdaten/UTC_PC_aktuell"
                    sElementinhalt = ZeitstringZuZeitansicht(sElementinhalt, "Zeit")
                Case "zhbb"
                    sElementinhalt = ZeitstringZuZeitansicht(sElementinhalt, "Datum")
                Case "Zeitdaten/Hauptstempel"
                    ' The incoming content is ignored; the result is always the two-digit current
                    ' year.
                    sElementinhalt = Format(Now, "yy")
                Case "abb"
                    ' ga keeps the original code, so the result is a category label, a line break,
                    ' then the code, e.g. "G989/KMU-P" becomes "Druck-Mengenumwerter", newline,
                    ' "G989/KMU-P". Unlisted codes stay unchanged.
                    Dim ga As String = sElementinhalt
                    Select Case sElementinhalt
                        Case "G989/KMU-T"
                            sElementinhalt = "Temperatur-Mengenumwerter" & vbNewLine _
                            & ga
                        Case "G954/TC2"
                            sElementinhalt = "Temperatur-Mengenumwerter" & vbNewLine _
                            & ga
                        Case "G989/KMU-Z"
                            sElementinhalt = "Zustands-Mengenumwerter" & vbNewLine _
                            & ga
                        Case "G989/KMU-C"
                            sElementinhalt = "Zustands-Mengenumwerter" & vbNewLine _
                            & ga
                        Case "G989/KMU-P"
                            sElementinhalt = "Druck-Mengenumwerter" & vbNewLine _
                            & ga
                        Case "G963/MC2", "K930/TDS", "K945/MCO"
                            sElementinhalt = "Elektronisches Tarifgerät" & vbNewLine _
                            & ga
                        Case "G964/KM2"
                            sElementinhalt = "Kommunikationsmodul" & vbNewLine _
                            & ga
                    End Select
                Case "abc"    'Fertigungsnummer GERÄT
                    ' Fabriknr besonders
                    If sElementinhalt.Length > 8 Then
                        ' Values longer than 8 characters are split into blocks of 8 separated by
                        ' a space. cc counts 1..8 and a space follows each eighth character, so
                        ' "123456789012" becomes "12345678 9012" and a 16-character value ends
                        ' with a trailing space.
                        Dim cc As Short = 1
                        Dim sFabriknr As String = ""
                        For Each ccc As Char In sElementinhalt
                            If cc = 8 Then
                                sFabriknr += ccc.ToString
                                sFabriknr += " "
                                cc = 1
                            Else
                                sFabriknr += ccc.ToString
                                cc += CShort(1)
                            End If
                        Next
                        sElementinhalt = sFabriknr
                    End If
                Case "zcaa", "zcab", "zcac", "zcad" 'Uhr-Sync/Störung/Meldung/Alarm
                    Select Case sElementinhalt
                        ' Codes 0 to 4 become input-function names; any other number stays as the
                        ' raw digits.
                        Case 0
                            sElementinhalt = "deaktiviert"
                        Case 1
                            sElementinhalt = "Impulszähler"
                        Case 2
                            sElementinhalt = "Encoder"
                        Case 3
                            sElementinhalt = "Uhr-Sync"
                        Case 4
                            sElementinhalt = "Störung,Meldung,Alarm"
                    End Select
                Case "zcfa", "zcfb", "zcfc", "zcfd"
                    Select Case sElementinhalt
                        Case 0
                            sElementinhalt = "Undefiniert"
                        Case 1
                            sElementinhalt = "Strom, 1. Quadrant"
                        Case 2
                            sElementinhalt = "Strom, 2. Quadrant"
                        Case 3
                            sElementinhalt = "Strom, 3. Quadrant"
                        Case 4
                            sElementinhalt = "Strom, 4. Quadrant"
                        Case 5
                            sElementinhalt = "Wasser"
                        Case 6
                            sElementinhalt = "Wärme"
                        Case 7
                            sElementinhalt = "Gas"
                    End Select

                Case "zebb"
                    ' Only "0" is rewritten; any other zebb value is shown as it is.
                    If sElementinhalt = "0" Then
                        sElementinhalt = "K8=Z-Zahl"
                    End If

                Case "zhda"
                    If sElementinhalt = "1" Then
                        sElementinhalt = "aktiv"
                    Else
                        sElementinhalt = "nicht aktiv"
                    End If

                Case "zcga", "zcgb", "zcgc", "zcgd"
                    If sElementinhalt = "1" Then
                        sElementinhalt = "geeicht"
                    Else
                        sElementinhalt = "nicht geeicht"
                    End If
                Case "zbac"
                    Select Case sElementinhalt
                        Case 0
                            sElementinhalt = "RS232"
                        Case 1
                            sElementinhalt = "Analog"
                        Case 2
                            sElementinhalt = "ISDN"
                        Case 3
                            sElementinhalt = "GSM"
                        Case 4
                            sElementinhalt = "GPRS"
                        Case 5
                            sElementinhalt = "LAN"
                    End Select
                ' Codes 0 to 8 select the unit text, e.g. "2" gives "m³n"; other codes stay raw.
                Case "zcea", "zceb", "zcec", "zced"
                    Select Case sElementinhalt
                        Case 0
                            sElementinhalt = "m³"
                        Case 1
                            sElementinhalt = "m³b"
                        Case 2
                            sElementinhalt = "m³n"
                        Case 3
                            sElementinhalt = "kWh"
                        Case 4
                            sElementinhalt = "MWh"
                        Case 5
                            sElementinhalt = "Imp"
                        Case 6
                            sElementinhalt = "MJ"
                        Case 7
                            sElementinhalt = "Wh"
                        Case 8
                            sElementinhalt = "dm3"
                    End Select
                Case "zahf", "zbbc"
                    ' zahf and zbbc treat every value except "0" as active, whereas zhda above is
                    ' active only for exactly "1".
                    If sElementinhalt = "0" Then
                        sElementinhalt = "nicht aktiv"
                    Else
                        sElementinhalt = "aktiv"
                    End If
                Case "zcka", "zhcc"
                    If sElementinhalt = "0" Then
                        sElementinhalt = "aus"
                    Else
                        sElementinhalt = "ein"
                    End If
                Case "zdaa", "zdab", "zdac", "zdad" 'ableitviert/Zählimpuls/Messperiode/Meldung
                    Select Case sDelName
                        Case "zdaa"
                            ' The raw mode is stored before translation because the zec* cases and
                            ' FormatImpuls later test these fields for "2" and "1". A file that
                            ' lists zdaa..zdad after those lines gets the previous value or the
                            ' initial "-1" there.
                            szdaa = sElementinhalt
                        Case "zdab"
                            szdab = sElementinhalt
                        Case "zdac"
                            szdac = sElementinhalt
                        Case "zdad"
                            szdad = sElementinhalt
                    End Select
                    Select Case sElementinhalt
                        Case 0
                            sElementinhalt = "deaktiviert"
                        Case 1
                            ' MCO and TDS get the 1:1 variant of the pulse text; all other types
                            ' get the plain text.
                            If sGerTyp = "MCO" Or sGerTyp = "TDS" Then
                                sElementinhalt = "Zaehlimpuls 1:1"
                            Else
                                sElementinhalt = "Zaehlimpuls"
                            End If
                        Case 2
                            sElementinhalt = "Messperiode"
                        Case 3
                            sElementinhalt = "Bezugsmengen-Überwachung"
                        Case 4
                            sElementinhalt = "Meldung"
                    End Select
                Case "zdba", "zdbb", "zdbc", "zdbd"
                    ' For MCO and TDS the pulse value is always n.v.; otherwise FormatImpuls
                    ' decides from the stored mode.
                    If sGerTyp = "MCO" Or sGerTyp = "TDS" Then
                        sElementinhalt = "n.v."
                    Else
                        sElementinhalt = FormatImpuls(sElementinhalt, sDelName, sGerTyp)
                    End If
                Case "zeca" 'Bezugsmengen-Komp. Eingang 1
                    ' zeca is shown only when the mode stored from zdaa is "2", which the zdaa
                    ' case renders as Messperiode; otherwise n.v. The next three cases do the same
                    ' for inputs 2 to 4.
                    If szdaa = "2" Then
                        sElementinhalt = FormatZahlen(sElementinhalt)
                    Else
                        sElementinhalt = "n.v."
                    End If
                Case "zecb" 'Eingang 2
                    If szdab = "2" Then
                        sElementinhalt = FormatZahlen(sElementinhalt)
                    Else
                        sElementinhalt = "n.v."
                    End If
                Case "zecc" 'Eingang 3
                    If szdac = "2" Then
                        sElementinhalt = FormatZahlen(sElementinhalt)
                    Else
                        sElementinhalt = "n.v."
                    End If
                Case "zecd" 'Eingang 4
                    If szdad = "2" Then
                        sElementinhalt = FormatZahlen(sElementinhalt)
                    Else
                        sElementinhalt = "n.v."
                    End If
                Case "zil"
                    If sElementinhalt = "0" Then
                        sElementinhalt = "deaktiviert"
                    End If
                    'Zählerstand / Volumen je Eingang je Typ
                Case "zjcb", "zjcc", "zjcd", "zjdb"
                    ' MC2 with sensor setting 0 or 4 hides zjcb..zjcd, zjdb appears only for
                    ' KMU-C, and KMU-P hides zjcb..zjcd. Remaining values get FormatZahlen with no
                    ' decimals, e.g. "123.6" becomes "124".
                    If sGerTyp = "MC2" And (sMC2Sensoren = 0 Or sMC2Sensoren = 4) Then
                        If sDelName = "zjcb" Or sDelName = "zjcc" Or sDelName = "zjcd" Then
                            sElementinhalt = "n.v."
                        End If
                    End If
                    If sGerTyp <> "KMU-C" And sDelName = "zjdb" Then
                        sElementinhalt = "n.v."
                    Else
                    End If
                    If sGerTyp = "KMU-P" And (sDelName = "zjcb" Or sDelName = "zjcc" Or sDelName = "zjcd") Then
                        sElementinhalt = "n.v."
                    End If
                    If sElementinhalt = "n.v." Then
                        ' ok, bleibt wie es ist
                    Else
                        sElementinhalt = FormatZahlen(sElementinhalt)
                    End If

                Case "zcba", "zcbb", "zcbc", "zcbd", "zfba", "zfbc", "zfbb", "zfbd", "zfaa", "zfab", "zfac", "zfad", "zfca", "zfcb",
                     "zjba", "zjbb", "zjbc", "zjbd", "zjca", "zjda", "zjdc", "zjdd", "zjae"
                    If sGerTyp = "MC2" Then
                        ' sMC2Sensoren is the zjab value that ReadParaFileForPDFReport captures.
                        ' Among this case's names, 0 or 4 hide both the zjb* and zjc* counters, 1
                        ' hides zjc* and zfcb, and 2 hides zjb* and zfca. Any other setting,
                        ' including the initial "-1", hides none.
                        Select Case sMC2Sensoren
                            Case 0, 4
                                If sDelName = "zjca" Or sDelName = "zjcb" Or sDelName = "zjcc" Or sDelName = "zjcd" Or
                                    sDelName = "zjba" Or sDelName = "zjbb" Or sDelName = "zjbc" Or sDelName = "zjbd" Then
                                    sElementinhalt = "n.v."
                                End If
                            Case 1
                                If sDelName = "zjca" Or sDelName = "zjcb" Or sDelName = "zjcc" Or sDelName = "zjcd" _
                                        Or sDelName = "zfcb" Then
                                    sElementinhalt = "n.v."
                                End If
                            Case 2
                                If sDelName = "zjba" Or sDelName = "zjbb" Or sDelName = "zjbc" Or sDelName = "zjbd" _
                                        Or sDelName = "zfca" Then
                                    sElementinhalt = "n.v."
                                End If
                        End Select
                    End If
                    ' zjda, zjdc and zjdd exist only on KMU-C; KMU-T further below loses zjbc and
                    ' zjbd, and KMU-P loses zjae.
                    If sGerTyp <> "KMU-C" And (sDelName = "zjda" Or sDelName = "zjdc" Or sDelName = "zjdd") Then
                        sElementinhalt = "n.v."
                    Else
                        ' ok
                    End If
                    If sGerTyp = "KMU-T" And (sDelName = "zjbc" Or sDelName = "zjbd") Then
                        sElementinhalt = "n.v."
                    End If
                    If sGerTyp = "KMU-P" And sDelName = "zjae" Then
                        sElementinhalt = "n.v."
                    End If
                    If sElementinhalt = "n.v." Then
                        ' ok
                    Else
                        ' zjba and zfca are rounded to 5 places, which FormatZahlen handles in its
                        ' default branch without padding ("1.5" stays "1,5"). The others get two
                        ' fixed decimals, e.g. "7.1" becomes "7,10".
                        If sDelName = "zjba" Or sDelName = "zfca" Then
                            sElementinhalt = FormatZahlen(sElementinhalt, 5)
                        Else
                            sElementinhalt = FormatZahlen(sElementinhalt, 2)
                        End If
                    End If
                Case "zfcc", "zjaa", "zjha", "zjhb", "zjhc", "zjhd",
                     "zjia", "zjib", "zjic", "zjid", "zjie", "zjif", "zjig", "zjih", "zjii", "zjij", "zjik",
                     "zjil", "zjim", "zjin", "zjio", "zjip", "zjiq", "zjir", "zjis", "zjit", "zjiu"
                    If sGerTyp = "KMU-T" And sDelName = "zjbb" Then
                        sElementinhalt = "n.v."
                    End If
                    If sElementinhalt = "n.v." Then
                        ' ok
                    Else
                        ' Six fixed decimals, e.g. "3.2" becomes "3,200000".
                        sElementinhalt = FormatZahlen(sElementinhalt, 6)
                    End If
                Case "zjiv"
                    ' Returns a suffix text rather than a value: a note for KMU-C with "1",
                    ' otherwise an empty string.
                    If sGerTyp = "KMU-C" And sElementinhalt = "1" Then
                        sElementinhalt = ", Grenzen erweitert!"
                    Else
                        sElementinhalt = ""
                    End If



                Case "zjab"
                    ' Only MC2 translates the sensor code; other types keep the raw zjab value.
                    If sGerTyp = "MC2" Then
                        Select Case sElementinhalt
                            Case "0"
                                sElementinhalt = "Keine"
                            Case "1"
                                sElementinhalt = "Druck"
                            Case "2"
                                sElementinhalt = "Temperatur"
                            Case "3"
                                sElementinhalt = "Druck und Temperatur"
                            Case "4"
                                sElementinhalt = "1-kanalig (MCO-Kompatibilität eingeschaltet)"
                        End Select
                    End If

                Case "zjad"
                    ' KMU-T and TC2 show n.v.; other types get the value rounded to 5 places.
                    If sGerTyp = "KMU-T" Or sGerTyp = "TC2" Then
                        sElementinhalt = "n.v."
                    Else
                        sElementinhalt = FormatZahlen(sElementinhalt, 5)
                    End If

                Case "zjac"
                    ' Codes 1 to 5 name the calculation method; 0 or other codes stay raw.
                    Select Case sElementinhalt
                        Case 1
                            sElementinhalt = "SGERG88"
                        Case 2
                            sElementinhalt = "SGERG88 (MKV L-Gas)"
                        Case 3
                            sElementinhalt = "SGERG88 (MKV H-Gas)"
                        Case 4
                            sElementinhalt = "AGA8, in % mol"
                        Case 5
                            sElementinhalt = "TRG15"
                    End Select
                Case "zkaa", "zkab"
                    Select Case sElementinhalt
                        Case 0
                            sElementinhalt = "Keines"
                        Case 1
                            sElementinhalt = "VC2"
                        Case 2
                            sElementinhalt = "VC3"
                    End Select
            End Select
        Catch ex As Exception
            WriteLog(ex.Message & " Fehler 125", "INFO")
        End Try
        Return sElementinhalt
    End Function

    ' Anzeigen des Parameterinhalts in Klartext
    Public Function XMLInhaltLeserlich(sElementinhalt As String, sKnotenName As String, sGerTyp As String) As String
        ' Counterpart of ParaInhaltLeserlich for XML exports. Keys are Group/Element paths, and
        ' the device type is a short code such as KMU-T or MC2. It keeps no state between calls;
        ' exceptions are logged, and the value reached so far is returned.
        Try
            ' Besonderheiten zuerst prüfen
            If sKnotenName.Contains("Fabriknr") Then
                ' Fabriknr besonders
                If sElementinhalt.Length > 8 Then
                    ' Any path containing Fabriknr gets the same 8-character grouping as abc in
                    ' ParaInhaltLeserlich and returns immediately, skipping the Select below.
                    Dim cc As Short = 1
                    Dim sFabriknr As String = ""
                    For Each ccc As Char In sElementinhalt
                        If cc = 8 Then
                            sFabriknr += ccc.ToString
                            sFabriknr += " "
                            cc = 1
                        Else
                            sFabriknr += ccc.ToString
                            cc += CShort(1)
                        End If
                    Next
                    sElementinhalt = sFabriknr
                End If
                Return sElementinhalt
            End If

            Select Case sKnotenName
                Case "NachParazurueck/Typ"
                    ' The label is chosen from the device type, not from the value; unlisted types
                    ' such as TDS keep the bare value.
                    Select Case sGerTyp
                        Case "KMU-T"
                            sElementinhalt = "Temperatur-Mengenumwerter G989/" & sElementinhalt
                        Case "KMU-Z"
                            sElementinhalt = "Zustands-Mengenumwerter G989/" & sElementinhalt
                        Case "KMU-P"
                            sElementinhalt = "Druck-Mengenumwerter G989/" & sElementinhalt
                        Case "KMU-C"
                            sElementinhalt = "Zustands-Mengenumwerter G989/" & sElementinhalt
                        Case "MC2"
                            sElementinhalt = "Elektronisches Tarifgerät G963/" & sElementinhalt
                        Case "TC2"
                            sElementinhalt = "Temperatur-Mengenumwerter G954/" & sElementinhalt
                    End Select
                Case "GeraetAllgemein/CRCFirmware-Soll-Ist"
                    ' Keeps the text before the first semicolon. Without a semicolon Substring(0,
                    ' -1) throws, the Catch logs it, and the value is returned unchanged.
                    sElementinhalt = sElementinhalt.Substring(0, sElementinhalt.IndexOf(";"))
                Case "Zeitdaten/UTCNachSync", "Zeitdaten/Geraetezeit",
                     "NachImpulsen/E1VorZeit", "NachRueckstellung/E1VorZeit", "NachImpulsen/E2VorZeit", "NachRueckstellung/E2VorZeit",
                     "NachImpulsen/E1AktZeit", "NachRueckstellung/E1AktZeit", "NachImpulsen/E2AktZeit", "NachRueckstellung/E2AktZeit",
                          "NachImpulsen/VnVorZeit", "NachRueckstellung/VnVorZeit", "NachImpulsen/VbVorZeit", "NachRueckstellung/VbVorZeit",
                     "NachImpulsen/VnAktZeit", "NachRueckstellung/VnAktZeit", "NachImpulsen/VbAktZeit", "NachRueckstellung/VbAktZeit"
                    'Zeiten
                    sElementinhalt = ZeitstringZuZeitansicht(sElementinhalt, "Zeit")
                Case "GeraetAllgemein/Zeitzonenmodus", "NachParazurueck/Zeitzonenmodus"
                    ' "1" is shown as "2", and every other value, including empty, is shown as
                    ' "1".
                    If sElementinhalt = "1" Then
                        sElementinhalt = "2"
                    Else
                        sElementinhalt = "1"
                    End If
                    'Zeiten
                Case "Zeitdaten/UTC_PC_aktuell"
                    sElementinhalt = ZeitstringZuZeitansicht(sElementinhalt, "Zeit")
                    'Datum
                Case "Zeitdaten/Eichdatum"
                    sElementinhalt = ZeitstringZuZeitansicht(sElementinhalt, "Datum")
                    'Jahr
                Case "Zeitdaten/Hauptstempel"
                    sElementinhalt = ZeitstringZuZeitansicht(sElementinhalt, "Jahr")
                'Volumen
                Case "Start/Zaehlerstand_E1", "Start/Zaehlerstand_E2",
                                "GeraetAllgemein/p-min", "GeraetAllgemein/p-max", "GeraetAllgemein/p-Ersatzwert", "GeraetAllgemein/p-Norm",
                                    "GeraetAllgemein/T-Norm", "GeraetAllgemein/T-Ersatzwert", "GeraetAllgemein/T-min", "GeraetAllgemein/T-max",
                                                        "GeraetAllgemein/K-Ersatzwert", "NachParazurueck/Impulswert_E1",
                                                            "NachParazurueck/Impulswert_E2"
                    ' Pressure limits are hidden for KMU-T and TC2 and temperature limits for
                    ' KMU-P; everything else in this group is rounded.
                    If (sGerTyp = "KMU-T" Or sGerTyp = "TC2") And (sKnotenName = "GeraetAllgemein/p-min" Or sKnotenName = "GeraetAllgemein/p-max" Or sKnotenName = "GeraetAllgemein/p-Norm") Then
                        sElementinhalt = "n.v."
                    End If
                    If sGerTyp = "KMU-P" And (sKnotenName = "GeraetAllgemein/T-min" Or sKnotenName = "GeraetAllgemein/T-max" Or sKnotenName = "GeraetAllgemein/T-Norm") Then
                        sElementinhalt = "n.v."
                    End If
                    If sElementinhalt = "n.v." Then
                        ' ok, bleibt wie es ist
                    Else
                        ' Paths containing "p-" (p-min, p-max, p-Ersatzwert, p-Norm) get 5 places,
                        ' the rest 2 fixed decimals.
                        If InStr(1, sKnotenName, "p-") > 0 Then
                            sElementinhalt = FormatZahlen(sElementinhalt, 5)
                        Else
                            sElementinhalt = FormatZahlen(sElementinhalt, 2)
                        End If
                    End If

                Case "GeraetAllgemein/Impulswert_E1", "GeraetAllgemein/Impulswert_E2",
                            "NachImpulsen/Zaehlerstand_E1", "NachImpulsen/Zaehlerstand_E2",
                                "NachRueckstellung/Zaehlerstand_E1", "NachRueckstellung/Zaehlerstand_E2"
                    ' Values already marked n.v. are kept; others are rounded to whole numbers.
                    If sElementinhalt = "n.v." Then
                        ' ok, bleibt wie es ist
                    Else
                        sElementinhalt = FormatZahlen(sElementinhalt)
                    End If

                Case "GeraetAllgemein/HO_n", "GeraetAllgemein/rho_n", "GeraetAllgemein/CO2", "GeraetAllgemein/H2"
                    If sElementinhalt = "n.v." Then
                        ' ok, bleibt wie es ist
                    Else
                        ' Gas-property values get four fixed decimals, e.g. "0.8" becomes
                        ' "0,8000".
                        sElementinhalt = FormatZahlen(sElementinhalt, 4)
                    End If

                Case "GeraetAllgemein/K-Zahl-Berechnung"
                    ' Codes 1 to 5 name the K-number method; other codes stay raw.
                    Select Case sElementinhalt
                        Case 1
                            sElementinhalt = "GERG Allg"
                        Case 2
                            sElementinhalt = "GERG MKV L-Gas"
                        Case 3
                            sElementinhalt = "GERG MKV H-Gas"
                        Case 4
                            sElementinhalt = "AGA8 in %mol"
                        Case 5
                            sElementinhalt = "TRG15"
                    End Select

                Case "GeraetAllgemein/AGA8-Erweiterung"
                    Select Case sElementinhalt
                        ' 0 gives an empty text, 1 a note; other values stay raw.
                        Case 0
                            sElementinhalt = ""
                        Case 1
                            sElementinhalt = "AGA8-Grenzen erweitert!"
                    End Select
            End Select
        Catch ex As Exception
            WriteLog(ex.Message & " Fehler 090", "INFO")
        End Try
        Return sElementinhalt
    End Function

    ''' <summary>
    ''' Renders a device time string through ZeitstringzuDatetime in one of three modes.
    ''' Year.ToString("00") still prints all four digits, so "Zeit" gives dd.MM.yyyy HH:mm, "Datum"
    ''' dd.MM.yyyy and "Jahr" yyyy. An unknown mode returns n.v.
    ''' </summary>
    Public Function ZeitstringZuZeitansicht(sZeit As String, sModus As String) As String
        Dim sLesbareZeit As String = "n.v."
        Dim dtZeit As Date = Nothing
        ' Strings starting with "0000" or equal to "n.v." show as n.v. This Substring runs outside
        ' the Try, so the input must have at least four characters.
        If sZeit.Substring(0, 4) = "0000" Or sZeit = "n.v." Then
            sLesbareZeit = "n.v."
        Else
            Try
                ' If parsing fails, ZeitstringzuDatetime logs it and returns the default Date,
                ' which "Zeit" shows as 01.01.01 00:00.
                dtZeit = ZeitstringzuDatetime(sZeit)
                Select Case sModus
                    Case "Zeit"
                        sLesbareZeit = dtZeit.Day.ToString("00") & "." & dtZeit.Month.ToString("00") & "." & dtZeit.Year.ToString("00") &
                                                                    " " & dtZeit.Hour.ToString("00") & ":" & dtZeit.Minute.ToString("00")
                    Case "Datum"
                        sLesbareZeit = dtZeit.Day.ToString("00") & "." & dtZeit.Month.ToString("00") & "." & dtZeit.Year.ToString("00")
                    Case "Jahr"
                        sLesbareZeit = dtZeit.Year.ToString("00")
                End Select
            Catch ex As Exception
                MessageBox.Show("Fehler 085: " & ex.Message)
            End Try
        End If
        Return sLesbareZeit
    End Function

    ''' <summary>
    ''' Supplies values for the four names GixPath, now, Restkap and Wechseldatum. Empty battery
    ''' inputs become n.v., and any other name yields an empty string.
    ''' </summary>
    Private Function ParaInhaltErsetzen(sElementinhalt As String, sDelName As String, sVorlagen_Pfad As String, sBattKapazität As String, sBattWechselDT As String) As String
        Select Case sDelName
            Case "GixPath"
                Return Path.Combine(sVorlagen_Pfad, "gix")
            Case "now"
                Return Format(Now, "dd.MM.yy HH:mm")
            Case "Restkap"
                If String.IsNullOrEmpty(sBattKapazität) Then
                    Return "n.v."
                Else
                    Return sBattKapazität
                End If
            Case "Wechseldatum"
                If String.IsNullOrEmpty(sBattWechselDT) Then
                    Return "n.v."
                Else
                    Return sBattWechselDT
                End If
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Derives the device code from a parameter file. For XML files it comes from the second
    ''' underscore-separated part of the file name, otherwise from the abb value in the file text.
    ''' bLong takes up to five characters instead of three. An empty result is shown as a warning
    ''' and logged, and the empty string is returned.
    ''' </summary>
    Public Function ErmittleGeräteTyp(sDateiname As String, Optional bLong As Boolean = False) As String
        Dim sGerTyp As String = ""
        Dim i As Integer = -1
        Dim dateiname As String
        Dim inImp As Integer = -1
        Dim inPathEnd As Integer = -1
        Dim inPath As Integer = -1
        Try
            inPathEnd = sDateiname.LastIndexOf("\")
            If inPathEnd = -1 Then
                inPathEnd = 0
            End If
            dateiname = sDateiname.Substring(inPathEnd + 1, Len(sDateiname) - inPathEnd - 1)

            If Path.GetExtension(dateiname).ToLower.Contains("xml") Then
                ' Aufgebaut wie: K005_MC2_1_16_1000_10
                Dim sDNSplit As String() = Split(dateiname, "_", -1)
                If bLong Then
                    sGerTyp = Mid(sDNSplit(1), 1, 5)
                Else
                    sGerTyp = Mid(sDNSplit(1), 1, 3)
                End If
            Else
                Dim sInhalt As String = TxtDateiLesenInString(sDateiname)
                ' abb holds a value like "G989/KMU-T"; Mid from position 6 skips the prefix up to
                ' the slash, giving "KMU" or, with bLong, "KMU-T". The short form is what
                ' Vorlagenname expects.
                sGerTyp = ParameterinhaltAusTel21(sInhalt, "abb")
                If bLong Then
                    sGerTyp = Mid(sGerTyp, 6, 5)
                Else
                    sGerTyp = Mid(sGerTyp, 6, 3)
                End If
            End If
        Catch ex As Exception
            WriteLog(ex.Message & " Fehler 124", "INFO")
        End Try

        If sGerTyp.Length = 0 Then
            Dim msg As String = "Aus der Datei " & sDateiname & "konnte kein Gerätename ermittelt werden!" & vbNewLine & "Es wird kein Parameterfile ausgedruckt!"
            MessageBox.Show(msg, "Fehler 133", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            WriteLog(msg & "Fehler 133", "INFO")
        End If
        Return sGerTyp
    End Function

    ' Vorlagenname bestimmen
    Public Function Vorlagenname(sFormular As String, sGerTyp As String, Optional sVorlage As String = "") As String
        Dim sVorlagenName As String = ""
        Dim sFormat As String = ""
        ' For the Parameter form the caller's sVorlage is replaced by "-Vorlage.html" and no
        ' format suffix is used; every other form gets "-MWS" and keeps the supplied sVorlage.
        ' Example: ("Parameter", "MC2") gives "Parameter_G963-MC2-Vorlage.html".
        If sFormular = "Parameter" Then
            sFormat = ""
            sVorlage = "-Vorlage.html"
        Else
            sFormat = "-MWS"
        End If
        Select Case sGerTyp
            Case "TC2"
                sVorlagenName = sFormular & "_G954-TC2" & sFormat & sVorlage
            Case "MC2"
                sVorlagenName = sFormular & "_G963-MC2" & sFormat & sVorlage
            ' TDS, MCO and KM2 share one template, and KMU matches only the three-character code.
            ' Unknown codes are logged and give an empty name.
            Case "TDS", "MCO", "KM2"
                sVorlagenName = sFormular & "_K930-TDS,MCO,KM2" & sFormat & sVorlage
            Case "KMU"
                sVorlagenName = sFormular & "_G989-KMU" & sFormat & sVorlage
            Case Else
                WriteLog("Gerätetyp " & sGerTyp & " zum Bestimmen htmlVorlagen nicht gefunden! & Fehler 079", "INFO")
        End Select
        Return sVorlagenName
    End Function

    ' Parameterwert aus Telegramm extrahieren
    Public Function ParameterinhaltAusTel21(sTelegramm As String, sParameter As String) As String
        Dim IndexL As Integer
        Dim IndexO As Integer
        Dim IndexR As Integer
        Dim sInhalt As String = ""
        Try
            ' Returns the text between the first "(" and the first ")" after the first occurrence
            ' of sParameter, e.g. "abb(G989/KMU-T)" gives "G989/KMU-T". The name is matched
            ' anywhere in the text. If it is absent, IndexL is -1 and IndexOf with a negative
            ' start throws; the Catch logs it and an empty string is returned.
            IndexL = sTelegramm.IndexOf(sParameter) 'Start schon mal suchen)
            IndexO = sTelegramm.IndexOf("(", IndexL)
            IndexR = sTelegramm.IndexOf(")", IndexL)
            sInhalt = sTelegramm.Substring(IndexO + 1, IndexR - IndexO - 1)
        Catch ex As Exception
            WriteLog(ex.Message & "sParameter/Inhalt " & sParameter & "/" & sInhalt & " Fehler 058", "INFO")
        End Try
        Return sInhalt
    End Function

    Private Function FormatImpuls(sWert As String, sDel As String, sGerTyp As String) As String
        Try
            ' Formats only when the stored mode of the matching input is "1" (pulse counting),
            ' otherwise returns n.v., so zdaa..zdad must have been seen first. Values of 1 or more
            ' get no decimals and smaller values two: with szdaa = "1", zdba "0.5" becomes "0,50
            ' m3n".
            If (szdaa = "1" And sDel = "zdba") Or (szdab = "1" And sDel = "zdbb") Or (szdac = "1" And sDel = "zdbc") Or (szdad = "1" And sDel = "zdbd") Then
                sWert = sWert.Replace(".", ",")
                If CDbl(sWert) >= 1 Then
                    sWert = FormatZahlen(sWert, 0)
                Else
                    sWert = FormatZahlen(sWert, 2)
                End If
                ' MC2 uses m3 for every input; other types use m3n for input 1 and m3b for inputs
                ' 2 to 4.
                If sGerTyp = "MC2" Then
                    sWert = sWert & " m3"
                Else
                    If sDel = "zdba" Then
                        sWert = sWert & " m3n"
                    Else
                        sWert = sWert & " m3b"
                    End If
                End If
            Else
                sWert = "n.v."
            End If

        Catch ex As Exception
            WriteLog(ex.Message & " Fehler 130", "INFO")
        End Try
        Return sWert
    End Function

    ''' <summary>
    ''' Empty and n.v. pass through. Otherwise the dot becomes a comma, the text is parsed in the
    ''' current culture and formatted with "N" and iNachkomma decimals, which adds group separators:
    ''' under a German culture "1234.5" with 2 gives "1.234,50". Unparseable text comes back
    ''' unchanged instead of throwing.
    ''' </summary>
    Public Function GetDoubleValue(sValue As String, iNachkomma As Short) As String

        ' if string empty
        If String.IsNullOrEmpty(sValue) Then
            Return sValue
        End If
        If sValue = "n.v." Then
            Return sValue
        End If

        Dim dblValue As Double
        If Double.TryParse(sValue.Replace(".", ","), dblValue) Then
            Return dblValue.ToString(String.Format("N{0}", iNachkomma))
        Else
            Return sValue
        End If
    End Function

    ' Formatieren Zahlen
    Public Function FormatZahlen(sWert As String, Optional iNachkomma As Integer = 0) As String
        ' The dot is replaced by a comma before CDbl, so parsing assumes a current culture with a
        ' comma decimal separator, and non-numeric text throws to the caller. Math.Round rounds
        ' midpoints to even, so "2.5" with 0 gives "2". Counts 1 to 4 and 6 pad to fixed decimals;
        ' 0, 5 and others use ToString, showing only the digits needed.
        Dim dWert As Decimal
        Dim sZahl As String = ""
        sZahl = sWert.Replace(".", ",")
        dWert = Math.Round(CDbl(sZahl), iNachkomma)
        Select Case iNachkomma
            Case 1
                sZahl = dWert.ToString("0.0")
            Case 2
                sZahl = dWert.ToString("0.00")
            Case 3
                sZahl = dWert.ToString("0.000")
            Case 4
                sZahl = dWert.ToString("0.0000")
            Case 6
                sZahl = dWert.ToString("0.000000")
            Case Else
                sZahl = dWert.ToString()
        End Select
        Return sZahl
    End Function
    Public Function ZeitstringzuDatetime(sZeit As String) As Date
        Dim Jahr As Integer
        Dim Monat As Integer
        Dim Tag As Integer
        Dim Stunden As Integer
        Dim Minuten As Integer
        Dim Sekunden As Integer
        Dim dtZeit As Date = Nothing
        ' Format: yyMMddHHmmsstt  ; Stunden in UTC-Zeit und Zeitzone
        Try
            ' Reads two-digit fields at fixed offsets: year (added to 2000), month, day, hour,
            ' minute and second. A 15-character string has a signed three-character hour offset at
            ' positions 12 to 14 that is added, so 14:30 with "+01" becomes 15:30; any other
            ' length leaves the time unshifted. On a parse or range error the exception is logged
            ' and the default Date is returned.
            Jahr = Convert.ToInt32(2000 + CDbl(sZeit.Substring(0, 2)))
            Monat = Convert.ToInt32(sZeit.Substring(2, 2))
            Tag = Convert.ToInt32(sZeit.Substring(4, 2))
            Stunden = Convert.ToInt32(sZeit.Substring(6, 2))
            Minuten = Convert.ToInt32(sZeit.Substring(8, 2))
            Sekunden = Convert.ToInt32(sZeit.Substring(10, 2))
            dtZeit = New DateTime(Jahr, Monat, Tag, Stunden, Minuten, Sekunden)
            If sZeit.Length = 15 Then
                Dim iSommerzeit As Integer
                iSommerzeit = Convert.ToInt32(sZeit.Substring(12, 3))
                dtZeit = dtZeit.AddHours(iSommerzeit)
            Else

            End If
        Catch ex As Exception
            WriteLog(ex.Message & "Fehler 086", "INFO")
        End Try
        Return dtZeit
    End Function
    Public Shared Function GetDefaultPrinter() As String
        ' A fresh PrintDocument starts with the system default printer in its settings, so its
        ' name is that default.
        Using pd As New PrintDocument()
            Return pd.PrinterSettings.PrinterName
        End Using
    End Function
    Private Shared Function GetHTMLPrinterFromINI(bDr_Dialog As Boolean) As String
        ' Reads HTMLPrinter from the DefaultPrinter section of the INI file. The dialog appears
        ' when nothing is stored or bDr_Dialog is True. A confirmed choice is written back so
        ' later calls skip the dialog, while Cancel returns the system default without storing it.
        Dim sIniFilename As String = IniFileUtils.GetIniFileName("")
        Dim sPrinter As String = IniFileUtils.ReadConfigString(sIniFilename, "DefaultPrinter", "HTMLPrinter", "", False)

        If sPrinter = "" Or bDr_Dialog = True Then
            Using drPrintDlg As New PrintDialog()
                If drPrintDlg.ShowDialog() = DialogResult.OK Then
                    sPrinter = drPrintDlg.PrinterSettings.PrinterName
                    IniFileUtils.WriteConfigString(sIniFilename, "DefaultPrinter", "HTMLPrinter", sPrinter)
                Else
                    sPrinter = GetDefaultPrinter()
                End If
            End Using
        End If
        Return sPrinter
    End Function
    Private Sub WaitForPrinterAndResetToDefault(sPrinter As String, sDefault As String)
        ' Nothing needs restoring when the output already went to the default printer.
        If sPrinter = sDefault Then
            Return
        End If

        Dim shost As String = "localhost"
        Dim sobject As String = "winmgmts://" & shost
        ' Lists Win32_Printer instances over WMI through late binding, which requires Option
        ' Strict Off.
        Dim col As Object = GetObject(sobject).InstancesOf("win32_Printer")

        For Each ob As Object In col

            If ob.Name = sPrinter Then
                ' After a first one-second pause, polls once per second while the printer's
                ' ExtendedPrinterStatus is in this set. There is no upper time limit, and the
                ' calling thread is blocked meanwhile.
                Dim vals As UInt16() = New UInt16() {4, 5, 10, 12, 13, 14}
                System.Threading.Thread.Sleep(1000)
                ob.Refresh_()
                While vals.Contains(ob.ExtendedPrinterStatus)
                    System.Threading.Thread.Sleep(1000)
                    ob.Refresh_()
                End While
            End If
        Next

        ' Afterwards the system default is set back to sDefault, and pending window messages are
        ' processed.
        SetDefaultPrinter(sDefault)
        System.Windows.Forms.Application.DoEvents()
    End Sub


    Public Sub CreatePDFReport_Preview(sXmlTemplate As String, sTemplateName As String, sParaFile As String, Gerätetyp As String)
        ' Builds the placeholder list from the parameter file and hands it with the template to
        ' Utilities.PDFReport for an on-screen preview.
        Dim listData As List(Of String) = ReadParaFileForPDFReport(sParaFile, Gerätetyp)
        Dim pdfR As Utilities.PDFReport = New Utilities.PDFReport(sXmlTemplate, sTemplateName, listData)
        pdfR.ShowPreview()
    End Sub

    Public Function CreatePDFReport(sExportPath As String, sXmlTemplate As String, sTemplateName As String, sParaFile As String, Gerätetyp As String, Optional bOpenReport As Boolean = False) As Boolean
        ' Same list as the preview, but the report is saved to sExportPath and SaveDocument's
        ' result is returned.
        Dim listData As List(Of String) = ReadParaFileForPDFReport(sParaFile, Gerätetyp)
        Dim pdfR As Utilities.PDFReport = New Utilities.PDFReport(sXmlTemplate, sTemplateName, listData)
        Return pdfR.SaveDocument(sExportPath, bOpenReport)
    End Function

    Private Function ReadParaFileForPDFReport(sFile As String, sDeviceType As String) As List(Of String)
        ' A missing or empty path returns Nothing, which the two callers above pass on to
        ' PDFReport.
        If String.IsNullOrEmpty(sFile) Then
            Return Nothing
        End If
        If Not File.Exists(sFile) Then
            Return Nothing
        End If

        Dim sGerTyp As String = ""

        Dim sGerTypLong As String = ErmittleGeräteTyp(sFile, True)

        ' List of data in the file
        Dim listData As New List(Of String)

        ' Xml Quellfile DATEI?
        If Path.GetExtension(sFile).ToLower.Contains("xml") Then

            ' For XML files the caller's type is used both for conversion and for @*devtype*@.
            sGerTyp = sDeviceType

            ' Gerätewerte -> normal laden
            Dim xmlDoc As XmlDocument = New XmlDocument()
            xmlDoc.Load(sFile)

            ' XML einlesen
            For Each xmlNode As Object In xmlDoc
                ' Only elements directly under the MWSEICH element are groups, and their child
                ' elements are the values, giving keys Group/Element.
                If TypeOf xmlNode Is System.Xml.XmlElement AndAlso
                    DirectCast(xmlNode, System.Xml.XmlElement).Name = "MWSEICH" Then

                    For Each xmnn As Xml.XmlNode In DirectCast(xmlNode, System.Xml.XmlElement)
                        If TypeOf xmnn Is System.Xml.XmlElement Then

                            For Each xmnn2 As Xml.XmlNode In DirectCast(xmnn, System.Xml.XmlElement)
                                If TypeOf xmnn2 Is XmlElement Then

                                    Dim sElInh = DirectCast(xmnn2, XmlElement).InnerText

                                    ' Empty or whitespace-only values produce no entries.
                                    If String.IsNullOrEmpty(sElInh) Then
                                        Continue For
                                    End If

                                    If Not String.IsNullOrEmpty(sElInh.Trim) Then

                                        Dim sKnotenname = String.Format("{0}/{1}", DirectCast(xmnn, XmlElement).Name, DirectCast(xmnn2, XmlElement).Name)

                                        ' Each value yields two entries: the raw text under
                                        ' @#Group/Element_raw#@ and the converted text under
                                        ' @#Group/Element#@, each as key|value.
                                        listData.Add(String.Format("{0}|{1}", String.Format("@#{0}/{1}_raw#@", DirectCast(xmnn, XmlElement).Name, DirectCast(xmnn2, XmlElement).Name), sElInh))

                                        ' Calculate Xml Wert mit Gerätetype u, calculate
                                        sElInh = XMLInhaltLeserlich(sElInh, sKnotenname, sDeviceType)

                                        ' Elementname und Wert dazu
                                        Dim KnotenLeserlich = String.Format("@#{0}/{1}#@", DirectCast(xmnn, XmlElement).Name, DirectCast(xmnn2, XmlElement).Name)
                                        listData.Add(String.Format("{0}|{1}", KnotenLeserlich, sElInh))
                                    End If
                                End If
                            Next
                        End If
                    Next
                End If
            Next

        Else
            ' Par DATEI?
            If Path.GetExtension(sFile).ToLower.Contains("par") Then

                ' szjc carries the latest zjab value (MC2 sensor setting) into
                ' ParaInhaltLeserlich. It starts at "-1", which matches no sensor case, so lines
                ' before zjab get no sensor-based hiding.
                Dim szjc As String = "-1"

                For Each sTelLine As String In File.ReadAllLines(sFile)

                    ' Only lines ending with ")" are parameter lines; e.g. "zcea(0)" splits into
                    ' name "zcea" and value "0".
                    If Not sTelLine.EndsWith(")") Then
                        Continue For
                    End If

                    ' Eine Zeile ergibt Elementname und Wert und Altwert lesen
                    Dim kv() As String = sTelLine.Split(New Char() {"("c})

                    If kv.Length < 2 Then
                        Continue For
                    End If

                    ' ChrW(128) characters are removed from the name, and the last character of
                    ' the value part is dropped because it is the closing parenthesis checked
                    ' above.
                    Dim sElName As String = kv(0).Replace(ChrW(128), "")
                    Dim sElInh As String = kv(1).Substring(0, kv(1).Length - 1) ' Zusätzliche Klammer ")" entfernen
                    If sElName = "abb" Then
                        ' abb values such as "G989/KMU-T" set the type "KMU-T" for @*devtype*@;
                        ' conversion itself still uses sDeviceType.
                        sGerTyp = sElInh.Split(New Char() {"/"c})(1)
                    End If
                    If sElName = "zjab" Then 'Zählerstand Eingang 1
                        szjc = sElInh
                    End If

                    ' To calculate
                    listData.Add(String.Format("{0}|{1}", String.Format("@#{0}_raw#@", sElName), sElInh))

                    ' Calculate Wert in lesbar
                    sElInh = ParaInhaltLeserlich(sElInh, sElName, sDeviceType, szjc)

                    ' Elementname und Wert dazu
                    Dim KnotenLeserlich = String.Format("@#{0}#@", sElName)
                    listData.Add(String.Format("{0}|{1}", KnotenLeserlich, sElInh))
                Next
            End If
        End If

        ' These fixed entries are added for every existing file, and they are the only entries
        ' when the extension matches neither xml nor par. @*devtype*@ is the caller's type for
        ' XML, the abb suffix for .par, or empty if no abb line was read.
        listData.Add(String.Format("@*now*@|{0}", Format(Now, "dd.MM.yy HH:mm")))
        listData.Add(String.Format("@*dateiso*@|{0}", Format(Now, "yyyy-MM-dd")))
        listData.Add(String.Format("@*dtiso*@|{0}", Format(Now, "yyyyMMddHHmmss")))
        listData.Add(String.Format("@*chkbox*@|{0}", Char.ConvertFromUtf32(9632).ToString)) ' ■ BLACK SMALL SQUARE
        listData.Add(String.Format("@*unchkbox*@|{0}", Char.ConvertFromUtf32(9633).ToString)) ' □ WHITE SMALL SQUARE
        listData.Add(String.Format("@*devtype*@|{0}", sGerTyp))

        Return listData
    End Function

End Class
