' Stand-in for a volume corrector (VC): the device memory of VCSim, keyed by the block numbers of the
' firmware table, with its clock, access rights, message list, logbooks and archives.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports Mono.Data.Sqlite

''' <summary>One row of the firmware table FIRM&lt;nnn&gt;: function, block number, data type, rights.</summary>
Public Class TParamRow
    Public sFunction As String
    Public sBlocNr As String
    Public sDataType As String
    Public fEich, fFTL, fCustomer, fSupplier, fSupplierCustomer, fANDED, fReadable, fMWS As Boolean
End Class

''' <summary>Entry of the calibration logbook (eLog) or the other logbook (neLog).</summary>
Public Class TLogEntry
    Public lONr As Integer
    Public dtTime As Date
    Public iMeldNr As Integer
    Public sKanal As String
    Public lZstONr As Integer
    Public sText As String
    Public bAck As Boolean
End Class

''' <summary>Entry of the counter archive (ZST) or the measured-value memory (MWS).</summary>
Public Class TArchiveEntry
    Public lONr As Integer
    Public dtTime As Date
    Public iEvent As Integer
    Public dVN, dVNST, dVB, dVBST, dVBORG, dVREF, dVREFORG, dP, dT, dZ As Double
End Class

''' <summary>Message of the message list (MELDLIST); dtUntil = Nothing while it is still active.</summary>
Public Class TMeld
    Public iNr As Integer
    Public dtFrom As Date
    Public dtUntil As Date
End Class

