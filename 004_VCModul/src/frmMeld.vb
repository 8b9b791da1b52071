' Shows caller-set message text in a dialog, hides the OK button and shrinks the form if asked,
' and returns the checkbox state through bChange when OK closes it.
Option Strict Off
Option Explicit On
Friend Class frmMeld
	Inherits System.Windows.Forms.Form
    Public MyText As String
    Public showButton As Boolean
    Public bChange As Boolean = False


    Private Sub frmMeld_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		
		
		' Load reads MyText and showButton only once, so the caller must set them before showing
		' the form.
		lblMeldung.Text = MyText
		cmdOK.Visible = showButton
		If showButton=False Then
			' Example: a height of 200 becomes 150.
			Me.Height = CInt(Me.Size.Height * 3 / 4)
		End If
	End Sub
	
	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' bChange stays False if the form is closed any other way.
        bChange = (chkChange.CheckState <> 0)
		Me.Close()
	End Sub
	
	Private Sub InitControls()
		Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
		
		
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.MaximizeBox = False

		UpdateLanguage()
		
	End Sub

    Public Sub UpdateLanguage()
        cmdOK.Text = "&OK"
        Me.Text = FLanguageUtils.GetItem(4942, "Meldung", "")


    End Sub

End Class
