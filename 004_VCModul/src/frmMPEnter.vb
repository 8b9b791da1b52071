' Dialog that reads seven measurement-point values from text boxes into public Double fields and
' reports which button ended it through Buttonpressed: 0 after loading, 1 after OK with no
' conversion error, 2 after Cancel. Both buttons hide the form instead of closing it, so the
' caller can still read the fields afterwards. Captions are set in UpdateLanguage.
Option Strict Off
Option Explicit On

Imports ES_Reporting

Friend Class frmMPEnter
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Set only in cmdOK_Click, and values from an earlier OK stay until they are overwritten.
	''' </summary>
	Public PAbs As Double
	Public TGas As Double
	Public KZahl As Double
	Public ZZahl As Double
	Public VB As Double
	Public VN As Double
	Public Energy As Double
	Public Buttonpressed As Short

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

		Me.Hide()
		For Each f As Form In Application.OpenForms : f.Enabled = True : Next ' Mono enables the windows ShowDialog disabled only on Close
		Buttonpressed = 2

	End Sub

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

		' A failing conversion skips only its own assignment, so the later fields are still set
		' and Err.Number stays nonzero for the check below.
		On Error Resume Next

		PAbs = basSystem.ConvertDecimalSeparator(txtPAbs.Text)
		TGas = basSystem.ConvertDecimalSeparator(txtTGas.Text)
		KZahl = basSystem.ConvertDecimalSeparator(txtKZahl.Text)
		ZZahl = basSystem.ConvertDecimalSeparator(txtZZahl.Text)
		VB = basSystem.ConvertDecimalSeparator(txtVB.Text)
		VN = basSystem.ConvertDecimalSeparator(txtVN.Text)
		Energy = basSystem.ConvertDecimalSeparator(txtEnergy.Text)

		If Err.Number = 0 Then
			Buttonpressed = 1
			Me.Hide()
			For Each f As Form In Application.OpenForms : f.Enabled = True : Next ' Mono enables the windows ShowDialog disabled only on Close
		Else
			' On failure the dialog stays visible and Buttonpressed is left unchanged, so the user
			' can correct the input.
			MsgBox(Err.Description)
			Beep()
		End If

	End Sub

	Private Sub frmMPEnter_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load

		' Reset when the form loads, so a caller can see that no button has been pressed yet.
		Buttonpressed = 0
	End Sub

	Private Sub txtValue_Validate(ByRef Cancel As Boolean)

	End Sub

	Private Sub InitControls()
		Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
		Me.StartPosition = Windows.Forms.FormStartPosition.CenterParent
		Me.MaximizeBox = False
		UpdateLanguage()
	End Sub
	Public Sub UpdateLanguage()
		With FLanguageUtils
			cmdOK.Text = "&OK"
			' GetItem takes a text number and a fallback text, while the OK caption and the VN
			' label are fixed.
			cmdCancel.Text = .GetItem(677, "&Abbrechen", "")
			lblEnergy.Text = .GetItem(7233, "Energie", "") & ":"
			Label2.Text = "VN:"
			Label1.Text = .GetItem(775, "Vb", "") & ":"
			lblTestZNumber.Text = .GetItem(1219, "Z-Zahl", "") & ":"
			lblTestKNumber.Text = .GetItem(1212, "K-Zahl", "") & ":"
			lblTestTGas.Text = .GetItem(2362, "T Gas", "") & " [°C]:"
			lblTestPAbs.Text = .GetItem(2356, "P abs", "") & " [bar]:"
			Me.Text = .GetItem(5454, "Daten des Messpunktes eingeben", "")
		End With
	End Sub
End Class
