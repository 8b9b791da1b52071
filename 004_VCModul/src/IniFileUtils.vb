Imports System.IO

''' <summary>
''' Zugriff auf die ini-Dateien im Programmdatenordner, über ReadPrivateProfileString und
''' Kernel32.WritePrivateProfileString.
''' </summary>
Module IniFileUtils

    ''' <summary>
    ''' Folder of the program's ini files: the data folder DataDir.
    ''' </summary>
    Public Function GetConfigFilePath() As String
        Return basMain.DataDir
    End Function

    ''' <summary>
    ''' An empty name gives the program's own ini file (VCModul.INI); otherwise the name in the
    ''' data folder, with ".ini" added when it has no extension.
    ''' </summary>
    Public Function GetIniFileName(ByVal sName As String) As String
        If String.IsNullOrEmpty(sName) Then Return GetVCIniFile()
        If Path.GetExtension(sName) = "" Then sName &= ".ini"
        Return Path.Combine(GetConfigFilePath(), sName)
    End Function

    Public Function ReadConfigString(ByVal sIniFile As String, ByVal sSection As String, ByVal sKey As String,
                                     ByVal sDefault As String, ByVal bDoWriteDefault As Boolean) As String
        Return ReadPrivateProfileString(sIniFile, sSection, sKey, sDefault, bDoWriteDefault)
    End Function

    ''' <summary>
    ''' True when the value was written.
    ''' </summary>
    Public Function WriteConfigString(ByVal sIniFile As String, ByVal sSection As String, ByVal sKey As String, ByVal sValue As String) As Boolean
        Return Kernel32.WritePrivateProfileString(sSection, sKey, sValue, sIniFile) <> 0
    End Function

End Module
