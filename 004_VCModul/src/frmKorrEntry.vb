Option Strict Off
Option Explicit On
Friend Class frmKorrEntry
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Eingabe eines Korrekturwerts (Wert und Abweichung) für die Korrekturtabelle eines Normals.
	''' Der Aufrufer kann txtValue und txtKorr vorbelegen und liest nach ShowDialog value, Korr
	''' (oder die Textfelder) und Buttonpressed: 1 für OK, 2 für Abbrechen, 0 sonst.
	''' </summary>
	Public value As String
	Public Korr As String
	Public Buttonpressed As Short

	Private Sub cmdCancel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCancel.Click
		Buttonpressed = 2
		Close()
	End Sub

	Private Sub cmdOK_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdOK.Click
		txtValue.Text = Trim(ConvertDecimalSeparator(txtValue.Text))
		txtKorr.Text = Trim(ConvertDecimalSeparator(txtKorr.Text))
		' Beide Felder müssen Zahlen sein, sonst bleibt der Dialog offen
		If IsNumeric(txtValue.Text) And IsNumeric(txtKorr.Text) Then
			value = txtValue.Text
			Korr = txtKorr.Text
			Buttonpressed = 1
			' OK versteckt nur, damit der Aufrufer die Werte noch lesen kann
			Hide()
		Else
			Beep()
		End If
	End Sub

	Private Sub frmKorrEntry_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
		Buttonpressed = 0
	End Sub

	Private Sub InitControls()
		DoubleBuffered = MyHelper.InitThisForm(Me, False)
		StartPosition = Windows.Forms.FormStartPosition.CenterParent
		MaximizeBox = False
		UpdateLanguage()
	End Sub

	Public Sub UpdateLanguage()
		cmdOK.Text = "&OK"
		cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
		lblValue.Text = FLanguageUtils.GetItem(1329, "Wert", "") & ":"
		lblKorr.Text = FLanguageUtils.GetItem(3920, "Abweichung", "") & ":"
		Text = FLanguageUtils.GetItem(3914, "Korrekturtabelle", "")
	End Sub
End Class
