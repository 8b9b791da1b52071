' Wraps one ADO connection to an Access database of measurements (table Messungen), their
' measuring points (Messpunkte) and readouts (Auslesungen, Meldungen), and funnels almost every
' query through the single shared recordset grsData. Callers first set sUID, plus iID for point
' rows, or get sUID from NewRecord. Each property getter then goes through ReadValue, which reuses
' the row grsData is on unless the table or sUID changed. Each setter goes through WriteValue,
' which always locates the row again before updating it. Methods that reopen grsData with other
' queries clear _sActiveTable, so the next property read searches afresh instead of trusting a
' foreign row.
Imports VB = Microsoft.VisualBasic
Imports ADODB

#Disable Warning BC42105 ' Funktionsende hat keinen Wert für den Rückgabewert in allen Pfaden
#Disable Warning BC42105 ' Funktionsende hat keinen Wert für den Rückgabewert in allen Pfaden
#Disable Warning BC42105 ' Funktionsende hat keinen Wert für den Rückgabewert in allen Pfaden
#Disable Warning BC42105 ' Funktionsende hat keinen Wert für den Rückgabewert in allen Pfaden
#Disable Warning BC42105 ' Funktionsende hat keinen Wert für den Rückgabewert in allen Pfaden
#Disable Warning BC42105 ' Funktionsende hat keinen Wert für den Rückgabewert in allen Pfaden
#Disable Warning BC42105 ' Funktionsende hat keinen Wert für den Rückgabewert in allen Pfaden
#Disable Warning BC42105 ' Funktionsende hat keinen Wert für den Rückgabewert in allen Pfaden
''' <summary>
''' OpenMeasr, MeasrPointCount and ReadAvg build their commands on ADODatenDB.gdbdata rather than
''' this instance's gdbdata, yet still open the result into this instance's grsData and move its
''' position.
''' </summary>
Public Class clsADOData

    ''' <summary>
    ''' Opened once by the constructor through Connect; every Command in the class sets it, or
    ''' ADODatenDB.gdbdata, as its ActiveConnection.
    ''' </summary>
    Public gdbdata As New ADODB.Connection

    'Globales Recordset

    Public grsData As New Recordset

    'Lokale Variablen

    Private _bIsOpen As Boolean = False ' Flag: DB geöffnet? (lokal)

    'Hält den Namen der zuletzt-aktivierten Tabelle.

    Private _sActiveTable As String = ""
    ''' <summary>
    ''' Together with _sActiveTable this is the cache key ReadValue checks before searching. FindRec
    ''' sets both; NewRecord, OpenMeasr, MeasrPointCount and ReadAvg blank only the table name,
    ''' which is enough to force the next lookup.
    ''' </summary>
    Private _sActiveUID As String = ""

    'Database name (full text)

    Private _sDBName As String = ""
    ''' <summary>
    ''' Holds the resolved path after Connect has run, e.g. a bare "Daten.mdb" comes back as DataDir
    ''' &amp; "\Daten.mdb".
    ''' </summary>
    Public ReadOnly Property FDBName() As String
        Get
            FDBName = _sDBName
        End Get
    End Property
    ''' <summary>
    ''' Row key for every property get and set and for WriteValue; NewRecord overwrites it with the
    ''' UID it generates, so properties set right after NewRecord land on the new row.
    ''' </summary>
    Public sUID As String
    ''' <summary>
    ''' Used as the ID filter only for Messpunkte. Being an Integer it is never Nothing when boxed
    ''' into FindRec's Object parameter, so point properties always add "AND ID = iID", even when
    ''' iID is still 0.
    ''' </summary>
    Public iID As Integer

    ''' <summary>
    ''' Scratch holder shared by several getters; it keeps only the most recently read value and
    ''' carries no state between calls.
    ''' </summary>
    Private oTmp As Object
    ''' <summary>
    ''' Second scratch holder used by the Soll/Err getters and Remark, GeraeteNr; like oTmp it is
    ''' overwritten on every read.
    ''' </summary>
    Private _pDBValue As Object

    ''' <summary>
    ''' An empty sDBName makes Connect fall back to the ini file entry. The instance is created even
    ''' when the connection fails; the failure only shows a message and leaves _bIsOpen False.
    ''' </summary>
    Public Sub New(Optional ByVal sDBName As String = "")

        _sDBName = sDBName
        If Not Connect() Then
            _bIsOpen = False
            ' Style 48 is the exclamation icon; the text is the resolved database path followed by
            ' language item 377.
            MsgBox("ADO: " & _sDBName & FLanguageUtils.GetItem(377, "Datenbank konnte nicht geöffnet werden", ""), 48)
        Else
            _bIsOpen = True
        End If

    End Sub
    Public Sub CloseThis()
        If _bIsOpen Then
            ' A nonzero ADO State means open; the null-conditional call skips fields already set
            ' to Nothing by an earlier CloseThis.
            If grsData?.State Then
                grsData?.Close()
                ' Once set to Nothing the field is not recreated, so the instance should not be
                ' used for further queries after CloseThis.
                grsData = Nothing
            End If
            If gdbdata?.State Then
                gdbdata?.Close()
                gdbdata = Nothing
            End If
        End If

        ' Cleared even when nothing was open, so repeated calls are harmless.
        _bIsOpen = False

    End Sub
    ''' <summary>
    ''' Resolves the database path, opens gdbdata with the Access ODBC driver and binds grsData to
    ''' it; returns True on success, False after showing and logging the exception.
    ''' </summary>
    Private Function Connect() As Boolean
        ' Reads section "Database", key "Data" from the VC ini file, with "Daten.mdb" as the
        ' default value.
        If String.IsNullOrEmpty(_sDBName) Then _sDBName = ReadPrivateProfileString(VCModul.basMain.GetVCIniFile, "Database", "Data", "Daten.mdb", True)

        'Pfad hinzufügen, falls nicht vorhanden

        If InStr(_sDBName, ":") = 0 And InStr(_sDBName, "\\") = 0 And Not IO.Path.IsPathRooted(_sDBName) Then
            ' VB strings have no escapes, so the "\\" test above looks for a literal double
            ' backslash. A name with no drive colon, no double backslash and no root, such as
            ' "Daten.mdb", is placed under DataDir.
            _sDBName = DataDir & "\" & _sDBName
        End If

        Try
            'Open connection
            gdbdata.ConnectionString = "Driver={Microsoft Access Driver (*.mdb)};" &
                                        String.Format("Dbq={0};DefaultDir={1};Uid={2}{3};", _sDBName, DataDir,
                                                        "Admin", ";PWD=<DB_PASSWORD>")
            ' Any failure to open, such as a missing file or wrong driver, jumps to the Catch and
            ' makes Connect return False.
            gdbdata.Open()
            grsData.ActiveConnection = gdbdata
            Connect = False

            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            WriteExceptionLog(ex)

        End Try
        Return False
    End Function

    ' Erstellt einen neuen Datensatz und gibt die ermittelte UID zurück

    Public Function NewRecord(ByVal sTblName As String) As String

        ' Any previous query on grsData is dropped; the table is then opened by name with a
        ' dynamic cursor and pessimistic locks so AddNew and Update are allowed.
        If grsData.State Then grsData.Close()
        ' Blanking the cached table forces the next ReadValue to run FindRec instead of reading
        ' from this whole-table recordset.
        _sActiveTable = ""
        ' This Open sits outside the Try, so an unknown table name raises to the caller rather
        ' than returning "".
        grsData.Open(sTblName, gdbdata, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockPessimistic)

        Try
            ' A GUID string has 32 hex digits after the hyphens are removed; Substring(16) keeps
            ' the last 16, e.g. "0123456789abcdef" & "fedcba9876543210" gives "fedcba9876543210".
            sUID = System.Guid.NewGuid.ToString
            sUID = sUID.Replace("-", "")
            sUID = sUID.Substring(16)
            grsData.AddNew()
            ' The table must have a text column named UID wide enough for 16 characters; all later
            ' lookups match on it.
            grsData("UID").Value = sUID

            grsData.Update()

            ' sUID was set before AddNew, so after a failure it still holds the generated value
            ' even though "" is returned.
            NewRecord = sUID
        Catch ex As Exception
            MsgBox(ex.Message)
            WriteExceptionLog(ex)
            NewRecord = ""
        End Try
    End Function


    ' Schreibt die neue Information in das aktive Recordset, Voraussetzung ist die UID und ID

    Public Function WriteValue(ByVal sTblName As String, ByRef ColumnName As String, ByVal NewValue As Object,
                                Optional ByVal UIDString As String = Nothing, Optional ByVal IDNumber As Long = Nothing) As Boolean
        ' The row is located from the fields sUID and iID, not from the optional parameters, so
        ' callers must set those fields first.
        Try

            ' FindRec's result is not checked; when no row matches, grsData sits at EOF, the field
            ' assignment below throws, and the Catch reports it and returns False.
            FindRec(sTblName, sUID, iID)

            'Feld füllen
            grsData.Fields(ColumnName).Value = NewValue

            'Schreiben
            grsData.Update()

            ' Each call reopens the recordset, so setting several properties in a row runs one
            ' query and one Update per property.
            WriteValue = True
        Catch ex As Exception
            MsgBox(ex.Message)
            WriteExceptionLog(ex)
            WriteValue = False
        End Try

    End Function

    ' Locate Recordset by UID and ID
    ' Sets current Selection

    Public Function FindRec(ByVal sTblName As String, ByVal sUID As String, Optional ByVal ID As Object = Nothing,
                            Optional ByVal bOnlyActive As Boolean = True) As Boolean
        Dim cmd As Command

        ' A new Command is built on every call, so no parameters carry over from an earlier
        ' search.
        cmd = New Command
        cmd.ActiveConnection = gdbdata
        cmd.CommandType = CommandTypeEnum.adCmdText
        ' Only the UID travels as a parameter; the table name becomes part of the SQL text. LIKE
        ' is used here, while MeasrPointCount and ReadAvg match with "=".
        cmd.CommandText = "Select * FROM " & sTblName & " WHERE UID like ?"
        ' The declared size is kept at least 1 so an empty or Nothing key still forms a valid
        ' varchar parameter; If(sUID, "") sends "" in place of Nothing.
        cmd.Parameters.Append(cmd.CreateParameter("UID", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(1, Len(sUID)), If(sUID, "")))

        ' The ID is considered only for Messpunkte; for every other table it is ignored and all
        ' rows with the UID are returned.
        If sTblName = "Messpunkte" Then
            If IsNothing(ID) Then
                ' With no ID the points come back in ascending ID order, which GetID and putAvg
                ' rely on when they walk the rows.
                cmd.CommandText = cmd.CommandText & " ORDER BY ID ASC "
            Else
                cmd.CommandText = cmd.CommandText & " AND ID = ?"
                ' The ID arrives as Object and is bound as an ADO integer, so a string such as "7"
                ' from SeekRecSet-style callers must convert cleanly.
                cmd.Parameters.Append(cmd.CreateParameter("ID", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, ID))
            End If
        End If

        Try
            If grsData.State Then grsData.Close()
            ' Type.Missing is passed for the connection because the Command already carries it.
            grsData.Open(cmd, Type.Missing, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockPessimistic)

            ' True when at least one row matched; grsData is left on the first match.
            FindRec = (Not grsData.EOF)
            ' Recorded only on success; ReadValue compares against table and UID to decide whether
            ' to search again.
            _sActiveTable = sTblName
            _sActiveUID = sUID
            Exit Function

        Catch ex As Exception
            WriteExceptionLog(ex)
        End Try
        ' On an exception the error is logged without a message box, False is returned and the
        ' cached table and UID keep their earlier values.
        Return False

    End Function

    ' Öffnet eine Messung anhand der Fabriknr, Zeit und Art

    Public Function OpenMeasr(ByRef sFabrNr As String, ByRef sTime As String, Optional ByRef Art As Short = 1) As String
        Dim cmd As Command

        cmd = New Command
        ' Runs on ADODatenDB's connection, not this instance's gdbdata, while still reusing this
        ' instance's grsData.
        cmd.ActiveConnection = ADODatenDB.gdbdata
        cmd.CommandType = CommandTypeEnum.adCmdText
        ' Rows are sorted newest first, so only the latest measurement for the factory number is
        ' examined below.
        cmd.CommandText = "Select * FROM Messungen WHERE FACTORYNUMBER = ? ORDER BY PCTIME DESC"
        cmd.Parameters.Append(cmd.CreateParameter("FACTORYNUMBER", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(1, Len(sFabrNr)), If(sFabrNr, "")))

        Try
            If grsData.State Then grsData.Close()
            _sActiveTable = ""
            grsData.Open(cmd, Type.Missing, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockPessimistic)

            ' Only that first row is tested: its UID is returned when sTime is earlier than its
            ' PCTIME and its Art equals the requested type; otherwise the function falls through
            ' to "".
            If Not grsData.EOF Then
                If sTime < grsData("PCTIME").Value AndAlso grsData("Art").Value = Art Then
                    OpenMeasr = grsData("UID").Value
                    Exit Function
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            WriteExceptionLog(ex)
        End Try
        ' Reached when no row exists, when the newest row fails the time or type test, or after an
        ' exception.
        Return ""

    End Function

    ' Return ID of MP at Pos Index

    Public Function GetID(ByRef key As String, ByRef Index As Short) As Integer
        ' Index is 1-based: for points with IDs 3, 7 and 9 under key, Index 2 returns 7.
        Dim Index1 As Integer

        Index1 = 1

        ' No ID is passed, so the points come back in ascending ID order and the loop counts
        ' positions in that order.
        FindRec("Messpunkte", key)
        While Not grsData.EOF
            If Index1 = Index Then
                GetID = grsData("ID").Value
                Exit Function
            End If
            grsData.MoveNext()
            Index1 = Index1 + 1
        End While

        ' Returned when Index is 0, negative or beyond the number of points, or when the lookup
        ' found nothing.
        Return -1

    End Function

    ' Return Number of MP with the given UID (=key) and which is ID = ID, return Index of current ID

    Public Function MeasrPointCount(ByRef key As String, ByRef ID As Integer, ByRef Index As Short) As Short
        ' Short counter; more than 32767 points would overflow inside the Try and the function
        ' would return 0.
        Dim iRecCount As Short
        Dim cmd As Command

        iRecCount = 0

        cmd = New Command
        cmd.ActiveConnection = ADODatenDB.gdbdata
        cmd.CommandType = CommandTypeEnum.adCmdText
        ' Exact "=" match on UID, unlike FindRec's LIKE, in the same ID order as GetID.
        cmd.CommandText = "Select * FROM Messpunkte WHERE UID = ? ORDER BY ID"
        cmd.Parameters.Append(cmd.CreateParameter("UID", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(1, Len(key)), If(key, "")))

        Try
            If grsData.State Then grsData.Close()
            _sActiveTable = ""
            grsData.Open(cmd, Type.Missing, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockPessimistic)
            iRecCount = 0
            While Not grsData.EOF
                iRecCount = iRecCount + 1
                ' Index receives the 1-based position of the matching ID: for IDs 3, 7, 9 and ID
                ' 9, Index becomes 3 and the function returns 3. If the ID is absent, Index keeps
                ' the value the caller passed in.
                If grsData("ID").Value = ID Then Index = iRecCount
                grsData.MoveNext()
            End While
            Return iRecCount
        Catch ex As Exception
            MsgBox(ex.Message)
            WriteExceptionLog(ex)
        End Try

        ' Reached only after an exception; an empty result returns 0 from the Try instead.
        Return 0

    End Function

    'Schreibt Ergebniss in die *Wurzel-*Tabelle

    Public Sub putAvg(ByRef PSoll As Double, ByRef TSoll As Double, ByRef KSoll As Double, ByRef ZSoll As Double, ByRef key As String)
        Dim Index As Short

        ' Every point of the measurement in key gets the same set values and its own error.
        ' DirectCast needs each measured field to hold a Double. A DBNull or other type throws,
        ' and with no Try here the error reaches the caller.
        FindRec("Messpunkte", key)
        ' No ID is passed, so every point of the measurement is visited in ascending ID order.
        While Not grsData.EOF
            grsData("PSoll").Value = PSoll

            ' Percent error against the set value, e.g. PRESSURE 1.02 with PSoll 1.0 gives 2.0.
            ' The division is Double, so a zero set value yields Infinity or NaN rather than an
            ' exception.
            grsData("PErr").Value = ((DirectCast(grsData("PRESSURE").Value, Double) - PSoll) * 100) / PSoll

            grsData("TSoll").Value = TSoll
            ' Temperature error uses TSoll + 273.15 as divisor, i.e. relative to the Kelvin value:
            ' TEMPERATURE 21 with TSoll 20 gives 100 / 293.15, about 0.341.
            grsData("TErr").Value = ((DirectCast(grsData("TEMPERATURE").Value, Double) - TSoll) * 100) / (TSoll + 273.15)

            grsData("KSoll").Value = KSoll
            grsData("KErr").Value = ((DirectCast(grsData("KVALUE").Value, Double) - KSoll) * 100) / KSoll

            grsData("ZSoll").Value = ZSoll
            grsData("ZErr").Value = ((DirectCast(grsData("ZVALUE").Value, Double) - ZSoll) * 100) / ZSoll

            ' Each row is saved before moving on, so an exception midway leaves earlier rows
            ' already updated.
            grsData.Update()

            grsData.MoveNext()
        End While
    End Sub
    ''' <summary>
    ''' Averages one numeric column over all points of the measurement in key; returns 0.0 when no
    ''' point has a value or on any error.
    ''' </summary>
    Public Function ReadAvg(ByVal FieldName As String, ByRef key As String) As Double
        Dim cmd As Command
        Dim msum As Double
        Dim iCount As Short

        msum = 0
        iCount = 0
        cmd = New Command
        cmd.ActiveConnection = ADODatenDB.gdbdata
        cmd.CommandType = CommandTypeEnum.adCmdText
        ' Exact UID match in ID order, the same selection MeasrPointCount uses.
        cmd.CommandText = "Select * FROM Messpunkte WHERE UID = ? ORDER BY ID"
        cmd.Parameters.Append(cmd.CreateParameter("UID", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(1, Len(key)), If(key, "")))

        Try
            If grsData.State Then grsData.Close()
            _sActiveTable = ""
            grsData.Open(cmd, Type.Missing, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockPessimistic)
            While Not grsData.EOF
                ' DBNull values are skipped and not counted, so values 2.0, DBNull, 4.0 average to
                ' 3.0, not 2.0.
                If Not IsDBNull(grsData.Fields(FieldName).Value) Then
                    iCount += 1
                    msum += CDbl(grsData.Fields(FieldName).Value)
                End If
                grsData.MoveNext()
            End While
            ' With no non-null values iCount stays 0 and 0.0 is returned instead of dividing by
            ' zero.
            If iCount > 0 Then
                Return msum / iCount
            Else
                Return 0.0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            WriteExceptionLog(ex)
        End Try
        Return 0.0

    End Function

    ' Wertet einen Wert aus

    Private Function ReadValue(ByRef TableName As String, ByRef ColumnName As String) As Object

        ' DBNull is the result whenever no row is found or an error occurs; the getters test for
        ' it with IsDBNull.
        ReadValue = DBNull.Value

        Try
            ' Neu positionieren ...
            If _sActiveTable <> TableName OrElse _sActiveUID <> sUID Then
                ' The lookup runs when the table or sUID differs from the last lookup, or when
                ' another method has reopened grsData since. Otherwise repeated reads reuse the
                ' row grsData is already on, so a loop over the rows of one FindRec reads each row.
                FindRec(TableName, sUID, iID)
            End If

            ' grsData may hold several rows; the value comes from whichever row is current, which
            ' lets a caller walk rows with MoveNext and read each one through the properties.
            If Not grsData.EOF Then
                ReadValue = grsData.Fields(ColumnName).Value
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            WriteExceptionLog(ex)
        End Try
        ' The table is recorded even when FindRec threw; since _sActiveUID then keeps its old
        ' value, a changed sUID still triggers a new search next time.
        _sActiveTable = TableName
    End Function

    ''' <summary>
    ''' Writes into whatever row grsData is currently on without searching, so a prior FindRec,
    ''' ReadValue or NewRecord must have positioned it.
    ''' </summary>
    Public Function PutValue(ByRef ColumnName As String, ByRef NewValue As Object) As Boolean
        If ColumnName = "HON" Or ColumnName = "TEMPERATURE" Then
            Debug.Print("Huhu")
        End If

        Try
            ' For Double columns the value is converted with CDbl first, so a string like "1.5" is
            ' parsed by VB's culture-aware conversion before it reaches ADO.
            If grsData.Fields(ColumnName).Type = DataTypeEnum.adDouble Then
                grsData.Fields(ColumnName).Value = CDbl(NewValue)
            Else
                grsData.Fields(ColumnName).Value = NewValue
            End If

            'Update Recordset

            grsData.Update()

            ' Failure, e.g. an unknown column or grsData at EOF, shows a message, logs it and
            ' returns False.
            PutValue = True
        Catch ex As Exception
            MsgBox(ex.Message)
            WriteExceptionLog(ex)
            PutValue = False
        End Try
    End Function

    ' Selects a RecordSet and returns FALSE if no record found

    Public Function SeekRecSet(ByVal TableName As String, ByVal UID As String, ByRef RecSet As Recordset,
                                Optional ByVal ID As String = Nothing,
                                Optional ByVal bOnlyActive As Boolean = True) As Boolean
        ' Same query as FindRec, but into the caller's recordset, so grsData, its position and the
        ' ReadValue cache stay untouched.
        Dim cmd As Command

        cmd = New Command
        cmd.ActiveConnection = gdbdata
        cmd.CommandType = CommandTypeEnum.adCmdText
        ' Table name in the SQL text, UID as a parameter matched with LIKE.
        cmd.CommandText = "Select * FROM " & TableName & " WHERE UID like ?"
        cmd.Parameters.Append(cmd.CreateParameter("UID", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(1, Len(UID)), If(UID, "")))

        If TableName = "Messpunkte" Then
            If IsNothing(ID) Then
                cmd.CommandText = cmd.CommandText & " ORDER BY ID ASC "
            Else
                cmd.CommandText = cmd.CommandText & " AND ID = ?"
                ' The string ID is bound as an ADO integer, so it must be numeric text such as
                ' "7".
                cmd.Parameters.Append(cmd.CreateParameter("ID", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, ID))
            End If
        End If

        ' The caller's recordset must already exist; it is closed first when open and then reused.
        If RecSet.State Then RecSet.Close()
        ' There is no Try here, so connection or SQL errors raise to the caller.
        RecSet.Open(cmd, Type.Missing, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockPessimistic)

        ' True when at least one row matched, with RecSet on the first match.
        Return (Not RecSet.EOF)
    End Function

    ' Delete MP by UID(SessionID) und ID(Measr. Point ID)

    Public Sub DeleteMeasrPoint(ByVal key As String, ByVal ID As String)
        Dim rs As Recordset

        ' A private recordset keeps the deletion from moving grsData or invalidating the ReadValue
        ' cache.
        rs = New Recordset

        ' With an ID given only the point with that UID and ID is selected; a Nothing ID would
        ' select all points of the key, but only the first is deleted.
        If SeekRecSet("Messpunkte", key, rs, ID) Then
            rs.Delete()
        End If
        ' Closed here because the recordset is local and nothing else will release it.
        If rs.State Then rs.Close()
    End Sub

    ' Delete complete measr.

    Public Sub DeleteMeasr(ByRef sUID As String)

        ' All points of the measurement are deleted first, one by one in ID order, before the
        ' measurement row itself.
        If FindRec("Messpunkte", sUID) Then
            Do While Not grsData.EOF
                ' Delete keeps the cursor on the deleted row; MoveNext then advances to the next
                ' point until EOF.
                grsData.Delete()
                grsData.MoveNext()
            Loop
        End If

        ' For Messungen the ID is ignored; only the first row matching the UID is deleted.
        If FindRec("Messungen", sUID) Then
            grsData.Delete()
        End If
    End Sub
    ''' <summary>
    ''' Deactivates every Meldungen row of the readout, then deletes its Auslesungen row; there is
    ''' no Try, so errors raise to the caller.
    ''' </summary>
    Public Sub DelAuslesung(ByRef sUID As String)
        Dim bFail As Boolean

        If FindRec("Meldungen", sUID) Then
            While Not grsData.EOF
                ' No explicit Update per row: ADO saves pending edits on the current row when the
                ' cursor moves, so each MoveNext commits the previous change.
                grsData.Fields("isactive").Value = 0
                grsData.MoveNext()
            End While
        End If

        ' This FindRec closes grsData, ending the Meldungen recordset before the readout row is
        ' selected.
        If FindRec("Auslesungen", sUID) Then
            bFail = False
            grsData.Delete()
        End If

        ' Runs whether or not a readout row was found, on whatever grsData holds at that point.
        grsData.Update()

    End Sub

    ' ReadFunctions
    ' Time of Measr.

    Public Property Zeit() As Date
        Get
            ' Messungen rows are found by sUID alone. The Object from ReadValue is converted to
            ' Date on return, so a DBNull PCTIME makes this getter throw rather than return a
            ' value.
            Return ReadValue("Messungen", "PCTIME")
        End Get
        Set(ByVal NewValue As Date)
            WriteValue("Messungen", "PCTIME", NewValue)
        End Set
    End Property

    'PURE MEASUREMENT FIELDS
    ' measr type

    Public Property Art() As Object
        Get
            ' Object-typed getters like this pass DBNull through unchanged, so callers must test
            ' for it.
            Return ReadValue("Messungen", "Art")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "Art", NewValue)
        End Set
    End Property

    'PURE FIELDS
    ' Year of Construction/Manufacture

    Public Property Baujahr() As Object
        Get
            Return ReadValue("Messungen", "FACTORYYEAR")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "FACTORYYEAR", NewValue)
        End Set
    End Property

    ' Field Firmware

    Public Property Firmware() As Object
        Get
            Return ReadValue("Messungen", "FIRMWARE")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "FIRMWARE", NewValue)
        End Set
    End Property

    ' plce of Measr. (Direkte Messung am ...,Haushalt (Aufgestellt, Raumhluft )

    Public Property Messstelle() As Object
        Get
            Return ReadValue("Messungen", "MEASUREPLACE")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "MEASUREPLACE", NewValue)
        End Set
    End Property

    ' Kundennr.

    Public Property Kundennr() As Object
        Get
            Return ReadValue("Messungen", "CUSTOMERCODE")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "CUSTOMERCODE", NewValue)
        End Set
    End Property

    'ImpulsionComboBox impuls value 

    Public Property ImpWert() As String
        Get
            ' A missing value gives -1, which the String return type turns into "-1".
            oTmp = ReadValue("Messungen", "IMPULSIONVALUEVB")
            If IsDBNull(oTmp) Then
                Return -1
            Else
                Return oTmp.ToString
            End If
        End Get
        Set(ByVal NewValue As String)
            WriteValue("Messungen", "IMPULSIONVALUEVB", NewValue)
        End Set
    End Property

    Public Property ZaehlerGr() As String
        Get
            Dim sTmp As String
            ' Reads IMPULSIONVALUEVB, the same column as ImpWert, and uses it plus one as an index
            ' into gcVCPC.aCounterTyp.
            oTmp = ReadValue("Messungen", "IMPULSIONVALUEVB")
            On Error Resume Next
            sTmp = gcVCPC.aCounterTyp(oTmp + 1)
            ' Any error, such as a DBNull value or an index outside the array, makes the getter
            ' return "-1".
            If Err.Number > 0 Then
                Return "-1"
            Else
                Return sTmp
            End If
            On Error GoTo 0
        End Get
        Set(ByVal NewValue As String)
            ' The setter writes column ZaehlerGr, while the getter derives its value from
            ' IMPULSIONVALUEVB, so a value set here is not what the getter returns.
            WriteValue("Messungen", "ZaehlerGr", NewValue)
        End Set
    End Property

    Public Property PSensID() As String
        Get
            ' A missing sensor ID reads as "" rather than DBNull.
            oTmp = ReadValue("Messungen", "PSensID")
            If IsDBNull(oTmp) Then
                Return ""
            Else
                Return oTmp.ToString
            End If
        End Get
        Set(ByVal Value As String)
            WriteValue("Messungen", "PSensID", Value)
        End Set
    End Property

    Public Property PSensMax() As Object
        Get
            On Error Resume Next
            ' PRANGE selects an entry of gcVCPC.aPRange whose element 1 is taken as the text here;
            ' PSensMin takes element 0 of the same entry.
            PSensMax = CStr(gcVCPC.aPRange(CShort(ReadValue("Messungen", "PRANGE")))(1))
            If Err.Number > 0 Then
                ' Any error in the lookup, e.g. a DBNull PRANGE or an index outside the array,
                ' falls back to the stored PMAX column.
                PSensMax = CStr(ReadValue("Messungen", "PMAX"))
            End If
        End Get
        Set(ByVal NewValue As Object)
            ' Writes column PSensMax, which neither getter path reads.
            WriteValue("Messungen", "PSensMax", NewValue)
        End Set
    End Property

    Public Property PSensMin() As Object
        Get
            On Error Resume Next
            ' Mirrors PSensMax: element 0 of the PRANGE entry, else the stored PMIN column on any
            ' error.
            PSensMin = CStr(gcVCPC.aPRange(CShort(ReadValue("Messungen", "PRANGE")))(0))
            If Err.Number > 0 Then
                PSensMin = CStr(ReadValue("Messungen", "PMIN"))
            End If
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "PSensMin", NewValue)
        End Set
    End Property

    Public Property TSensID() As String
        Get
            oTmp = ReadValue("Messungen", "TSensID")
            If IsDBNull(oTmp) Then
                Return ""
            Else
                Return oTmp.ToString
            End If
        End Get
        Set(ByVal Value As String)
            WriteValue("Messungen", "TSensID", Value)
        End Set
    End Property

    Public Property tMAX() As Object
        Get
            ' With no error handler here, a DBNull TRANGE fails in CShort and the exception
            ' reaches the caller.
            If CShort(ReadValue("Messungen", "TRANGE")) > UBound(gcVCPC.aTRange) Then
                ' TRANGE beyond the table's upper bound means the stored TMAX is used, minus
                ' 273.15: a TMAX of 333.15 gives 60.
                Return ReadValue("Messungen", "TMAX") - 273.15
            Else
                ' Otherwise element 1 of the TRANGE entry in gcVCPC.aTRange is returned as text.
                Return CStr(gcVCPC.aTRange(CShort(ReadValue("Messungen", "TRANGE")))(1))
            End If
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "TMax", NewValue)
        End Set
    End Property

    Public Property tMIN() As Object
        Get
            ' Same rule as tMAX with element 0 and the stored TMIN column, e.g. 253.15 gives -20.
            If CShort(ReadValue("Messungen", "TRANGE")) > UBound(gcVCPC.aTRange) Then
                Return ReadValue("Messungen", "TMIN") - 273.15
            Else
                Return CStr(gcVCPC.aTRange(CShort(ReadValue("Messungen", "TRANGE")))(0))
            End If
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "TMin", NewValue)
        End Set
    End Property

    ' ambient temperature

    Public Property TLuft() As Object
        Get
            Return ReadValue("Messungen", "TLuft")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "TLuft", NewValue)
        End Set
    End Property

    Public Property VbStart() As Object
        Get
            Return ReadValue("Messungen", "VbStart")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "VbStart", NewValue)
        End Set
    End Property

    Public Property VbStop() As Object
        Get
            Return ReadValue("Messungen", "VbStop")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "VbStop", NewValue)
        End Set
    End Property

    Public Property VbDiff() As Object
        Get
            ' Computed from stop and start on each read; the setter writes a separate VbDiff
            ' column that this getter never reads.
            Return ReadValue("Messungen", "VbStop") - ReadValue("Messungen", "VbStart")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "VbDiff", NewValue)
        End Set
    End Property

    Public Property VnStart() As Object
        Get
            Return ReadValue("Messungen", "VnStart")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "VnStart", NewValue)
        End Set
    End Property

    Public Property VnStop() As Object
        Get
            Return ReadValue("Messungen", "VnStop")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "VnStop", NewValue)
        End Set
    End Property

    Public Property VnDiff() As Object
        Get
            ' Computed like VbDiff; the VnDiff column written by the setter is not read back here.
            Return ReadValue("Messungen", "VnStop") - ReadValue("Messungen", "VnStart")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "VnDiff", NewValue)
        End Set
    End Property

    Public Property VnSollDiff() As Object
        Get
            Return ReadValue("Messungen", "VnSollDiff")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "VnSollDiff", NewValue)
        End Set
    End Property

    Public Property VNErr() As Object
        Get
            Return ReadValue("Messungen", "VnErr")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "VnErr", NewValue)
        End Set
    End Property

    Public Property VkStart() As Object
        Get
            Return ReadValue("Messungen", "VkStart")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "VkStart", NewValue)
        End Set
    End Property

    Public Property VkStop() As Object
        Get
            Return ReadValue("Messungen", "VkStop")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "VkStop", NewValue)
        End Set
    End Property

    Public Property VkDiff() As Object
        Get
            ' Unlike VbDiff and VnDiff, this reads the stored VkDiff column instead of computing
            ' stop minus start.
            Return ReadValue("Messungen", "VkDiff")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "VkDiff", NewValue)
        End Set
    End Property

    'Durchschnitt des Soll-Temperaterwerts

    Public Property TSollAvg() As Object
        Get
            Return ReadValue("Messungen", "TSollAvg")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "TSollAvg", NewValue)
        End Set
    End Property

    'Durchschnitt des Soll-Psys

    Public Property PSollAvg() As Object
        Get
            Return ReadValue("Messungen", "PSollAvg")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "PSollAvg", NewValue)
        End Set
    End Property

    'Durchschnitt von Kvalue_soll

    Public Property KSollAvg() As Object
        Get
            Return ReadValue("Messungen", "KSollAvg")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "KSollAvg", NewValue)
        End Set
    End Property

    'Durchschnitt von Zvalue_soll

    Public Property ZSollAvg() As Object
        Get
            Return ReadValue("Messungen", "ZSollAvg")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "ZSollAvg", NewValue)
        End Set
    End Property

    Public Property TIstAvg() As Object
        Get
            Return ReadValue("Messungen", "TIstAvg")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "TIstAvg", NewValue)
        End Set
    End Property

    Public Property PIstAvg() As Object
        Get
            Return ReadValue("Messungen", "PIstAvg")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "PIstAvg", NewValue)
        End Set
    End Property

    Public Property KIstAvg() As Object
        Get
            Return ReadValue("Messungen", "KIstAvg")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "KIstAvg", NewValue)
        End Set
    End Property

    Public Property ZIstAvg() As Object
        Get
            Return ReadValue("Messungen", "ZIstAvg")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "ZIstAvg", NewValue)
        End Set
    End Property

    'Durchschnitt von Terr

    Public Property TErrAvg() As Object
        Get
            Return ReadValue("Messungen", "TErrAvg")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "TErrAvg", NewValue)
        End Set
    End Property

    'Durchschnitt von Perr

    Public Property PErrAvg() As Object
        Get
            Return ReadValue("Messungen", "PErrAvg")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "PErrAvg", NewValue)
        End Set
    End Property

    'Durchschnitt von Kerr

    Public Property KErrAvg() As Object
        Get
            Return ReadValue("Messungen", "KErrAvg")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "KErrAvg", NewValue)
        End Set
    End Property

    'Durchschnitt von Zerr

    Public Property ZErrAvg() As Object
        Get
            Return ReadValue("Messungen", "ZErrAvg")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "ZErrAvg", NewValue)
        End Set
    End Property

    Public Property Gerg() As Object
        Get
            Return ReadValue("Messungen", "Gerg")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "Gerg", NewValue)
        End Set
    End Property

    Public Property Hon() As Object
        Get
            Return ReadValue("Messungen", "Hon")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "Hon", NewValue)
        End Set
    End Property

    Public Property Rhon() As Object
        Get
            Return ReadValue("Messungen", "rhon")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "rhon", NewValue)
        End Set
    End Property

    Public Property CO2() As Object
        Get
            Return ReadValue("Messungen", "CO2")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "CO2", NewValue)
        End Set
    End Property

    Public Property H2() As Object
        Get
            Return ReadValue("Messungen", "H2")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "H2", NewValue)
        End Set
    End Property

    Public Property Ort() As Object
        Get
            Return ReadValue("Messungen", "Ort")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "Ort", NewValue)
        End Set
    End Property

    Public Property Pruefer() As Object
        Get
            Return ReadValue("Messungen", "PRUEFER")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "PRUEFER", NewValue)
        End Set
    End Property

    Public Property EStart() As Object
        Get
            Return ReadValue("Messungen", "ESTART")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "ESTART", NewValue)
        End Set
    End Property

    Public Property EStop() As Object
        Get
            Return ReadValue("Messungen", "ESTOP")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "ESTOP", NewValue)
        End Set
    End Property

    Public ReadOnly Property EDiff() As Object
        Get
            ' Read-only: computed from ESTOP minus ESTART on each read.
            Return ReadValue("Messungen", "ESTOP") - ReadValue("Messungen", "ESTART")
        End Get
    End Property

    Public Property InputTypeVRef() As Object
        Get
            Return ReadValue("Messungen", "INPUTTYPEVREF")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messungen", "INPUTTYPEVREF", NewValue)
        End Set
    End Property
    'Messpkt
    Public Property HEATINGVALUE() As Object
        Get
            ' Point properties select the Messpunkte row by both sUID and iID, so iID must name
            ' the point before reading or writing.
            HEATINGVALUE = ReadValue("Messpunkte", "HEATINGVALUE")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messpunkte", "HEATINGVALUE", NewValue)
        End Set
    End Property

    Public Property PCTime() As String
        Get
            oTmp = ReadValue("Messpunkte", "PCTIME")
            If IsDBNull(oTmp) Then
                Return ""
            Else
                ' A DBNull time reads as ""; otherwise the Date is formatted like "2024-05-01
                ' 14:30" in 24-hour time.
                Return CType(oTmp, Date).ToString("yyyy-MM-dd HH:mm")
            End If
        End Get
        Set(ByVal NewValue As String)
            WriteValue("Messpunkte", "PCTIME", NewValue)
        End Set
    End Property

    ' Luftdruck (veraltet!), ersetzt mittels PUebertr. (uübertragen)

    Public Property PLuft() As Object
        Get
            PLuft = ReadValue("Messpunkte", "PLuft")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messpunkte", "PLuft", NewValue)
        End Set
    End Property

    ' Uebertr. (uübertragen)

    Public Property PUeber() As Object
        Get
            PUeber = ReadValue("Messpunkte", "PUeber")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messpunkte", "PUeber", NewValue)
        End Set
    End Property

    ' Temperatur Im

    Public Property TEMPERATURE() As String
        Get
            oTmp = ReadValue("Messpunkte", "TEMPERATURE")
            If IsDBNull(oTmp) Then
                Return ""
            Else
                ' The stored value is narrowed to Single and shown with three decimals, e.g. 21.5
                ' as "21.500", with the current culture's decimal separator.
                Return CType(oTmp, Single).ToString("F3")
            End If
        End Get
        Set(ByVal NewValue As String)
            ' The string is handed to ADO as is, so the provider must convert it to the column's
            ' numeric type.
            WriteValue("Messpunkte", "TEMPERATURE", NewValue)
        End Set
    End Property

    Public Property PRESSURE() As String
        Get
            oTmp = ReadValue("Messpunkte", "PRESSURE")
            If IsDBNull(oTmp) Then
                Return ""
            Else
                Return CType(oTmp, Single).ToString("F3")
            End If
        End Get
        Set(ByVal NewValue As String)
            WriteValue("Messpunkte", "PRESSURE", NewValue)
        End Set
    End Property

    Public Property KVALUE() As String
        Get
            oTmp = ReadValue("Messpunkte", "KVALUE")
            If IsDBNull(oTmp) Then
                Return ""
            Else
                Return CType(oTmp, Single).ToString("F3")
            End If
        End Get
        Set(ByVal NewValue As String)
            WriteValue("Messpunkte", "KVALUE", NewValue)
        End Set
    End Property

    ' Errechnete Temperatur aus verheizter Energie

    Public Property TVerw() As Object
        Get
            TVerw = ReadValue("Messpunkte", "TVerw")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messpunkte", "TVerw", NewValue)
        End Set
    End Property

    ' Errechneter Druck (während verheizung)

    Public Property PVerw() As Object
        Get
            PVerw = ReadValue("Messpunkte", "PVerw")
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messpunkte", "PVerw", NewValue)
        End Set
    End Property

    Public Property TSoll() As String
        Get
            _pDBValue = ReadValue("Messpunkte", "TSoll")
            If IsDBNull(_pDBValue) Then
                Return ""
            Else
                ' Set temperature uses two decimals, the pressure three below and the K and Z set
                ' values four.
                Return CType(_pDBValue, Single).ToString("F2")
            End If
        End Get
        Set(ByVal Value As String)
            WriteValue("Messpunkte", "TSoll", Value)
        End Set
    End Property

    Public Property PSoll() As String
        Get
            _pDBValue = ReadValue("Messpunkte", "PSoll")
            If IsDBNull(_pDBValue) Then
                Return ""
            Else
                Return CType(_pDBValue, Single).ToString("F3")
            End If
        End Get
        Set(ByVal Value As String)
            WriteValue("Messpunkte", "PSoll", Value)
        End Set
    End Property

    Public Property KSoll() As String
        Get
            _pDBValue = ReadValue("Messpunkte", "KSoll")
            If IsDBNull(_pDBValue) Then
                Return ""
            Else
                Return CType(_pDBValue, Single).ToString("F4")
            End If
        End Get
        Set(ByVal Value As String)
            WriteValue("Messpunkte", "KSoll", Value)
        End Set
    End Property

    Public Property ZSoll() As Object
        Get
            _pDBValue = ReadValue("Messpunkte", "ZSoll")
            If IsDBNull(_pDBValue) Then
                Return ""
            Else
                ' Declared as Object, yet DBNull is still turned into "" and numbers into
                ' formatted text, so callers always get a string.
                Return CType(_pDBValue, Single).ToString("F4")
            End If
        End Get
        Set(ByVal NewValue As Object)
            WriteValue("Messpunkte", "ZSoll", NewValue)
        End Set
    End Property

    'Field TErr

    Public Property TErr() As String
        Get
            _pDBValue = ReadValue("Messpunkte", "TErr")
            If IsDBNull(_pDBValue) Then
                Return ""
            Else
                ' Errors are shown with two decimals, e.g. the 0.341 from putAvg reads as "0.34".
                Return CType(_pDBValue, Single).ToString("F2")
            End If
        End Get
        Set(ByVal Value As String)
            WriteValue("Messpunkte", "TErr", Value)
        End Set
    End Property

    'Field PErr

    Public Property PErr() As String
        Get
            _pDBValue = ReadValue("Messpunkte", "PErr")
            If IsDBNull(_pDBValue) Then
                Return ""
            Else
                Return CType(_pDBValue, Single).ToString("F2")
            End If
        End Get
        Set(ByVal Value As String)
            WriteValue("Messpunkte", "PErr", Value)
        End Set
    End Property

    Public Property KErr() As String
        Get
            _pDBValue = ReadValue("Messpunkte", "KErr")
            If IsDBNull(_pDBValue) Then
                Return ""
            Else
                Return CType(_pDBValue, Single).ToString("F2")
            End If
        End Get
        Set(ByVal Value As String)
            WriteValue("Messpunkte", "KErr", Value)
        End Set
    End Property

    Public Property ZVALUE() As String
        Get
            _pDBValue = ReadValue("Messpunkte", "ZVALUE")
            If IsDBNull(_pDBValue) Then
                Return ""
            Else
                Return CType(_pDBValue, Single).ToString("F3")
            End If
        End Get
        Set(ByVal Value As String)
            WriteValue("Messpunkte", "ZVALUE", Value)
        End Set
    End Property

    Public Property ZErr() As String
        Get
            _pDBValue = ReadValue("Messpunkte", "ZErr")
            If IsDBNull(_pDBValue) Then
                Return ""
            Else
                Return CType(_pDBValue, Single).ToString("F2")
            End If
        End Get
        Set(ByVal Value As String)
            WriteValue("Messpunkte", "ZErr", Value)
        End Set
    End Property

    Public Property Remark() As String
        Get

            _pDBValue = ReadValue("Messungen", "Remark")
            If IsDBNull(_pDBValue) Then
                Return ""
            Else
                ' Returned as text via CStr, with "" standing in for DBNull.
                Return CStr(_pDBValue)
            End If
        End Get
        Set(ByVal Value As String)
            WriteValue("Messungen", "Remark", Value)
        End Set
    End Property

    Public Property GeraeteNr() As Object
        Get

            _pDBValue = ReadValue("Messungen", "FACTORYNUMBER")
            If IsDBNull(_pDBValue) Then
                Return ""
            Else
                ' Returned in its stored type; only DBNull is replaced by "".
                Return _pDBValue
            End If
        End Get
        Set(ByVal Value As Object)
            WriteValue("Messungen", "FACTORYNUMBER", Value)
        End Set
    End Property

    Private Sub InitTables(pConnection As Connection)

        Dim sArr() As String
        Dim bJetExisted As Boolean = True
        Dim bTableexisted As Boolean
        Dim bColExisted As Boolean
        Dim lstTableSchema As List(Of DBColumnDef)
        Dim sTblName() As String
        Dim iCnt As Integer
        Dim sSelfJoinField As String

    End Sub
    ''' <summary>
    ''' Returns the column definitions for a known table name; any other name, including one of
    ''' different case, falls through and gives an empty list. A new list is built on every call.
    ''' </summary>
    Private Function GetTableDefs(ByVal sTblName As String) As List(Of DBColumnDef)
        Dim lst As New List(Of DBColumnDef)

        Select Case sTblName
            Case "Auslesungen"
                ' Auslesungen has only the isactive column listed.
                lst.Add(New DBColumnDef("isactive", "BIT", True, False))
            Case "Betreiber"
                ' The fourth constructor argument is True only for the COUNTER columns, one per
                ' table that has one.
                lst.Add(New DBColumnDef("id_betreiber", "COUNTER", True, True))
                lst.Add(New DBColumnDef("isactive", "BIT", True, False))
                lst.Add(New DBColumnDef("name", "VARCHAR(100)", True, False))
                lst.Add(New DBColumnDef("zusatz", "VARCHAR(100)", False, False))
                lst.Add(New DBColumnDef("strasse", "VARCHAR(50)", False, False))
                lst.Add(New DBColumnDef("plz", "VARCHAR(20)", False, False))
                lst.Add(New DBColumnDef("ort", "VARCHAR(50)", False, False))
                lst.Add(New DBColumnDef("phone", "VARCHAR(30)", False, False))
            Case "Anlagen"
                lst.Add(New DBColumnDef("id_anlage", "COUNTER", True, True))
                lst.Add(New DBColumnDef("isactive", "BIT", True, False))
                lst.Add(New DBColumnDef("id_betreiber", "INTEGER", True, False))
                lst.Add(New DBColumnDef("anlnr", "VARCHAR(20)", False, False))
                lst.Add(New DBColumnDef("name", "VARCHAR(100)", False, False))
                lst.Add(New DBColumnDef("zusatz", "VARCHAR(100)", False, False))
                lst.Add(New DBColumnDef("strasse", "VARCHAR(50)", False, False))
                lst.Add(New DBColumnDef("plz", "VARCHAR(20)", False, False))
                lst.Add(New DBColumnDef("ort", "VARCHAR(50)", False, False))
                lst.Add(New DBColumnDef("ort_hoehe", "INTEGER", False, False))
                lst.Add(New DBColumnDef("airpressure_avg", "INTEGER", False, False))
                lst.Add(New DBColumnDef("sicherg_ausfuehrg", "VARCHAR(100)", False, False))

            Case "Geraete"
                lst.Add(New DBColumnDef("id_device", "COUNTER", True, True))
                lst.Add(New DBColumnDef("isactive", "BIT", True, False))
                lst.Add(New DBColumnDef("id_anlage", "INTEGER", False, False))
                lst.Add(New DBColumnDef("id_subdev", "VARCHAR(100)", False, False))
                lst.Add(New DBColumnDef("devtype", "SMALLINT", True, False))
                lst.Add(New DBColumnDef("factoryno", "VARCHAR(20)", False, False))
                lst.Add(New DBColumnDef("manufacturer", "VARCHAR(20)", False, False))
                lst.Add(New DBColumnDef("manufactyear", "SMALLINT", False, False))
                lst.Add(New DBColumnDef("calibrated", "BIT", True, False))
                lst.Add(New DBColumnDef("calibyear", "SMALLINT", False, False))
                lst.Add(New DBColumnDef("mb_min", "FLOAT", False, False))
                lst.Add(New DBColumnDef("mb_max", "FLOAT", False, False))
                lst.Add(New DBColumnDef("devprop_1", "VARCHAR(255)", False, False))
                lst.Add(New DBColumnDef("devprop_2", "VARCHAR(255)", False, False))
                lst.Add(New DBColumnDef("devprop_3", "VARCHAR(255)", False, False))
                lst.Add(New DBColumnDef("devprop_4", "VARCHAR(255)", False, False))
                lst.Add(New DBColumnDef("devprop_5", "VARCHAR(255)", False, False))
                lst.Add(New DBColumnDef("devprop_6", "VARCHAR(255)", False, False))
                lst.Add(New DBColumnDef("comment", "VARCHAR(255)", False, False))

            Case "Pruefungen"
                lst.Add(New DBColumnDef("id_pruefung", "COUNTER", True, True))
                lst.Add(New DBColumnDef("isactive", "BIT", True, False))
                lst.Add(New DBColumnDef("id_messung", "VARCHAR(20)", False, False))
                lst.Add(New DBColumnDef("id_Auslesung", "VARCHAR(20)", False, False))
                lst.Add(New DBColumnDef("factoryno", "VARCHAR(20)", True, False))
                lst.Add(New DBColumnDef("pruefstelle", "VARCHAR(20)", False, False))
                lst.Add(New DBColumnDef("taetigkeit", "VARCHAR(20)", False, False))
                lst.Add(New DBColumnDef("testresult", "VARCHAR(255)", False, False))
                lst.Add(New DBColumnDef("humidity", "FLOAT", False, False))
                lst.Add(New DBColumnDef("comment", "VARCHAR(255)", False, False))
            Case "Pruefmittel"
                lst.Add(New DBColumnDef("id_pruefmittel", "COUNTER", True, True))
                lst.Add(New DBColumnDef("id_pruefung", "INTEGER", True, False))
                lst.Add(New DBColumnDef("isactive", "BIT", True, False))
                lst.Add(New DBColumnDef("pm_art", "VARCHAR(30)", False, False))

                lst.Add(New DBColumnDef("factoryno", "VARCHAR(30)", False, False))
                lst.Add(New DBColumnDef("manufacturer", "VARCHAR(20)", False, False))

                lst.Add(New DBColumnDef("manufactyear", "SMALLINT", False, False))

                lst.Add(New DBColumnDef("devtype", "VARCHAR(30)", False, False))
                lst.Add(New DBColumnDef("mb", "VARCHAR(20)", False, False))

                lst.Add(New DBColumnDef("cal_cycle", "SMALLINT", False, False))

                lst.Add(New DBColumnDef("dt_lastcal", "DATETIME", False, False))
                lst.Add(New DBColumnDef("dt_nextcal", "DATETIME", False, False))

                lst.Add(New DBColumnDef("cal_cert_no", "VARCHAR(20)", False, False))
                lst.Add(New DBColumnDef("tbl_meas_dev", "BIT", False, False))
        End Select
        ' Callers receive a fresh list each time, so changing it does not affect later calls.
        Return lst


    End Function


End Class
