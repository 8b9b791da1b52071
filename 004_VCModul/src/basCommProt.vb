' Builds the device job list in the shared gaJobList and decodes or encodes the values that pass
' through it, with gVCPCState holding the shared state. Every answer is read the same way: a
' three-character block code, then a payload that ends just before the last "N". Table lookups
' walk gcVCPC.DB.Firmware from gVCPCState.iIndexFirmware down to table 0, so a row in a higher
' table overrides the same row in a lower one. That index is reset by gCoReset and chosen by
' mclVCGetFirmware, so lookups made before the firmware answer is parsed search only table 0.
' CreateBatchJobList queues POWERUP, the identification reads, one write per list row and then
' POWERDOWN, and UpdateMeldlist may insert more MELDLIST reads while the list is running.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Module basCommProt

	''' <summary>
	''' These codes are compared with the first three characters of answers in GetSupposedAnswer,
	''' BlocstateOK, UpdateMeldlist and mclVCGetDecimal.
	''' </summary>
	Public Const SBLOCKOK As String = "800" 'VCModel
	Public Const SPARAMWRITTEN As String = "809" 'VCModel
	Public Const SANSWER002 As String = "820" 'VCModel

    'Structure declarations to manipulate long values.
    Public Structure TLong
		Dim value As Integer
	End Structure

	Public Structure Sing
		Dim value As Single
	End Structure

	Public Structure Bytes
		''' <summary>
		''' VBFixedArray(3) declares upper bound 3, which is four bytes, but a structure's array
		''' starts as Nothing until Initialize runs its ReDim.
		''' </summary>
		<VBFixedArray(3)> Public Ar() As Byte

		Public Sub Initialize()
			ReDim Ar(3)
		End Sub
	End Structure

    ''' <summary>
    ''' Appends the current date and time, packed by gclVCPutDateTime and ended with "NS", to the
    ''' data of the job at gVCPCState.lngCommandNumber.
    ''' </summary>
    Public Sub SyncTime()

		Dim timeZone As TimeZoneInfo = New TimeZoneInfo
		Dim sMyTime As String
		' When daylight saving is reported, one hour (1/24 day in OLE date terms) is subtracted,
		' so the device gets the time without the daylight offset.
		If timeZone.DaylightSaving Then
			'--->Daylight SaveTime (Sommerzeit)
			sMyTime = System.DateTime.FromOADate(Now.ToOADate - TimeValue("01:00:00").ToOADate)
		Else
            sMyTime = Now
		End If
		'sync mit VC 
		'--->ms warten, damit Sekunden übertragen werden können
		If Second(TimeValue(Now)) Mod 2 = 1 Then
			Kernel32.Sleep(1000)
		End If

        With gaJobList(gVCPCState.lngCommandNumber)
			' Same width 10 and fill code 48 that mclVCPutValue uses for DATETIME values.
			.sDataToSend = gaJobList(gVCPCState.lngCommandNumber).sDataToSend & gMainFillString(gclVCPutDateTime(CStr(DateValue(CDate(sMyTime))), CStr(TimeValue(CDate(sMyTime)))), 10, 10, 48, False) & "NS"
		End With

	End Sub

	''' <summary>
	''' Clears the cancel flag and all retry counters, and sets the firmware index back to 0, so
	''' later lookups search only table 0 until mclVCGetFirmware runs again.
	''' </summary>
	Public Sub gCoReset()
		gVCPCState.bCancel = False

		gVCPCState.Trys.iIDData = 0
		gVCPCState.Trys.iJobWork = 0
		gVCPCState.Trys.iPowerDown = 0
		gVCPCState.Trys.iPowerUp = 0
		gVCPCState.Trys.iBlocError = 0

		gVCPCState.iIndexFirmware = 0

	End Sub

	''' <summary>
	''' Grows gaJobList to the new count and fills only that last slot. After the Erase in
	''' CreateBatchJobList, the first command lands at index 1 and index 0 stays empty. sParameter
	''' is "AVG" only in averaging mode and is left unset otherwise.
	''' </summary>
	Public Function AddCommand(ByRef mstrFunction As String, ByRef mstrWriteOperation As String, ByRef mstrState As String) As Boolean
		gVCPCState.lngNumberOfJobCommands = gVCPCState.lngNumberOfJobCommands + 1
		ReDim Preserve gaJobList(gVCPCState.lngNumberOfJobCommands)
		gaJobList(gVCPCState.lngNumberOfJobCommands).sFunction = mstrFunction
		gaJobList(gVCPCState.lngNumberOfJobCommands).sRW = mstrWriteOperation
		gaJobList(gVCPCState.lngNumberOfJobCommands).sState = mstrState
		If gVCPCState.bAverage Then
			gaJobList(gVCPCState.lngNumberOfJobCommands).sParameter = "AVG"
		End If
	End Function

	Public Sub VCPowerDown()
		Call AddCommand("POWERDOWN", "R", "POWERDOWN")
	End Sub

	''' <summary>
	''' Queues eleven identification reads, all with state IDDATA and in this order. FIRMWARE comes
	''' first, and its answer feeds mclVCGetFirmware, which sets the table index used by later
	''' lookups.
	''' </summary>
	Public Sub VCIDDATA()
		Call AddCommand("FIRMWARE", "R", "IDDATA")
		Call AddCommand("ORDNRELOGNEW", "R", "IDDATA")
		Call AddCommand("ORDNRELOGOLD", "R", "IDDATA")
		Call AddCommand("ELOGSIZE", "R", "IDDATA")
		Call AddCommand("RIGHTS", "R", "IDDATA")
		Call AddCommand("FACTORYNUMBER", "R", "IDDATA")
		Call AddCommand("CUSTOMERCODE", "R", "IDDATA")
		Call AddCommand("MEASUREPLACE", "R", "IDDATA")
		Call AddCommand("VC2CODE", "R", "IDDATA")
        Call AddCommand("INPUTTYPEVREF", "R", "IDDATA")
        Call AddCommand("DEVICETYPE", "R", "IDDATA")
    End Sub

	''' <summary>
	''' Returns the block number of a function. Firmware tables are searched from the current index
	''' downward and rows in order, and the first match wins. Example: with index 2 and the function
	''' in tables 2 and 0, table 2's block is returned. Unknown names give "". DUMMYCOMMAND skips
	''' the tables and returns ExpertCommand.
	''' </summary>
	Public Function GetBlocNumber(ByRef sFunction As String) As String
        Dim i, j As Short
        GetBlocNumber = ""
        If sFunction = "DUMMYCOMMAND" Then
            GetBlocNumber = ExpertCommand
        Else
            For j = gVCPCState.iIndexFirmware To 0 Step -1
                For i = 0 To UBound(gcVCPC.DB.Firmware(j).Row)
                    If gcVCPC.DB.Firmware(j).Row(i).sFunction = sFunction Then
                        GetBlocNumber = gcVCPC.DB.Firmware(j).Row(i).sBlocNr
                        Exit Function
                    End If
                Next i
            Next j
        End If
	End Function

	''' <summary>
	''' Finds the function for a block number, but a match whose sRemark contains "OFF" only sets a
	''' tentative result and the search goes on. A later match without "OFF", in the same or a lower
	''' table, replaces it. If every match is marked OFF, the last one found, which is in the lowest
	''' table, is returned.
	''' </summary>
	Public Function GetFunction(ByRef sBlockNr As String) As String
        'Assign the right function to the corresponding block number
        Dim i, j As Short
        GetFunction = ""
        For j = gVCPCState.iIndexFirmware To 0 Step -1
            For i = 0 To UBound(gcVCPC.DB.Firmware(j).Row)
                If gcVCPC.DB.Firmware(j).Row(i).sBlocNr = sBlockNr Then
                    GetFunction = gcVCPC.DB.Firmware(j).Row(i).sFunction
                    If InStr(gcVCPC.DB.Firmware(j).Row(i).sRemark, "OFF") = 0 Then Exit Function
                End If
            Next i
        Next j
    End Function

    ''' <summary>
    ''' Uses the same OFF rule as GetFunction but returns sMeaning.
    ''' </summary>
    Public Function GetMeaning(ByRef sBlockNr As String) As String
        'Assign the right function to the corresponding block number
        Dim i, j As Short
        GetMeaning = ""
        For j = gVCPCState.iIndexFirmware To 0 Step -1
            For i = 0 To UBound(gcVCPC.DB.Firmware(j).Row)
                If gcVCPC.DB.Firmware(j).Row(i).sBlocNr = sBlockNr Then
                    GetMeaning = gcVCPC.DB.Firmware(j).Row(i).sMeaning
                    If InStr(gcVCPC.DB.Firmware(j).Row(i).sRemark, "OFF") = 0 Then Exit Function
                End If
            Next i
        Next j
    End Function

    ''' <summary>
    ''' Unlike GetMeaning, the first match ends the search. If that row is marked OFF, the meaning
    ''' of the next row in the same table is returned instead.
    ''' </summary>
    Public Function GetMeaningx(ByRef sBlockNr As String) As String
        'Assign the right function to the corresponding block number
        Dim i, j As Short
        GetMeaningx = ""
        For j = gVCPCState.iIndexFirmware To 0 Step -1
            For i = 0 To UBound(gcVCPC.DB.Firmware(j).Row)
                If gcVCPC.DB.Firmware(j).Row(i).sBlocNr = sBlockNr Then
                    If InStr(gcVCPC.DB.Firmware(j).Row(i).sRemark, "OFF") Then
                        GetMeaningx = gcVCPC.DB.Firmware(j).Row(i + 1).sMeaning
                    Else
                        GetMeaningx = gcVCPC.DB.Firmware(j).Row(i).sMeaning
                    End If
                    Exit Function
                End If
            Next i
        Next j
    End Function

    ''' <summary>
    ''' sFunction is ByVal, so turning DUMMYCOMMAND into the function behind ExpertCommand's block
    ''' leaves the caller's string unchanged. The first match from the highest table wins, and ""
    ''' means not found.
    ''' </summary>
    Public Function GetDataType(ByVal sFunction As String) As String
        'Return the data type of a given function
        Dim i, j As Short
        GetDataType = ""
        If sFunction = "DUMMYCOMMAND" Then sFunction = GetFunction(ExpertCommand)
        For j = gVCPCState.iIndexFirmware To 0 Step -1
            For i = 0 To UBound(gcVCPC.DB.Firmware(j).Row)
                If gcVCPC.DB.Firmware(j).Row(i).sFunction = sFunction Then
                    GetDataType = gcVCPC.DB.Firmware(j).Row(i).sDataType
                    Exit Function
                End If
            Next i
        Next j
    End Function

    ''' <summary>
    ''' A function found in no table falls back to 2000. Otherwise the first match's lTimeoutMs4800
    ''' is returned.
    ''' </summary>
    Public Function GetBlocTimeoutTime(ByRef sFunction As String) As Integer
        Dim i, j As Short
        GetBlocTimeoutTime = CInt("2000")
        For j = gVCPCState.iIndexFirmware To 0 Step -1
            For i = 0 To UBound(gcVCPC.DB.Firmware(j).Row)
                If gcVCPC.DB.Firmware(j).Row(i).sFunction = sFunction Then
                    GetBlocTimeoutTime = gcVCPC.DB.Firmware(j).Row(i).lTimeoutMs4800
                    Exit Function
                End If
            Next i
        Next j
    End Function

    ''' <summary>
    ''' The case is chosen from the current job's function, not from the argument. POWERUP, RAMTEST,
    ''' EEPROMTEST and DAYCHANGE expect SBLOCKOK, and RIGHTS expects SANSWER002. Every other
    ''' function expects its own block number, looked up from sFunction.
    ''' </summary>
    Public Function GetSupposedAnswer(ByRef sFunction As String) As String
        Select Case gaJobList(gVCPCState.lngCommandNumber).sFunction
            Case "POWERUP", "RAMTEST", "EEPROMTEST", "DAYCHANGE"
                GetSupposedAnswer = SBLOCKOK
            Case "RIGHTS"
                GetSupposedAnswer = SANSWER002
            Case Else
                GetSupposedAnswer = GetBlocNumber(sFunction)
        End Select
    End Function

    ''' <summary>
    ''' Starts as locked (True), so a function found in no table stays locked. The first matching
    ''' row decides and ends both loops. If that row is MWS-related and the device reports MWS as
    ''' calibrated, only the calibration switch right counts. Otherwise WriteRights judges the row.
    ''' </summary>
    Public Function WriteLocked(ByRef sFunction As String) As Boolean
        Dim i, j As Short
        Dim bFunctionFound As Boolean
        WriteLocked = True
        bFunctionFound = False
        j = gVCPCState.iIndexFirmware
        Do
            i = 0
            Do
                If gcVCPC.DB.Firmware(j).Row(i).sFunction = sFunction Then
                    bFunctionFound = True
                ' Both values are Booleans, so this And is a logical and.
                If gcVCPC.DB.Firmware(j).Row(i).fMWS And gVCPCState.VCCode.fMWSIsCalibrated Then
                    'Check calibration switch
                    WriteLocked = Not gVCPCState.Rights.fEichschalter
                Else
                    'Check other rights
                    WriteLocked = Not WriteRights(i, j)
                End If
            Else
                ' i advances only on a miss. On a hit bFunctionFound stops both loops, so i and j
                ' still point at the deciding row.
                i = i + 1
            End If
        Loop Until bFunctionFound Or i > UBound(gcVCPC.DB.Firmware(j).Row)
        j = j - 1
    Loop Until bFunctionFound Or j < 0
