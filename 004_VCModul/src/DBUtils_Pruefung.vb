Imports ADODB

''' <summary>
''' Lädt die Prüfungen (Tabelle Pruefungen) eines Geräts.
''' </summary>
Module DBUtils_Pruefung

    ''' <summary>
    ''' Tests of the device with factory number sFabrikNr, oldest first. Never Nothing; a
    ''' database error is logged and gives the rows read so far.
    ''' </summary>
    Public Function LoadPruefungen(ByVal pDB As clsADOData, ByVal bOnlyActive As Boolean, ByVal sFabrikNr As String) As List(Of StammBase)
        Dim pList As New List(Of StammBase)
        Dim pWhere As New List(Of String) From {"factoryno = ?"}
        Dim pParams As New List(Of Object) From {If(sFabrikNr, "")}
        Dim rs As Recordset = Nothing

        If pDB Is Nothing Then Return pList
        If bOnlyActive Then pWhere.Add("isactive <> 0")

        Try
            rs = OpenStammQuery(pDB, "SELECT * FROM Pruefungen" & StammWhere(pWhere) & " ORDER BY id_pruefung", pParams)
            While Not rs.EOF
                pList.Add(New Stamm_Pruefung(StammFieldInt(rs, "id_pruefung"), StammFieldBool(rs, "isactive"), StammFieldString(rs, "factoryno"),
                                             StammFieldString(rs, "id_messung"), StammFieldString(rs, "id_Auslesung"), StammFieldString(rs, "pruefstelle"),
                                             StammFieldString(rs, "testresult"), StammFieldString(rs, "taetigkeit"), StammFieldString(rs, "comment"),
                                             CInt(StammFieldSingle(rs, "humidity", -1))))
                rs.MoveNext()
            End While
        Catch ex As Exception
            WriteExceptionLog(ex)
        Finally
            If rs IsNot Nothing AndAlso rs.State Then rs.Close()
        End Try
        Return pList
    End Function

End Module
