' A dialog takes three numeric values, whose labels carry the units mbar, bar and °C. It returns
' them to the caller through public fields once the form hides itself. Buttonpressed mirrors
' DialogResult so the caller can also tell which button ended the entry.
Option Strict Off
Option Explicit On

Friend Class frmAVGEnter
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Read these only after Buttonpressed is OK, because a failed entry can leave them partly
	''' updated.
	''' </summary>
	Public PLuft As Double
	Public PUeber As Double
	Public TGas As Double
	Public Buttonpressed As System.Windows.Forms.DialogResult
	
	
	
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Buttonpressed = System.Windows.Forms.DialogResult.Cancel
		Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Hide()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		' A failed CDbl sets Err and skips only that line. One unparsable box therefore keeps the
		' dialog open with a beep, while boxes that did parse keep their new values.
		On Error Resume Next
		
		PLuft = CDbl(txtPLuft.Text)
		PUeber = CDbl(txtPUeber.Text)
		TGas = CDbl(txtTGas.Text)
		
		If Err.Number = 0 Then
			Buttonpressed = System.Windows.Forms.DialogResult.OK
			Me.DialogResult = System.Windows.Forms.DialogResult.OK
			Me.Hide()
		Else
			Beep()
		End If
		
		
	End Sub
	
	Private Sub frmAVGEnter_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' Buttonpressed stays None until OK succeeds or Cancel is clicked.
		Buttonpressed = System.Windows.Forms.DialogResult.None
		Me.DialogResult = System.Windows.Forms.DialogResult.None
		
		
	End Sub
	
	Private Sub InitControls()
		DoubleBuffered = MyHelper.InitThisForm(Me, False)
		StartPosition = Windows.Forms.FormStartPosition.CenterParent
		MaximizeBox = False
		
		UpdateLanguage()
	End Sub
	
	Public Sub UpdateLanguage()
		
		cmdOK.Text = "OK"
		cmdCancel.Text = FLanguageUtils.GetItem(18, "Abbrechen", "")
		' Unit suffixes are added outside the lookup, so translated text never changes them.
		lblPUeber.Text = FLanguageUtils.GetItem(2360, "P Über", "") & " [bar]:"
		lblTestTGas.Text = FLanguageUtils.GetItem(2362, "T Gas", "") & " [°C]:"
		lblTestPLuft.Text = FLanguageUtils.GetItem(2358, "P Luft", "") & " [mbar]:"
		Text = FLanguageUtils.GetItem(7749, "Durchschnittswerte eingeben", "")
		
	End Sub
End Class
