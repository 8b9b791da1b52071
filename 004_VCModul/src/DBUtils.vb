Imports ADODB

''' <summary>
''' Gemeinsame Datenbankfunktionen der Stammdaten (Tabellen Betreiber, Anlagen, Geraete,
''' Pruefungen): Einträge werden nur deaktiviert (isactive = 0), damit sie mit
''' [MasterData] ShowDeletedItems wieder angezeigt werden können.
''' </summary>
Module DBUtils

    ''' <summary>
    ''' Marks the row sIDColumn = iID of sTblName as deleted (isactive = 0). True when the row was
    ''' found and updated.
    ''' </summary>
    Public Function DeleteItem(ByVal pDB As clsADOData, ByVal sTblName As String, ByVal iID As Integer, ByVal sIDColumn As String) As Boolean
        If pDB Is Nothing Then Return False

        Dim rs As Recordset = Nothing
        Try
            Dim pParams As New List(Of Object) From {iID}
            rs = OpenStammQuery(pDB, "SELECT * FROM " & sTblName & " WHERE " & sIDColumn & " = ?", pParams)
            If rs.EOF Then Return False
            rs.Fields("isactive").Value = 0
            rs.Update()
            Return True
        Catch ex As Exception
            WriteExceptionLog(ex)
            Return False
        Finally
            If rs IsNot Nothing AndAlso rs.State Then rs.Close()
        End Try
    End Function

    ''' <summary>
    ''' Opens sSQL with its "?" placeholders bound in order to the values of pParams (Integer or
    ''' String). The caller closes the recordset.
    ''' </summary>
    Friend Function OpenStammQuery(ByVal pDB As clsADOData, ByVal sSQL As String, ByVal pParams As List(Of Object)) As Recordset
        Dim cmd As New Command
        cmd.ActiveConnection = pDB.gdbdata
        cmd.CommandType = CommandTypeEnum.adCmdText
        cmd.CommandText = sSQL
        If pParams IsNot Nothing Then
            For i As Integer = 0 To pParams.Count - 1
                Dim sName As String = "p" & CStr(i + 1)
                If TypeOf pParams(i) Is String Then
                    Dim sValue As String = CStr(pParams(i))
                    cmd.Parameters.Append(cmd.CreateParameter(sName, DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(1, Len(sValue)), sValue))
                Else
                    cmd.Parameters.Append(cmd.CreateParameter(sName, DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, pParams(i)))
                End If
            Next
        End If

        Dim rs As New Recordset
        rs.Open(cmd, Type.Missing, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockPessimistic)
        Return rs
    End Function

    ''' <summary>
    ''' WHERE clause from the conditions, "" when there are none.
    ''' </summary>
    Friend Function StammWhere(ByVal pConditions As List(Of String)) As String
        If pConditions.Count = 0 Then Return ""
        Return " WHERE " & String.Join(" AND ", pConditions)
    End Function

    Friend Function StammFieldString(ByVal rs As Recordset, ByVal sName As String) As String
        Dim v As Object = rs.Fields(sName).Value
        If v Is Nothing OrElse IsDBNull(v) Then Return ""
        Return CStr(v)
    End Function

    Friend Function StammFieldInt(ByVal rs As Recordset, ByVal sName As String) As Integer
        Dim v As Object = rs.Fields(sName).Value
        If v Is Nothing OrElse IsDBNull(v) Then Return 0
        Return CInt(v)
    End Function

    Friend Function StammFieldSingle(ByVal rs As Recordset, ByVal sName As String, Optional ByVal fDefault As Single = 0) As Single
        Dim v As Object = rs.Fields(sName).Value
        If v Is Nothing OrElse IsDBNull(v) Then Return fDefault
        Return CSng(v)
    End Function

    Friend Function StammFieldBool(ByVal rs As Recordset, ByVal sName As String) As Boolean
        Dim v As Object = rs.Fields(sName).Value
        If v Is Nothing OrElse IsDBNull(v) Then Return False
        Return CBool(v)
    End Function

End Module
