' A user control that wraps a text box so that it takes only numeric input and shows the value
' with a fixed number of decimal places. Each keystroke is refused unless the text plus the new
' character still reads as a number. When the box is left, or when Text is set, commas and dots
' become the current culture's decimal separator and the value is reformatted. Font, fore color
' and height follow the inner box, and the read-only setting is applied on load.
Imports System.Globalization

Public Class numTextBox

    Public Property DecimalPlaces As Short
    Public Property Threshold As Single
    Public Property numReadonly As Boolean

    Public Function SetDecimalSeparator(sValue As String) As String
        If String.IsNullOrEmpty(sValue) Then
            Return sValue
        Else
            ' Both comma and dot become the culture separator, so "1.5" turns into "1,5" under a
            ' culture that uses a comma.
            Return sValue.Replace(",", CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator).Replace(".", CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        End If
    End Function

    Public Overrides Property Text As String
        Get
            Return origTextBox.Text
        End Get

        Set(ByVal value As String)
            ' Empty or non-numeric values are ignored, so the previous text stays shown.
            If Not String.IsNullOrEmpty(value) Then
                If IsNumeric(SetDecimalSeparator(value)) Then
                    Dim d As Double = CDbl(SetDecimalSeparator(value))
                    ' With DecimalPlaces 2, "1.5" is shown as "1.50".
                    origTextBox.Text = d.ToString("F" & Me.DecimalPlaces)
                End If
            End If
        End Set
    End Property
    Public Sub New()
        MyBase.New()

        InitializeComponent()
        Me.Height = origTextBox.Height
    End Sub

    Private Sub origTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles origTextBox.KeyPress
        If e.KeyChar <> vbBack AndAlso Not Char.IsControl(e.KeyChar) Then
            ' A minus is allowed only into an empty box, because "-" on its own is not numeric.
            If Not IsNumeric(origTextBox.Text & e.KeyChar) AndAlso Not (origTextBox.Text = "" AndAlso e.KeyChar = "-"c) Then
                Beep()
                e.KeyChar = ControlChars.NullChar
            End If
        End If
    End Sub

    Private Sub origTextBox_Leave(sender As Object, e As EventArgs) Handles origTextBox.Leave
        origTextBox.Text = SetDecimalSeparator(origTextBox.Text)
        If IsNumeric(origTextBox.Text) Then
            Dim d As Double = CDbl(origTextBox.Text)
            origTextBox.Text = d.ToString("F" & Me.DecimalPlaces)
        End If
    End Sub

    Private Sub numTextBox_FontChanged(sender As Object, e As EventArgs) Handles MyBase.FontChanged
        origTextBox.Font = Me.Font
    End Sub

    Private Sub origTextBox_SizeChanged(sender As Object, e As EventArgs) Handles origTextBox.SizeChanged
        Me.Height = origTextBox.Height
    End Sub

    Private Sub numTextBox_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Height = origTextBox.Height
        ' numReadonly is read only here, so setting it after load does not change the inner box.
        origTextBox.ReadOnly = numReadonly
        If numReadonly Then
            origTextBox.BackColor = System.Drawing.SystemColors.ButtonFace
        End If
    End Sub

    Private Sub numTextBox_ForeColorChanged(sender As Object, e As EventArgs) Handles Me.ForeColorChanged
        origTextBox.ForeColor = Me.ForeColor
        Debug.Print("Color changed")
    End Sub
End Class