End Function

''' <summary>
''' Starts as not allowed, and the first matching row decides. A row without fReadableNotLimited
''' leaves reading refused. CRCOFFSET found in a table below index 16 is readable only when
''' WriteLocked says it is not locked for writing.
''' </summary>
Public Function ReadAllowed(ByRef sFunction As String) As Boolean
    Dim i, j As Short
    Dim bFunctionFound As Boolean
    ReadAllowed = False
    bFunctionFound = False
    j = gVCPCState.iIndexFirmware
    Do
        i = 0
        Do
            If gcVCPC.DB.Firmware(j).Row(i).sFunction = sFunction Then
                bFunctionFound = True
            If gcVCPC.DB.Firmware(j).Row(i).fReadableNotLimited Then
                If sFunction = "CRCOFFSET" And j < 16 Then
                    'Check these
                    ReadAllowed = Not WriteLocked(sFunction)
                Else
                    ReadAllowed = True
                End If
            End If
        Else
            i = i + 1
        End If
    Loop Until bFunctionFound Or i > UBound(gcVCPC.DB.Firmware(j).Row)
    j = j - 1
Loop Until bFunctionFound Or j < 0
End Function

    ''' <summary>
    ''' Expects the payload, then a five-digit checksum, then one final character. The check is the
    ''' sum of the payload's character codes plus 13. Example: "80000165X" has length 9, Mid(4,5)
    ''' gives "00165" and Left(3) gives "800", and 56+48+48+13 = 165, so it returns True. Strings
    ''' shorter than 9, non-numeric checksums and sums past the Short range all end up False.
    ''' </summary>
    Public Function fCheckCRC(ByVal mstr As String) As Boolean
        On Error GoTo NoCRC

        Dim intCalcCRC As Short
        Dim intRecValue As Short
        Dim intLoop As Short

        If Len(mstr) < 9 Then
            fCheckCRC = False
        Else
            intCalcCRC = 0
            intRecValue = CShort(Mid(mstr, Len(mstr) - 5, 5))
            ' Cuts off the checksum digits and the final character.
            mstr = Left(mstr, Len(mstr) - 6)

            For intLoop = 1 To Len(mstr)
                intCalcCRC = intCalcCRC + Asc(Mid(mstr, intLoop, 1))
            Next intLoop

            intCalcCRC = intCalcCRC + 13

            If intRecValue = intCalcCRC Then
                fCheckCRC = True
            Else
                fCheckCRC = False
            End If

        End If

        Exit Function
NoCRC:
        fCheckCRC = False
    End Function

    ''' <summary>
    ''' Computes the same sum as fCheckCRC over the whole string. There is no error handler here, so
    ''' a sum above 32767 overflows the Short and raises an error.
    ''' </summary>
    Public Function iCalculateCRC(ByRef mstr As String) As Short
        Dim i As Short
        iCalculateCRC = 0
        For i = 1 To Len(mstr) Step 1
            iCalculateCRC = iCalculateCRC + Asc(Mid(mstr, i, 1))
        Next i
        iCalculateCRC = iCalculateCRC + 13
    End Function

    ''' <summary>
    ''' Turns a raw answer into display text by data type. An empty answer or an unlisted type gives
    ''' "". Most branches take the payload from character 4 up to the last "N". Example: "8001234NS"
    ''' has its N at 8, so the payload is Mid(4,4), which is "1234".
    ''' </summary>
    Public Function VCGetValue(ByVal mstrValue As String, ByVal mstrType As String) As String

        VCGetValue = ""

        If mstrValue <> "" Then

            Select Case mstrType

                Case "INTEGER", "BYTE", "LONGINT"
                    VCGetValue = mclVCGetDecimal(mstrValue)

                Case "FLOAT"
                    VCGetValue = gclVCGetFloat(mstrValue)

                Case "", "STRING", "STRING4", "STRING6", "STRING33", "STRING20"
                    VCGetValue = gclVCGetString(mstrValue)

                Case "DATE"
                    VCGetValue = mclVCGetDate(mstrValue, True)

                Case "DATETIME"
                    ' The same packed value goes to both decoders. mclVCGetDate keeps the upper 16
                    ' bits of large values and mclVCGetTime reads only the lower 16.
                    VCGetValue = mclVCGetDate(mstrValue, True) & "  " & mclVCGetTime(mstrValue, True)

                Case "TIME"
                    'Examine
                    VCGetValue = mclVCGetTime(mstrValue, True)

                Case "MELDSTATISTIC"
                    VCGetValue = Mid(mstrValue, 4, mNPosition(mstrValue) - 4)

            End Select

        End If

    End Function

    ''' <summary>
    ''' Encodes a value for sending, and each case appends "NS". Numeric types are sized with fill
    ''' code 48 and False: INTEGER 5, BYTE 3, LONGINT 9, DATE 5, DATETIME 10. String types use fill
    ''' code 32 with True and the width in their name, and STRING gets 14. Unlisted types are sent
    ''' as given.
    ''' </summary>
    Public Function mclVCPutValue(ByVal sValue As String, ByVal mstrType As String) As String

        Select Case mstrType

            Case "INTEGER"
                mclVCPutValue = gMainFillString(sValue, 5, 5, 48, False) + "NS"
            Case "FLOAT"
                mclVCPutValue = gclVCPutFloat(sValue) + "NS"
            Case "STRING"
                mclVCPutValue = gMainFillString(sValue, 14, 14, 32, True) + "NS"
            Case "STRING4"
                mclVCPutValue = gMainFillString(sValue, 4, 4, 32, True) + "NS"
            Case "STRING6"
                mclVCPutValue = gMainFillString(sValue, 6, 6, 32, True) + "NS"
            Case "STRING20"
                mclVCPutValue = gMainFillString(sValue, 20, 20, 32, True) + "NS"
            Case "STRING33"
                mclVCPutValue = gMainFillString(sValue, 33, 33, 32, True) + "NS"
            Case "DATE"
                mclVCPutValue = gMainFillString(gclVCPutDate(sValue), 5, 5, 48, False) + "NS"
            Case "BYTE"
                mclVCPutValue = gMainFillString(sValue, 3, 3, 48, False) + "NS"
            Case "LONGINT"
                mclVCPutValue = gMainFillString(sValue, 9, 9, 48, False) + "NS"
            Case "DATETIME"
                ' Expects "date time" with the date in characters 1-10 and the time in 12-19, as
                ' written by "dd.mm.yyyy hh:mm:ss".
                mclVCPutValue = gMainFillString(gclVCPutDateTime(Mid(sValue, 1, 10), Mid(sValue, 12, 8)), 10, 10, 48, False) + "NS"
            Case Else
                mclVCPutValue = sValue + "NS"

        End Select

    End Function

    ''' <summary>
    ''' Takes the text between character 4 and the last "N" and drops trailing spaces. An all-blank
    ''' payload leaves the result unset. Under Resume Next an input without "N" makes the Mid fail
    ''' and get skipped, so the whole input is trimmed instead.
    ''' </summary>
    Public Function gclVCGetString(ByVal mstrValue As String) As String
        On Error Resume Next

        Dim intLen As Integer

        mstrValue = Mid(mstrValue, 4, InStrRev(mstrValue, "N") - 4)

        For intLen = Len(mstrValue) To 1 Step -1
            If Mid(mstrValue, intLen, 1) <> " " Then
                gclVCGetString = Left(mstrValue, intLen)
                Exit For
            End If
        Next intLen

    End Function

    ''' <summary>
    ''' A plain numeric input is used directly. Otherwise the payload is taken out and its decimal
    ''' separator converted, and a failure there is ignored. A positive PostCommaDigits builds a
    ''' pattern such as "0.000" for 3 digits. Example: 1.5 with 2 digits gives "1.50", with the
    ''' current culture's separator.
    ''' </summary>
    Public Function gclVCGetFloat(ByVal mstrValue As String, Optional ByRef PostCommaDigits As Integer = 0) As String

        Dim nachkomma As String
        gclVCGetFloat = ""
        nachkomma = "0."

        If Not IsNumeric(mstrValue) Then
            Try
                mstrValue = ConvertDecimalSeparator(Mid(mstrValue, 4, mNPosition(mstrValue) - 4))
            Catch ex As Exception
            End Try
        End If

        If mstrValue <> "" Then gclVCGetFloat = VCDbl(mstrValue)

        If IsNumeric(PostCommaDigits) Then
            If PostCommaDigits > 0 Then
                For i As Short = 1 To PostCommaDigits
                    nachkomma = nachkomma & "0"
                Next
                gclVCGetFloat = CDbl(gclVCGetFloat).ToString(nachkomma)
            End If
        End If
    End Function

    ''' <summary>
    ''' Reads the payload as an Integer. If that fails and the answer is SBLOCKOK with a payload
    ''' starting "TW:", those three characters are skipped. Example: "800TW:12N" fails on "TW:12",
    ''' then Mid(7,2) gives 12. Any error left over is shown in a message box with the block code,
    ''' and the result is then left unset.
    ''' </summary>
    Public Function mclVCGetDecimal(ByVal mstrValue As String) As String
        On Error Resume Next
        mclVCGetDecimal = CInt(Mid(mstrValue, 4, mNPosition(mstrValue) - 4))
        If Err.Number > 0 Then
            If Mid(mstrValue, 1, 3) = SBLOCKOK And Mid(mstrValue, 4, 3) = "TW:" Then
                Err.Clear()
                mclVCGetDecimal = CInt(Mid(mstrValue, 7, mNPosition(mstrValue) - 7))
            End If
            If Err.Number > 0 Then
                MsgBox(Err.Description & FLanguageUtils.GetItem(35, " in Block ", "") & Mid(mstrValue, 1, 3))
            End If
        End If

    End Function

    ''' <summary>
    ''' Finds the position of the last "N" by scanning from the end. It returns 0 when there is
    ''' none.
    ''' </summary>
    Public Function mNPosition(ByVal mstr As String) As Short
        Dim i As Short
        For i = Len(mstr) To 1 Step -1
            If Mid(mstr, i, 1) = "N" Then
                mNPosition = i
                Exit For
            End If
        Next i
    End Function

    ''' <summary>
    ''' Decodes a 16-bit packed date: bits 0-4 are the day, 5-8 the month and 9-15 the years after
    ''' 1980. The value is written least-significant bit first, and BinToText reads ranges 1-5, 6-9
    ''' and 10-16. Example: 22629 = 5 + 3·32 + 44·512 gives day "05", month "03" and year 1980+44.
    ''' </summary>
    Public Function mclVCGetDate(ByVal mstrValue As String, ByVal fExtractFromAnswer As Boolean) As String
        Dim i As UInteger
        Dim NumberToConvert As UInteger 'VcModel
        mclVCGetDate = ""

        If fExtractFromAnswer Then
            NumberToConvert = CUInt(Mid(mstrValue, 4, mNPosition(mstrValue) - 4))
        Else
            NumberToConvert = CUInt(mstrValue)
        End If
        'wenn ich das Datum groesser als 16 Bit skaliere, widerspricht sich dies ein wenig. (1980/16Bit=1994)
        'wie ich das weiss, keine Ahnung, aber ich habe den Inhalt in Kauf genommen und konvertiere die Daten
        'daraufhin: Daten/65536
        If NumberToConvert > 65536 Then NumberToConvert = NumberToConvert \ 65536

        For i = 1 To 16
            mclVCGetDate = mclVCGetDate & CStr(NumberToConvert Mod 2)
            NumberToConvert = NumberToConvert \ 2
        Next i

        mclVCGetDate = _
          BinToText(mclVCGetDate, 1, 5, 0).PadLeft(2, "0") & "." & _
          BinToText(mclVCGetDate, 6, 9, 0).PadLeft(2, "0") & "." & _
          (CDbl(BinToText(mclVCGetDate, 10, 16, 0)) + 1980).ToString("0000")

    End Function

    ''' <summary>
    ''' Under Option Strict Off the string results become numbers here, placing the date in the
    ''' upper 16 bits and the time in the lower 16.
    ''' </summary>
    Public Function gclVCPutDateTime(ByVal mstrDate As String, ByVal mstrTime As String) As String


        gclVCPutDateTime = gclVCPutDate(mstrDate) * 65536 + gclVCPutTime(mstrTime)

    End Function

    ''' <summary>
    ''' Packs day (5 bits), month (4 bits) and year minus 1980 (7 bits) least-significant first,
    ''' then reads the 16 bits back as one decimal number. The parse and ToString follow the current
    ''' culture. Years past 2107 lose their high bits. "00.00.1980" is accepted as the reset value
    ''' and gives ""; any other invalid text shows a message and also gives "".
    ''' </summary>
    Public Function gclVCPutDate(ByVal strValue As String) As String
        Dim str16Bit As String
        gclVCPutDate = ""

        'Check if a correct date string was entered
        If IsDate(strValue) Then
            Dim mdate As Date = strValue
            str16Bit = _
              TextToBin(mdate.ToString("dd"), 5) & _
              TextToBin(Month(mdate), 4) & _
              TextToBin((Year(mdate) - 1980), 7)
            gclVCPutDate = BinToText(str16Bit, 1, 16, 0)
        Else
            If strValue = "00.00.1980" Then
                'Empty or reset device
                gclVCPutDate = ""
            Else
                MsgBox(FLanguageUtils.GetItem(36, "Ungültiges Datumsformat", ""))
            End If
        End If
        Return gclVCPutDate

    End Function

    ''' <summary>
    ''' Packs seconds divided by 2 (5 bits), minutes (6 bits) and hours (5 bits). Example: 13:45:31
    ''' gives 15 + 45·32 + 13·2048 = 28079, so the odd second is lost. An invalid time shows a
    ''' message and gives "0".
    ''' </summary>
    Public Function gclVCPutTime(ByVal mstrValue As String) As String

        Dim mstrTime As String
        If IsTime(mstrValue) Then
            mstrTime = CStr(TimeValue(mstrValue))
            gclVCPutTime = _
              TextToBin(CShort(Second(mstrTime) \ 2), 5) & _
              TextToBin(CShort(Minute(mstrTime)), 6) & _
              TextToBin(CShort(Hour(mstrTime)), 5)
            gclVCPutTime = BinToText(gclVCPutTime, 1, 16, 0)
        Else
            MsgBox(FLanguageUtils.GetItem(37, "Ungültiges Zeitformat", ""))
            gclVCPutTime = "0"

        End If

    End Function

    ''' <summary>
    ''' Reverses gclVCPutTime. Only the lowest 16 bits are read, so a combined date-time value
    ''' yields its time part directly. The seconds field starts at weight 2, which doubles it.
    ''' Example: 28079 decodes to "13:45:30".
    ''' </summary>
    Public Function mclVCGetTime(ByVal mstrValue As String, ByRef fExtractFromAnswer As Boolean) As String
        Dim i As UInteger
        Dim NumberToConvert As UInteger

        mclVCGetTime = ""
        If fExtractFromAnswer Then
            NumberToConvert = CUInt(Mid(mstrValue, 4, mNPosition(mstrValue) - 4))
        Else
            NumberToConvert = CUInt(mstrValue)
        End If

        For i = 1 To 16
            mclVCGetTime = mclVCGetTime & CStr(NumberToConvert Mod 2)
            NumberToConvert = NumberToConvert \ 2
        Next i

        mclVCGetTime = _
          BinToText(mclVCGetTime, 12, 16, 0).PadLeft(2, "0") & ":" & _
          BinToText(mclVCGetTime, 6, 11, 0).PadLeft(2, "0") & ":" & _
          BinToText(mclVCGetTime, 1, 5, 1).PadLeft(2, "0")

    End Function

    ''' <summary>
    ''' Writes exactly mintLength binary digits, least significant first, and drops higher bits.
    ''' Example: 5 with length 5 gives "10100".
    ''' </summary>
    Private Function TextToBin(ByVal mintValue As Short, ByRef mintLength As Short) As String
        Dim i As Short
        TextToBin = ""
        For i = 1 To mintLength
            TextToBin = TextToBin & CStr(mintValue Mod 2)
            mintValue = mintValue \ 2
        Next i
    End Function

    ''' <summary>
    ''' Sums the '1' digits from positions mintLSB to mintMSB. Weights start at 2^mintLSBValue and
    ''' double at each position. Example: "10100" over 1-5 with offset 0 gives 1+4 = 5. Offset 1
    ''' doubles every weight, which mclVCGetTime uses for seconds.
    ''' </summary>
    Private Function BinToText(ByRef mstrValue As String, ByRef mintLSB As Short, ByRef mintMSB As Short, ByRef mintLSBValue As Short) As String
        Dim i As Short
        Dim mlngValue As Integer
        BinToText = ""

        For i = mintLSB To mintMSB
            mintLSBValue = mintLSBValue + 1
            If Mid(mstrValue, i, 1) = "1" Then
                mlngValue = mlngValue + (2 ^ (mintLSBValue - 1))
            End If
        Next i

        BinToText = CStr(mlngValue)

    End Function

    ''' <summary>
    ''' Splits the payload at commas into Codes starting at index 1, so index 0 stays unused, and
    ''' Counter gets the count. Each code, the last one included, is expected to be followed by a
    ''' comma. Example: "A,B," gives Codes(1)="A", Codes(2)="B" and Counter 2. A payload of "" or
    ''' "OK" gives no codes.
    ''' </summary>
    Public Function GetMeldListCodes(ByVal sMeld As String) As TMeldCodes

        Dim i As Integer
        Dim res As TMeldCodes
        res = New TMeldCodes

        sMeld = Mid(sMeld, 4, mNPosition(sMeld) - 4)
        i = 0
        Do While sMeld <> "" And sMeld <> "OK"
            i = i + 1
            Dim locNodes() As String = res.Codes
            ReDim Preserve locNodes(0 To i)
            res.Codes = locNodes
            Dim inStrPos As Short = InStr(1, sMeld, ",")
            res.Codes(i) = Mid(sMeld, 1, inStrPos - 1)
            sMeld = Mid(sMeld, inStrPos + 1, Len(sMeld) - inStrPos)
        Loop
        res.Counter = i
        Return res
    End Function

    Public Function GetMeldlistEntry(ByVal MeldCode As String) As String

        Dim val As Short
        ' Option Strict Off lets the two-character text become the Short index into DB.Meldlist.
        val = Mid(MeldCode, 1, 2)
        ' Code layout: characters 1-2 are the message index, 3-7 and 8-12 the packed start date
        ' and time, and 13-17 and 18-22 the end date and time. These are bare numbers, so
        ' extraction is off.
        GetMeldlistEntry = gcVCPC.DB.Meldlist(val).sMsgLong(FLanguageUtils.ActivelanguageNr()) & vbCrLf & vbTab

        GetMeldlistEntry = GetMeldlistEntry & FLanguageUtils.GetItem(39, "von", "") & ": " & mclVCGetDate(Mid(MeldCode, 3, 5), False)
        GetMeldlistEntry = GetMeldlistEntry & " " & mclVCGetTime(Mid(MeldCode, 8, 5), False)

        GetMeldlistEntry = GetMeldlistEntry & "  " & FLanguageUtils.GetItem(40, "bis", "") & "  " & mclVCGetDate(Mid(MeldCode, 13, 5), False)
        GetMeldlistEntry = GetMeldlistEntry & "  " & mclVCGetTime(Mid(MeldCode, 18, 5), False)

    End Function

    ''' <summary>
    ''' Entries are comma-terminated, 24 characters each. Characters 1-2 are the slot in
    ''' gVCPCState.Meldlist, 3-4 the message number, 5-9 and 10-14 the start date and time, and
    ''' 15-19 and 20-24 the end. The array has to be dimensioned beforehand, which UpdateMeldlist
    ''' does on the first answer. Each entry is stored and also added to the returned text as
    ''' "(slot+1/count)".
    ''' </summary>
    Private Function mclVC2GetMeldlist(ByVal mstrValue As String) As String

        Dim i As Short
        Dim str2 As String
        Dim entry As String
        Dim inStrLoc As Short

        mclVC2GetMeldlist = ""
        mstrValue = Mid(mstrValue, 4, mNPosition(mstrValue) - 4)

        Do
            inStrLoc = InStr(1, mstrValue, ",")
            entry = Mid(mstrValue, 1, inStrLoc - 1)
            mstrValue = Mid(mstrValue, inStrLoc + 1, Len(mstrValue) - inStrLoc)
            i = Mid(entry, 1, 2)
            gVCPCState.Meldlist(i).iMsgNumber = Mid(entry, 3, 2)
            gVCPCState.Meldlist(i).dateFrom = mclVCGetDate(Mid(entry, 5, 5), False)
            gVCPCState.Meldlist(i).timeFrom = mclVCGetTime(Mid(entry, 10, 5), False)
            gVCPCState.Meldlist(i).dateUntil = mclVCGetDate(Mid(entry, 15, 5), False)
            gVCPCState.Meldlist(i).timeUntil = mclVCGetTime(Mid(entry, 20, 5), False)

            str2 = "(" & CStr(i + 1) & "/" & CStr(UBound(gVCPCState.Meldlist) + 1) & ")" & vbTab & gcVCPC.DB.Meldlist(gVCPCState.Meldlist(i).iMsgNumber).sMsgLong(FLanguageUtils.ActivelanguageNr()) & vbCrLf & vbTab & _
                           FLanguageUtils.GetItem(39, "von", "") & ": " & gVCPCState.Meldlist(i).dateFrom & " " & gVCPCState.Meldlist(i).timeFrom & "  " & _
                           FLanguageUtils.GetItem(40, "bis", "") & ": " & gVCPCState.Meldlist(i).dateUntil & " " & gVCPCState.Meldlist(i).timeUntil
            mclVC2GetMeldlist = mclVC2GetMeldlist & str2
            ' A blank line is added after every entry except slot 0.
            If i <> 0 Then
                mclVC2GetMeldlist = mclVC2GetMeldlist & vbCrLf & vbCrLf
            End If
        Loop Until mstrValue = ""

    End Function

    ''' <summary>
    ''' Reads space-separated counts. The j-th token belongs to DB.Meldlist(j) from 0, and
    ''' non-numeric tokens still advance j. Each token, the last one included, must be followed by a
    ''' space. Non-zero counts are listed with the short text and the count as three digits.
    ''' </summary>
    Public Function GetMeldstatEntries(ByVal sMeldStat As String) As String

        Dim j As Short
        Dim inStrLoc As Integer
        Dim entry As String
        Dim ereturn As String
        Dim i As Integer

        GetMeldstatEntries = ""
        Do
            inStrLoc = InStr(1, sMeldStat, " ")
            entry = Mid(sMeldStat, 1, inStrLoc - 1)
            sMeldStat = Mid(sMeldStat, inStrLoc + 1)
            If IsNumeric(entry) Then
                i = CShort(entry)
                If i <> 0 Then
                    ' Short texts under 8 characters get a second tab so that the counts line up.
                    If Len(gcVCPC.DB.Meldlist(j).sMsgShort(1)) < 8 Then
                        ereturn = vbTab & vbTab
                    Else
                        ereturn = vbTab
                    End If
                    GetMeldstatEntries = GetMeldstatEntries & gcVCPC.DB.Meldlist(j).sMsgShort(1) & ereturn & CShort(entry).ToString("000") & vbCrLf
                End If
            End If
            j = j + 1
        Loop Until sMeldStat = ""

    End Function

    ''' <summary>
    ''' Sets the access rights from the payload's bits 0-3. Bit 4 is inverted, so a clear bit 4 sets
    ''' fEichschalter. A non-numeric payload leaves all rights as they were.
    ''' </summary>
    Public Sub mclVCGetRights(ByRef mstrValue As String)

        If IsNumeric(Mid(mstrValue, 4, mNPosition(mstrValue) - 4)) Then
            Dim intValue As Short = CInt(Mid(mstrValue, 4, mNPosition(mstrValue) - 4))
            gVCPCState.Rights.fCustomerSupplier = mclIsBitTrue(intValue, 0)
            gVCPCState.Rights.fCustomer = mclIsBitTrue(intValue, 1)
            gVCPCState.Rights.fSupplier = mclIsBitTrue(intValue, 2)
            gVCPCState.Rights.fFTL = mclIsBitTrue(intValue, 3)
            gVCPCState.Rights.fEichschalter = Not mclIsBitTrue(intValue, 4)
        End If

    End Sub

    Public Function mclIsBitTrue(ByVal mlngRights As Integer, ByRef mintPos As Short) As Boolean
        Return ListViewUtils.IsBitTrue(mlngRights, mintPos)
    End Function

    ''' <summary>
    ''' Returns characters 5-11 of the payload as the firmware text. The version number joins
    ''' characters 7-8 and 10-11, skipping 9; for example "02.15" there gives 215. If those
    ''' characters aren't numeric, the current job is marked failed and the old iFirmware is kept.
    ''' </summary>
    Public Function mclVCGetFirmware(ByVal mstrValue As String) As String

        Dim mstrFirmware As String
        Dim localstring As String

        localstring = Mid(mstrValue, 4, mNPosition(mstrValue) - 4)
        mstrFirmware = Mid(localstring, 5, 7)
        If IsNumeric(Mid(localstring, 7, 2) & Mid(localstring, 10, 2)) Then
            gVCPCState.iFirmware = Mid(localstring, 7, 2) & Mid(localstring, 10, 2)
        Else
            gaJobList(gVCPCState.lngCommandNumber).fStatus = False
        End If
        gVCPCState.iIndexFirmware = 0
        Dim i As Short
        Dim domir As Short = 100
        ' Accepts table i while its sVersion is at most the device version and the device version
        ' is above the last accepted version (100 at the start). With tables in ascending version
        ' order, this ends on the last table that does not exceed the device. A device version of
        ' 100 or less keeps index 0.
        For i = 0 To UBound(gcVCPC.DB.Firmware)
            If gVCPCState.iFirmware >= CShort(gcVCPC.DB.Firmware(i).sVersion) And gVCPCState.iFirmware > domir Then
                domir = CShort(gcVCPC.DB.Firmware(i).sVersion)
                gVCPCState.iIndexFirmware = i
            End If
        Next i
        Return mstrFirmware
    End Function

    ''' <summary>
    ''' A full answer (longer than 5 characters) is cut down to its payload, and a bare number of up
    ''' to 5 characters is used as is. Bits 0-8 and 12-15 become flags, and fClockIsFast needs both
    ''' bits 6 and 7. A non-numeric value returns every flag False.
    ''' </summary>
    Public Function GetVCCode(ByVal mstrValue As String) As TVCCode

        Dim mintValue As Integer = 0

        If Len(mstrValue) > 5 Then
            mstrValue = Mid(mstrValue, 4, mNPosition(mstrValue) - 4)
        End If
        If IsNumeric(mstrValue) Then
            mintValue = CInt(mstrValue)

            GetVCCode.fShowMWSMenu = mclIsBitTrue(mintValue, 0)
            GetVCCode.fGERGIsUsed = mclIsBitTrue(mintValue, 1)
            GetVCCode.fGERGIsBuildIn = mclIsBitTrue(mintValue, 2)
            GetVCCode.fMWSIsUsed = mclIsBitTrue(mintValue, 3)
            GetVCCode.fMWSIsBuildIn = mclIsBitTrue(mintValue, 4)
            GetVCCode.fIECfix = mclIsBitTrue(mintValue, 5)
            GetVCCode.fClockIsFast = mclIsBitTrue(mintValue, 6) And mclIsBitTrue(mintValue, 7)
            GetVCCode.fMenuShutDownAfterDC = mclIsBitTrue(mintValue, 8)
            GetVCCode.fMWSIsCalibrated = mclIsBitTrue(mintValue, 12)
            GetVCCode.fVBIsGoingOnDisturbation = mclIsBitTrue(mintValue, 13)
            GetVCCode.fGSRII = mclIsBitTrue(mintValue, 14)
            GetVCCode.fGSRI = mclIsBitTrue(mintValue, 15)

        End If

    End Function

    ''' <summary>
    ''' Rebuilds the number from the flags with the same bit values GetVCCode reads. Example:
    ''' fGERGIsUsed, fMWSIsUsed and fClockIsFast give 2+8+64+128 = 202.
    ''' </summary>
    Public Function SetVCCode(ByRef Code As TVCCode) As String

        Dim mlngValue As Integer = 0

        If Code.fShowMWSMenu Then mlngValue = mlngValue + 1
        If Code.fGERGIsUsed Then mlngValue = mlngValue + 2
        If Code.fGERGIsBuildIn Then mlngValue = mlngValue + 4
        If Code.fMWSIsUsed Then mlngValue = mlngValue + 8
        If Code.fMWSIsBuildIn Then mlngValue = mlngValue + 16
        If Code.fIECfix Then mlngValue = mlngValue + 32
        If Code.fClockIsFast Then mlngValue = mlngValue + 64 + 128
        If Code.fMenuShutDownAfterDC Then mlngValue = mlngValue + 256
        If Code.fMWSIsCalibrated Then mlngValue = mlngValue + 4096
        If Code.fVBIsGoingOnDisturbation Then mlngValue = mlngValue + 8192
        If Code.fGSRII Then mlngValue = mlngValue + 16384
        If Code.fGSRI Then mlngValue = mlngValue + 32768
        SetVCCode = CStr(mlngValue)

    End Function

    ''' <summary>
    ''' In fANDED mode every requirement flag set on the row must be met by the matching right, and
    ''' flags not set are ignored, so a row with none set grants. Otherwise any flag met by its
    ''' right grants, and a row with none set refuses. Example: a row needing fEich and fFTL, with
    ''' only fFTL held, is refused in fANDED mode and granted otherwise.
    ''' </summary>
    Private Function WriteRights(ByVal iLine As Short, ByVal iFirmware As Short) As Boolean
        If gcVCPC.DB.Firmware(iFirmware).Row(iLine).fANDED Then
            WriteRights = (((((gcVCPC.DB.Firmware(iFirmware).Row(iLine).fEich And gVCPCState.Rights.fEichschalter) Or Not gcVCPC.DB.Firmware(iFirmware).Row(iLine).fEich) And (((gcVCPC.DB.Firmware(iFirmware).Row(iLine).fFTL And gVCPCState.Rights.fFTL) Or Not gcVCPC.DB.Firmware(iFirmware).Row(iLine).fFTL) And (((gcVCPC.DB.Firmware(iFirmware).Row(iLine).fSupplier And gVCPCState.Rights.fSupplier) Or Not gcVCPC.DB.Firmware(iFirmware).Row(iLine).fSupplier) And ((gcVCPC.DB.Firmware(iFirmware).Row(iLine).fCustomer And gVCPCState.Rights.fCustomer) Or Not gcVCPC.DB.Firmware(iFirmware).Row(iLine).fCustomer))))) And ((gcVCPC.DB.Firmware(iFirmware).Row(iLine).fSupplierCustomer And gVCPCState.Rights.fCustomerSupplier) Or Not gcVCPC.DB.Firmware(iFirmware).Row(iLine).fSupplierCustomer))
        Else
            WriteRights = gcVCPC.DB.Firmware(iFirmware).Row(iLine).fEich And gVCPCState.Rights.fEichschalter Or gcVCPC.DB.Firmware(iFirmware).Row(iLine).fFTL And gVCPCState.Rights.fFTL Or gcVCPC.DB.Firmware(iFirmware).Row(iLine).fSupplier And gVCPCState.Rights.fSupplier Or gcVCPC.DB.Firmware(iFirmware).Row(iLine).fCustomer And gVCPCState.Rights.fCustomer Or gcVCPC.DB.Firmware(iFirmware).Row(iLine).fSupplierCustomer And gVCPCState.Rights.fCustomerSupplier
        End If
    End Function

    ''' <summary>
    ''' Inserts a MELDLIST read directly after the current command, with a three-digit slot
    ''' parameter. Example: current 5 and upper bound 8 become upper bound 9, with entries 6-8 moved
    ''' to 7-9 and the new read at 6. Only function, RW, state and parameter move; other fields stay
    ''' at their old index. The state is copied from the command before the current one.
    ''' </summary>
    Private Sub ExpandJobList(ByRef iPosition As Short)
        Dim i, lngArrayLen As Short

        lngArrayLen = UBound(gaJobList) + 1
        ReDim Preserve gaJobList(lngArrayLen)
        gVCPCState.lngNumberOfJobCommands = lngArrayLen

        For i = lngArrayLen To gVCPCState.lngCommandNumber + 2 Step -1
            gaJobList(i).sFunction = gaJobList(i - 1).sFunction
            gaJobList(i).sRW = gaJobList(i - 1).sRW
            gaJobList(i).sState = gaJobList(i - 1).sState
            gaJobList(i).sParameter = gaJobList(i - 1).sParameter
        Next i
        gaJobList(gVCPCState.lngCommandNumber + 1).sFunction = "MELDLIST"
        gaJobList(gVCPCState.lngCommandNumber + 1).sRW = "R"
        gaJobList(gVCPCState.lngCommandNumber + 1).sState = gaJobList(gVCPCState.lngCommandNumber - 1).sState
        gaJobList(gVCPCState.lngCommandNumber + 1).sParameter = iPosition.ToString("000")
        gaJobList(gVCPCState.lngCommandNumber + 1).fStatus = False
        gaJobList(gVCPCState.lngCommandNumber + 1).lngTimeoutMs = 0
        gaJobList(gVCPCState.lngCommandNumber + 1).sDataToSend = ""

    End Sub

    ''' <summary>
    ''' Handles the current MELDLIST answer. SBLOCKOK or SPARAMWRITTEN means no messages. The first
    ''' request, which has an empty parameter, clears the text and sizes Meldlist with the count in
    ''' answer characters 4-5 as its upper bound. Each answer's entries are appended to the text.
    ''' </summary>
    Public Sub UpdateMeldlist()
        Dim X As String
        Dim temp As Short

        Dim lngTempNumber As Short

        'Check answer of meldlist
        lngTempNumber = gVCPCState.lngCommandNumber
        If Left(gaJobList(lngTempNumber).sRealAnswer, 3) = SBLOCKOK Or Left(gaJobList(lngTempNumber).sRealAnswer, 3) = SPARAMWRITTEN Then
            gVCPCState.sMeldlist = FLanguageUtils.GetItem(43, "Keine Meldungen vorhanden", "")
        Else
            If gaJobList(lngTempNumber).sParameter = "" Then
                gVCPCState.sMeldlist = ""
                ReDim gVCPCState.Meldlist(CShort(Mid(gaJobList(lngTempNumber).sRealAnswer, 4, 2)))
            End If
            gVCPCState.sMeldlist = gVCPCState.sMeldlist & mclVC2GetMeldlist(gaJobList(lngTempNumber).sRealAnswer)

            'Get next entry ( next Meldnr to be - 1 )

            X = Mid(gaJobList(lngTempNumber).sRealAnswer, 4, mNPosition(gaJobList(lngTempNumber).sRealAnswer) - 4)
            X = DotRight(X, 25)

            ' The first two digits of X, minus 1, give the next slot to request. Example: "03"
            ' queues a read with parameter "002". At -1 no further read is queued.
            temp = CShort(Mid(X, 1, 2)) - 1
            If temp <> -1 Then
                Call ExpandJobList(temp)
            End If
        End If

    End Sub

    ''' <summary>
    ''' An answer matching the expected code passes. SBLOCKOK, SPARAMWRITTEN, SANSWER002 and "821"
    ''' pass only for MELDLIST, where UpdateMeldlist reads SBLOCKOK and SPARAMWRITTEN as meaning no
    ''' messages. Any other code fails.
    ''' </summary>
    Public Function BlocstateOK() As Boolean
        Dim blocState As String

        blocState = Left(gaJobList(gVCPCState.lngCommandNumber).sRealAnswer, 3)

        If blocState = gaJobList(gVCPCState.lngCommandNumber).sSupposedAnswer Then
            BlocstateOK = True

        ElseIf blocState = SBLOCKOK Or blocState = SPARAMWRITTEN Or blocState = SANSWER002 Or blocState = "821" Then
            Select Case gaJobList(gVCPCState.lngCommandNumber).sFunction
                Case "MELDLIST"
                    BlocstateOK = True
                Case Else
                    BlocstateOK = False
            End Select
        Else
            ' Menut error messages
            BlocstateOK = False
        End If
    End Function

    ''' <summary>
    ''' Searches the block-state table from index 1, so entry 0 is never checked. It returns the
    ''' language 0 text for the answer code of job iIndexError, or "" if there is none.
    ''' </summary>
    Public Function getErrorMessage(ByRef iIndexError As Short) As String
        Dim iIndex As Integer

        getErrorMessage = ""
        For iIndex = 1 To UBound(gcVCPC.DB.BlocState)
            If (gcVCPC.DB.BlocState(iIndex).sBlocNr = Left(gaJobList(iIndexError).sRealAnswer, 3)) Then
                getErrorMessage = gcVCPC.DB.BlocState(iIndex).sLanguage(0)
                Exit For
            End If
        Next iIndex

    End Function

    ''' <summary>
    ''' TimeValue raises an error on text it can't parse, and the handler turns that into False.
    ''' Parsing follows the current culture.
    ''' </summary>
    Public Function IsTime(ByRef mstrValue As String) As Boolean
        Dim mstrTime As String
        On Error GoTo NoTime

        ' If it is not a time give back false.
        mstrTime = CStr(TimeValue(mstrValue))
        Return True

NoTime:
        Return False

    End Function

    ''' <summary>
    ''' mstrValue is ByRef, so the caller's variable is overwritten with the formatted text.
    ''' Non-negative values get an explicit "+", and negatives take their sign from the format.
    ''' Example: 123.456 becomes "+1.234560e+02".
    ''' </summary>
    Public Function gclVCPutFloat(ByRef mstrValue As String) As String
        Dim i As Short

        mstrValue = ConvertDecimalSeparator(mstrValue)

        If VCDbl(mstrValue) < 0.0# Then
            mstrValue = CDbl(mstrValue).ToString("0.000000e+00")
        Else
            mstrValue = CDbl(mstrValue).ToString("+0.000000e+00")
        End If

        ' Puts a "." at each comma position so the mantissa uses a dot under any culture.
        For i = 1 To Len(mstrValue)
            If Mid(mstrValue, i, 1) = "," Then
                mstrValue = Left(mstrValue, i - 1) & "." & DotRight(mstrValue, Len(mstrValue) - i)
            End If
        Next i

        Return mstrValue

    End Function

    ''' <summary>
    ''' Rebuilds gaJobList from scratch: POWERUP, the eleven identification reads, one write per
    ''' list row, then POWERDOWN. Each row's text is a block number turned into a function name by
    ''' GetFunction, which uses the firmware index current at build time. SubItems(2) holds the
    ''' value, converted below where needed. The value goes into the entry AddCommand just added, at
    ''' UBound.
    ''' </summary>
    Public Sub CreateBatchJobList(ByRef CommandList As ListView.ListViewItemCollection)
        Dim I As Short
        Dim strFunction As String
        Dim str As String

        Erase gaJobList
        gVCPCState.lngNumberOfJobCommands = 0

        'VCPowerUp (reinitialization)
        Call AddCommand("POWERUP", "R", "POWERUP")

        'read identification data
        Call VCIDDATA()

        'Read and Write Meldstatistic, Timodifier(and PFG?)
        For I = 0 To CommandList.Count - 1
            strFunction = CommandList.Item(I).Text

            'values to be written in device
            str = GetFunction(strFunction)
            Call AddCommand(str, "W", "JOBWORK")

            Select Case GetFunction(strFunction)
                Case "CLOCKTRIM"
                    ' Example: a trim of 5 is sent as 205.
                    gaJobList(UBound(gaJobList)).sSendValue = CStr(210 - CShort(CommandList(I).SubItems(2).Text))

                Case "DAYLIGHTOFFSET"
                    ' Example: an offset of -2 is sent as 12.
                    gaJobList(UBound(gaJobList)).sSendValue = CStr(CShort(CommandList(I).SubItems(2).Text) + 14)

                Case "TMIN", "TMAX"
                    gaJobList(UBound(gaJobList)).sSendValue = CStr(TempUtils.GetKelvin(CommandList(I).SubItems(2).Text))

                Case Else
                    If GetDataType(GetFunction(strFunction)) = "DATETIME" Then
                        ' "1" in the value column means use the current date; for DATETIME it also
                        ' sets gfSyncTime.
                        If CommandList(I).SubItems(2).Text = "1" Then
                            gfSyncTime = True
                            gaJobList(UBound(gaJobList)).sSendValue = CStr(Today)

                        Else
                            gaJobList(UBound(gaJobList)).sSendValue = CommandList(I).SubItems(2).Text
                        End If

                    ElseIf GetDataType(GetFunction(strFunction)) = "DATE" And CommandList(I).SubItems(2).Text = "1" Then
                        gaJobList(UBound(gaJobList)).sSendValue = CStr(Today)

                    Else
                        ' Block numbers 20-29 are scaled by 1000 and converted with the current
                        ' culture. Example: "1.5" is sent as "1500".
                        If CShort(strFunction) >= 20 And CShort(strFunction) < 30 Then
                            gaJobList(UBound(gaJobList)).sSendValue = CStr(CDbl(CommandList(I).SubItems(2).Text) * 1000)
                        Else
                            gaJobList(UBound(gaJobList)).sSendValue = CommandList(I).SubItems(2).Text
                        End If
                    End If
            End Select

        Next I


        'VCPowerDown (restore settings of the keyboard of VC2)
        Call VCPowerDown()

    End Sub
    ''' <summary>
    ''' Codes -1 to 2 map to the four names, and any other code gives "n/a".
    ''' </summary>
    Public Function devicetypeToString(ByRef devType As Short) As String
        Select Case devType
            Case -1
                Return "VC2"
            Case 0
                Return "VC3"
            Case 1
                Return "VCC"
            Case 2
                Return "MEC"
            Case Else
                Return "n/a"
        End Select
    End Function


End Module
