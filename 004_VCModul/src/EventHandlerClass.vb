Imports System.Globalization

Public Class EventHandlerClass

    ''' <summary>
    ''' KeyPress filter for a TextBox that accepts digits, backspace, one leading-text minus and
    ''' one culture decimal separator. The sender must be a TextBox, or the cast throws.
    ''' </summary>
    Public Shared Sub AllowOnlyFloatValues(sender As Object, e As KeyPressEventArgs)
        If Asc(e.KeyChar) = 8 Then
            ' Backspace keypresses are always allowed.
            e.Handled = False
        ElseIf Asc(e.KeyChar) = 45 Then
            ' Minus
            If CType(sender, Windows.Forms.TextBox).Text.StartsWith("-") = True Then
                ' if there is already a minus sign entered
                e.Handled = True
            Else
                e.Handled = False
            End If
        ElseIf Asc(e.KeyChar) = 44 OrElse Asc(e.KeyChar) = 46 Then
            ' comma,dot
            Dim sSep As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            ' Only the first character of the culture separator is compared. For example,
            ' under German settings "," is accepted and "." rejected.
            If Asc(e.KeyChar) <> Asc(sSep(0)) Then ' we allow only the local culture decimalseparator
                e.Handled = True
            Else
                ' A second separator is rejected.
                e.Handled = CType(sender, Windows.Forms.TextBox).Text.Contains(sSep)
            End If
        Else
            e.Handled = Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57
        End If
    End Sub

    ''' <summary>
    ''' Like AllowOnlyFloatValues, but without decimal separators. Backspace leaves Handled
    ''' unchanged.
    ''' </summary>
    Public Shared Sub AllowOnlyNumbers(sender As Object, e As KeyPressEventArgs)
        If Asc(e.KeyChar) = 45 Then
            ' Minus
            If CType(sender, Windows.Forms.TextBox).Text.StartsWith("-") = True Then
                ' if there is already a minus sign entered
                e.Handled = True
            Else
                e.Handled = False
            End If

        ElseIf Asc(e.KeyChar) <> 8 Then
            ' if the key pressed does not equal backspace
            e.Handled = Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57
        End If
    End Sub

End Class
