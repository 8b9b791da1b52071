' Helper routines for the device program: culture-independent number parsing, key filtering, file
' lookups in the sensor directory, approval lookup from an INI file, save-file naming, and the
' command sequence that closes a leg. Several routines take ByRef arguments and write back into
' the caller's variables. Zahl clears the rejected key, and GetZulassung shortens the firmware
' string. WritePMDFile and FindParamFile share the sensor directory. A PMD file produced by
' WritePMDFile is the file that FindParamFile later locates.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Globalization
Imports VB = Microsoft.VisualBasic
Imports System.IO.Ports

Module basUsefull


    Delegate Sub getDevDelegate()

    ''' <summary>
    ''' Both comma and dot are turned into the current culture's separator, so "1.5" and "1,5" parse
    ''' alike. Unparsable input yields 0, and the ByRef argument is restored before returning.
    ''' </summary>
    Function VCDbl(ByRef sValue As String) As Double ' Ziffer kann auch ein Punkt sein, egal welche Locale-Einstellungen
        If String.IsNullOrEmpty(sValue) Then Return 0.0
        Dim sOriginal As String = sValue

        Dim numdec As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator

        sValue = sValue.Replace(",", numdec)
        sValue = sValue.Replace(".", numdec)

        Dim result As Double = 0.0

        If Not Double.TryParse(sValue, result) Then result = 0.0

        sValue = sOriginal   ' Original wieder herstellen

        Return result

    End Function

    Public Function FileExists(ByRef DateiName As String) As Boolean
        On Error Resume Next
        ' A non-empty name compares greater than "". Any error from Dir, such as an invalid path,
        ' makes the result False.
        If DateiName > "" Then
            FileExists = (Dir(DateiName) <> "")
        Else
            FileExists = False
        End If
        If Err.Number > 0 Then
            FileExists = False
        End If
    End Function

    Function BoolToInt(ByRef mbool As Boolean) As Short
        If mbool = True Then
            BoolToInt = 1
        Else
            BoolToInt = 0
        End If
    End Function

    Function Zahl(ByRef KeyAscii As Short) As Boolean
        ' Allowed keys are digits, separators, signs, * and ^, backspace (8) and Enter (13). A
        ' rejected key is set to 0 through ByRef so the caller's key press is swallowed.
        Dim AllowedList As String = "0123456789.,-+*^" & Chr(8) & Chr(13)
        Dim key As String = Chr(KeyAscii)
        If InStr(1, AllowedList, key, CompareMethod.Binary) = 0 Then KeyAscii = 0 : Zahl = False Else Zahl = True
    End Function

    Function iKindofImp(ByRef VCIndex As Short) As Short
        'Bestimmung Impulsart
        Dim Indexi As Short
        ' Returns the index of the first entry whose parameter ID matches. If none of the 13
        ' entries match, the function returns 0.
        For Indexi = 1 To 13
            If VCIndex = ChannelSettings.sOutputKindOfImpulsion(Indexi).iParameterID Then
                iKindofImp = CType(Indexi, Short)
                Exit Function
            End If
        Next Indexi
    End Function

    Public Function MakeSaveFilename(ByRef MeasurePlace As String, ByRef FileTypeChar As String, Optional ByRef sBadCheck As String = "") As String
        'Bestimm Filename für das Speichern
        Dim LetterOfMonth As String
        Dim MonthNr, DayNr As Short
        Dim DateString As String
        DateString = Today.ToString("dd.MM.yyyy")
        ' The suffix starts with the last year digit. Months 10 to 12 become A to C via Chr(55+n),
        ' and days 10 to 31 become A to V. Single-digit months and days use their second digit.
        ' Example: day 25, month 12, year ending 3 gives "3CP".
        LetterOfMonth = VB.Mid(DateString, VB.Len(DateString), 1)
        DayNr = CShort(VB.Mid(DateString, 1, 2))
        MonthNr = CShort(VB.Mid(DateString, 4, 2))
        If MonthNr < 10 Then
            LetterOfMonth = LetterOfMonth & VB.Mid(DateString, 5, 1)
        Else : LetterOfMonth = LetterOfMonth & VB.Chr(55 + MonthNr)
        End If
        If DayNr < 10 Then
            LetterOfMonth = LetterOfMonth & VB.Mid(DateString, 2, 1)
        Else : LetterOfMonth = LetterOfMonth & VB.Chr(55 + DayNr)
        End If
        MakeSaveFilename = MeasurePlace & FileTypeChar & sBadCheck & "." & LetterOfMonth
    End Function

    Public Sub CloseLeg()

        ' The job list is rebuilt from empty so only these commands are queued, in this order,
        ' before the send dialog runs modally.
        Erase gaJobList : gVCPCState.lngNumberOfJobCommands = 0
        AddCommand("POWERUP", "R", "POWERUP")

        VCIDDATA()

        AddCommand("CLOSELEGMET", "W", "JOBWORK")

        AddCommand("RIGHTS", "R", "JOBWORK")
        VCPowerDown()

        '09/06/2017    Neue Verfahrensweise der Leg-Berechnung in der Zentrale
        MymdiVC.MySendForm.ShowDialog()

    End Sub

    Public Function GetZulassung(ByRef VCType As String, ByRef FW As String, Optional ByVal BuildDate As Date = Nothing) As String
        GetZulassung = ""
        ' Trims the caller's firmware string to 6 characters through ByRef; this is the key looked
        ' up in the VCType section.
        FW = VB.Left(FW, 6)
        Dim ReadIniFile As String
        Dim fullpath As String = Path.Combine(PathUtils.GetGlobalDataDir, "Global") & "\Zulassung.ini"
        If PathUtils.FileExist(fullpath) Then
            ReadIniFile = fullpath
        Else
            MsgBox(FLanguageUtils.GetItem(2395, "Datei Programdata\Vendor\Global\Zulassung.ini nicht vorhanden!", ""))
            Exit Function
        End If

        Dim ReadErgebnis As String = ReadPrivateProfileString(ReadIniFile, VCType, FW, "n/a", True)

        On Error Resume Next
        ' A leading colon marks a date-dependent value: seven characters of date, one skipped
        ' character, then two texts split by ">=". A build date before that date selects the text
        ' before ">=", otherwise the text after. The default BuildDate (Date.MinValue) always
        ' takes the first. Any error leaves the result empty.
        If VB.Mid(ReadErgebnis, 1, 1) = ":" Then

            ReadErgebnis = VB.Mid(ReadErgebnis, 2)
            Dim TheDate As Date = CDate(VB.Left(ReadErgebnis, 7))
            ReadErgebnis = VB.Mid(ReadErgebnis, 9)
            If BuildDate < TheDate Then
                ReadErgebnis = VB.Mid(ReadErgebnis, 1, InStr(ReadErgebnis, ">=") - 1)
            Else : ReadErgebnis = Mid(ReadErgebnis, InStr(ReadErgebnis, ">=") + 2)
            End If

            If Err.Number = 0 Then
                GetZulassung = ReadErgebnis
            End If
        Else : GetZulassung = ReadErgebnis
        End If

    End Function

    Public Function FindParamFile(ByVal PMD As Boolean, ByRef PSensorID As String) As String

        On Error Resume Next
        Dim ParaFileName, PMDExtension As String

        ' The "S" prefix is tried first, then "SN". Without PMD the wildcard may match any
        ' extension.
        If PMD = True Then PMDExtension = "PMD" Else PMDExtension = "*"
        ParaFileName = "S" & PSensorID & "." & PMDExtension
        ParaFileName = Dir(GetSensorDir() & ParaFileName)
        If ParaFileName = "" Then
            ParaFileName = "SN" & PSensorID & "." & PMDExtension
            ParaFileName = Dir(GetSensorDir() & ParaFileName)
        End If

        ' If the found file's extension contradicts the PMD request, Dir() moves once to the next
        ' match of the same pattern.
        If (ParaFileName.Substring(ParaFileName.Length - 3, 3) = "PMD" And PMD = False) _
          Or (ParaFileName.Substring(ParaFileName.Length - 3, 3) <> "PMD" And PMD = True) Then
            ParaFileName = Dir()
        End If
        On Error GoTo 0
        If ParaFileName = "" Then
            MsgBox(FLanguageUtils.GetItem(2390, "Keine Druck-Initialisierungsdatei vorhanden", ""))
            Return ""
        Else
            Return ParaFileName
        End If
    End Function

    Public Sub WritePMDFile(ByVal SrcFileName As String, ByRef ZeilenNr As Short)
        Dim Line As String
        Dim NewFileName As String
        Dim DRange As Double
        Dim ZeileV() As String = Nothing
        Dim i As Short
        Dim iFiles As Short = 0
        Dim ZeileVSign As String
        FileOpen(1, GetSensorDir() & SrcFileName, OpenMode.Input)
        Try
        ' The first ZeilenNr-1 lines are skipped. The rest are stored from index 1, and each
        ' "key=value" line gets its value reformatted with 11 decimals.
        For i = 1 To (ZeilenNr - 1)
            Line = LineInput(1)
        Next i
        While EOF(1) = 0
            iFiles = iFiles + 1
            ReDim Preserve ZeileV(iFiles)
            ZeileV(iFiles) = LineInput(1)
            If InStr(1, ZeileV(iFiles), "=") > 0 Then
                ZeileVSign = Mid(ZeileV(iFiles), InStr(1, ZeileV(iFiles), "=") + 1)
                ZeileVSign = ConvertDecimalSeparator(ZeileVSign)
                DRange = CDbl(ZeileVSign) ' Konversion
                ZeileV(iFiles) = Mid(ZeileV(iFiles), 1, InStr(1, ZeileV(iFiles), "=")) & " " & DRange.ToString("0.00000000000")
            End If

        End While
        Finally
        FileClose(1)
        End Try
        ' The target name is the source name with its last three characters replaced by PMD; new
        ' content is appended.
        NewFileName = SrcFileName : Mid(NewFileName, Len(NewFileName) - 2, 3) = "PMD"
        FileOpen(1, GetSensorDir() & NewFileName, OpenMode.Append)

        ' When the source is already a PMD file, its last four lines are the trailer written below
        ' (blank, timestamp, source, blank), so they are dropped before the new trailer is added.
        If Mid(SrcFileName, Len(SrcFileName) - 2, 3) = "PMD" Then
            iFiles = iFiles - 4
        End If

        For i = 1 To iFiles
            PrintLine(1, ZeileV(i))
        Next i
        PrintLine(1)
        PrintLine(1, FLanguageUtils.GetItem(2380, "Initialisierung am: ", "") & DateTime.Now.ToString("dd.MM.yyyy") & FLanguageUtils.GetItem(1035, " um ", "") & DateTime.Now.ToString("HH:mm") & " " & FLanguageUtils.GetItem(1158, "Uhr", ""))
        PrintLine(1, FLanguageUtils.GetItem(2385, "Quelldatei (Sensor-Urdatei): ", "") & GetSensorDir() & SrcFileName)
        PrintLine(1)
        FileClose(1)
    End Sub

    Public Function DotLeft(ByVal sText As String, ByVal nLen As Integer) As String

        ' The length is clamped so a request longer than the text returns the whole text.
        If nLen > sText.Length Then nLen = sText.Length
        Return sText.Substring(0, nLen)

    End Function

    Public Function DotRight(ByVal sText As String, ByVal nLen As Integer) As String

        ' Nothing is passed through; otherwise the last nLen characters, clamped to the text
        ' length.
        If IsNothing(sText) Then Return Nothing

        If nLen > sText.Length Then nLen = sText.Length
        Return sText.Substring(sText.Length - nLen)

    End Function

End Module
