Option Strict Off
Option Explicit On
Imports VCModul.LanguageUtils
Imports VCModul.MyHelper
Friend Class frmProgress
    Inherits System.Windows.Forms.Form
    Public Cancel As Boolean

    ''' <summary>
    ''' Only raises the flag without closing the form; the running work is expected to poll Cancel
    ''' and stop itself.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		
		Cancel = True
		
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		
		Me.Close()
		
	End Sub
	
	Private Sub InitControls()
		
        Me.DoubleBuffered = InitThisForm(Me, False)
        Me.StartPosition() = System.Windows.Forms.FormStartPosition.CenterScreen

        Me.MaximizeBox = False

		UpdateLanguage()
	End Sub
	
	Public Sub UpdateLanguage()
		
		Me.cmdOK.Text = "&OK"
		Me.cmdCancel.Text = GetItem(677, "&Abbrechen", "")
		Me.Text = GetItem(3749, "Verarbeitung läuft", "")
	End Sub
	
	''' <summary>
	''' DoEvents lets the label repaint and lets a cmdCancel click be handled, so Cancel can change
	''' while a long loop runs on the UI thread.
	''' </summary>
	Public Sub UpdateStatusInfo(ByVal sMsg As String)
		Me.lbl1.Text = sMsg
		System.Windows.Forms.Application.DoEvents()
    End Sub
End Class
