Imports ADODB

''' <summary>
''' Lädt die Stammdaten Anlagen, Betreiber und Geräte aus der Datendatenbank.
''' bOnlyActive lässt gelöschte Einträge (isactive = 0) weg; oID (Nothing = alle) lädt nur den
''' Eintrag mit dieser ID. Bei einem Datenbankfehler wird protokolliert und die bis dahin gelesene
''' Liste geliefert.
''' </summary>
Module DBUtils_Stammdaten

    ''' <summary>
    ''' Plants, ordered by plant number. iIDBetreiber -1 loads the plants of all operators.
    ''' </summary>
    Public Function LoadAnlagen(ByVal pDB As clsADOData, ByVal bOnlyActive As Boolean, ByVal iIDBetreiber As Integer, ByVal oID As Object) As List(Of StammBase)
        ' Always a new list, never Nothing: a missing connection gives it empty, a database error
        ' gives the rows added before the error.
        Dim pList As New List(Of StammBase)
        Dim pWhere As New List(Of String)
        Dim pParams As New List(Of Object)
        Dim rs As Recordset = Nothing

        If pDB Is Nothing Then Return pList
        ' Conditions and parameters are appended in step, because OpenStammQuery binds the "?"
        ' marks by position; this condition has no "?", so it adds no parameter. Example:
        ' bOnlyActive True, iIDBetreiber 5, oID 12 gives " WHERE isactive <> 0 AND id_betreiber =
        ' ? AND id_anlage = ?" with 5 bound as p1 and 12 as p2.
        If bOnlyActive Then pWhere.Add("isactive <> 0")
        If iIDBetreiber <> -1 Then
            pWhere.Add("id_betreiber = ?")
            pParams.Add(iIDBetreiber)
        End If
        If oID IsNot Nothing Then
            pWhere.Add("id_anlage = ?")
            ' CInt runs before the Try, so a value it cannot convert raises to the caller instead
            ' of being logged.
            pParams.Add(CInt(oID))
        End If

        Try
            ' Plants with the same plant number are ordered by name.
            rs = OpenStammQuery(pDB, "SELECT * FROM Anlagen" & StammWhere(pWhere) & " ORDER BY anlnr, name", pParams)
            While Not rs.EOF
                ' The StammField helpers turn NULL columns into "", 0 or False, so a row with
                ' empty columns still gives an object.
                pList.Add(New Stamm_Anlage(StammFieldInt(rs, "id_anlage"), StammFieldBool(rs, "isactive"), StammFieldInt(rs, "id_betreiber"),
                                           StammFieldString(rs, "name"), StammFieldString(rs, "zusatz"), StammFieldString(rs, "strasse"),
                                           StammFieldString(rs, "plz"), StammFieldString(rs, "ort"), StammFieldString(rs, "anlnr"),
                                           StammFieldInt(rs, "ort_hoehe"), StammFieldInt(rs, "airpressure_avg"), StammFieldString(rs, "sicherg_ausfuehrg")))
                ' Without MoveNext the loop would never reach EOF.
                rs.MoveNext()
            End While
        Catch ex As Exception
            WriteExceptionLog(ex)
        Finally
            ' rs stays Nothing when OpenStammQuery throws, and State is 0 for a recordset that
            ' never opened; the recordset is closed only when it is open.
            If rs IsNot Nothing AndAlso rs.State Then rs.Close()
        End Try
        Return pList
    End Function

    ''' <summary>
    ''' Operators, ordered by name.
    ''' </summary>
    Public Function LoadBetreiber(ByVal pDB As clsADOData, ByVal bOnlyActive As Boolean, ByVal oID As Object) As List(Of StammBase)
        Dim pList As New List(Of StammBase)
        Dim pWhere As New List(Of String)
        Dim pParams As New List(Of Object)
        Dim rs As Recordset = Nothing

        If pDB Is Nothing Then Return pList
        If bOnlyActive Then pWhere.Add("isactive <> 0")
        ' With neither filter, StammWhere returns "" and every operator is loaded, deleted ones
        ' included when bOnlyActive is False.
        If oID IsNot Nothing Then
            pWhere.Add("id_betreiber = ?")
            pParams.Add(CInt(oID))
        End If

        Try
            ' Operators have no parent filter, so at most the id_betreiber parameter is bound.
            rs = OpenStammQuery(pDB, "SELECT * FROM Betreiber" & StammWhere(pWhere) & " ORDER BY name", pParams)
            While Not rs.EOF
                pList.Add(New Stamm_Betreiber(StammFieldInt(rs, "id_betreiber"), StammFieldBool(rs, "isactive"), StammFieldString(rs, "name"),
                                              StammFieldString(rs, "zusatz"), StammFieldString(rs, "strasse"), StammFieldString(rs, "plz"),
                                              StammFieldString(rs, "ort"), StammFieldString(rs, "phone")))
                ' Each row becomes one Stamm_Betreiber in name order.
                rs.MoveNext()
            End While
        Catch ex As Exception
            WriteExceptionLog(ex)
        Finally
            If rs IsNot Nothing AndAlso rs.State Then rs.Close()
        End Try
        Return pList
    End Function

    ''' <summary>
    ''' Devices, ordered by factory number. iIDAnlage -1 loads the devices of all plants.
    ''' </summary>
    Public Function LoadGeraete(ByVal pDB As clsADOData, ByVal bOnlyActive As Boolean, ByVal iIDAnlage As Integer, ByVal oID As Object) As List(Of StammBase)
        Dim pList As New List(Of StammBase)
        Dim pWhere As New List(Of String)
        Dim pParams As New List(Of Object)
        Dim rs As Recordset = Nothing

        If pDB Is Nothing Then Return pList
        If bOnlyActive Then pWhere.Add("isactive <> 0")
        ' -1 skips the plant filter. Any other value, 0 included, is bound as the id_anlage
        ' parameter.
        If iIDAnlage <> -1 Then
            pWhere.Add("id_anlage = ?")
            pParams.Add(iIDAnlage)
        End If
        If oID IsNot Nothing Then
            pWhere.Add("id_device = ?")
            ' With both filters set, iIDAnlage is p1 and oID is p2, in the order the conditions
            ' were added.
            pParams.Add(CInt(oID))
        End If

        Try
            rs = OpenStammQuery(pDB, "SELECT * FROM Geraete" & StammWhere(pWhere) & " ORDER BY factoryno", pParams)
            While Not rs.EOF
                ' mb_min and mb_max use the StammFieldSingle default of 0 when NULL, so an empty
                ' measuring range reads as 0 to 0.
                pList.Add(New Stamm_Geraet(StammFieldInt(rs, "id_device"), StammFieldBool(rs, "isactive"), StammFieldInt(rs, "id_anlage"),
                                           StammFieldString(rs, "id_subdev"), StammFieldInt(rs, "devtype"), StammFieldString(rs, "factoryno"),
                                           StammFieldString(rs, "manufacturer"), StammFieldInt(rs, "manufactyear"), StammFieldBool(rs, "calibrated"),
                                           StammFieldInt(rs, "calibyear"), StammFieldSingle(rs, "mb_min"), StammFieldSingle(rs, "mb_max"),
                                           StammFieldString(rs, "devprop_1"), StammFieldString(rs, "devprop_2"), StammFieldString(rs, "devprop_3"),
                                           StammFieldString(rs, "devprop_4"), StammFieldString(rs, "devprop_5"), StammFieldString(rs, "devprop_6"),
                                           StammFieldString(rs, "comment")))
                rs.MoveNext()
            End While
        Catch ex As Exception
            ' The caller gets no sign of the error besides the log entry and a possibly shorter
            ' list.
            WriteExceptionLog(ex)
        Finally
            If rs IsNot Nothing AndAlso rs.State Then rs.Close()
        End Try
        ' Returns the list filled so far, in factory-number order.
        Return pList
    End Function

End Module
