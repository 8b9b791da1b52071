Option Strict Off
Option Explicit On
Imports VCModul.LanguageUtils
Imports VCModul.MyHelper
Friend Class frmPWAendern
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Index 0 to 2 map to _lblPW_0 to _lblPW_2; filled in InitControls.
    ''' </summary>
    Dim lblPW() As System.Windows.Forms.Label
    ''' <summary>
    ''' Filled in InitControls, which must run before cmdOK_Click, since that handler indexes these
    ''' boxes and the array is empty until then.
    ''' </summary>
    Dim txtPW() As System.Windows.Forms.TextBox

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Public Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim sPW As String
        Dim i As Short

        sPW = ""

        ' Three nested checks run in order: txtPW(0) must pass PruefPWOK, txtPW(1) must have at
        ' least two characters, and txtPW(2) must equal txtPW(1); each failure shows its own
        ' message and leaves the form open.
        If PruefPWOK(txtPW(0).Text) Then
            If Len(txtPW(1).Text) > 1 Then
                If CBool(txtPW(1).Text = txtPW(2).Text) Then
                    ' Each character code is raised by its 1-based position Mod 5, so "abc"
                    ' becomes "bdf" (a+1, b+2, c+3), and every fifth character is left unchanged.
                    ' After the loop i is length plus one, so the i > 1 guard holds whenever at
                    ' least one character was processed.
                    For i = 1 To Len(txtPW(1).Text)
                        sPW = sPW & Chr(Asc(Mid(txtPW(1).Text, i, 1)) + (i Mod 5))
                    Next i
                    'write to inifile
                    If i > 1 Then Kernel32.WritePrivateProfileString("User", "PW", sPW, GetVCIniFile())

                    ' The form closes only on the success path; every message branch keeps it open
                    ' for another try.
                    Me.Close()
                Else
                    MsgBox(GetItem(3994, "Passwörter stimmen nicht überein!", ""))
                End If
            Else
                MsgBox(GetItem(4180, "Passwort muss mindestens zwei Zeichen lang sein", ""))
            End If
        Else
            MsgBox(GetItem(3991, "Kein gültiges Passwort eingegeben!", ""))
        End If
    End Sub

    Private Sub InitControls()

        Me.DoubleBuffered = InitThisForm(Me, False)
        Me.StartPosition() = System.Windows.Forms.FormStartPosition.CenterScreen

        Me.MaximizeBox = False
        '---Build "Control Arrays" "Composite Controls"------------------
        'init composite array: labels
        ReDim Me.lblPW(2)
        Me.lblPW(0) = _lblPW_0
        Me.lblPW(1) = _lblPW_1
        Me.lblPW(2) = _lblPW_2
        'init composite array: textboxes
        ReDim Me.txtPW(2)
        txtPW(0) = _txtPW_0
        txtPW(1) = _txtPW_1
        txtPW(2) = _txtPW_2
        '--- End -------------------------------------------------------------

        UpdateLanguage()
    End Sub

    Public Sub UpdateLanguage()
        Me.cmdCancel.Text = GetItem(677, "&Abbrechen", "")
        Me.cmdOK.Text = "&OK"
        Me._lblPW_2.Text = GetItem(1494, "Passwort", "") & ":"
        Me._lblPW_1.Text = GetItem(3998, "Wiederholung:", "")
        Me._lblPW_0.Text = GetItem(2077, "Neues Passwort:", "")
        Me.Text = GetItem(3995, "Passwort ändern", "")
    End Sub

End Class
