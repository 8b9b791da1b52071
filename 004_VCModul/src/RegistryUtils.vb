' Reads and writes one registry value under a subkey of the given root key. Each call opens the
' subkey only for its own use, and the Using block closes it. A missing subkey gives Nothing or
' False instead of an error, while other exceptions reach the caller.
Imports Microsoft.Win32

Public Class RegistryUtils

    Public Shared Function GetRegValue(ByVal rootKey As RegistryKey, ByVal sKey As String, ByVal sValue As String) As Object

        Dim xRes As Object = Nothing
        Try
            Using keyread As RegistryKey = rootKey.OpenSubKey(sKey)
                If Not keyread Is Nothing Then
                    xRes = keyread.GetValue(sValue)
                End If
            End Using
        Catch ex As Exception
            Throw ex
        End Try
        Return xRes

    End Function

    Public Shared Function SetRegValue(ByVal rootKey As RegistryKey, ByVal sKey As String, ByVal sValue As String, ByVal pValue As Object) As Boolean

        Dim bRes As Boolean = False
        Try
            ' The subkey is opened writable, and SetValue picks the registry type from the value's
            ' runtime type.
            Using keyread As RegistryKey = rootKey.OpenSubKey(sKey, True)
                If Not keyread Is Nothing Then
                    keyread.SetValue(sValue, pValue)
                    bRes = True
                End If
            End Using
        Catch ex As Exception
            Throw ex
        End Try

        Return bRes

    End Function

End Class
