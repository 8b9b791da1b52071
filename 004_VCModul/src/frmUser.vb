' Collects the user's name, company and measuring place, prefilling them from the VC ini file's
' USER section on load and writing them back when OK passes validation. The Done flag, set only by
' the OK handler, tells the close handler whether the form was confirmed. If it was not, and the
' remember checkbox is hidden, closing the form ends the whole application. The measuring-place
' button opens a separate dialog and then rereads City from the ini.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports System.Windows.Forms
Imports ES_Reporting.ES.Windows.Reporting

Friend Class frmUser
	Inherits System.Windows.Forms.Form
	Private Done As Boolean 

    Private Sub cmd_Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_Cancel.Click
		Close()
	End Sub

    Private Sub cmdMeasurePlace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMeasurePlace.Click
		frmMeasurePlace.ShowDialog()
		' Reloads City from the ini after the dialog returns, so the field shows whatever the ini
		' holds now.
		txtCity.Text = basSystem.ReadPrivateProfileString(basMain.GetVCIniFile(), "USER", "City", "", True)
	End Sub

	'Verifiziert Daten und stellt UserForm fertig
    Private Sub cmdUserOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUserOK.Click
		' Name needs at least two characters (for example, "A" is rejected); company and city only
		' need to be non-empty.
		If Len(txtName.Text) < 2 Or Len(txtEnterprise.Text) = 0 Or Len(txtCity.Text) = 0 Then
            MsgBox(FLanguageUtils.GetItem(5700, "Bitte füllen Sie alle Felder aus!", ""))
            Exit Sub
        End If
		
		Dim file As String
		file = basMain.GetVCIniFile()
		Kernel32.WritePrivateProfileString("USER", "Name", txtName.Text, file)
		' Besides persisting the values, Name and City are copied into User and City for use
		' outside this form.
		User = txtName.Text
		Kernel32.WritePrivateProfileString("USER", "Enterprise", txtEnterprise.Text, file)
        Kernel32.WritePrivateProfileString("USER", "City", txtCity.Text, file)
		City = txtCity.Text
		' The check state is stored as its numeric value, which Load converts back with CShort.
		Kernel32.WritePrivateProfileString("USER", "SuggestUser", CStr(chkSuggestUser.CheckState), file)
        ' Done must be set before Close, because FormClosed runs during Close and reads it.
        Done = True
        Close()
	End Sub

	'Anzeigen der UserForm
    Private Sub frmUser_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Done = False

		Dim file As String 
		file = basMain.GetVCIniFile()
		chkSuggestUser.CheckState = CShort(ReadPrivateProfileString(file, "USER", "SuggestUser", "0", True))
		' A nonzero check state counts as True, so the name is prefilled only when it was
		' remembered.
		If (chkSuggestUser.CheckState) Then txtName.Text = ReadPrivateProfileString(file, "USER", "Name", "", True)
		txtEnterprise.Text = ReadPrivateProfileString(file, "USER", "Enterprise", "", True)
		txtCity.Text = ReadPrivateProfileString(file, "USER", "City", "", True)
        ' The ini values are appended after the captions that UpdateLanguage set.
        lblEichamt.Text = lblEichamt.Text & ReadPrivateProfileString(file, "Eichung", "Eichamt", "", True)
        lblEichbeamter.Text = lblEichbeamter.Text & ReadPrivateProfileString(file, "Eichung", "Eichbeamter", "", True)
    End Sub

	'Sofortiger Ausstieg aus VCModul, wenn User das Formular ohne Eingabe verläßt
    Private Sub frmUser_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' End terminates the program at once, without returning to the caller.
        If Not (Done) And Not (chkSuggestUser.Visible) Then End
    End Sub

    'Initialisiert alle Kontrollelemente auf diesem Formular
    Private Sub InitControls()

        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.UpdateLanguage()

    End Sub

    Public Sub UpdateLanguage()
        Me.cmd_Cancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        ' The leading ampersand makes the translated caption's first letter the access key.
        Me.cmdMeasurePlace.Text = "&" + FLanguageUtils.GetItem(1560, "Messort", "")
        Me.chkSuggestUser.Text = FLanguageUtils.GetItem(4638, "Anmeldename merken", "")
        Me.cmdUserOK.Text = "&OK"
        Me.lblEichbeamter.Text = FLanguageUtils.GetItem(3173, "Prüfpersonal", "") + ": "
        Me.lblEichamt.Text = FLanguageUtils.GetItem(3172, "Prüfstelle", "") + ": "
        Me.lblName.Text = FLanguageUtils.GetItem(264, "Name", "") + ": "
        Me.lblCity.Text = FLanguageUtils.GetItem(1560, "Messort", "") + ":"
        Me.lblEnterprise.Text = FLanguageUtils.GetItem(2546, "Firma:", "")
        Me.Text = FLanguageUtils.GetItem(2128, "Benutzereingabe", "")
    End Sub

End Class
