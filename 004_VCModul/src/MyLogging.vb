Imports System.IO
Imports System.Text

''' <summary>
''' Protokolldatei des Programms: DataDir\VCModul.log (vor dem Setzen von DataDir der
''' Programmdatenordner). Ein Fehler beim Schreiben wird nicht weitergegeben, da die Aufrufer
''' meist selbst in einer Fehlerbehandlung stehen.
''' </summary>
Module MyLogging

    Private ReadOnly _logLock As New Object

    Private Function GetLogFile() As String
        Dim sDir As String = basMain.DataDir
        If String.IsNullOrEmpty(sDir) Then sDir = PathUtils.GetProgramDataDir()
        Return Path.Combine(sDir, My.Application.Info.AssemblyName & ".log")
    End Function

    ''' <summary>
    ''' Appends one line "yyyy-MM-dd HH:mm:ss [sLevel] sMessage".
    ''' </summary>
    Public Sub WriteLog(ByVal sMessage As String, ByVal sLevel As String)
        Dim sLine As String = String.Format("{0:yyyy-MM-dd HH:mm:ss} [{1}] {2}", Now, sLevel, sMessage)
        Try
            SyncLock _logLock
                Dim sFile As String = GetLogFile()
                Directory.CreateDirectory(Path.GetDirectoryName(sFile))
                File.AppendAllText(sFile, sLine & Environment.NewLine, Encoding.UTF8)
            End SyncLock
        Catch ex As Exception
            Debug.Print("VCModul-Log: " & sLine & " (" & ex.Message & ")")
        End Try
    End Sub

    ''' <summary>
    ''' Logs type, message and stack trace of the exception (inner exceptions included).
    ''' </summary>
    Public Sub WriteExceptionLog(ByVal ex As Exception)
        If ex Is Nothing Then Exit Sub
        WriteLog(ex.ToString(), "ERROR")
    End Sub

End Module
