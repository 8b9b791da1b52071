' Shows a dialog that plots measurement errors in percent against the set value: black squares for
' the raw readings and red squares for the readings after an offset and gain correction. The user
' tunes offset and gain with text boxes or sliders. The caller fills the public fields and the
' shared Values array before showing the form. Load builds the axis scale, tick marks and point
' labels; then CalculatePos turns Values into xvalues, yvalues and yKorrvalues, and SetPositions
' moves the labels to match. Every change of either text box repeats those two steps, and on
' closing Buttonpressed tells the caller which button was used.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Friend Class frmFitShow
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' When True, Load hides the gain box, slider and caption, so only the offset can be adjusted.
    ''' </summary>
    Public NoGain As Boolean = False
    Public Kennung As String
    ''' <summary>
    ''' Must be set before Load, since it picks the captions and the correction formula.
    ''' </summary>
    Public TEMPERATURE As Boolean ' Variable so deklariert, dass es initial mit FALSE vorbelegt wird
	Public PtCount As Short
	Public xRangeMax As Double
	Public xRangeMin As Double
    Public yRangeMax As Double
    ''' <summary>
    ''' Offset in K for temperature or mbar for pressure; shown on Load and written back from the
    ''' text box.
    ''' </summary>
    Public offset As Double
	Public NewGain As Double
	Public OldGain As Double
	''' <summary>
	''' 1 after OK, 2 after Cancel; closing through the window frame leaves the value the caller
	''' set.
	''' </summary>
	Public Buttonpressed As Short
    ''' <summary>
    ''' Pixel origin of the plot: x0 is where x equals zero, y0 is the height of the x axis.
    ''' </summary>
    Private x0, y0, xMin As Short
    ''' <summary>
    ''' Pixels per unit along each axis.
    ''' </summary>
    Private xEinh, yEinh As Integer
    Private xMarker() As LineShape
    Private Points() As System.Windows.Forms.Label
    Private KorrPoints() As System.Windows.Forms.Label
	Private xLabel() As System.Windows.Forms.Label
	Private Label8() As System.Windows.Forms.Label
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Buttonpressed = 2
		Me.Close()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
		' CDbl throws if the box does not hold a number, so such text keeps the dialog open.
		If Not (IsNumeric(txtOffset.Text) And IsNumeric(txtGain.Text)) Then Exit Sub
		offset = CDbl(txtOffset.Text)
		NewGain = CDbl(txtGain.Text)
		Buttonpressed = 1
		Me.Close()
	End Sub
	
	Private Sub frmFitShow_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
        Beschriftung()
		
		xMin = xAchse.X1
		y0 = xAchse.Y1
        ' 90% of the axis length spans the x range; e.g. a 400-pixel axis for 0 to 8 gives
        ' 400*9/10/8 = 45 pixels per unit, stored as Integer.
        xEinh = ((xAchse.X2 - xAchse.X1) * 9) / 10 / (xRangeMax - xRangeMin)
        ' Shifting by xRangeMin puts zero where it would lie, and the y axis is then drawn through
        ' that spot.
        x0 = CShort(xAchse.X1 - (xRangeMin * xEinh))
		yAchse.X1 = x0
        yAchse.X2 = x0
        ' One y unit, one percent of error, equals the spacing between the first two y markers.
        yEinh = _yMarker_0.Y1 - _yMarker_1.Y1
		Dim xDiff As Double
		Dim x As Single
		Dim Point As Short
		Dim xCounter As Short

		xDiff = xRangeMax - xRangeMin
		' Tick step by range width; e.g. 0 to 8 gives step 2 and ticks at 0, 2, 4, 6, 8. At a
		' width of exactly 6, 10, 18 or 40 the earlier, smaller step wins.
		If xDiff < 2 Then
			x = 1
		ElseIf (xDiff >= 2) And (xDiff <= 6) Then 
			x = 1
		ElseIf (xDiff >= 6) And (xDiff <= 10) Then 
			x = 2
		ElseIf (xDiff >= 10) And (xDiff <= 18) Then 
			x = 3
		ElseIf (xDiff >= 18) And (xDiff <= 40) Then 
			x = 5
		ElseIf xDiff > 40 Then 
			x = 10
		End If
		
		' Ticks start at the rounded minimum and stop at the last step not above the maximum.
		Point = CShort(xRangeMin)
		xCounter = 0
		Do While Point <= xRangeMax
			ReDim Preserve xMarker(xCounter)
            xMarker(xCounter) = New LineShape
            xMarker(xCounter).Name = "Myline" & xCounter
            'Me is a form
            Me.ShapeContainer1.Shapes.Add(xMarker(xCounter))

			xMarker(xCounter).X1 = x0 + (Point * xEinh)
			xMarker(xCounter).X2 = xMarker(xCounter).X1
			xMarker(xCounter).Y1 = y0 - 5
			xMarker(xCounter).Y2 = y0
            xMarker(xCounter).Visible = True
            ' Moves the shape container holding the marker into Frame1, so it is drawn with the
            ' frame's labels.
            xMarker(xCounter).Parent.Parent = Frame1
			
			ReDim Preserve xLabel(xCounter)
            xLabel(xCounter) = New System.Windows.Forms.Label
            xLabel(xCounter).Name = "xLbl" & xCounter
            Me.Frame1.Controls.Add(xLabel(xCounter))
            xLabel(xCounter).Left = x0 + (Point * xEinh) - 6
            xLabel(xCounter).Top = y0 + 20
            xLabel(xCounter).AutoSize = True
            xLabel(xCounter).Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11)
            xLabel(xCounter).Visible = True
			xLabel(xCounter).Text = CStr(Point)
            xLabel(xCounter).Parent = Frame1
			
			xCounter = xCounter + 1
			Point = CShort(Point + x)
		Loop 
		
		' Index 0 stays unused; points run from 1 to PtCount like Values.
		ReDim Points(PtCount)
        For Point = 1 To PtCount
            Dim newPointLabel As New System.Windows.Forms.Label
            newPointLabel.Name = "lbl" & Point
            Me.Frame1.Controls.Add(newPointLabel)
            Points(Point) = newPointLabel
            Points(Point).Width = 8
            Points(Point).Height = 8
            Points(Point).BackColor = System.Drawing.ColorTranslator.FromOle(0)
            Points(Point).Visible = True
            Points(Point).Parent = Frame1
            Points(Point).BringToFront()
        Next Point
		
		' Red squares for the corrected values, built the same way as the black ones.
		ReDim KorrPoints(PtCount)
        For Point = 1 To PtCount
            Dim newPointLabel As New System.Windows.Forms.Label
            newPointLabel.Name = "lblKorr" & Point
            Me.Frame1.Controls.Add(newPointLabel)
            KorrPoints(Point) = newPointLabel
            KorrPoints(Point).Width = 8
            KorrPoints(Point).Height = 8
            KorrPoints(Point).BackColor = System.Drawing.Color.Red
            KorrPoints(Point).Visible = True
            KorrPoints(Point).Parent = Frame1
            KorrPoints(Point).BringToFront()
        Next Point
		
		CalculatePos()
        SetPositions()
		
		' The offset slider works in tenths; a value outside its range throws and is skipped,
		' while the text box keeps the exact offset. Setting the text fires TextChanged, which
		' redraws.
		Try 
			txtOffset.Text = offset.ToString("0.00")
			sliOffset.Value = offset * 10
		Catch ex As Exception
		End Try
		
		' The gain slider works in thousandths, e.g. 0.98 becomes 980.
		Try 
			txtGain.Text = NewGain.ToString("0.0000")
			sliGain.Value = NewGain * 1000
		Catch ex As Exception
		End Try
		
		If NoGain Then
			txtGain.Visible = False
			sliGain.Visible = False
			lblGain.Visible = False
		End If

	End Sub

    ''' <summary>
    ''' Offset and axis captions follow TEMPERATURE: K and °C, or mbar and bar.
    ''' </summary>
    Private Sub Beschriftung()
        If TEMPERATURE Then
            lblOffset.Text = FLanguageUtils.GetItem(7780, "Offset: (K)", "") ' 7780
            lblyFehler.Text = FLanguageUtils.GetItem(7781, "T-Fehler [%]", "") ' 7781
            lblXAchse.Text = FLanguageUtils.GetItem(7783, "T e m p e r a t u r / °C", "") ' 7783
        Else
            lblOffset.Text = FLanguageUtils.GetItem(7782, "Offset: (mbar)", "") ' 7782
            lblyFehler.Text = FLanguageUtils.GetItem(1344, "P-Fehler [%]", "") ' 1344
            lblXAchse.Text = FLanguageUtils.GetItem(7784, "D r u c k / b a r", "") ' 7784
        End If
    End Sub
	
	''' <summary>
	''' Slider moves are written back as text, whose TextChanged handler redraws; e.g. 985 gives
	''' gain 0.985.
	''' </summary>
	Private Sub sliGain_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles sliGain.Scroll
		txtGain.Text = CStr(sliGain.Value / 1000)
	End Sub
	
	Private Sub sliOffset_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles sliOffset.Scroll
		txtOffset.Text = CStr(sliOffset.Value / 10)
	End Sub
	
	Private Sub txtGain_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGain.TextChanged
		CalculatePos()
        SetPositions()
	End Sub
	
	Private Sub txtOffset_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOffset.TextChanged
		CalculatePos()
        SetPositions()
	End Sub
	
	''' <summary>
	''' Does nothing if either box is not numeric, so the plot keeps its last positions while the
	''' user types.
	''' </summary>
	Private Sub CalculatePos()
		Dim DeltaGain As Double
		Dim Point As Short
		
		If IsNumeric(txtOffset.Text) And IsNumeric(txtGain.Text) Then
			offset = CDbl(txtOffset.Text)
			NewGain = CDbl(txtGain.Text)
			For Point = 1 To PtCount
				If TEMPERATURE Then
					DeltaGain = OldGain - NewGain
					' For this Kennung the gain scales the Celsius value, so Ist is shifted by
					' 273.15 before and after.
					If Kennung = "KMU" Then
						Values(Point).Korr = (Values(Point).Ist - 273.15) * NewGain + offset + 273.15
					Else
						' The gain error is removed as Soll*(1-gain) and the offset is added in K;
						' x is plotted in °C.
						Values(Point).Korr = Values(Point).Ist - Values(Point).Soll * (1 - NewGain) + offset
					End If
					xvalues(Point) = Values(Point).Soll - 273.15
				Else
					' The pressure offset is in mbar, hence /1000 for bar; e.g. Soll 10, Ist
					' 10.05, offset -20, gain 0.99 gives Korr 10.05-0.02-0.1 = 9.93.
					Values(Point).Korr = Values(Point).Ist + (offset / 1000) - Values(Point).Soll * (1 - NewGain)
					xvalues(Point) = Values(Point).Soll
				End If
			Next Point
			
			ReDim yKorrvalues(PtCount)
			For Point = 1 To PtCount
				' Errors are in percent of Soll; the example gives 0.5 before and -0.7 after. A
				' Soll of zero yields NaN or Infinity, which SetPositions hides.
				yvalues(Point) = (Values(Point).Ist - Values(Point).Soll) / Values(Point).Soll * 100
				yKorrvalues(Point) = (Values(Point).Korr - Values(Point).Soll) / Values(Point).Soll * 100
			Next Point
		End If
	End Sub
	
	Private Sub SetPositions()
        Dim i As Short
		
        Dim finite As Boolean
        ' A point whose error is not finite cannot be plotted and stays hidden.
        For i = 1 To PtCount
            finite = Not (Double.IsNaN(yvalues(i)) Or Double.IsInfinity(yvalues(i)))
            Points(i).Visible = finite
            If finite Then
                ' Same linear map as the tick marks: value times pixels per unit plus the zero
                ' pixel.
                Points(i).Left = xvalues(i) * xEinh + x0
                Points(i).Top = yvalues(i) * yEinh + y0
            End If
        Next
		
        For i = 1 To PtCount
            finite = Not (Double.IsNaN(yKorrvalues(i)) Or Double.IsInfinity(yKorrvalues(i)))
            KorrPoints(i).Visible = finite
            If finite Then
                KorrPoints(i).Left = xvalues(i) * xEinh + x0
                ' Corrected squares sit 2 pixels lower, so one still shows when both land on the
                ' same spot.
                KorrPoints(i).Top = yKorrvalues(i) * yEinh + y0 + 2.0#
            End If
        Next
		
	End Sub

    ''' <summary>
    ''' Also bound to cmdOk.Click; the values are taken over in cmdOK_Click.
    ''' </summary>
    Private Sub cmdOk_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click

    End Sub

    Private Sub InitControls()
        ' Double buffering takes the result of MyHelper.InitThisForm, and Label8 gathers the four
        ' designer labels into an array.
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        Label8 = New System.Windows.Forms.Label() {_Label8_0, _Label8_1, _Label8_2, _Label8_3}

        UpdateLanguage()
    End Sub

    ''' <summary>
    ''' Captions are fetched from FLanguageUtils by numeric key with the German text passed along;
    ''' Beschriftung at the end refreshes the mode-dependent captions as well.
    ''' </summary>
    Public Sub UpdateLanguage()
        lblGain.Text = FLanguageUtils.GetItem(1409, "Steigungsfaktor:", "")
        cmdOk.Text = FLanguageUtils.GetItem(5050, "&Übernehmen", "")
        Frame1.Text = FLanguageUtils.GetItem(1343, "Fehlerkorrektur", "")
        ' The & prefix makes the first letter the access key.
        cmdCancel.Text = "&" & FLanguageUtils.GetItem(1345, "Abbruch", "")
        Label4.Text = FLanguageUtils.GetItem(1347, "Abweichung nach der Korrektur", "")
        Label2.Text = FLanguageUtils.GetItem(1348, "Abweichung vor der Korrektur", "")
        Text = FLanguageUtils.GetItem(6347, "Grafische Darstellung der Fehlerkorrektur", "")
        Beschriftung()
    End Sub

End Class
