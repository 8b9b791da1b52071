''' <summary>
''' Reads a device over a serial connection through modal frmIECCom dialogs, each run for one
''' telegram number, and exposes the received values by name through the _CBaseKomm interface. The
''' constructor builds DELs, a table of field descriptions that say where each value sits in a
''' telegram: a pattern and token index for ordinary reads, or a DEA code for telegram 21. Read
''' passes the received buffer to FillFields, which stores text values in DELs, and DataItem later
''' looks them up and converts FLOAT fields to numbers. MyCancel, MyBCC, MyKennung and MyKennung5
''' carry the outcome of the last dialog to callers. DEVICETYPE depends on ReadKennung having run
''' first.
''' </summary>
Friend Class CIECKomm
    Implements _CBaseKomm
    ''' <summary>
    ''' Serial connection handed to both dialogs of Read before they are shown.
    ''' </summary>
    Public WithEvents MyComm As MySerialCom

    Public ReadNormal As Boolean

    Dim MyCancel As Boolean
    Dim MyTransactionActive As Boolean

    Dim MyBCC As Boolean
    Dim MyFactoryNumber As String

    ''' <summary>
    ''' Field descriptions built by the constructor. Entry 0 is left unnamed by ReDim DELs(0), so
    ''' the first description sits at index 1. Each entry also holds the last text value FillFields
    ''' stored for it.
    ''' </summary>
    Dim DELs() As TFieldDescription

    Dim STX As String

    ''' <summary>
    ''' True while the current Read was asked for telegram 21. FillFields then locates values by DEA
    ''' code instead of by pattern and token.
    ''' </summary>
    Dim Modus21 As Boolean
    ''' <summary>
    ''' NoMessage suppresses the BCC error box of Read and is handed to its dialogs. NoShow moves
    ''' each dialog to Left = -3333.
    ''' </summary>
    Public NoMessage As Boolean
    Public NoShow As Boolean
    ''' <summary>
    ''' Raw buffer of the last telegram Read received. A cancelled main dialog leaves the buffer
    ''' from the telegram 05 pre-read, if that pre-read ran.
    ''' </summary>
    Public OrigTel As String

    Dim MyFirmware As String
    ''' <summary>
    ''' Three and five characters taken after the "/FTL" marker. MyKennung is set by Read and
    ''' ReadKennung, MyKennung5 only by ReadKennung.
    ''' </summary>
    Dim MyKennung As String
    Dim MyKennung5 As String

    ''' <summary>
    ''' True after the last completed main Read passed its BCC check. A cancelled dialog leaves the
    ''' previous value in place.
    ''' </summary>
    Private ReadOnly Property BCC() As Boolean Implements _CBaseKomm.BCC
        Get
            BCC = MyBCC
        End Get
    End Property

    Private ReadOnly Property Cancel() As Boolean Implements _CBaseKomm.Cancel
        Get
            Cancel = MyCancel
        End Get
    End Property

    Private ReadOnly Property transactionActive() As Boolean Implements _CBaseKomm.transactionActive
        Get
            transactionActive = MyTransactionActive
        End Get
    End Property


