''' <summary>
''' Hinweise auf noch nicht umgesetzte Stellen (z. B. ein offenes Fenster ohne UpdateLanguage).
''' Sie gehen in die Debug-Ausgabe und im Debugmodus in die Protokolldatei.
''' </summary>
Module ToDoHelper

    Public Sub ShowToDoInfo(ByVal sInfo As String)
        Debug.Print("ToDo: " & sInfo)
        If DebugModus Then MyLogging.WriteLog(sInfo, "TODO")
    End Sub

End Module
