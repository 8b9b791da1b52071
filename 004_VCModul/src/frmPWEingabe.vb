Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmPWEingabe
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Set to 1 by OK and 2 by Cancel just before the form closes, so the caller can tell which
	''' button ended the dialog; closing the window any other way leaves the value unchanged.
	''' </summary>
	Public ButtonPressed As Short


    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ButtonPressed = 2
        Me.Close()
    End Sub

    Public Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim sCrypted, sDecrypted As String
        Dim i As Short

        sDecrypted = ""
        sCrypted = ReadPrivateProfileString(GetVCIniFile, "User", "PW", "GVO", True)
        ' Each stored character is shifted down by its 1-based position mod 5: position 1 by 1,
        ' position 4 by 4, position 5 by 0, position 6 by 1 again; an empty stored value gives an
        ' empty string.
        For i = 1 To VB.Len(sCrypted)
            sDecrypted = sDecrypted & VB.Chr(Asc(VB.Mid(sCrypted, i, 1)) - (i Mod 5))
        Next i
        ' Passed is only set on OK, so Cancel leaves its earlier value in place.
        Passed = (sDecrypted = txtPW.Text)
        ButtonPressed = 1
        Me.Close()
    End Sub

    Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)

        Me.StartPosition = Windows.Forms.FormStartPosition.CenterParent
        Me.MaximizeBox = False

        UpdateLanguage()
    End Sub

    Public Sub UpdateLanguage()
        cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        cmdOK.Text = "&OK"
        lblPW.Text = FLanguageUtils.GetItem(1494, "Passwort", "") + ":"
        Me.Text = FLanguageUtils.GetItem(3976, "Passwort eingeben", "")
    End Sub
End Class
