' Reports the local time zone's names, offsets and daylight-saving change dates using the layout
' of the Windows TIME_ZONE_INFORMATION record, filled from System.TimeZoneInfo.Local. Each public
' member builds a fresh record through GetTimeZoneInformation and reads from it, so no state is
' kept between calls. Offsets are returned as minutes east of UTC, which is the negated Windows
' bias. Change dates are resolved by GetTimezoneChangeDate from the record's month, occurrence,
' weekday and time fields.
Imports System.Runtime.InteropServices
Friend Class TimeZoneInfo
    ''' <summary>
    ''' In change dates, wDay is an occurrence number (1 to 4, or 5 for the last one), and
    ''' wDayOfWeek counts from 0 for Sunday, as GetTimezoneChangeDate reads them.
    ''' </summary>
    Private Structure SYSTEMTIME
        Dim wYear As Short
        Dim wMonth As Short
        Dim wDayOfWeek As Short
        Dim wDay As Short
        Dim wHour As Short
        Dim wMinute As Short
        Dim wSecond As Short
        Dim wMilliseconds As Short
    End Structure
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> _
    Private Structure TIME_ZONE_INFORMATION
        <MarshalAs(UnmanagedType.I4)> Dim Bias As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Dim StandardName As String
        Dim StandardDate As SYSTEMTIME
        <MarshalAs(UnmanagedType.I4)> Dim StandardBias As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Dim DaylightName As String
        Dim DaylightDate As SYSTEMTIME
        <MarshalAs(UnmanagedType.I4)> Dim DaylightBias As Integer
    End Structure
    ''' <summary>
    ''' GetTimeZoneInformation returns 0 when the zone has no daylight saving and 1 when standard
    ''' time is in effect.
    ''' </summary>
    Private Const TIME_ZONE_ID_DAYLIGHT As Integer = 2

    ''' <summary>
    ''' kernel32 GetTimeZoneInformation in verwaltetem Code (kernel32.dll fehlt unter Mono/Linux): die
    ''' Zeitzone des Systems mit den Biaswerten wie Windows (UTC minus Ortszeit, in Minuten).
    ''' </summary>
    Private Function GetTimeZoneInformation(ByRef lpTimeZoneInformation As TIME_ZONE_INFORMATION) As Integer
        Dim tz As System.TimeZoneInfo = System.TimeZoneInfo.Local
        ' A BaseUtcOffset of +01:00 gives Bias -60.
        lpTimeZoneInformation.Bias = -CInt(tz.BaseUtcOffset.TotalMinutes)
        lpTimeZoneInformation.StandardName = tz.StandardName
        lpTimeZoneInformation.DaylightName = tz.DaylightName
        For Each pRule As System.TimeZoneInfo.AdjustmentRule In tz.GetAdjustmentRules()
            ' Only a rule covering today is copied. If several rules match, the last one wins. If
            ' none matches, DaylightBias and both months stay 0.
            If pRule.DateStart <= Today AndAlso pRule.DateEnd >= Today Then
                ' A DaylightDelta of one hour gives -60, so Bias + DaylightBias is -120 for a
                ' UTC+1 zone.
                lpTimeZoneInformation.DaylightBias = -CInt(pRule.DaylightDelta.TotalMinutes)
                lpTimeZoneInformation.DaylightDate.wMonth = CShort(pRule.DaylightTransitionStart.Month)
                lpTimeZoneInformation.StandardDate.wMonth = CShort(pRule.DaylightTransitionEnd.Month)
            End If
        Next
        If Not tz.SupportsDaylightSavingTime Then Return 0
        If tz.IsDaylightSavingTime(Now) Then Return TIME_ZONE_ID_DAYLIGHT
        Return 1
    End Function

    Public ReadOnly Property DaylightSavingExists() As Boolean
        Get
            Dim tzi As New TIME_ZONE_INFORMATION
            Dim tzid As Integer = -1
            tzid = GetTimeZoneInformation(tzi)
            ' Daylight saving counts as existing only when an adjustment rule covering today set
            ' the daylight month.
            Return tzi.DaylightDate.wMonth <> 0
        End Get
    End Property
    Public ReadOnly Property DaylightSaving() As Boolean
        Get
            Dim tzi As New TIME_ZONE_INFORMATION
            Dim tzid As Integer = -1
            tzid = GetTimeZoneInformation(tzi)
            Return (tzid = TIME_ZONE_ID_DAYLIGHT)
        End Get
    End Property
    Public ReadOnly Property StandardBias() As Short
        Get
            Dim tzi As New TIME_ZONE_INFORMATION
            GetTimeZoneInformation(tzi)
            ' StandardBias is never filled and stays 0, so a Bias of -60 returns 60.
            Return -(tzi.Bias + tzi.StandardBias)
        End Get
    End Property
    Public ReadOnly Property DaylightBias() As Short
        Get
            Dim tzi As New TIME_ZONE_INFORMATION
            GetTimeZoneInformation(tzi)
            Return -(tzi.Bias + tzi.DaylightBias)
        End Get
    End Property
    Public ReadOnly Property CurrentBias() As Short
        Get
            Dim tzi As New TIME_ZONE_INFORMATION
            Dim tzid As Integer = -1
            tzid = GetTimeZoneInformation(tzi)
            ' Chooses between the daylight and standard offsets by the state reported for the
            ' current moment.
            If tzid = TIME_ZONE_ID_DAYLIGHT Then
                Return -(tzi.Bias + tzi.DaylightBias)
            Else
                Return -(tzi.Bias + tzi.StandardBias)
            End If
        End Get
    End Property
    Public ReadOnly Property DaylightName() As String
        Get
            Dim tzi As New TIME_ZONE_INFORMATION
            GetTimeZoneInformation(tzi)
            Return tzi.DaylightName
        End Get
    End Property
    Public ReadOnly Property StandardName() As String
        Get
            Dim tzi As New TIME_ZONE_INFORMATION
            GetTimeZoneInformation(tzi)
            Return tzi.StandardName
        End Get
    End Property
    Public ReadOnly Property LocalTime() As Date
        Get
            Return Now()
        End Get
    End Property
    Public ReadOnly Property GMTTime() As Date
        Get
            ' Subtracting the current offset converts local time to UTC, so 14:00 at offset 120
            ' gives 12:00.
            Return DateAdd(DateInterval.Minute, -CurrentBias, Now())
        End Get
    End Property
    ''' <summary>
    ''' An InYear of 0 stands for the current year.
    ''' </summary>
    Public Function FirstDateDaylight(Optional ByVal InYear As Integer = 0) As Date
        Dim tzi As New TIME_ZONE_INFORMATION
        If InYear = 0 Then
            InYear = Year(Now())
        End If
        GetTimeZoneInformation(tzi)
        Return GetTimezoneChangeDate(tzi.DaylightDate, InYear)
    End Function
    Public Function FirstDateStandard(Optional ByVal InYear As Integer = 0) As Date
        Dim tzi As New TIME_ZONE_INFORMATION
        If InYear = 0 Then
            InYear = Year(Now())
        End If
        GetTimeZoneInformation(tzi)
        Return GetTimezoneChangeDate(tzi.StandardDate, InYear)
    End Function
    ''' <summary>
    ''' Any wDay outside 1 to 5 matches no case and returns Date's default value.
    ''' </summary>
    Private Function GetTimezoneChangeDate(ByRef Data As SYSTEMTIME, ByRef InYear As Integer) As Date
        Dim Res As Date
        Dim FirstWeekday As Integer
        Dim TempDate As Date

        Select Case Data.wDay
            Case 1 To 4
                FirstWeekday = Weekday(DateSerial(InYear, Data.wMonth, 1), FirstDayOfWeek.Sunday)
                ' Weekday counts Sunday as 1. For a month starting on a Wednesday (4), the second
                ' Sunday (wDayOfWeek 0, wDay 2) gives (0 - 4 + 8) Mod 7 + 1 + 7 = 12. The time of
                ' day is added as a fraction of a day.
                Res = Date.FromOADate(DateSerial(InYear, Data.wMonth, (Data.wDayOfWeek - FirstWeekday + 8) Mod 7 + 1 + (Data.wDay - 1) * 7).ToOADate + TimeSerial(Data.wHour, Data.wMinute, Data.wSecond).ToOADate)
            Case 5
                ' Day 0 of the following month is the last day of wMonth. For December, DateSerial
                ' rolls month 13 over to 31 December.
                TempDate = DateSerial(InYear, Data.wMonth + 1, 0)
                ' Stepping back (Weekday - 1 - wDayOfWeek + 7) Mod 7 days lands on that weekday on or
                ' before it: a Thursday 31st (5) with Sunday gives 31 - (5 - 1 - 0 + 7) Mod 7 = 27.
                Res = Date.FromOADate(TempDate.ToOADate - (Weekday(TempDate, FirstDayOfWeek.Sunday) - 1 - Data.wDayOfWeek + 7) Mod 7 + TimeSerial(Data.wHour, Data.wMinute, Data.wSecond).ToOADate)
        End Select
        Return Res
    End Function
End Class
