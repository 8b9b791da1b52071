' When a document finishes downloading, the protocol file saved under its key name is renamed to a
' name built from the factory number, measurement date and time, measuring place and document
' character. Forbidden characters in the place are first replaced with hyphens. The form also sets
' its layout and its captions from language resources.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
	
    Private Sub htmlDocument_DownloadComplete()
        ReplaceInvalidChars(MeasurePlace)
        ' The date takes characters 1–10 of MeasureDate, and the time takes characters 12–13 and
        ' 15–16 with no separator.
        Dim neu As String = FactoryNumber & "_" & Mid(MeasureDate, 1, 10) & "_" & Mid(MeasureDate, 12, 2) & Mid(MeasureDate, 15, 2) & "_" & MeasurePlace & "_" & DocumentChar & ".htm"
        On Error Resume Next
        Rename(ProtDir & "\" & key & ".htm", ProtDir & "\" & neu)
        ' Error 58 means the target name already exists, so the key-named file is deleted rather
        ' than renamed.
        If Err.Number = 58 Then
            Kill(ProtDir & "\" & key & ".htm")
        End If
    End Sub

    Private Sub ReplaceChar(ByRef S As String, ByRef C As String)
        '
        ' S : Zeichenkette
        ' C : zu ersetzende Zeichenkette
        '
        Dim X As Integer
        ' Mid replaces one character per pass, so each occurrence of a single-character C becomes
        ' "-" until none remain.
        While InStr(S, C) > 0
            X = InStr(S, C)
            Mid(S, X) = "-"
        End While
    End Sub

    Private Sub ReplaceInvalidChars(ByRef S As String)
        Dim X As Short
        '
        ' Diese Funktion überprüft einen String auf ungültige Zeichen
        ' (Windows 95-konform).
        '
        For X = 1 To Len(".*/\[]:;|=,?""'")
            ' The doubled quote in the literal stands for one quote character.
            ReplaceChar(S, Mid(".*/\[]:;|=,?""'", X, 1))
        Next X
    End Sub


    Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = FormStartPosition.CenterScreen
        Call UpdateLanguage()
    End Sub
	Public Sub UpdateLanguage()
        ' Prefixing "&" makes the caption's first letter the access key; the Cancel text carries
        ' its own "&".
        cmdSave.Text = "&" + FLanguageUtils.GetItem(1966, "Speichern", "")
		cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        cmdPrint.Text = "&" + FLanguageUtils.GetItem(1281, "Drucken", "")
        Me.Text = FLanguageUtils.GetItem(6166, "Protokoll", "")
    End Sub
  
End Class
