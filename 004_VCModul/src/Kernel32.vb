Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>
''' Die kernel32-Aufrufe des Programms (ini-Dateien, Sleep, Gebietsschema) in verwaltetem Code, da
''' kernel32.dll unter Mono/Linux nicht vorhanden ist. Die ini-Funktionen liefern dieselben
''' Ergebnisse wie Windows: Abschnitte und Schlüssel ohne Beachtung der Groß-/Kleinschreibung, ein
''' fehlender Schlüssel gibt den Vorgabewert, beim Schreiben werden fehlende Datei, Abschnitt oder
''' Schlüssel angelegt (der Ordner nicht), ein Nothing-Wert löscht den Schlüssel und ein
''' Nothing-Schlüssel den ganzen Abschnitt.
''' </summary>
Module Kernel32

    Private ReadOnly _iniLock As New Object

    ''' <summary>
    ''' Reads one value. A missing section or key copies lpDefault (trailing blanks removed). The
    ''' result is cut to nSize - 1 characters; the return value is the number of characters copied.
    ''' A Nothing key lists the section's keys, a Nothing section lists all sections, each ended by
    ''' Chr(0).
    ''' </summary>
    Public Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String,
                                            ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer,
                                            ByVal lpFileName As String) As Integer
        Dim sResult As String
        Dim bList As Boolean = (lpAppName Is Nothing OrElse lpKeyName Is Nothing)

        If lpReturnedString Is Nothing OrElse nSize <= 0 Then Return 0

        SyncLock _iniLock
            Dim pLines As List(Of String) = ReadIniLines(lpFileName, Nothing)
            If lpAppName Is Nothing Then
                sResult = JoinList(GetSectionNames(pLines))
            ElseIf lpKeyName Is Nothing Then
                sResult = JoinList(GetKeyNames(pLines, lpAppName))
            Else
                Dim iLine As Integer = FindKey(pLines, lpAppName, lpKeyName)
                If iLine >= 0 Then
                    sResult = StripQuotes(GetLineValue(pLines(iLine)))
                Else
                    sResult = If(lpDefault, "").TrimEnd(" "c)
                End If
            End If
        End SyncLock

        lpReturnedString.Length = 0
        If bList Then
            ' Listen enden mit zwei Nullzeichen; zu lange Listen werden auf nSize - 2 gekürzt.
            If sResult.Length > nSize Then
                lpReturnedString.Append(Left(sResult, Math.Max(nSize - 2, 0)) & vbNullChar & vbNullChar)
                Return Math.Max(nSize - 2, 0)
            End If
            lpReturnedString.Append(sResult)
            Return sResult.Length - 1
        End If

        If sResult.Length > nSize - 1 Then sResult = Left(sResult, nSize - 1)
        lpReturnedString.Append(sResult)
        Return sResult.Length
    End Function

    ''' <summary>
    ''' Writes one value and returns non-zero on success. lpString Nothing deletes the key,
    ''' lpKeyName Nothing deletes the whole section. A missing file is created, a missing folder
    ''' is not (the call then returns 0, as on Windows).
    ''' </summary>
    Public Function WritePrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String,
                                              ByVal lpFileName As String) As Integer
        If lpAppName Is Nothing OrElse String.IsNullOrEmpty(lpFileName) Then Return 0

        SyncLock _iniLock
            Dim pEncoding As Encoding = Nothing
            Dim pLines As List(Of String) = ReadIniLines(lpFileName, pEncoding)
            Dim iStart As Integer, iEnd As Integer
            Dim bFound As Boolean = FindSection(pLines, lpAppName, iStart, iEnd)

            If lpKeyName Is Nothing Then
                ' Abschnitt löschen
                If Not bFound Then Return 1
                pLines.RemoveRange(iStart, iEnd - iStart)
            ElseIf Not bFound Then
                If lpString Is Nothing Then Return 1
                pLines.Add("[" & lpAppName & "]")
                pLines.Add(lpKeyName & "=" & lpString)
            Else
                Dim iLine As Integer = FindKey(pLines, lpAppName, lpKeyName)
                If iLine >= 0 Then
                    If lpString Is Nothing Then
                        pLines.RemoveAt(iLine)
                    Else
                        ' Der Schlüssel behält seine Schreibweise aus der Datei.
                        pLines(iLine) = GetLineKey(pLines(iLine)) & "=" & lpString
                    End If
                Else
                    If lpString Is Nothing Then Return 1
                    ' Neuer Schlüssel hinter der letzten nicht leeren Zeile des Abschnitts.
                    Dim iInsert As Integer = iEnd
                    While iInsert - 1 > iStart AndAlso pLines(iInsert - 1).Trim() = ""
                        iInsert -= 1
                    End While
                    pLines.Insert(iInsert, lpKeyName & "=" & lpString)
                End If
            End If

            Return If(WriteIniLines(lpFileName, pLines, pEncoding), 1, 0)
        End SyncLock
    End Function

    ''' <summary>
    ''' WritePrivateProfileString with a NULL value: lpString stands for the null pointer the
    ''' callers pass (0), so the key is always deleted.
    ''' </summary>
    Public Function DeletePrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As Integer,
                                               ByVal lpFileName As String) As Integer
        Return WritePrivateProfileString(lpAppName, lpKeyName, Nothing, lpFileName)
    End Function

    ''' <summary>
    ''' WritePrivateProfileString with NULL key and value (the 0 arguments): deletes the section.
    ''' </summary>
    Public Function DeletePrivateProfileSection(ByVal lpAppName As String, ByVal lpKeyName As Integer, ByVal lpString As Integer,
                                                ByVal lpFileName As String) As Integer
        Return WritePrivateProfileString(lpAppName, Nothing, Nothing, lpFileName)
    End Function

    ''' <summary>
    ''' Fills the unmanaged buffer with the section's "key=value" lines, each ended by Chr(0), and
    ''' a closing Chr(0), in the encoding Marshal.PtrToStringAnsi reads back. Returns the length
    ''' without the closing Chr(0); a section longer than the buffer is cut and nSize - 2 returned.
    ''' </summary>
    Public Function GetPrivateProfileSection(ByVal lpAppName As String, ByVal lpReturnedString As IntPtr, ByVal nSize As Integer,
                                             ByVal lpFileName As String) As Integer
        Dim sb As New StringBuilder

        If lpReturnedString = IntPtr.Zero OrElse nSize < 2 Then Return 0

        SyncLock _iniLock
            Dim pLines As List(Of String) = ReadIniLines(lpFileName, Nothing)
            Dim iStart As Integer, iEnd As Integer
            If lpAppName IsNot Nothing AndAlso FindSection(pLines, lpAppName, iStart, iEnd) Then
                For i As Integer = iStart + 1 To iEnd - 1
                    Dim sLine As String = pLines(i).Trim()
                    If sLine = "" OrElse sLine.StartsWith(";") Then Continue For
                    If sLine.Contains("=") Then
                        sb.Append(GetLineKey(sLine) & "=" & GetLineValue(sLine))
                    Else
                        sb.Append(sLine)
                    End If
                    sb.Append(vbNullChar)
                Next
            End If
        End SyncLock

        Dim pBytes() As Byte = GetMarshalAnsiEncoding().GetBytes(sb.ToString())
        Dim iCount As Integer = pBytes.Length
        If iCount > nSize - 2 Then iCount = nSize - 2
        If iCount > 0 Then Marshal.Copy(pBytes, 0, lpReturnedString, iCount)
        Marshal.WriteByte(lpReturnedString, iCount, 0)
        Marshal.WriteByte(lpReturnedString, iCount + 1, 0)
        Return iCount
    End Function

    Public Sub Sleep(ByVal dwMilliseconds As Integer)
        Threading.Thread.Sleep(dwMilliseconds)
    End Sub

    Public Function GetUserDefaultLCID() As Integer
        Return CultureInfo.CurrentCulture.LCID
    End Function

    ''' <summary>
    ''' Writes the requested locale text into lpLCData followed by Chr(0), as the API fills the
    ''' caller's buffer, and returns its length including Chr(0); 0 for an unknown LCType or a
    ''' buffer that is too small. cchData 0 only returns the length needed.
    ''' </summary>
    Public Function GetLocaleInfo(ByVal Locale As Integer, ByVal LCType As Integer, ByRef lpLCData As String, ByVal cchData As Integer) As Integer
        Dim ci As CultureInfo
        Dim sValue As String

        Try
            ci = New CultureInfo(Locale)
        Catch ex As Exception
            ' LOCALE_USER_DEFAULT (&H400), LOCALE_SYSTEM_DEFAULT (&H800) und unbekannte Werte
            ci = CultureInfo.CurrentCulture
        End Try

        Select Case LCType
            Case &HC : sValue = ci.TextInfo.ListSeparator
            Case &HE : sValue = ci.NumberFormat.NumberDecimalSeparator
            Case &HF : sValue = ci.NumberFormat.NumberGroupSeparator
            Case &H14 : sValue = ci.NumberFormat.CurrencySymbol
            Case &H15
                Try
                    sValue = New RegionInfo(ci.Name).ISOCurrencySymbol
                Catch ex As Exception
                    sValue = ""
                End Try
            Case &H16 : sValue = ci.NumberFormat.CurrencyDecimalSeparator
            Case &H17 : sValue = ci.NumberFormat.CurrencyGroupSeparator
            Case &H1D : sValue = ci.DateTimeFormat.DateSeparator
            Case &H1E : sValue = ci.DateTimeFormat.TimeSeparator
            Case &H50 : sValue = ci.NumberFormat.PositiveSign
            Case &H51 : sValue = ci.NumberFormat.NegativeSign
            Case Else : Return 0
        End Select

        If cchData = 0 Then Return sValue.Length + 1
        If sValue.Length + 1 > cchData Then Return 0

        Dim sBuffer As String = If(lpLCData, "")
        lpLCData = sValue & vbNullChar & Mid(sBuffer, sValue.Length + 2)
        Return sValue.Length + 1
    End Function

#Region "ini-Datei lesen und schreiben"

    ''' <summary>
    ''' Windows paths of the program ("DataDir\x.ini") get "/" on Linux, and a file name that
    ''' exists only in another letter case is found as Windows would find it.
    ''' </summary>
    Private Function MapIniPath(ByVal sFile As String) As String
        If Path.DirectorySeparatorChar <> "\"c Then sFile = sFile.Replace("\"c, Path.DirectorySeparatorChar)
        If File.Exists(sFile) Then Return sFile

        Try
            Dim sDir As String = Path.GetDirectoryName(sFile)
            If String.IsNullOrEmpty(sDir) Then sDir = "."
            If Directory.Exists(sDir) Then
                Dim sName As String = Path.GetFileName(sFile)
                For Each sCandidate As String In Directory.GetFiles(sDir)
                    If String.Equals(Path.GetFileName(sCandidate), sName, StringComparison.OrdinalIgnoreCase) Then Return sCandidate
                Next
            End If
        Catch ex As Exception
        End Try
        Return sFile
    End Function

    ''' <summary>
    ''' The ANSI code page of the Windows files (1252); UTF-16 or UTF-8 files keep their BOM.
    ''' </summary>
    Private Function GetAnsiEncoding() As Encoding
        Try
            Return Encoding.GetEncoding(1252)
        Catch ex As Exception
            Return Encoding.GetEncoding(28591)
        End Try
    End Function

    Private Function GetMarshalAnsiEncoding() As Encoding
        ' Marshal.PtrToStringAnsi liest unter Mono/Linux UTF-8, unter Windows die ANSI-Codepage.
        If Path.DirectorySeparatorChar = "/"c Then Return New UTF8Encoding(False)
        Return Encoding.Default
    End Function

    Private Function ReadIniLines(ByVal sFile As String, ByRef pEncoding As Encoding) As List(Of String)
        Dim pLines As New List(Of String)
        pEncoding = GetAnsiEncoding()
        If String.IsNullOrEmpty(sFile) Then Return pLines

        Try
            Dim sPath As String = MapIniPath(sFile)
            If Not File.Exists(sPath) Then Return pLines

            Dim pBytes() As Byte = File.ReadAllBytes(sPath)
            Dim iSkip As Integer = 0
            If pBytes.Length >= 2 AndAlso pBytes(0) = &HFF AndAlso pBytes(1) = &HFE Then
                pEncoding = New UnicodeEncoding(False, True)
                iSkip = 2
            ElseIf pBytes.Length >= 3 AndAlso pBytes(0) = &HEF AndAlso pBytes(1) = &HBB AndAlso pBytes(2) = &HBF Then
                pEncoding = New UTF8Encoding(True)
                iSkip = 3
            End If

            Dim sText As String = pEncoding.GetString(pBytes, iSkip, pBytes.Length - iSkip)
            pLines.AddRange(sText.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(ChrW(10)))
            ' Der letzte Zeilenumbruch ergibt keine eigene Zeile.
            If pLines.Count > 0 AndAlso pLines(pLines.Count - 1) = "" Then pLines.RemoveAt(pLines.Count - 1)
        Catch ex As Exception
            MyLogging.WriteExceptionLog(ex)
        End Try
        Return pLines
    End Function

    Private Function WriteIniLines(ByVal sFile As String, ByVal pLines As List(Of String), ByVal pEncoding As Encoding) As Boolean
        Try
            Dim sPath As String = MapIniPath(sFile)
            Dim sDir As String = Path.GetDirectoryName(Path.GetFullPath(sPath))
            If Not Directory.Exists(sDir) Then Return False

            Dim sb As New StringBuilder
            For Each sLine As String In pLines
                sb.Append(sLine).Append(vbCrLf)
            Next
            Dim pPreamble() As Byte = pEncoding.GetPreamble()
            Dim pBody() As Byte = pEncoding.GetBytes(sb.ToString())
            Using fs As New FileStream(sPath, FileMode.Create, FileAccess.Write)
                fs.Write(pPreamble, 0, pPreamble.Length)
                fs.Write(pBody, 0, pBody.Length)
            End Using
            Return True
        Catch ex As Exception
            MyLogging.WriteExceptionLog(ex)
            Return False
        End Try
    End Function

    Private Function GetSectionName(ByVal sLine As String) As String
        Dim s As String = sLine.Trim()
        If Not s.StartsWith("[") Then Return Nothing
        Dim iEnd As Integer = s.IndexOf("]"c)
        If iEnd < 0 Then Return s.Substring(1).Trim()
        Return s.Substring(1, iEnd - 1).Trim()
    End Function

    ''' <summary>
    ''' iStart is the header line, iEnd the first line after the section (next header or end).
    ''' The first section of that name counts.
    ''' </summary>
    Private Function FindSection(ByVal pLines As List(Of String), ByVal sSection As String, ByRef iStart As Integer, ByRef iEnd As Integer) As Boolean
        iStart = -1
        For i As Integer = 0 To pLines.Count - 1
            Dim sName As String = GetSectionName(pLines(i))
            If sName Is Nothing Then Continue For
            If iStart >= 0 Then
                iEnd = i
                Return True
            End If
            If String.Equals(sName, sSection.Trim(), StringComparison.OrdinalIgnoreCase) Then iStart = i
        Next
        iEnd = pLines.Count
        Return iStart >= 0
    End Function

    Private Function FindKey(ByVal pLines As List(Of String), ByVal sSection As String, ByVal sKey As String) As Integer
        Dim iStart As Integer, iEnd As Integer
        If Not FindSection(pLines, sSection, iStart, iEnd) Then Return -1
        For i As Integer = iStart + 1 To iEnd - 1
            Dim sLine As String = pLines(i)
            If Not sLine.Contains("=") OrElse sLine.TrimStart().StartsWith(";") Then Continue For
            If String.Equals(GetLineKey(sLine), sKey.Trim(), StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    Private Function GetLineKey(ByVal sLine As String) As String
        Return sLine.Substring(0, sLine.IndexOf("="c)).Trim()
    End Function

    Private Function GetLineValue(ByVal sLine As String) As String
        Return sLine.Substring(sLine.IndexOf("="c) + 1).Trim()
    End Function

    Private Function StripQuotes(ByVal sValue As String) As String
        ' Wie Windows: ein Wert in passenden einfachen oder doppelten Anführungszeichen ohne diese
        If sValue.Length >= 2 AndAlso (sValue(0) = """"c OrElse sValue(0) = "'"c) AndAlso sValue(sValue.Length - 1) = sValue(0) Then
            Return sValue.Substring(1, sValue.Length - 2)
        End If
        Return sValue
    End Function

    Private Function GetSectionNames(ByVal pLines As List(Of String)) As List(Of String)
        Dim pNames As New List(Of String)
        For Each sLine As String In pLines
            Dim sName As String = GetSectionName(sLine)
            If sName IsNot Nothing Then pNames.Add(sName)
        Next
        Return pNames
    End Function

    Private Function GetKeyNames(ByVal pLines As List(Of String), ByVal sSection As String) As List(Of String)
        Dim pNames As New List(Of String)
        Dim iStart As Integer, iEnd As Integer
        If FindSection(pLines, sSection, iStart, iEnd) Then
            For i As Integer = iStart + 1 To iEnd - 1
                If pLines(i).Contains("=") AndAlso Not pLines(i).TrimStart().StartsWith(";") Then pNames.Add(GetLineKey(pLines(i)))
            Next
        End If
        Return pNames
    End Function

    Private Function JoinList(ByVal pItems As List(Of String)) As String
        Dim sb As New StringBuilder
        For Each s As String In pItems
            sb.Append(s).Append(vbNullChar)
        Next
        sb.Append(vbNullChar)
        Return sb.ToString()
    End Function

#End Region

End Module
