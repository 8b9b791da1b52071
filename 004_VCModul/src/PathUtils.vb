' Builds the shared application data paths, checks whether files and folders exist, and shows a
' folder dialog for picking a path. GetProgramDataDir nests a folder named after the executing
' assembly under the fixed folder from GetGlobalDataDir.
Imports System.Reflection

Public Class PathUtils
    Public Shared Function GetGlobalDataDir() As String
        Dim sAppDir As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "MIROZO")
        Return sAppDir
    End Function

    Public Shared Function GetProgramDataDir() As String
        ' GetExecutingAssembly is the assembly that contains this code, so when this module is a
        ' library, the folder is named after the library file rather than the program.
        Dim sAppName As String = IO.Path.GetFileNameWithoutExtension(Assembly.GetExecutingAssembly().Location)
        Dim sAppDir As String = IO.Path.Combine(GetGlobalDataDir(), sAppName)
        Return sAppDir
    End Function

    Public Shared Function FileExist(sPath As String) As Boolean
        If sPath Is Nothing OrElse sPath = "" Then
            Return False
        End If

        ' Any exception while building the FileInfo, such as a malformed path, jumps to L0 and
        ' yields False.
        On Error GoTo L0
        Dim pFile As IO.FileInfo = New IO.FileInfo(sPath)
        Return pFile.Exists
L0:
        Return False
    End Function

    Public Shared Function DirExist(sPath As String) As Boolean
        Dim bExist As Boolean
        If sPath Is Nothing OrElse sPath = "" Then
            bExist = False
        Else
            On Error GoTo L0
            Dim pDir As IO.DirectoryInfo = New IO.DirectoryInfo(sPath)
            bExist = pDir.Exists
            Return bExist
L0:
            ' On an error the user is asked whether to retry. Resume reruns the statement that
            ' failed, so this repeats until the check succeeds or Cancel is chosen, which gives
            ' False.
            If MsgBox("Laufwerk nicht bereit", MsgBoxStyle.RetryCancel + MsgBoxStyle.Question, "Verzeichniskontrolle") = MsgBoxResult.Retry Then
                Resume
            End If
            bExist = False
        End If
        Return bExist
    End Function

    Public Shared Function OpenPathDialog(sPath As String, sTitle As String, Optional bShowNewFolderButton As Boolean = True, Optional pRootFolder As Environment.SpecialFolder = Environment.SpecialFolder.Desktop) As String
        Using pFolderDialog As FolderBrowserDialog = New FolderBrowserDialog()
            pFolderDialog.RootFolder = pRootFolder
            pFolderDialog.ShowNewFolderButton = bShowNewFolderButton
            pFolderDialog.Description = sTitle

            If Not String.IsNullOrEmpty(sPath) AndAlso IO.Directory.Exists(sPath) Then
                pFolderDialog.SelectedPath = IO.Path.GetFullPath(sPath)
                ' Uses the same delayed key trick as DlgUtils.SelectDirectory, but sends two Tab
                ' presses before the Right key, so focus moves on twice first.
                Task.Run(Sub()
                             Threading.Thread.Sleep(500)
                             SendKeys.SendWait("{TAB}{TAB}{RIGHT}")
                         End Sub)
            End If

            Dim res As DialogResult = pFolderDialog.ShowDialog()
            If res = DialogResult.OK Then
                Return pFolderDialog.SelectedPath
            End If
        End Using

        Return String.Empty
    End Function
End Class
