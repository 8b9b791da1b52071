''' <summary>
''' Justage: Ausgleichsgerade durch die Messpunkte. Die Felder sind 1-basiert (Index 0 bleibt
''' frei) und werden von frmJustage gefüllt und von frmFitShow angezeigt.
''' </summary>
Module basEichung

    Public Structure TValues
        Public Soll As Double
        Public Ist As Double
        Public Korr As Double
        Public PCTime As String
    End Structure

    ''' <summary>
    ''' Upper bound of sigvalues; frmJustage fills it without ReDim.
    ''' </summary>
    Private Const C_MaxPoints As Integer = 1000

    Public xvalues() As Double
    Public yvalues() As Double
    Public yKorrvalues() As Double
    Public sigvalues(C_MaxPoints) As Double
    Public Values() As TValues

    ''' <summary>
    ''' Least-squares line y = a + b * x through the points 1..ndata, each weighted with
    ''' 1 / sig(i)^2. a is the offset, b the gain. With fewer than two distinct x values the line
    ''' is horizontal through the weighted mean (b = 0).
    ''' </summary>
    Public Sub fit(ByVal x() As Double, ByVal y() As Double, ByVal sig() As Double, ByVal ndata As Integer,
                   ByRef a As Double, ByRef b As Double)
        Dim i As Integer
        Dim wt As Double, ss As Double, sx As Double, sy As Double, sxoss As Double, t As Double, st2 As Double

        a = 0
        b = 0
        If ndata < 1 Then Exit Sub

        For i = 1 To ndata
            wt = 1.0 / (sig(i) * sig(i))
            ss += wt
            sx += x(i) * wt
            sy += y(i) * wt
        Next i
        sxoss = sx / ss

        For i = 1 To ndata
            t = (x(i) - sxoss) / sig(i)
            st2 += t * t
            b += t * y(i) / sig(i)
        Next i

        If st2 = 0 Then
            b = 0
        Else
            b /= st2
        End If
        a = (sy - sx * b) / ss
    End Sub

End Module
