Imports System
Imports System.IO
Imports System.IO.Ports
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Module basPrfConst
    Public Const gN45 As Double = 9.80616 'Erdbeschleunigung
    Public Const gN = 9.80665 'Internationale Erdbeschleunigung ISO 80000-3   1992

    Public Const Pi = 3.14159265358979 'Kreiszahl für Winkelberechnungen
    Public PHIDez As Double  'Geographische Breite NN in Dezimalgrad
    Public gradOrt As Short  'für Dialog Breite
    Public minOrt As Short
    Public HOrt As Single   'Ort der Messung NN
    ''' <summary>
    ''' 1-based list of calibration standard names read from [Calibration] Normal1, Normal2, ... in
    ''' the VC ini file by InitPrfConst; slot 0 stays empty.
    ''' </summary>
    Public Normale() As String
    ''' <summary>
    ''' Device type names sit in slots 1 to 4 and are set by InitPrfConst; slot 0 is left empty.
    ''' </summary>
    Public devicetypes() As String
    ''' <summary>
    ''' PruefPWOK sets this to True on a matching password; nothing in this module sets it back to
    ''' False.
    ''' </summary>
    Public Passed As Boolean
    ''' <summary>
    ''' Cache of connected MC6 devices. It stays Nothing until SearchBeamexMC6Devices runs, and
    ''' while it is Nothing, GetBeamexMC6 finds no device.
    ''' </summary>
    Public FMC6Devices As List(Of ZenriTec.BeamexDevice) = Nothing

    ''' <summary>
    ''' One point of a correction table: the reading Wert and its deviation Abweichung, which
    ''' CorrectValue subtracts from a measured value, interpolated if needed.
    ''' </summary>
    Structure TKorrekturwert
        Dim Wert As Single
        Dim Abweichung As Single
    End Structure

    ''' <summary>
    ''' One measuring range of a device. CorrectValue uses it when Von &lt;= value &lt;= Bis and
    ''' Normal matches; KorrTab is 1-based and its search expects Wert in ascending order.
    ''' </summary>
    Structure TRange
        Dim Normal As Short
        Dim Einheit As String
        Dim Von As Single
        Dim Bis As Single
        Dim KorrTab() As TKorrekturwert
        Dim FFabrikNr As String
        Dim FBaujahr As Short
        Dim FName As String
        Dim FHersteller As String
        Dim FCalCertNo As String
        Dim FCalCycle As Integer
        Dim FDtCalNext As DateTime
        Dim FDtCalLast As DateTime
    End Structure


    ''' <summary>
    ''' Combo box entry that pairs a shown text with a number; FillNormale stores the device file
    ''' number in ItemData, and 0 for manual entry.
    ''' </summary>
    Public Class ComboItem
        Public Sub New(DisplayString As String, Optional ItemData As Integer = 0)
            _DisplayString = DisplayString
            _ItemData = ItemData
        End Sub

        Public Property DisplayString As String
        Public Property ItemData As Integer
    End Class
    Function CheckPassword() As Boolean
        Return True
    End Function


    ''' <summary>
    ''' Decodes the stored [User] PW entry by lowering each character code by its 1-based position
    ''' Mod 5 (position 3 loses 3, position 5 loses 0), then compares the result with CheckPW.
    ''' </summary>
    Function PruefPWOK(ByRef CheckPW As String) As Boolean
        Dim PW As String = ""
        Dim sPassword As String, Level As Short
        Dim sIniFile As String = GetVCIniFile()

        sPassword = ReadPrivateProfileString(sIniFile, "User", "PW", "GVO")
        For Level = 1 To Len(sPassword)
            PW = PW & Chr(Asc(Mid(sPassword, Level, 1)) - (Level Mod 5))
        Next

        If PW = CheckPW Then
            Passed = True
            Return True
        Else
            Return False
        End If
    End Function

    Sub InitPrfConst()
        Dim Str As String, NormaleIndex As Short
        Dim sIniFile As String = GetVCIniFile()

        On Error Resume Next
        NormaleIndex = 1
        ' Reads Normal1, Normal2, ... until the first missing or empty key; ReDim Preserve grows
        ' the array one slot at a time, so Normale(n) holds the value of key NormalN.
        Str = ReadPrivateProfileString(sIniFile, "Calibration", "Normal1", "") ', Section, Entry, sDefault
        Do While Str > ""
            ReDim Preserve Normale(NormaleIndex)
            Normale(NormaleIndex) = Str
            NormaleIndex = NormaleIndex + 1
            Str = ReadPrivateProfileString(sIniFile, "Calibration", "Normal" & NormaleIndex, "")
        Loop
        On Error GoTo 0

        ' Only slots 1 to 4 are used; slot 4 stays Nothing when MC6 support is off.
        ReDim devicetypes(4)

        devicetypes(1) = "Beamex MC5"
        devicetypes(2) = "VCx Volume Converter"
        devicetypes(3) = "DRUCK dpi620G"

        If IsBeamexMC6Supported() Then
            devicetypes(4) = "Beamex MC6"
        End If

    End Sub

    ''' <summary>
    ''' Refills the combo with every interface name in ComSettings after GetComportsfromSystem has
    ''' run; no entry is selected here.
    ''' </summary>
    Sub FillCOMCom(ByRef cbCom As ComboBox)
        Dim i As Short, IntStr As String, SeqCom As String
        GetComportsfromSystem()

        SeqCom = ReadPrivateProfileString(GetVCIniFile(), "CommunicationVC2Modul", "Interface", "Interface1")
        cbCom.Items.Clear()

        For i = 0 To ComSettings.NrOfComPorts - 1
            IntStr = ComSettings.sInterface(i)
            cbCom.Items.Add(IntStr)

        Next i
    End Sub


    ''' <summary>
    ''' Block check: XOR of every character from the 10th on, written as two characters for the high
    ''' and the low nibble; strings shorter than 10 characters give "00".
    ''' </summary>
    Function GeneriereBCC2(ByRef mstr As String) As String
        Dim iBCC As Short, iStart As Short
        Dim BCC_1 As String, BCC_2 As String
        Dim BCC_u1 As String, BCC_u2 As String

        iBCC = 0 : iStart = 0
        If Len(mstr) >= 1 Then
            For iStart = 10 To Len(mstr)
                iBCC = iBCC Xor Asc(Mid(mstr, iStart, 1))
            Next iStart
        End If

        ' Example: an XOR result of 75 gives 75 \ 16 = 4, shown as "4", and 75 Mod 16 = 11, shown
        ' as Chr(55 + 11) = "B", so the result is "4B".
        BCC_1 = iBCC \ 16
        BCC_2 = iBCC Mod 16

        If BCC_1 < 11 Then BCC_u1 = Chr(48 + BCC_1) Else BCC_u1 = Chr(54 + BCC_1)
        If BCC_2 < 10 Then BCC_u2 = Chr(48 + BCC_2) Else BCC_u2 = Chr(55 + BCC_2)

        GeneriereBCC2 = BCC_u1 & BCC_u2
    End Function

    ''' <summary>
    ''' Adds Baud1, Baud2, ... to the combo until a key is empty. [CommunicationVC2Modul] Baud holds
    ''' a key name such as "Baud3" (written by SaveCommSettings), which selects list index 2.
    ''' </summary>
    Sub FillBaudCom(ByRef cbBaud As ComboBox)
        Dim iter As Short, CurrValue As String, Str As String
        Dim sIniFile As String = GetVCIniFile()

        iter = 1
        CurrValue = ReadPrivateProfileString(sIniFile, "CommunicationVC2Modul", "Baud", "")

        Str = ReadPrivateProfileString(sIniFile, "CommunicationVC2Modul", "Baud1", "")
        Do While Str > ""
            cbBaud.Items.Add(Str)

            If "Baud" & iter = CurrValue Then cbBaud.SelectedIndex = iter - 1
            iter = iter + 1
            Str = ReadPrivateProfileString(sIniFile, "CommunicationVC2Modul", "Baud" & iter, "")
        Loop
    End Sub

    '''Summary
    ''' Funktion zum Auslesen von Werten aus der Parameterdatei
    ''' Gibt es keine Parametereinträge, wird ein Fehler ausgegeben
    ''' und mit einem Defaultwert gearbeitet
    '''Summary
    ''' Wenn Section in VCModul.ini nicht existiert, wird Fehlermeldung asugegeben und
    ''' mit Defaultwert weitergearbeitet
    Function ReadIniWithCheck(ByRef Section As String, ByRef Entry As String) As String
        ' ReadPrivateProfileString writes the default back, so a missing entry is stored as "ERR";
        ' later calls then also return "ERR" and show the message again.
        ReadIniWithCheck = ReadPrivateProfileString(GetVCIniFile(), Section, Entry, "ERR")
        If ReadIniWithCheck = "ERR" Then
            MsgBox(FLanguageUtils.GetItem(4011, "Ini-Eintrag", "") + " [" & Section & "] " & Entry & " " & FLanguageUtils.GetItem(4012, "nicht gefunden!", ""))
        End If
    End Function

    ''' <summary>
    ''' PruefString collects every value in call order even when sDevice is empty; only a non-empty
    ''' sDevice writes to DataDir\sDevice.ini, section General.
    ''' </summary>
    Sub WriteINIWithCheck(ByRef sDevice As String, ByRef Entry As String, ByRef value As String, ByRef PruefString As String) 'WriteINIWithCheck
        PruefString = PruefString & value
        If Not String.IsNullOrEmpty(sDevice) Then
            Kernel32.WritePrivateProfileString("General", Entry, value, DataDir & "\" & sDevice & ".ini")
        End If
    End Sub

    ''' <summary>
    ''' Reads Bereich1, Bereich2, ... from DataDir\sDevice.ini into 1-based Bereiche until a key is
    ''' empty, each with its Normal, Einheit and correction table. Every raw string read is appended
    ''' to PruefString in read order; nothing is read if the file is missing.
    ''' </summary>
    Sub FillRange(ByRef PruefString As String, ByRef sDevice As String, ByRef Bereiche() As TRange)
        Dim Bereich As String, i As Short, aryOneBereich() As String
        Dim sPath As String = DataDir & "\" & sDevice & ".ini"

        If File.Exists(sPath) Then
            i = 1
            Bereich = ReadPrivateProfileString(sPath, "General", "Bereich1", "")
            PruefString = PruefString & Bereich
            Do While Bereich > ""
                ' Bereich holds "Von Bis" split on one space: "0,5 10" gives Von 0.5 and Bis 10
                ' once the separator is adapted to the current culture.
                aryOneBereich = Split(Bereich, " ")
                ReDim Preserve Bereiche(i)
                Bereiche(i).Von = ConvertDecimalSeparator(aryOneBereich(0))
                Bereiche(i).Bis = ConvertDecimalSeparator(aryOneBereich(1))
                ' Bereich is reused here for the range's Normal and Einheit before the next
                ' BereichN key is read.
                Bereich = ReadPrivateProfileString(sPath, "General", "Bereich" & i & "_Normal", "")
                PruefString = PruefString & Bereich
                Bereiche(i).Normal = Bereich
                Bereich = ReadPrivateProfileString(sPath, "General", "Bereich" & i & "_Einheit", "")
                PruefString = PruefString & Bereich
                Bereiche(i).Einheit = Bereich


                FillKorrTabelle(i, Bereiche(i).KorrTab, sDevice, PruefString)
                i = i + 1
                Bereich = ReadPrivateProfileString(sPath, "General", "Bereich" & i, "")
                PruefString = PruefString & Bereich
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Fills 1-based KorrTab from keys Korr{BereichsNr}-1, -2, ... (Korr2-1 is the first point of
    ''' range 2), each holding "Wert Abweichung", and stops at the first empty key.
    ''' </summary>
    Private Sub FillKorrTabelle(ByRef BereichsNr As Short, ByRef KorrTab() As TKorrekturwert, ByRef sDevice As String, ByRef PruefString As String)
        Dim Wertepaar As String, iCnt As Short, aryWert() As String
        Dim sPath As String = DataDir & "\" & sDevice & ".ini"

        iCnt = 1
        If File.Exists(sPath) Then
            Wertepaar = ReadPrivateProfileString(sPath, "General", "Korr" & BereichsNr & "-" & iCnt, "")
            PruefString = PruefString & Wertepaar
            Do While Wertepaar > ""
                aryWert = Split(Wertepaar, " ")
                ReDim Preserve KorrTab(iCnt)
                KorrTab(iCnt).Wert = ConvertDecimalSeparator(aryWert(0))
                KorrTab(iCnt).Abweichung = ConvertDecimalSeparator(aryWert(1))
                iCnt = iCnt + 1
                Wertepaar = ReadPrivateProfileString(sPath, "General", "Korr" & BereichsNr & "-" & iCnt, "")
                PruefString = PruefString & Wertepaar
            Loop
        End If
    End Sub
    ''' <summary>
    ''' Fills cb with "Manuell" (ItemData 0) plus each device*.ini in DataDir that has a Name and
    ''' General NormalN = 1 for the given index. It selects the file named by [Zuordnung] NormalN in
    ''' the VC ini, such as "device3"; otherwise "Manuell" stays selected.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)>
    Sub FillNormale(ByRef NormaleIndex As Short, ByRef cb As ComboBox) ' Nutzt die iniDatei 
        Dim i As Short  ' und gibt die definierten und zugelassenen Normale in die
        Dim File As String
        Dim NormString As String
        Dim IniPath As String
        Dim NormCheck As Boolean

        cb.DisplayMember = "DisplayString"
        cb.ValueMember = "ItemData"
        cb.Items.Add(New ComboItem(FLanguageUtils.GetItem("gcManual", "Manuell", ""), 0))
        cb.SelectedIndex = 0

        ' Dir keeps its own enumeration state: Dir() at the end of the loop returns the next
        ' match, and "" when there are no more.
        File = Dir(DataDir & "\device*.ini")
        NormString = ReadPrivateProfileString(GetVCIniFile(), "Zuordnung", "Normal" & NormaleIndex, "")

        Do While File <> ""
            Dim sConfigPath As String = Path.Combine(DataDir, File)
            Dim filePath As String = DataDir & "\" & File
            Dim devName As String = ReadPrivateProfileString(filePath, "General", "Name", "")
            Dim importDeviceType As String = IniFileUtils.ReadConfigString(sConfigPath, "General", "Devicetype", "0", True)
            IniPath = DataDir & "\" & File
            NormCheck = ReadPrivateProfileString(IniPath, "General", "Normal" & NormaleIndex, "") = "1"
            'device0.ini -> Id 0
            'devicebeamexmc5_0.ini
            'devicebeamexmc6_6.ini
            If devName > "" And NormCheck Then
                ' Only files named "device" & number are offered, as frmDeviceSelect lists them.
                Dim ShowDevice As Boolean = IsNumeric(Mid(File, 7, InStr(File, ".") - 7))

                ' Devicetype 7 entries are shown only when GetBeamexMC6 finds a connected device
                ' whose "Name (SerNo)" equals the file's Name, so SearchBeamexMC6Devices must have
                ' run first.
                Select Case importDeviceType
                    Case "7"
                        Dim mc6 = GetBeamexMC6(devName)
                        If mc6 Is Nothing Then
                            ShowDevice = False
                        End If
                End Select

                If ShowDevice Then
                    ' ItemData is the number between "device" and the first dot: for
                    ' "device12.ini", InStr finds the dot at 9, and Mid(File, 7, 2) gives "12".
                    cb.Items.Add(New ComboItem(devName, CShort(Mid(File, 7, InStr(File, ".") - 7)))) 'Merkt sich die Datei mit
                    ' Compares the file name without its extension with NormString.
                    If Mid(File, 1, InStr(File, ".") - 1) = NormString Then '     Dateinummer als Itemdata und
                        cb.SelectedIndex = cb.Items.Count - 1
                    End If
                End If
            End If
            File = Dir()
        Loop
    End Sub

    ''' <summary>
    ''' Adapts the decimal separator, blanks every character that is not a digit, sign or locale
    ''' decimal separator, then converts the rest to Result. sValue is ByRef, so the caller gets the
    ''' cleaned string. With a comma locale, "12.5 bar" becomes "12,5    " and Result is 12.5.
    ''' Returns False when the conversion raises an error.
    ''' </summary>
    Function ConvertValue(ByRef sValue As String, ByRef Result As Single) As Boolean
        Dim iValue As Short

        sValue = ConvertDecimalSeparator(sValue)
        For iValue = 1 To Len(sValue)
            If Mid(sValue, iValue, 1) <> "+" And Mid(sValue, iValue, 1) <> "-" And
                Mid(sValue, iValue, 1) <> LocaleString(LocaleStringConstants.locDecimal) Then
                If Mid(sValue, iValue, 1) < "0" Or Mid(sValue, iValue, 1) > "9" Then
                    ' The Mid statement replaces just one character here, so the string keeps its
                    ' length.
                    Mid(sValue, iValue) = " "
                End If
            End If
        Next

        On Error Resume Next
        Result = sValue
        Return Err.Number = 0
    End Function

    ''' <summary>
    ''' Finds the first range from index 1 that contains value and has the given Normal, then
    ''' subtracts the deviation from its correction table. CorrectedValue keeps value when nothing
    ''' is corrected. Any error during the search, such as unfilled arrays, jumps to
    ''' NoCorrectionFound and returns False.
    ''' </summary>
    Function CorrectValue(ByRef value As Single, ByRef Bereiche() As TRange, ByRef Normal As Short, ByRef CorrectedValue As Single) As Boolean
        Dim i As Short, j As Short, Found As Boolean,
            Erg As Single, Vorgabe As Single, NeuAbw As Single
        Dim GradErg As Single, StueckErg As Single

        CorrectValue = False
        CorrectedValue = value
        Found = False : j = 1

        Do
            On Error GoTo NoCorrectionFound
            If (value >= Bereiche(j).Von) And
                (value <= Bereiche(j).Bis) And
                (Bereiche(j).Normal = Normal) Then  'Bereich ist gefunden
                Found = True
                ' Aligns units with the table: standard 1 with "bar" divides by 1000, and standard
                ' 2 with "mbar" multiplies by 1000; the reverse is applied at the end. value is
                ' ByRef, so the caller's variable holds the scaled number afterwards.
                If Normal = 1 And Bereiche(j).Einheit = "bar" Then value = value / 1000
                If Normal = 2 And Bereiche(j).Einheit = "mbar" Then value = value * 1000
                i = 0
                ' Stops at the first point whose Wert is above value, or at the last point.
                Do
                    i = i + 1
                Loop Until (Bereiche(j).KorrTab(i).Wert > value) Or (i = UBound(Bereiche(j).KorrTab))
                On Error GoTo 0

                ' At the first point, or above the last point, that point's deviation is used as
                ' it is; otherwise it is interpolated. Example: points (0; 0.1) and (10; 0.3) with
                ' value 5 give i = 2, StueckErg = 0.5 and NeuAbw = 0.1 + 0.2 × 0.5 = 0.2, so
                ' CorrectedValue is 4.8.
                If i = 1 Or Bereiche(j).KorrTab(i).Wert <= value Then 'Abweichung einsetzen
                    NeuAbw = Bereiche(j).KorrTab(i).Abweichung
                Else
                    GradErg = Bereiche(j).KorrTab(i).Wert - Bereiche(j).KorrTab(i - 1).Wert
                    StueckErg = (value - Bereiche(j).KorrTab(i - 1).Wert) / GradErg
                    Erg = Bereiche(j).KorrTab(i).Abweichung - Bereiche(j).KorrTab(i - 1).Abweichung
                    NeuAbw = Bereiche(j).KorrTab(i - 1).Abweichung + Erg * StueckErg
                End If

                CorrectedValue = value - NeuAbw
                If Normal = 1 And Bereiche(j).Einheit = "bar" Then CorrectedValue = CorrectedValue * 1000
                If Normal = 2 And Bereiche(j).Einheit = "mbar" Then CorrectedValue = CorrectedValue / 1000
                CorrectValue = True
            Else : j = j + 1
            End If
        Loop Until (Found) Or (j > UBound(Bereiche))

        ' No range matched, so the user decides whether the uncorrected value may be used; Yes
        ' returns True with CorrectedValue equal to value.
        If j > UBound(Bereiche) Then
            CorrectValue = MsgBox(FLanguageUtils.GetItem(3963, "Kein Wertebereich zur Korrektur gefunden!", "") + vbCr +
                   FLanguageUtils.GetItem(4293, "Wert trotzdem verwenden?", ""), vbYesNo) = vbYes
        End If
        Exit Function

' Reached only through the error handler; the function then returns False.
NoCorrectionFound:
    End Function


    ''' <summary>
    ''' Queries connected MC6 devices only when the cache is empty or bDoReload is True; otherwise
    ''' FMC6Devices stays as it is.
    ''' </summary>
    Sub SearchBeamexMC6Devices(bDoReload As Boolean)
        If Not IsBeamexMC6Supported() Then
            Exit Sub
        End If

        If FMC6Devices Is Nothing OrElse bDoReload = True Then
            FMC6Devices = ZenriTec.BeamexDeviceUtils.GetConnectedDevices(False)

            For Each deviceItem In FMC6Devices
                Dim sInfo As String = deviceItem.FDeviceInfo
            Next
        End If
    End Sub

    ''' <summary>
    ''' Searches the cached list linearly by the name format of GetBeamexDeviceName; returns Nothing
    ''' when there is no cache or no match.
    ''' </summary>
    Function GetBeamexMC6(sDevName As String) As ZenriTec.BeamexDevice
        If FMC6Devices IsNot Nothing Then
            For Each deviceItem In FMC6Devices
                If GetBeamexDeviceName(deviceItem) = sDevName Then
                    Return deviceItem
                End If
            Next
        End If

        Return Nothing
    End Function

    Function GetBeamexDeviceName(pDevice As ZenriTec.BeamexDevice) As String
        If pDevice Is Nothing Then
            Return "-?-"
        End If

        ' Trims null padding from the device name: "MC6" followed by nulls, with serial 1234,
        ' gives "MC6 (1234)".
        Return String.Format("{0} ({1})", pDevice.FDeviceName.Trim(ControlChars.NullChar), pDevice.FSerNo)
    End Function

    Private Function IsBeamexMC6Supported() As Boolean
        Return True
    End Function

End Module
