Imports System.IO

''' <summary>
''' Online-Hilfe: HTML-Seiten im Ordner "Help" neben dem Programm. Ein Thema ist eine Seite
''' &lt;Thema&gt;.htm, ohne Thema oder bei unbekanntem Thema wird index.htm geöffnet.
''' </summary>
Module MyHelpProvider

    Private Const C_HelpFolder As String = "Help"
    Private Const C_HelpIndex As String = "index"

    Public Sub ShowVCHelp(ByVal frmParent As Form, ByVal sTopic As String)
        Dim sHelpDir As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, C_HelpFolder)
        Dim sFile As String = Path.Combine(sHelpDir, If(String.IsNullOrEmpty(sTopic), C_HelpIndex, sTopic) & ".htm")

        If Not File.Exists(sFile) Then sFile = Path.Combine(sHelpDir, C_HelpIndex & ".htm")
        If Not File.Exists(sFile) Then
            MsgBox(FLanguageUtils.GetItem("HELPNOTFOUND", "Die Hilfe wurde nicht gefunden:", "") & vbCr & sHelpDir, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        MyHelper.StartShell(sFile)
    End Sub

End Module
