Imports System.Runtime.InteropServices
Imports System.Text

Module basSystem
    Public Const SM_CYCAPTION As Short = 4
    Public Const SM_CXBORDER As Short = 5
    Public Const SM_CYBORDER As Short = 6
    Public Const SM_CXDLGFRAME As Short = 7
    Public Const SM_CYDLGFRAME As Short = 8
    Public Const SM_CXFRAME As Short = 32
    Public Const SM_CYFRAME As Short = 33
    ''' <summary>
    ''' Buffer size for ReadPrivateProfileString; longer values come back cut short.
    ''' </summary>
    Private Const mStringLength As Short = 500
    ''' <summary>
    ''' Locale information type codes that LocaleString passes to GetLocaleInfo.
    ''' </summary>
    Public Enum LocaleStringConstants
        locCurrency = &H14
        locCurSymbol = &H15
        locDate = &H1D
        locDecimal = &HE
        locList = &HC
        locMoneyDecimal = &H16
        locMoneyThousands = &H17
        locNegative = &H51
        locPositive = &H50
        locThousands = &HF
        locTime = &H1E
    End Enum
    Public Declare Function SetCursorPos Lib "user32" (ByVal x As Integer, ByVal y As Integer) As Integer
    Public Const MOUSEEVENTF_LEFTDOWN As Integer = &H2
    Public Const MOUSEEVENTF_LEFTUP As Integer = &H4
    Public Const MOUSEEVENTF_RIGHTDOWN As Integer = &H8
    Public Const MOUSEEVENTF_RIGHTUP As Integer = &H10
    Public Const MOUSEEVENTF_MIDDLEDOWN As Integer = &H20
    Public Const MOUSEEVENTF_MIDDLEUP As Integer = &H40
    Public Declare Sub mouse_event Lib "user32" _
                (ByVal dwFlags As Integer, _
                ByVal dx As Integer, _
                ByVal dy As Integer, _
                ByVal cButtons As Integer, _
                ByVal dwExtraInfo As Integer)
    Public Interfaces() As String

    ''' <summary>
    ''' Reads one locale value for the user's default locale into a 10-character buffer; the
    ''' returned count includes the terminating null, hence Size - 1.
    ''' </summary>
    Function LocaleString(ByRef Info As LocaleStringConstants) As String
        Dim Buffer As String
        Dim Size As Integer
        Buffer = Space$(10)
        Size = Kernel32.GetLocaleInfo(Kernel32.GetUserDefaultLCID(), Info, Buffer, 10)
        LocaleString = Left(Buffer, Size - 1)
    End Function

    '''Summary
    ''' Funktion zum Auslesen von Werten aus der Programmintern angelegten *.ini Dateien 
    '''Summary
    ''' wird kein Eintrag gefunden wird ein Leerstring (längenvariabler String)
    ''' zurückgegeben
    Public Function ReadPrivateProfileString(ByVal sIniFile As String,
                                             ByRef Section As String,
                                             ByRef Key As String,
                                             ByRef sDefault As String,
                                             Optional bDoWriteDefault As Boolean = True) As String
        Dim Length As Short, sRet As String = ""
        Dim PrivateProfileString As New StringBuilder(mStringLength)

        ' Because the API default is empty, Length is 0 both for a missing key and for an empty
        ' value. In both cases sDefault is returned and, unless bDoWriteDefault is False, written
        ' to the file, so later reads find it.
        Length = Kernel32.GetPrivateProfileString(Section, Key, "", PrivateProfileString, mStringLength, sIniFile)
        sRet = PrivateProfileString.ToString()
        If Length Then
            ' Cuts the text at the first null character, if there is one.
            Dim i As Integer = InStr(sRet, vbNullChar)
            If i > 0 Then
                sRet = Left(sRet, i - 1)
            End If
        Else
            If bDoWriteDefault Then
                Kernel32.WritePrivateProfileString(Section, Key, sDefault, sIniFile)
            End If

            sRet = sDefault
        End If

        ReadPrivateProfileString = sRet
    End Function

    ''' <summary>
    ''' Swaps every "," for "." when the current culture's decimal separator is not ",", and
    ''' otherwise every "." for ","; under a comma culture, "1.5" becomes "1,5". sValue is ByVal, so
    ''' the caller's string is unchanged.
    ''' </summary>
    Public Function ConvertDecimalSeparator(ByVal sValue As String) As String
        If System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator <> "," Then
            Do While InStr(1, sValue, ",") > 0
                Mid(sValue, InStr(1, sValue, ",")) = "."
            Loop
        Else
            Do While InStr(1, sValue, ".") > 0
                Mid(sValue, InStr(1, sValue, ".")) = ","
            Loop
        End If
        ConvertDecimalSeparator = sValue
    End Function

    ''' <summary>
    ''' Stores key names rather than values: list index 2 is saved as "Baud3", which FillBaudCom
    ''' matches to select that entry again. The Bluetooth and Manuell flags are written as "True" or
    ''' "False".
    ''' </summary>
    Sub SaveCommSettings()
        Dim iIniFile As String = GetVCIniFile()


        Kernel32.WritePrivateProfileString("CommunicationVC2Modul", "Baud", "Baud" & gVCPCState.iIndexBaudrate + 1, iIniFile)
        Kernel32.WritePrivateProfileString("CommunicationVC2Modul", "Interface", "Interface" & gVCPCState.iIndexInterface + 1, iIniFile)
        Kernel32.WritePrivateProfileString("CommunicationVC2Modul", "Bluetooth", ComSettings.bBluetooth.ToString(), iIniFile)
        Kernel32.WritePrivateProfileString("CommunicationVC2Modul", "Manuell", ComSettings.bManuell.ToString(), iIniFile)
    End Sub

End Module
