''' <summary>
''' Wraps the Windows Forms file and folder dialogs so that callers get the selected path, or an
''' empty string when the user cancels.
''' </summary>
Public Class DlgUtils
    Public Shared Function OpenFile(sDir As String, sTitle As String, sFilter As String) As String
        Dim pOpenFileDialog As OpenFileDialog = New OpenFileDialog()
        pOpenFileDialog.InitialDirectory = sDir
        pOpenFileDialog.FileName = ""
        pOpenFileDialog.Filter = sFilter
        pOpenFileDialog.Title = sTitle
        pOpenFileDialog.Multiselect = False

        Dim res As DialogResult = pOpenFileDialog.ShowDialog()

        If res = DialogResult.OK Then
            Return pOpenFileDialog.FileName

        Else
            Return ""
        End If
    End Function

    Public Shared Function SelectDirectory(sPath As String, sTitle As String) As String
        Using pFolderDialog As FolderBrowserDialog = New FolderBrowserDialog()
            pFolderDialog.Description = sTitle

            If Not String.IsNullOrEmpty(sPath) AndAlso IO.Directory.Exists(sPath) Then
                pFolderDialog.SelectedPath = IO.Path.GetFullPath(sPath)
                ' When a valid start folder is given, a background task waits 500 ms and then
                ' sends a Right key press to the window that has focus, which by then should be
                ' the shown dialog, so that the preselected folder node is expanded.
                Task.Run(Sub()
                             Threading.Thread.Sleep(500)
                             SendKeys.SendWait("{RIGHT}")
                         End Sub)
            End If
            Dim res As DialogResult = pFolderDialog.ShowDialog()
            If res = DialogResult.OK Then
                Return pFolderDialog.SelectedPath
            End If
        End Using

        Return ""
    End Function
End Class