#Region " Read / Fetch "

    ''' <summary>
    ''' Returns the text between "DEA(" and the next ")" plus line break, where "DEA(" must start a
    ''' line, or Nothing if the code is absent. Example: in "x" &amp; CRLF &amp; "abc(12.5)" &amp;
    ''' CRLF with DEA "abc", Start is six characters long and is found at 2, so Pos1 is 8, Pos2 is
    ''' 12 and Mid returns "12.5".
    ''' </summary>
    Private Function GetDEAValue(ByRef Data As String, ByVal DEA As String) As String
        Dim Start As String, Pos1 As Integer
        Dim ReturnValue As String

        Start = vbCrLf & DEA & "("
        Pos1 = InStr(Data, Start) + Len(Start)
        ' A miss gives InStr 0, so Pos1 equals Len(Start) and the test fails. A match at the very
        ' first character gives Pos1 = Len(Start) + 1, so it is treated as a miss too.
        If Pos1 > Len(Start) + 1 Then
            Dim Pos2 As Integer
            ' Without a closing ")" and line break after Pos1, Pos2 is 0 and Mid gets a negative
            ' length, which raises an exception.
            Pos2 = InStr(Pos1, Data, ")" & vbCrLf)
            ReturnValue = Mid(Data, Pos1, Pos2 - Pos1)
        End If

        GetDEAValue = ReturnValue

    End Function

    ''' <summary>
    ''' Answers a lookup by field name. A few names return fixed values. The rest are searched in
    ''' DELs by case-insensitive name, and the first match wins. A name with no entry yields
    ''' Nothing.
    ''' </summary>
    Private ReadOnly Property DataItem(ByVal Name As String) As Object Implements _CBaseKomm.Item
        Get
            Dim ReturnValue As Object
            If Name = "PSENSID" Then
                Debug.Print("haha")
            End If
            ReturnValue = Nothing

            ' TRANGE and PRANGE match regardless of case. IMPULSIONVALUEVB, DEVICETYPE and the
            ' temperature names below must be upper case.
            If UCase(Name) = UCase("TRANGE") Then
                ReturnValue = 5
            ElseIf UCase(Name) = UCase("PRANGE") Then
                ReturnValue = 8
            ElseIf Name = "IMPULSIONVALUEVB" Then
                ReturnValue = -1
            ElseIf Name = "DEVICETYPE" Then
                ' MyKennung5 is set only by ReadKennung, so before that call DEVICETYPE answers
                ' -2.
                If MyKennung5 = "KMU-C" Then
                    ReturnValue = 2
                Else
                    ReturnValue = -2
                End If
            Else
                Dim i As Short
                For i = 0 To UBound(DELs)
                    If UCase(DELs(i).Name) = UCase(Name) Then
                        If Not IsNothing(DELs(i).Value) Then
                            ' FLOAT entries come back as Double: empty text gives 0, otherwise
                            ' CDbl parses the stored text.
                            If DELs(i).DataType = "FLOAT" Then
                                If DELs(i).Value = "" Then
                                    ReturnValue = 0
                                Else
                                    ReturnValue = CDbl(DELs(i).Value)
                                    ' Only the exact upper-case names are converted, so
                                    ' "temperature" finds the same entry but returns it
                                    ' unconverted. TEMPERATURE goes through GetCelsius, TMIN and
                                    ' TMAX through GetKelvin.
                                    If Name = "TEMPERATURE" Then
                                        ReturnValue = TempUtils.GetCelsius(ReturnValue)
                                    ElseIf Name = "TMIN" Or Name = "TMAX" Then
                                        ReturnValue = TempUtils.GetKelvin(ReturnValue)
                                    End If
                                End If
                            Else
                                ReturnValue = DELs(i).Value
                            End If
                        Else
                            ' An entry never filled still answers with a typed default: 0 for
                            ' FLOAT, an empty string otherwise.
                            If DELs(i).DataType = "FLOAT" Then
                                ReturnValue = 0
                            Else
                                ReturnValue = ""
                            End If
                        End If
                        Exit For
                    End If
                Next

            End If

            DataItem = ReturnValue
        End Get
    End Property

    Private ReadOnly Property Kennung() As String Implements _CBaseKomm.Kennung
        Get
            Kennung = MyKennung
        End Get
    End Property

    Private ReadOnly Property Kennung5() As String Implements _CBaseKomm.Kennung5
        Get
            Kennung5 = MyKennung5
        End Get
    End Property

    ''' <summary>
    ''' With no TelNr, reads telegram 05 in a separate dialog and fills the fields from it when its
    ''' BCC is correct, then reads telegram 07. A given TelNr is sent directly, without the 05 step.
    ''' The main reply is filled into DELs only when its BCC is correct.
    ''' </summary>
    Private Sub CBaseKomm_Read(Optional ByRef TelNr As String = "") Implements _CBaseKomm.Read

        ' Reported through transactionActive while the dialogs run and cleared after both are
        ' closed.
        MyTransactionActive = True

        Dim frm As New frmIECCom
        Try

        'ACHTUNG: Dem Originaltreiber wurde scheinbar das FALLBACK_BCC case beim Kennungslesen nicht mitgegeben,
        '         Der Grund ist wohl der, dass manchmal der BCC Wert 0x5e statt 0x1c übertragen wurde.
        'Damit die neue DLL verifiziert werden konnte, haben wir das so eingebaut, dass immer zuerst die Kennung
        'abgefragt wird und dann einzeln die Werte, damit das BCC Handling OK ist

        frm.ReadNormal = ReadNormal
        frm.myComm = MyComm
        gVCPCState.VCCode.fIECfix = True

        MyCancel = False

        ' Must be set before either FillFields call below, since it decides how fields are located
        ' in the reply.
        Modus21 = (TelNr = "21")
        If TelNr = "" Then

            frm.TelNr = "07"

            ' Kennung lesen
            Dim frm05 As New frmIECCom
            frm05.myComm = MyComm
            frm05.TelNr = "05"
            frm05.ReadNormal = ReadNormal
            If NoMessage Then frm05.NoMessage = True
            ' The dialog still runs modally, just placed far to the left of the visible screen
            ' area.
            If NoShow Then frm05.Left = -3333
            Try
            ' A dialog whose Cancel is already set is not shown, and its result is handled as
            ' cancelled.
            If Not frm05.Cancel Then
                frm05.ShowDialog()

            End If
            ' Stored even when the 05 dialog was cancelled. The main dialog overwrites OrigTel
            ' only if it is not cancelled.
            OrigTel = frm05.ReceiveBuf

            If Not frm05.Cancel Then
                ' A BCC failure here only skips filling. Unlike the main read, it sets neither
                ' MyCancel nor a message.
                If frm05.BCCOK Then
                    FillFields(OrigTel)
                End If

            End If

            Finally
                frm05.Close()
                frm05.Dispose()
            End Try

        Else

            frm.TelNr = TelNr

        End If

        If NoMessage Then frm.NoMessage = True
        If NoShow Then frm.Left = -3333

        If Not frm.Cancel Then
            frm.ShowDialog()
        End If

        If Not frm.Cancel Then
            OrigTel = frm.ReceiveBuf
            ' A pattern or DEA field missing from this reply keeps the value from the 05 pre-read.
            ' FIRMWARE is taken again from every reply.
            If frm.BCCOK Then
                FillFields(OrigTel)
                MyBCC = True

                ' Takes three characters starting five after "/FTL", skipping the marker and the
                ' character after it. For example, "/FTL5ABC" gives "ABC". Without the marker
                ' InStr is 0 and the copy starts at character 5.
                MyKennung = Mid(frm.ReceiveBuf, InStr(frm.ReceiveBuf, "/FTL") + 5, 3)

            Else
                ' A failed BCC is reported as a cancel, so callers checking Cancel see the reply
                ' as unusable, though OrigTel still holds it.
                MyBCC = False
                MyCancel = True

                If Not NoMessage Then MsgBox(FLanguageUtils.GetItem("BCC_ERR", "BCC-Fehler! ", "") & FLanguageUtils.GetItem(4324, "Bitte überprüfen Sie die Verbindung und die Kommunikationseinstellungen.", ""))
            End If
        Else
            MyCancel = True
        End If

        Finally
            frm.Close()
            frm.Dispose()
        End Try

        MyTransactionActive = False

    End Sub

    ''' <summary>
    ''' Identical to Read with the same telegram number.
    ''' </summary>
    Private Sub Fetch(Optional ByRef TelNr As String = "") Implements _CBaseKomm.Fetch
        CBaseKomm_Read(TelNr)
    End Sub

    ''' <summary>
    ''' Stores values from telegram Tel into DELs according to each description. FIRMWARE is the
    ''' text after "/FTL" and the character that follows it, up to the first line break. In mode 21
    ''' values come from DEA codes; otherwise each field with a pattern takes its selected token,
    ''' trimmed. A missing entry leaves the stored value unchanged, so values persist across reads.
    ''' </summary>
    Public Sub FillFields(ByRef Tel As String)

        Dim i As Short
        Dim Firmware As String

        For i = 0 To UBound(DELs)
            If DELs(i).Name = "FIRMWARE" Then
                ' If no line break follows, InStr returns 0 and Mid gets a length of -1, which
                ' raises an exception.
                Firmware = Mid(Tel, InStr(Tel, "/FTL") + 5)
                DELs(i).Value = Mid(Firmware, 1, InStr(Firmware, vbCrLf) - 1)
            Else
                If Modus21 Then
                    ' In mode 21 a field is filled whenever its DEA code is in the telegram; a
                    ' field whose code is missing keeps the value it already had.
                    If Not IsNothing(GetDEAValue(Tel, DELs(i).DEA)) Then
                        DELs(i).Value = GetDEAValue(Tel, DELs(i).DEA)
                    End If
                ElseIf DELs(i).Name = "DISTURBATIONSTATE" Then
                    DELs(i).Value = Mid(Tel, InStr(Tel, STX) + 3, 3)
                Else
                    ' GetToken returns Nothing when the pattern line is absent or Position exceeds
                    ' the token count; only then is the old value kept. Fields with an empty
                    ' pattern are skipped.
                    If DELs(i).Pattern > "" AndAlso Not IsNothing(GetToken(Tel, DELs(i).Pattern, DELs(i).TokenNr)) Then
                        DELs(i).Value = Trim(GetToken(Tel, DELs(i).Pattern, DELs(i).TokenNr))
                    End If
                End If

                'Nachkommastellenpunkt - Abfrage
                If DELs(i).DataType = "FLOAT" Then
                    ' Runs for every FLOAT entry on every call, including values not updated in
                    ' this pass.
                    DELs(i).Value = ConvertDecimalSeparator(DELs(i).Value)
                End If

            End If

        Next

    End Sub

    'Function zur Extraktion von Werten aus einem String (struktur)

    Private Function GetToken(ByRef Data As String, ByVal Pattern As String, Optional ByRef Position As Integer = 0) As String
        ' Finds the line starting with Pattern, skips Pattern plus one more character, and takes
        ' the text up to ")" and a line break. Position 0 returns that text whole; Position n
        ' returns the nth semicolon-separated token. Example: for CRLF & "0.2.(12345;2010)" &
        ' CRLF, Position 1 gives "12345" and 2 gives "2010".
        Pattern = vbCrLf & Pattern
        ' Pos1 and Pos2 are Short, so a match beyond character 32767 of Data overflows on
        ' assignment.
        Dim Pos1, Pos2, i As Short
        Dim Temp As String
        Pos1 = InStr(Data, Pattern) + Len(Pattern) + 1  'Somewhere in there!

        ' A miss gives InStr 0 and Pos1 = Len(Pattern) + 1, which fails the test, so the result is
        ' Nothing. A match at the first character of Data is rejected the same way.
        If Pos1 > Len(Pattern) + 1 Then
            Pos2 = InStr(Pos1, Data, ")" & vbCrLf)
            Temp = Mid(Data, Pos1, Pos2 - Pos1)

            'Position lässt auf die wievielte stelle schließen
            If Not IsNothing(Position) Then
                If Position Then
                    ' Moves past Position - 1 semicolons, so the count is 1-based: for "A;B;C",
                    ' Position 2 leaves "B;C" and returns "B". When Position exceeds the number of
                    ' tokens, the token is Nothing.
                    For i = 1 To Position - 1
                        If InStr(Temp, ";") = 0 Then Return Nothing
                        Temp = Mid(Temp, InStr(Temp, ";") + 1)
                    Next
                    ' The last token has no trailing semicolon, so the remainder is returned
                    ' whole.
                    If InStr(Temp, ";") > 0 Then
                        GetToken = Left(Temp, InStr(Temp, ";") - 1)
                    Else
                        GetToken = Temp
                    End If
                Else
                    GetToken = Temp
                End If
            Else
                GetToken = Temp
            End If

        Else
            GetToken = Nothing
        End If
    End Function

#End Region

#Region " Kommando Routinen "

    ''' <summary>
    ''' Registers every field through AddDescription. Pattern names the telegram line and TokenNr
    ''' the semicolon token in it, with 0 meaning the whole bracket content. The optional last
    ''' argument is the DEA code FillFields uses in mode 21; entries without one get an empty code.
    ''' </summary>
    Private Sub SetFieldList()

        Dim Name As String
        Dim DataType As String
        Dim Pattern As String
        Dim TokenNr As Short

        ' FIRMWARE has no pattern; FillFields takes it from the "/FTL" line instead.
        Name = "FIRMWARE"
        DataType = "STRING"
        Pattern = ""
        TokenNr = 0
        AddDescription(Name, DataType, Pattern, TokenNr, "abe")


        ' FACTORYNUMBER and FACTORYYEAR read tokens 1 and 2 of the same 0.2. line.
        Name = "FACTORYNUMBER"
        DataType = "STRING"
        Pattern = "0.2."
        TokenNr = 1
        AddDescription(Name, DataType, Pattern, TokenNr, "abc")

        Name = "CUSTOMERCODE"
        DataType = "STRING"
        Pattern = "0.1."
        TokenNr = 0
        AddDescription(Name, DataType, Pattern, TokenNr, "zaa")


        Name = "MEASUREPLACE"
        DataType = "STRING"
        Pattern = "0.0."
        TokenNr = 0
        AddDescription(Name, DataType, Pattern, TokenNr, "ada")

        Name = "FACTORYYEAR"
        DataType = "STRING"
        Pattern = "0.2."
        TokenNr = 2
        AddDescription(Name, DataType, Pattern, TokenNr, "abd")

        Name = "PSENSID"
        DataType = "STRING"
        Pattern = "0.6.1"
        TokenNr = 1
        AddDescription(Name, DataType, Pattern, TokenNr, "zjbb") ' P-Sensor Bezug
        Name = "PMIN"
        DataType = "FLOAT"
        Pattern = "0.6.1"
        TokenNr = 2
        AddDescription(Name, DataType, Pattern, TokenNr, "zjbd") 'p-Sensor-Min
        Name = "PMAX"
        DataType = "FLOAT"
        Pattern = "0.6.1"
        TokenNr = 3
        AddDescription(Name, DataType, Pattern, TokenNr, "zjbc") 'p-Sensor-Max

        Name = "TSENSID"
        DataType = "STRING"
        Pattern = "0.6.2"
        TokenNr = 1
        AddDescription(Name, DataType, Pattern, TokenNr, "zjcb") ' T-Sensor Bezug

        Name = "TMIN"
        DataType = "FLOAT"
        Pattern = "0.6.2"
        TokenNr = 2
        AddDescription(Name, DataType, Pattern, TokenNr, "zjcd") 't-Sensor-Min
        Name = "TMAX"
        DataType = "FLOAT"
        Pattern = "0.6.2"
        TokenNr = 3
        AddDescription(Name, DataType, Pattern, TokenNr, "zjcc") 't-Sensor-Max

        ' Token 0 takes the whole bracket content of each of these lines.
        Name = "VB"
        DataType = "FLOAT"
        Pattern = "7.10.1"
        TokenNr = 0
        AddDescription(Name, DataType, Pattern, TokenNr, "zfbb") '7.10.1 VALUVB
        Name = "VN"
        DataType = "FLOAT"
        Pattern = "7.10.2"
        TokenNr = 0
        AddDescription(Name, DataType, Pattern, TokenNr, "zfba") '7.10.2 VALUVN
        Name = "PRESSURE"
        DataType = "FLOAT"
        Pattern = "7.10.5"
        TokenNr = 0
        AddDescription(Name, DataType, Pattern, TokenNr, "zfca") '7.10.5 VALUPACT
        Name = "TEMPERATURE"
        DataType = "FLOAT"
        Pattern = "7.10.6"
        TokenNr = 0
        AddDescription(Name, DataType, Pattern, TokenNr, "zfcb") '7.10.6 VALUTAC

        Name = "KVALUE"
        DataType = "FLOAT"
        Pattern = "7.10.7"
        TokenNr = 1
        AddDescription(Name, DataType, Pattern, TokenNr) '7.10.7 VALUKDREH
        Name = "PNORM"
        DataType = "FLOAT"
        Pattern = "7.10.7"
        TokenNr = 6
        AddDescription(Name, DataType, Pattern, TokenNr) '7.10.7
        Name = "TNORM"
        DataType = "FLOAT"
        Pattern = "7.10.7"
        TokenNr = 7
        AddDescription(Name, DataType, Pattern, TokenNr) '7.10.7
        Name = "KCALC"
        DataType = "INTEGER"
        Pattern = "7.10.7"
        TokenNr = 9
        AddDescription(Name, DataType, Pattern, TokenNr, "zjac") '7.10.7 Calculator k-Value

        Name = "ZVALUE"
        DataType = "FLOAT"
        Pattern = "7.10.8"
        TokenNr = 0
        AddDescription(Name, DataType, Pattern, TokenNr, "zfcc") '7.10.8

        Name = "ENERGY"
        DataType = "FLOAT"
        Pattern = "7.10.10"
        TokenNr = 0
        AddDescription(Name, DataType, Pattern, TokenNr) '7.10.10 Arbeitsmesswert
        Name = "ENERGYST"
        DataType = "FLOAT"
        Pattern = "7.10.11"
        TokenNr = 0
        AddDescription(Name, DataType, Pattern, TokenNr) '7.10.11 Arbeitszählwerk
        Name = "HEATINGVALUE"
        DataType = "FLOAT"
        Pattern = "7.10.12"
        TokenNr = 0
        AddDescription(Name, DataType, Pattern, TokenNr) '7.10.12 Brennwertmessung

        Name = "HON"
        DataType = "FLOAT"
        Pattern = "7.10.27"
        TokenNr = 1
        AddDescription(Name, DataType, Pattern, TokenNr, "zjha") '7.10.27   1 Heizwert Hs
        Name = "RHON"
        DataType = "FLOAT"
        Pattern = "7.10.27"
        TokenNr = 2
        AddDescription(Name, DataType, Pattern, TokenNr, "zjhb") '7.10.27   2 Relative Dichte / Rohdichte
        Name = "CO2"
        DataType = "FLOAT"
        Pattern = "7.10.27"
        TokenNr = 3
        AddDescription(Name, DataType, Pattern, TokenNr, "zjhc") '7.10.27   3 CO2
        Name = "H2"
        DataType = "FLOAT"
        Pattern = "7.10.27"
        TokenNr = 4
        AddDescription(Name, DataType, Pattern, TokenNr, "zjhd") '7.10.27   4 H2
        Name = "METHANE"
        DataType = "FLOAT"
        Pattern = "7.10.28"
        TokenNr = 1
        AddDescription(Name, DataType, Pattern, TokenNr, "zjia") '7.10.28   1 CH4 Methan
        Name = "NITROGEN"
        DataType = "FLOAT"
        Pattern = "7.10.28"
        TokenNr = 2
        AddDescription(Name, DataType, Pattern, TokenNr, "zjib") '7.10.28   2 N2  Stickstoff
        Name = "AGACO2"
        DataType = "FLOAT"
        Pattern = "7.10.28"
        TokenNr = 3
        AddDescription(Name, DataType, Pattern, TokenNr, "zjic") '7.10.28   3 CO2 
        Name = "ETHANE"
        DataType = "FLOAT"
        Pattern = "7.10.28"
        TokenNr = 4
        AddDescription(Name, DataType, Pattern, TokenNr, "zjid") '7.10.28   4 C2H6 Ethan
        Name = "PROPANE"
        DataType = "FLOAT"
        Pattern = "7.10.28"
        TokenNr = 5
        AddDescription(Name, DataType, Pattern, TokenNr, "zjie") '7.10.28   5 C3H8 Propan
        Name = "WATER"
        DataType = "FLOAT"
        Pattern = "7.10.28"
        TokenNr = 6
        AddDescription(Name, DataType, Pattern, TokenNr, "zjif") '7.10.28   6 H2O Wasser
        Name = "HYDROGENSULFIDE"
        DataType = "FLOAT"
        Pattern = "7.10.28"
        TokenNr = 7
        AddDescription(Name, DataType, Pattern, TokenNr, "zjig") '7.10.28   7 H2S Schwefelwasserstoff
        Name = "HYDROGEN"
        DataType = "FLOAT"
        Pattern = "7.10.28"
        TokenNr = 8
        AddDescription(Name, DataType, Pattern, TokenNr, "zjih") '7.10.28   8 H2  Wasserstoff
        Name = "CO"
        DataType = "FLOAT"
        Pattern = "7.10.28"
        TokenNr = 9
        AddDescription(Name, DataType, Pattern, TokenNr, "zjii") '7.10.28   9 CO
        Name = "OXYGEN"
        DataType = "FLOAT"
        Pattern = "7.10.28"
        TokenNr = 10
        AddDescription(Name, DataType, Pattern, TokenNr, "zjij") '7.10.28  10 O2  Oxygen / Sauerstoff
        Name = "ISOBUTANE"
        DataType = "FLOAT"
        Pattern = "7.10.28"
        TokenNr = 11
        AddDescription(Name, DataType, Pattern, TokenNr, "zjik") '7.10.28  11 iC4H10 iso-Butan
        Name = "NBUTANE"
        DataType = "FLOAT"
        Pattern = "7.10.28"
        TokenNr = 12
        AddDescription(Name, DataType, Pattern, TokenNr, "zjil") '7.10.28  12 nC4H10 n-Butan
        Name = "ISOPENTANE"
        DataType = "FLOAT"
        Pattern = "7.10.28"
        TokenNr = 13
        AddDescription(Name, DataType, Pattern, TokenNr, "zjim") '7.10.28  13 iC5H12 iso-Pentan
        Name = "NPENTANE"
        DataType = "FLOAT"
        Pattern = "7.10.28"
        TokenNr = 14
        AddDescription(Name, DataType, Pattern, TokenNr, "zjin") '7.10.28  14 nC5H12 n-Pantan
        Name = "NHEXANE"
        DataType = "FLOAT"
        Pattern = "7.10.28"
        TokenNr = 15
        AddDescription(Name, DataType, Pattern, TokenNr, "zjio") '7.10.28  15 nC6H14  n-Hexan
        Name = "NHEPTANE"
        DataType = "FLOAT"
        Pattern = "7.10.28"
        TokenNr = 16
        AddDescription(Name, DataType, Pattern, TokenNr, "zjip") '7.10.28  16 nC7H16  n-Heptan
        Name = "NOKTANE"
        DataType = "FLOAT"
        Pattern = "7.10.28"
        TokenNr = 17
        AddDescription(Name, DataType, Pattern, TokenNr, "zjiq") '7.10.28  17 nC8H18  n-Oktan
        Name = "NNONANE"
        DataType = "FLOAT"
        Pattern = "7.10.28"
        TokenNr = 18
        AddDescription(Name, DataType, Pattern, TokenNr, "zjir") '7.10.28  18 nC9H20  n-Nonan
        Name = "NDECANE"
        DataType = "FLOAT"
        Pattern = "7.10.28"
        TokenNr = 19
        AddDescription(Name, DataType, Pattern, TokenNr, "zjis") '7.10.28  19 nC10H22 n-Dekan
        Name = "HELIUM"
        DataType = "FLOAT"
        Pattern = "7.10.28"
        TokenNr = 20
        AddDescription(Name, DataType, Pattern, TokenNr, "zjit") '7.10.28  20 He    Helium
        Name = "ARGON"
        DataType = "FLOAT"
        Pattern = "7.10.28"
        TokenNr = 21
        AddDescription(Name, DataType, Pattern, TokenNr, "zjiu") '7.10.28  21 Ar    Argon

    End Sub

    ''' <summary>
    ''' Appends one description by growing DELs with ReDim Preserve, so DELs must already exist.
    ''' Value stays unset until FillFields stores one.
    ''' </summary>
    Public Sub AddDescription(ByRef Name As String, ByRef DataType As String, ByRef Pattern As String, Optional ByRef TokenNr As Short = 0, Optional ByVal DEA As String = "")
        Dim index As Short

        index = UBound(DELs) + 1
        ReDim Preserve DELs(index)
        DELs(index).Name = Name
        DELs(index).DataType = DataType
        DELs(index).Pattern = Pattern

        If IsNothing(TokenNr) Then
            DELs(index).TokenNr = 0
        Else
            DELs(index).TokenNr = TokenNr
        End If

        DELs(index).DEA = DEA
    End Sub

    ''' <summary>
    ''' Sends telegram 05 as the main dialog, so the separate 05 pre-read of Read is not done and
    ''' mode 21 is off.
    ''' </summary>
    Private Sub ReadIDData() Implements _CBaseKomm.ReadIDData
        Dim Telnr As String
        Telnr = "05"
        CBaseKomm_Read(Telnr)
    End Sub

    ''' <summary>
    ''' Reads telegram 23 and keeps three and five characters starting five after "/FTL". For
    ''' example, "/FTL5KMU-C" gives "KMU" and "KMU-C", and the latter makes DataItem report
    ''' DEVICETYPE 2. A cancel sets MyCancel and leaves both identifiers unchanged.
    ''' </summary>
    Private Sub ReadKennung() Implements _CBaseKomm.ReadKennung

        Dim frm As New frmIECCom

        MyCancel = False

        gVCPCState.VCCode.fIECfix = True

        frm.TelNr = "23"

        If NoShow Then
            frm.Left = -3333
        End If
        ' Messages are suppressed here whatever NoMessage holds.
        frm.NoMessage = True

        frm.ShowDialog()

        If Not frm.Cancel Then

            MyKennung = Mid(frm.ReceiveBuf, InStr(frm.ReceiveBuf, "/FTL") + 5, 3)
            MyKennung5 = Mid(frm.ReceiveBuf, InStr(frm.ReceiveBuf, "/FTL") + 5, 5)

        Else
            MyCancel = True
        End If

        frm.Close()

    End Sub

#End Region

    ''' <summary>
    ''' ReDim DELs(0) must come first, because AddDescription calls UBound(DELs), which fails on an
    ''' array that was never dimensioned.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ReDim DELs(0)
        SetFieldList()
    End Sub

    ''' <summary>
    ''' Asks the device for one parameter by DEA code through telegram 22 and returns the dialog's
    ''' FDEAResult. A cancel returns an empty string and sets MyCancel.
    ''' </summary>
    Public Function ReadParameter(ByVal sDEA As String) As String Implements _CBaseKomm.ReadParameter
        ReadParameter = ""
        Dim frm As New frmIECCom
        Try
            MyCancel = False

            gVCPCState.VCCode.fIECfix = True

            frm.TelNr = "22"
            frm.FDEA = sDEA

            If NoShow Then
                frm.Left = -3333
            End If
            frm.NoMessage = True

            frm.ShowDialog()

            If Not frm.Cancel Then
                ReadParameter = frm.FDEAResult
            Else
                MyCancel = True
            End If

        Finally
            frm.Close()
        End Try
    End Function
End Class