Public Class SimDevice

    Public ReadOnly SyncRoot As New Object
    Public ReadOnly Rows As New List(Of TParamRow)
    ''' <summary>Blocknummer -> Wert in Klartext (z.B. "1.01325", "15.12.2026", "FTL-0815").</summary>
    Public ReadOnly Memory As New Dictionary(Of String, String)
    Public sTableName As String = ""
    Public iFirmware As Integer
    Public bCalSwitchOpen As Boolean = True
    Public iRights As Integer
    Public iDisplayPage As Integer
    Public ReadOnly ELog As New List(Of TLogEntry)
    Public ReadOnly NELog As New List(Of TLogEntry)
    Public ReadOnly Zst As New List(Of TArchiveEntry)
    Public ReadOnly Mws As New List(Of TArchiveEntry)
    Public ReadOnly Meld As New List(Of TMeld)
    Public ReadOnly MeldStat(99) As Integer

    Private ReadOnly _byFunction As New Dictionary(Of String, TParamRow)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly _byBloc As New Dictionary(Of String, TParamRow)
    Private _dtClockBase As Date = Date.Now
    Private _dtRealBase As Date = Date.Now
    Private _iClockFactor As Integer = 1
    Private _lNextELog As Integer = 1
    Private _lNextNELog As Integer = 1
    Private _lNextZst As Integer = 1
    Private _lNextMws As Integer = 1
    Private _dtLastMws As Date = Date.MinValue

    Public Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Public Shared ReadOnly CounterFunctions As String() = {"VB", "VN", "VBST", "VNST", "VREF", "VBDIFF", "ENERGY", "ENERGYST"}

#Region " Laden "

    ''' <summary>
    ''' Reads the firmware table from FirmwareDB.sql (run into an in-memory SQLite database) or from a
    ''' FirmwareDB.mdb made from it (a SQLite file). Without sTable the table FIRM&lt;nnn&gt; with the
    ''' highest version is taken; nnn is the firmware version the device then reports.
    ''' </summary>
    Public Sub LoadFirmware(ByVal sPath As String, ByVal sTable As String)
        Dim bScript As Boolean = sPath.EndsWith(".sql", StringComparison.OrdinalIgnoreCase)
        Using cn As New SqliteConnection(If(bScript, "Data Source=:memory:", "Data Source=" & sPath & ";Read Only=True"))
            cn.Open()
            If bScript Then
                Using cmd As New SqliteCommand(File.ReadAllText(sPath, Encoding.UTF8), cn)
                    cmd.ExecuteNonQuery()
                End Using
            End If
            If sTable = "" Then
                Using cmd As New SqliteCommand("SELECT name FROM sqlite_master WHERE type = 'table' AND upper(name) LIKE 'FIRM%'", cn)
                    Using rd = cmd.ExecuteReader()
                        While rd.Read()
                            Dim sName As String = CStr(rd(0))
                            If IsNumeric(Mid(sName, 5, 3)) AndAlso (sTable = "" OrElse CInt(Mid(sName, 5, 3)) > CInt(Mid(sTable, 5, 3))) Then sTable = sName
                        End While
                    End Using
                End Using
                If sTable = "" Then Throw New InvalidDataException("keine Tabelle FIRM<nnn> in " & sPath)
            End If
            sTableName = sTable
            iFirmware = CInt(Mid(sTable, 5, 3))
            Using cmd As New SqliteCommand("SELECT * FROM [" & sTable.Replace("]", "") & "]", cn)
                Using rd = cmd.ExecuteReader()
                    While rd.Read()
                        Dim r As New TParamRow
                        r.sFunction = Trim(FieldText(rd, "sFunction"))
                        r.sBlocNr = Trim(FieldText(rd, "sBlocNr"))
                        r.sDataType = UCase(Trim(FieldText(rd, "sDataType")))
                        r.fEich = FieldFlag(rd, "fEich")
                        r.fFTL = FieldFlag(rd, "fFTL")
                        r.fCustomer = FieldFlag(rd, "fCustomer")
                        r.fSupplier = FieldFlag(rd, "fSupplier")
                        r.fSupplierCustomer = FieldFlag(rd, "fSupplierCustomer")
                        r.fANDED = FieldFlag(rd, "fANDED")
                        r.fReadable = FieldFlag(rd, "fReadableNotLimited")
                        r.fMWS = FieldFlag(rd, "fMWS")
                        If r.sFunction = "" OrElse r.sBlocNr = "" Then Continue While
                        Rows.Add(r)
                        _byFunction(r.sFunction) = r
                        If Not _byBloc.ContainsKey(r.sBlocNr) Then _byBloc(r.sBlocNr) = r
                    End While
                End Using
            End Using
        End Using
    End Sub

    Private Shared Function FieldText(ByVal rd As IDataRecord, ByVal sName As String) As String
        Dim o As Object = rd(sName)
        If IsDBNull(o) Then Return ""
        Return CStr(o)
    End Function

    Private Shared Function FieldFlag(ByVal rd As IDataRecord, ByVal sName As String) As Boolean
        Dim o As Object = rd(sName)
        If IsDBNull(o) Then Return False
        If TypeOf o Is Boolean Then Return CBool(o)
        Return Val(CStr(o)) <> 0
    End Function

    ''' <summary>
    ''' Initial values: lines "FUNKTION=Wert" in plain units (counters in m3, pressure in bar,
    ''' temperatures in K). EICHSCHALTER=1 opens the calibration switch; MELDUNGEN=1,12 raises messages.
    ''' </summary>
    Public Sub LoadData(ByVal sPath As String)
        For Each r As TParamRow In Rows
            Memory(r.sBlocNr) = DefaultValue(r)
        Next
        For Each sLine As String In File.ReadAllLines(sPath, Encoding.UTF8)
            sLine = sLine.Trim()
            If sLine = "" OrElse sLine.StartsWith("#") OrElse InStr(sLine, "=") = 0 Then Continue For
            Dim sKey As String = Trim(Left(sLine, InStr(sLine, "=") - 1))
            Dim sValue As String = Trim(Mid(sLine, InStr(sLine, "=") + 1))
            If Not SetValue(sKey, sValue) Then Console.Error.WriteLine("VCSim: " & sPath & ": unbekannte Funktion " & sKey)
        Next
        AddZst(35)
        AddLog(False, 35, "0", "Neustart")
    End Sub

    Private Function DefaultValue(ByVal r As TParamRow) As String
        Select Case r.sDataType
            Case "INTEGER", "BYTE", "LONGINT", "FLOAT"
                Return "0"
            Case "DATE"
                Return DeviceNow().ToString("dd.MM.yyyy")
            Case "DATETIME"
                Return DeviceNow().ToString("dd.MM.yyyy HH:mm:ss")
            Case "TIME"
                Return DeviceNow().ToString("HH:mm:ss")
            Case Else
                If IsCounter(r.sFunction) Then Return "0"
                Return ""
        End Select
    End Function

#End Region

#Region " Werte "

    Public Function Row(ByVal sFunction As String) As TParamRow
        Dim r As TParamRow = Nothing
        _byFunction.TryGetValue(sFunction, r)
        Return r
    End Function

    Public Function RowByBloc(ByVal sBlocNr As String) As TParamRow
        Dim r As TParamRow = Nothing
        _byBloc.TryGetValue(sBlocNr, r)
        Return r
    End Function

    Public Shared Function IsCounter(ByVal sFunction As String) As Boolean
        Return Array.IndexOf(CounterFunctions, UCase(sFunction)) >= 0
    End Function

    ''' <summary>Plain value of a function; clock, rights, logbook state and the like come from the device state.</summary>
    Public Function GetValue(ByVal sFunction As String) As String
        Select Case UCase(sFunction)
            Case "EICHSCHALTER"
                Return If(bCalSwitchOpen, "1", "0")
            Case "GETDATE"
                Return DeviceNow().ToString("dd.MM.yyyy")
            Case "GETTIME"
                Return DeviceNow().ToString("HH:mm:ss")
            Case "PUTDATETIME", "PUTDATETIMEOVERMONTH"
                Return DeviceNow().ToString("dd.MM.yyyy HH:mm:ss")
            Case "FIRMWARE"
                Dim sType As String = "VC3"
                Select Case CInt(Val(GetValue("DEVICETYPE")))
                    Case -1 : sType = "VC2"
                    Case 1 : sType = "VCC"
                    Case 2 : sType = "MEC"
                    Case 3 : sType = "KMU-C"    ' identifies as a device read over IEC only (CIECKomm)
                End Select
                Return sType & " V " & (iFirmware \ 100).ToString("00") & "." & (iFirmware Mod 100).ToString("00")
            Case "RIGHTS"
                Return CStr(RightsValue())
            Case "ORDNRELOGNEW" : Return CStr(If(ELog.Count = 0, 0, ELog(ELog.Count - 1).lONr))
            Case "ORDNRELOGOLD" : Return CStr(If(ELog.Count = 0, 0, ELog(0).lONr))
            Case "ORDNRNELOGNEW" : Return CStr(If(NELog.Count = 0, 0, NELog(NELog.Count - 1).lONr))
            Case "ORDNRNELOGOLD" : Return CStr(If(NELog.Count = 0, 0, NELog(0).lONr))
            Case "ORDNRZSTNEW" : Return CStr(If(Zst.Count = 0, 0, Zst(Zst.Count - 1).lONr))
            Case "ORDNRZSTOLD" : Return CStr(If(Zst.Count = 0, 0, Zst(0).lONr))
            Case "ELOGACKNOWLEDGED" : Return CStr(ELog.Where(Function(e) e.bAck).Count())
            Case "ELOGNOTACK" : Return CStr(ELog.Where(Function(e) Not e.bAck).Count())
            Case "NELOGACKNOWLEDGED" : Return CStr(NELog.Where(Function(e) e.bAck).Count())
            Case "NELOGNOTACK" : Return CStr(NELog.Where(Function(e) Not e.bAck).Count())
            Case "TIMEELOGNEW" : Return If(ELog.Count = 0, "", ELog(ELog.Count - 1).dtTime.ToString("dd.MM.yyyy HH:mm:ss"))
            Case "TIMEELOGOLD" : Return If(ELog.Count = 0, "", ELog(0).dtTime.ToString("dd.MM.yyyy HH:mm:ss"))
            Case "TIMENELOGNEW" : Return If(NELog.Count = 0, "", NELog(NELog.Count - 1).dtTime.ToString("dd.MM.yyyy HH:mm:ss"))
            Case "TIMENELOGOLD" : Return If(NELog.Count = 0, "", NELog(0).dtTime.ToString("dd.MM.yyyy HH:mm:ss"))
            Case "TIMEZSTNEW" : Return If(Zst.Count = 0, "", Zst(Zst.Count - 1).dtTime.ToString("dd.MM.yyyy HH:mm:ss"))
            Case "TIMEZSTOLD" : Return If(Zst.Count = 0, "", Zst(0).dtTime.ToString("dd.MM.yyyy HH:mm:ss"))
            Case "MELDSTATISTIC"
                Dim sb As New StringBuilder
                For i As Integer = 0 To 15
                    sb.Append(MeldStat(i)).Append(" ")
                Next
                Return sb.ToString()
            Case "DISPLAY"
                Return DisplayText()
        End Select
        Dim r As TParamRow = Row(sFunction)
        If r Is Nothing Then Return Nothing
        Dim s As String = Nothing
        Memory.TryGetValue(r.sBlocNr, s)
        Return s
    End Function

    ''' <summary>Stores a plain value; False when the function is unknown.</summary>
    Public Function SetValue(ByVal sFunction As String, ByVal sValue As String) As Boolean
        Select Case UCase(sFunction)
            Case "EICHSCHALTER"
                bCalSwitchOpen = (sValue = "1" OrElse LCase(sValue) = "open" OrElse LCase(sValue) = "auf")
                Return True
            Case "MELDUNGEN"
                For Each s As String In sValue.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
                    RaiseMeld(CInt(Val(s)))
                Next
                Return True
            Case "GETDATE", "GETTIME", "PUTDATETIME", "PUTDATETIMEOVERMONTH"
                Dim d As Date
                If Date.TryParse(sValue, CultureInfo.GetCultureInfo("de-DE"), DateTimeStyles.None, d) Then
                    If UCase(sFunction) = "GETDATE" Then d = d.Date + DeviceNow().TimeOfDay
                    If UCase(sFunction) = "GETTIME" Then d = DeviceNow().Date + d.TimeOfDay
                    SetClock(d)
                End If
                Return True
        End Select
        Dim r As TParamRow = Row(sFunction)
        If r Is Nothing Then Return False
        Memory(r.sBlocNr) = sValue
        If UCase(sFunction) = "VC2CODE" Then ApplyClockFast()
        Return True
    End Function

    Public Function GetNumber(ByVal sFunction As String) As Double
        Dim d As Double
        Double.TryParse(GetValue(sFunction), NumberStyles.Float, Inv, d)
        Return d
    End Function

    Public Function VC2Code() As Integer
        Return CInt(Val(GetValue("VC2CODE")))
    End Function

    ''' <summary>Sets (or clears) bits of VC2CODE, e.g. MWS started, GERG built in, clock fast.</summary>
    Public Sub SetVC2CodeBits(ByVal iMask As Integer, ByVal bOn As Boolean)
        Dim i As Integer = VC2Code()
        If bOn Then i = i Or iMask Else i = i And Not iMask
        SetValue("VC2CODE", CStr(i))
    End Sub

#End Region

#Region " Uhr "

    ''' <summary>Device clock: runs with the PC clock, ten times as fast while VC2CODE bits 6+7 (clock fast) are set.</summary>
    Public Function DeviceNow() As Date
        Return _dtClockBase.AddTicks((Date.Now - _dtRealBase).Ticks * _iClockFactor)
    End Function

    Public Sub SetClock(ByVal d As Date)
        AddZst(8)
        _dtClockBase = d
        _dtRealBase = Date.Now
        _dtLastMws = Date.MinValue
        AddZst(9)
    End Sub

    Private Sub ApplyClockFast()
        Dim iFactor As Integer = If((VC2Code() And 192) = 192, 10, 1)
        If iFactor = _iClockFactor Then Exit Sub
        _dtClockBase = DeviceNow()
        _dtRealBase = Date.Now
        _iClockFactor = iFactor
    End Sub

#End Region

#Region " Rechte "

    ''' <summary>RIGHTS answer: bit 0 customer or supplier, 1 customer, 2 supplier, 3 manufacturer, 4 calibration switch closed.</summary>
    Public Function RightsValue() As Integer
        Return iRights Or If(bCalSwitchOpen, 0, 16)
    End Function

    ''' <summary>Compares the three passwords of a RIGHTS request with the stored ones.</summary>
    Public Function CheckPasswords(ByVal sFTL As String, ByVal sSupplier As String, ByVal sCustomer As String) As Integer
        iRights = 0
        If PasswordOK(sFTL, "PASSWORDCHANGEFTL") Then iRights = iRights Or 8
        If PasswordOK(sSupplier, "PASSWORDCHANGESUPPLIER") Then iRights = iRights Or 4 Or 1
        If PasswordOK(sCustomer, "PASSWORDCHANGECUSTOMER") Then iRights = iRights Or 2 Or 1
        Return RightsValue()
    End Function

    Private Function PasswordOK(ByVal sGiven As String, ByVal sFunction As String) As Boolean
        Dim sStored As String = Trim(GetValue(sFunction) & "")
        Return Trim(sGiven) <> "" AndAlso Trim(sGiven) = sStored
    End Function

    ''' <summary>Same rule as the program's WriteLocked/WriteRights, applied to the rights of the last RIGHTS request.</summary>
    Public Function WriteAllowed(ByVal r As TParamRow) As Boolean
        Dim bEich As Boolean = bCalSwitchOpen
        Dim bCS As Boolean = (iRights And 1) <> 0
        Dim bCust As Boolean = (iRights And 2) <> 0
        Dim bSup As Boolean = (iRights And 4) <> 0
        Dim bFTL As Boolean = (iRights And 8) <> 0
        If r.fMWS AndAlso (VC2Code() And 4096) <> 0 Then Return bEich
        If r.fANDED Then
            Return (Not r.fEich OrElse bEich) AndAlso (Not r.fFTL OrElse bFTL) AndAlso (Not r.fSupplier OrElse bSup) AndAlso (Not r.fCustomer OrElse bCust) AndAlso (Not r.fSupplierCustomer OrElse bCS)
        End If
        Return (r.fEich AndAlso bEich) OrElse (r.fFTL AndAlso bFTL) OrElse (r.fSupplier AndAlso bSup) OrElse (r.fCustomer AndAlso bCust) OrElse (r.fSupplierCustomer AndAlso bCS)
    End Function

#End Region

#Region " Logbücher, Archive, Meldungen "

    ''' <summary>New entry in the calibration logbook (bEich) or the other logbook; the oldest falls out when the size is reached.</summary>
    Public Sub AddLog(ByVal bEich As Boolean, ByVal iMeldNr As Integer, ByVal sKanal As String, ByVal sText As String)
        Dim e As New TLogEntry
        e.dtTime = DeviceNow()
        e.iMeldNr = iMeldNr
        e.sKanal = Left(sKanal & "0", 1)
        e.lZstONr = If(Zst.Count = 0, 0, Zst(Zst.Count - 1).lONr)
        e.sText = sText
        Dim lst As List(Of TLogEntry) = If(bEich, ELog, NELog)
        If bEich Then
            e.lONr = _lNextELog : _lNextELog += 1
        Else
            e.lONr = _lNextNELog : _lNextNELog += 1
        End If
        lst.Add(e)
        Dim iSize As Integer = CInt(GetNumber(If(bEich, "ELOGSIZE", "NELOGSIZE")))
        While iSize > 0 AndAlso lst.Count > iSize
            lst.RemoveAt(0)
        End While
    End Sub

    Private Function Snapshot(ByVal iEvent As Integer, ByVal lONr As Integer) As TArchiveEntry
        Dim a As New TArchiveEntry
        a.lONr = lONr
        a.dtTime = DeviceNow()
        a.iEvent = iEvent
        a.dVN = GetNumber("VN") : a.dVNST = GetNumber("VNST")
        a.dVB = GetNumber("VB") : a.dVBST = GetNumber("VBST")
        a.dVBORG = GetNumber("VBORG") : a.dVREF = GetNumber("VREF") : a.dVREFORG = GetNumber("VREFORG")
        a.dP = GetNumber("PRESSURE") : a.dT = GetNumber("TEMPERATURE") : a.dZ = GetNumber("ZVALUE")
        Return a
    End Function

    ''' <summary>New entry in the counter archive with the event number of the ZSTNotification table.</summary>
    Public Sub AddZst(ByVal iEvent As Integer)
        Zst.Add(Snapshot(iEvent, _lNextZst))
        _lNextZst += 1
        Dim iSize As Integer = CInt(GetNumber("ZSTSIZE"))
        While iSize > 0 AndAlso Zst.Count > iSize
            Zst.RemoveAt(0)
        End While
    End Sub

    ''' <summary>Called every second: while the measured-value memory runs (VC2CODE bit 3) it stores one entry per period MP1.</summary>
    Public Sub Tick()
        If (VC2Code() And 8) = 0 Then Exit Sub
        Dim iCode As Integer = CInt(GetNumber("MP1"))     ' period code 1..5 as frmMWS offers it (MaxPulse)
        Dim iPeriod As Integer = If(iCode >= 1 AndAlso iCode <= 5, {5, 15, 30, 60, 1440}(iCode - 1), 60)
        Dim dNow As Date = DeviceNow()
        Dim dSlot As Date = dNow.Date.AddMinutes(Math.Floor(dNow.TimeOfDay.TotalMinutes / iPeriod) * iPeriod)
        If _dtLastMws = Date.MinValue Then
            _dtLastMws = dSlot
        ElseIf dSlot > _dtLastMws Then
            Dim a As TArchiveEntry = Snapshot(1, _lNextMws)
            a.dtTime = dSlot
            Mws.Add(a)
            _lNextMws += 1
            _dtLastMws = dSlot
        End If
    End Sub

    Public Sub ClearMws()
        Mws.Clear()
        _dtLastMws = Date.MinValue
    End Sub

    Public Sub RaiseMeld(ByVal iNr As Integer)
        Dim m As New TMeld
        m.iNr = iNr
        m.dtFrom = DeviceNow()
        Meld.Add(m)
        If iNr >= 0 AndAlso iNr <= UBound(MeldStat) Then MeldStat(iNr) += 1
    End Sub

    ''' <summary>Entry of the message list: index, message number, packed date/time from and until, comma.</summary>
    Public Function MeldEntry(ByVal i As Integer) As String
        Dim m As TMeld = Meld(i)
        Return i.ToString("00") & m.iNr.ToString("00") & PackDate(m.dtFrom).ToString("00000") & PackTime(m.dtFrom).ToString("00000") &
               PackDate(m.dtUntil).ToString("00000") & PackTime(m.dtUntil).ToString("00000") & ","
    End Function

    ''' <summary>Two display lines of 20 characters; keys 1/2 step through the pages, 3 and 4 go to the first.</summary>
    Public Sub PressKey(ByVal iKey As Integer)
        Select Case iKey
            Case 1 : iDisplayPage = (iDisplayPage + 1) Mod 5
            Case 2 : iDisplayPage = (iDisplayPage + 4) Mod 5
            Case 3, 4 : iDisplayPage = 0
        End Select
    End Sub

    Private Function DisplayText() As String
        Dim s1, s2 As String
        Select Case iDisplayPage
            Case 1
                s1 = "Vn" : s2 = GetNumber("VN").ToString("0.000", Inv) & " m3"
            Case 2
                s1 = "p" : s2 = GetNumber("PRESSURE").ToString("0.0000", Inv) & " bar"
            Case 3
                s1 = "T" : s2 = (GetNumber("TEMPERATURE") - 273.15).ToString("0.00", Inv) & " C"
            Case 4
                s1 = DeviceNow().ToString("dd.MM.yyyy") : s2 = DeviceNow().ToString("HH:mm:ss")
            Case Else
                s1 = "Vb" : s2 = GetNumber("VB").ToString("0.000", Inv) & " m3"
        End Select
        Return Left(s1.PadRight(20), 20) & Left(s2.PadLeft(20), 20)
    End Function

#End Region

#Region " Kodierung "

    ''' <summary>Packed date of the VC protocol: bits 0-4 day, 5-8 month, 9-15 year - 1980.</summary>
    Public Shared Function PackDate(ByVal d As Date) As Integer
        If d = Date.MinValue OrElse d.Year < 1980 Then Return 0
        Return d.Day + d.Month * 32 + (d.Year - 1980) * 512
    End Function

    ''' <summary>Packed time: bits 0-4 seconds / 2, 5-10 minutes, 11-15 hours.</summary>
    Public Shared Function PackTime(ByVal d As Date) As Integer
        If d = Date.MinValue Then Return 0
        Return d.Second \ 2 + d.Minute * 32 + d.Hour * 2048
    End Function

    Public Shared Function UnpackDate(ByVal i As Long) As String
        Return (i And 31).ToString("00") & "." & ((i >> 5) And 15).ToString("00") & "." & ((i >> 9) + 1980).ToString("0000")
    End Function

    Public Shared Function UnpackTime(ByVal i As Long) As String
        Return ((i >> 11) And 31).ToString("00") & ":" & ((i >> 5) And 63).ToString("00") & ":" & ((i And 31) * 2).ToString("00")
    End Function

    Public Shared Function ParseDateTime(ByVal s As String) As Date
        Dim d As Date
        Dim aFormats As String() = {"dd.MM.yyyy HH:mm:ss", "dd.MM.yyyy  HH:mm:ss", "dd.MM.yyyy", "HH:mm:ss", "dd.MM.yyyy HH:mm"}
        If Date.TryParseExact(Trim(s), aFormats, Inv, DateTimeStyles.NoCurrentDateDefault, d) Then Return d
        Return Date.MinValue
    End Function

    ''' <summary>Value as the device sends it in a VC answer (widths as mclVCPutValue writes them).</summary>
    Public Function EncodeVC(ByVal r As TParamRow, ByVal sPlain As String) As String
        If sPlain Is Nothing Then sPlain = ""
        If IsCounter(r.sFunction) Then
            Dim d As Double
            Double.TryParse(sPlain, NumberStyles.Float, Inv, d)
            Return CLng(Math.Round(d * 1000)).ToString("000000000000")
        End If
        Select Case r.sDataType
            Case "INTEGER" : Return PadNumber(sPlain, 5)
            Case "BYTE" : Return PadNumber(sPlain, 3)
            Case "LONGINT" : Return PadNumber(sPlain, 9)
            Case "FLOAT"
                Dim d As Double
                Double.TryParse(sPlain, NumberStyles.Float, Inv, d)
                Return d.ToString("+0.000000e+00;-0.000000e+00", Inv)
            Case "STRING" : Return sPlain.PadRight(14)
            Case "STRING4" : Return sPlain.PadRight(4)
            Case "STRING6" : Return sPlain.PadRight(6)
            Case "STRING20" : Return sPlain.PadRight(20)
            Case "STRING33" : Return sPlain.PadRight(33)
            Case "DATE" : Return PackDate(ParseDateTime(sPlain)).ToString("00000")
            Case "TIME" : Return PackTime(ParseDateTime(sPlain)).ToString("00000")
            Case "DATETIME"
                Dim d As Date = ParseDateTime(sPlain)
                Return (CLng(PackDate(d)) * 65536 + PackTime(d)).ToString("0000000000")
            Case Else : Return sPlain
        End Select
    End Function

    Private Shared Function PadNumber(ByVal sPlain As String, ByVal iWidth As Integer) As String
        Dim l As Long = CLng(Math.Round(Val(sPlain)))
        If l < 0 Then Return "-" & (-l).ToString().PadLeft(iWidth - 1, "0"c)
        Return l.ToString().PadLeft(iWidth, "0"c)
    End Function

    ''' <summary>Plain value from the value part of a VC write; Nothing when it does not fit the data type.</summary>
    Public Function DecodeVC(ByVal r As TParamRow, ByVal sData As String) As String
        Dim d As Double
        If IsCounter(r.sFunction) Then
            If Not Double.TryParse(sData, NumberStyles.Float, Inv, d) Then Return Nothing
            Return (d / 1000).ToString("R", Inv)
        End If
        Dim bDigits As Boolean = sData <> "" AndAlso sData.All(Function(c) Char.IsDigit(c))
        Select Case r.sDataType
            Case "INTEGER", "BYTE", "LONGINT"
                If Not Double.TryParse(sData, NumberStyles.Integer, Inv, d) Then Return Nothing
                Return CLng(d).ToString(Inv)
            Case "FLOAT"
                If Not Double.TryParse(sData, NumberStyles.Float, Inv, d) Then Return Nothing
                Return d.ToString("R", Inv)
            Case "STRING", "STRING4", "STRING6", "STRING20", "STRING33"
                Return sData.TrimEnd(" "c)
            Case "DATE", "TIME", "DATETIME"
                ' Packed numbers (5 digits date or time, 10 digits date and time) or plain text.
                If Not bDigits Then Return Trim(sData)
                Dim l As Long = CLng(sData)
                If sData.Length >= 10 OrElse l > 65535 Then
                    Dim sDate As String = UnpackDate(l >> 16), sTime As String = UnpackTime(l And 65535)
                    If r.sDataType = "DATE" Then Return sDate
                    If r.sDataType = "TIME" Then Return sTime
                    Return sDate & " " & sTime
                End If
                If r.sDataType = "TIME" Then Return UnpackTime(l)
                If r.sDataType = "DATE" Then Return UnpackDate(l)
                Return UnpackDate(l) & " 00:00:00"
            Case Else
                Return sData
        End Select
    End Function

#End Region

End Class
