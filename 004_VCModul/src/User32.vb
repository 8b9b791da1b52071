Imports System.Reflection
Imports System.Runtime.InteropServices

''' <summary>
''' Die user32-Aufrufe des Programms in verwaltetem Code, da user32.dll unter Mono/Linux nicht
''' vorhanden ist. GetScrollInfo liest die Bildlaufleiste des Steuerelements zum Handle.
''' </summary>
Module User32

    Private Const SB_HORZ As Integer = 0
    Private Const SB_VERT As Integer = 1
    Private Const SB_CTL As Integer = 2
    Private Const SIF_RANGE As Integer = &H1
    Private Const SIF_PAGE As Integer = &H2
    Private Const SIF_POS As Integer = &H4
    Private Const SIF_TRACKPOS As Integer = &H10

    <StructLayout(LayoutKind.Sequential)>
    Public Structure SCROLLINFO
        Public cbSize As Integer
        Public fMask As Integer
        Public nMin As Integer
        Public nMax As Integer
        Public nPage As Integer
        Public nPos As Integer
        Public nTrackPos As Integer
    End Structure

    ''' <summary>
    ''' Fills the fields fMask asks for from the horizontal (fnBar 0) or vertical (1) scroll bar of
    ''' the control, or from the scroll bar control itself (2). Returns 0 when the window has no
    ''' such scroll bar; lpsi then stays as it was.
    ''' </summary>
    Public Function GetScrollInfo(ByVal hWnd As IntPtr, ByVal fnBar As Integer, ByRef lpsi As SCROLLINFO) As Integer
        Dim ctl As Control = Control.FromHandle(hWnd)
        If ctl Is Nothing Then Return 0

        Dim iMin, iMax, iPage, iPos As Integer
        Dim pBar As ScrollBar = Nothing

        If fnBar = SB_CTL Then
            pBar = TryCast(ctl, ScrollBar)
        Else
            ' Mono zeichnet die Leisten der ListView selbst (Felder h_scroll/v_scroll).
            pBar = TryCast(GetFieldValue(ctl, If(fnBar = SB_HORZ, "h_scroll", "v_scroll")), ScrollBar)
        End If

        If pBar IsNot Nothing Then
            iMin = pBar.Minimum : iMax = pBar.Maximum : iPage = pBar.LargeChange : iPos = pBar.Value
        ElseIf TypeOf ctl Is ScrollableControl AndAlso fnBar <> SB_CTL Then
            Dim pProps As ScrollProperties
            If fnBar = SB_HORZ Then
                pProps = DirectCast(ctl, ScrollableControl).HorizontalScroll
            Else
                pProps = DirectCast(ctl, ScrollableControl).VerticalScroll
            End If
            If Not pProps.Visible Then Return 0
            iMin = pProps.Minimum : iMax = pProps.Maximum : iPage = pProps.LargeChange : iPos = pProps.Value
        Else
            Return 0
        End If

        If (lpsi.fMask And SIF_RANGE) <> 0 Then
            lpsi.nMin = iMin
            lpsi.nMax = iMax
        End If
        If (lpsi.fMask And SIF_PAGE) <> 0 Then lpsi.nPage = iPage
        If (lpsi.fMask And SIF_POS) <> 0 Then lpsi.nPos = iPos
        If (lpsi.fMask And SIF_TRACKPOS) <> 0 Then lpsi.nTrackPos = iPos
        Return 1
    End Function

    Private Function GetFieldValue(ByVal obj As Object, ByVal sField As String) As Object
        Dim t As Type = obj.GetType()
        While t IsNot Nothing
            Dim f As FieldInfo = t.GetField(sField, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If f IsNot Nothing Then Return f.GetValue(obj)
            t = t.BaseType
        End While
        Return Nothing
    End Function

End Module
