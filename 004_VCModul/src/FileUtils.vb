' Copies and backs up files on disk, logging each step through MyLogging. CopyFiles counts
' successful copies and keeps going past errors on single files. BackupFile returns the path of
' the copy it made, or an empty string.
Imports System.IO

Public Class FileUtils
    ''' <summary>
    ''' Returns the number of files copied; a missing source or target directory is logged and gives
    ''' 0.
    ''' </summary>
    Public Shared Function CopyFiles(sDirFrom As String, sDirTo As String, sMask As String, pSearchOption As SearchOption, sExcludeFilenames As String, Optional bOverwrite As Boolean = True) As Integer
        Dim iCount As Integer = 0

        If Not Directory.Exists(sDirFrom) Then
            MyLogging.WriteLog($"Quellverzeichnis zum Kopieren existiert nicht: '{sDirFrom}'", "INFO")
            Return iCount
        End If
        If Not Directory.Exists(sDirTo) Then
            MyLogging.WriteLog($"Zielverzeichnis zum Kopieren existiert nicht: '{sDirTo}'", "INFO")
            Return iCount
        End If

        ' With SearchOption.AllDirectories, files from subfolders land directly in sDirTo, so
        ' files of the same name from different folders replace one another when bOverwrite is
        ' True.
        Dim files As FileInfo() = New DirectoryInfo(sDirFrom).GetFiles(sMask, pSearchOption)
        For Each pFile As FileInfo In files
            Try
                ' Each name of the ';'-separated list, e.g. "config.xml;log.txt", is compared with
                ' the file name, ignoring case. A Nothing list throws per file, so nothing is copied.
                If Not Array.Exists(sExcludeFilenames.Split(";"c), Function(s) s.Trim().Equals(pFile.Name, StringComparison.OrdinalIgnoreCase)) Then
                    MyLogging.WriteLog($"Kopiere Datei '{pFile.FullName}'", "INFO")
                    Dim pCopy As FileInfo = pFile.CopyTo(Path.Combine(sDirTo, Path.GetFileName(pFile.Name)), bOverwrite)
                    If pCopy IsNot Nothing Then
                        MyLogging.WriteLog($"Datei '{pFile.FullName}' erfolgreich kopiert", "INFO")
                        iCount += 1
                    End If
                End If
            Catch exp As Exception
                ' Any failure for one file, including an existing target when bOverwrite is False,
                ' is logged and that file is not counted.
                MyLogging.WriteExceptionLog(exp)
            End Try
        Next
        Return iCount
    End Function

    Public Shared Function BackupFile(sFile As String, Optional sBakDir As String = "", Optional bTimestamp As Boolean = True) As String
        If Not File.Exists(sFile) Then Return ""

        Dim sPath As String = Path.GetDirectoryName(Path.GetFullPath(sFile))
        If Not String.IsNullOrEmpty(sBakDir) Then
            If Not Directory.Exists(sBakDir) Then Directory.CreateDirectory(sBakDir)
            sPath = sBakDir
        End If
        Dim sBakFile As String = Path.Combine(sPath, Path.GetFileName(sFile))
        ' The timestamp goes after the full name: report.txt becomes
        ' report.txt_yyyyMMddHHmmss.bak, filled in with the current local time.
        If bTimestamp Then sBakFile = sBakFile & "_" & Now().ToString("yyyyMMddHHmmss") & ".bak"
        sBakFile = Path.GetFullPath(sBakFile)
        ' With no backup folder and no timestamp, the target would be the source itself, so ".bak"
        ' is appended; the comparison ignores case.
        If String.Equals(sBakFile, Path.GetFullPath(sFile), StringComparison.OrdinalIgnoreCase) Then sBakFile &= ".bak"

        File.Copy(sFile, sBakFile, True)

        If File.Exists(sBakFile) Then Return sBakFile
        Return ""
    End Function
End Class
