' Reads and extends database structure through an ADODB connection. The lookup functions query the
' provider's schema rowsets with OpenSchema, optionally restricted by catalog, table and column,
' then walk the recordset to EOF and close it in a Finally block. UpdateTable uses GetTableColumns
' to find which defined columns are missing and adds them in one ALTER TABLE. CreateTable builds a
' full CREATE TABLE from the same DBColumnDef list.
Imports ADODB

Public Class ADODBUtils
    ''' <summary>
    ''' Both ByRef lists are replaced on every call, so callers get new empty lists even when the
    ''' connection is Nothing and False is returned. Each table name is collected once, but columns
    ''' get one entry per schema row in the form "table|column|type code|" with a trailing
    ''' separator. True only means the scan finished, so an empty database also returns True.
    ''' </summary>
    Public Shared Function LoadTableInfos(pConnection As Connection, ByRef pTables As List(Of String), ByRef pColumns As List(Of String)) As Boolean
        pTables = New List(Of String)()
        pColumns = New List(Of String)()
        If IsNothing(pConnection) Then Return False

        Dim pRS As Recordset = pConnection.OpenSchema(SchemaEnum.adSchemaColumns)
        Try
            While Not (pRS.EOF)
                Dim sTblName As String = pRS.Fields("TABLE_NAME").Value.ToString()
                ' Skips a table named "all" and any table whose name begins with "msys", both
                ' compared in lower case.
                If sTblName.ToLower() <> "all" AndAlso Not (sTblName.ToLower()).StartsWith("msys") Then
                    If Not pTables.Contains(sTblName) Then
                        pTables.Add(sTblName)
                    End If
                    Dim sColName As String = pRS.Fields("COLUMN_NAME").Value.ToString()
                    Dim sDataType As String = pRS.Fields("DATA_TYPE").Value.ToString()
                    pColumns.Add($"{sTblName}|{sColName}|{sDataType}|")
                End If
                pRS.MoveNext()
            End While
            Return True

        Finally
            pRS.Close
        End Try
    End Function

    Public Shared Function TableExists(pConnection As Connection, sTblName As String) As Boolean
        If IsNothing(pConnection) Then Return False

        ' Restrictions follow the tables rowset order: catalog, schema, table name, table type.
        ' Nothing leaves a slot unrestricted, so any table of that name in the default database
        ' matches.
        Dim objParams() As Object = {pConnection.DefaultDatabase, Nothing, sTblName, Nothing}
        Dim pRS As Recordset = pConnection.OpenSchema(SchemaEnum.adSchemaTables, objParams)
        Try
            Return Not (pRS.EOF)

        Finally
            pRS.Close
        End Try
    End Function

    Public Shared Function ColumnExists(pConnection As Connection, sTblName As String, sColName As String) As Boolean
        If IsNothing(pConnection) Then Return False

        ' Uses the same order for the columns rowset, with the last slot being the column name;
        ' EOF straight away means no such column.
        Dim objParams() As Object = {pConnection.DefaultDatabase, Nothing, sTblName, sColName}
        Dim pRS As Recordset = pConnection.OpenSchema(SchemaEnum.adSchemaColumns, objParams)
        Try
            Return Not (pRS.EOF)

        Finally
            pRS.Close
        End Try
    End Function

    Public Shared Function GetTableNames(pConnection As Connection) As List(Of String)
        Dim pVal As List(Of String) = New List(Of String)()
        If IsNothing(pConnection) Then Return pVal

        Dim objParams() As Object = {pConnection.DefaultDatabase, Nothing, Nothing, Nothing}
        Dim pRS As Recordset = pConnection.OpenSchema(SchemaEnum.adSchemaTables, objParams)
        Try
            While Not (pRS.EOF)
                Dim sTblName As String = pRS.Fields("TABLE_NAME").Value.ToString()

                ' Uses the same filter as LoadTableInfos, but adds names per row without removing
                ' duplicates.
                If sTblName.ToLower() <> "all" AndAlso Not (sTblName.ToLower()).StartsWith("msys") Then
                    pVal.Add(sTblName)
                End If
                pRS.MoveNext()
            End While

        Finally
            pRS.Close
        End Try
        Return pVal
    End Function

    Public Shared Function GetTableColumns(pConnection As Connection, sTblName As String) As List(Of String)
        Dim pVal As List(Of String) = New List(Of String)()
        If IsNothing(pConnection) Then Return pVal

        ' A Nothing table name leaves the table slot unrestricted, so the provider returns the
        ' columns of every table.
        Dim objParams() As Object = {pConnection.DefaultDatabase, Nothing, sTblName, Nothing}
        Dim pRS As Recordset = pConnection.OpenSchema(SchemaEnum.adSchemaColumns, objParams)
        Try
            While Not (pRS.EOF)
                Dim sTblName2 As String = pRS.Fields("TABLE_NAME").Value.ToString()
                Dim sColName As String = pRS.Fields("COLUMN_NAME").Value.ToString()
                Dim sDatenTyp As String = pRS.Fields("DATA_TYPE").Value.ToString()

                ' With no table name every column is kept; otherwise the row's table name must
                ' match exactly, case included.
                If String.IsNullOrEmpty(sTblName) Then
                    pVal.Add(sColName)
                ElseIf sTblName = sTblName2 Then
                    pVal.Add(sColName)
                End If

                pRS.MoveNext()
            End While

        Finally
            pRS.Close
        End Try

        Return pVal
    End Function

    Public Shared Sub UpdateTable(pConnection As Connection, sTblName As String, pTblDef As List(Of DBColumnDef))
        If IsNothing(pConnection) Then Return
        If IsNothing(pTblDef) OrElse pTblDef.Count < 1 Then Return
        If String.IsNullOrEmpty(sTblName) Then Return

        ' List.Contains is case-sensitive, so a column whose stored case differs from FColName
        ' counts as missing.
        Dim pColumns As List(Of String) = GetTableColumns(pConnection, sTblName)

        Dim sSQL As String = ""
        Dim bResetActive As Boolean = False
        For Each pColDef As DBColumnDef In pTblDef
            Dim bExist As Boolean = pColumns.Contains(pColDef.FColName)
            If Not bExist Then
                Dim sCMD As String = pColDef.GetCreationCmd()
                If Not String.IsNullOrEmpty(sCMD) Then
                    ' Missing columns are comma-joined: if the commands for two missing columns
                    ' are X and Y, the statement becomes "ALTER TABLE T ADD X,Y;".
                    If Not String.IsNullOrEmpty(sSQL) Then sSQL = sSQL & ","
                    sSQL = sSQL & sCMD

                    ' Flags that isactive is being newly added to Auslesungen, so the rows that
                    ' already existed get a value right after the ALTER.
                    If sTblName = "Auslesungen" AndAlso pColDef.FColName = "isactive" Then bResetActive = True
                End If
            End If
        Next

        If Not String.IsNullOrEmpty(sSQL) Then
            pConnection.Execute($"ALTER TABLE {sTblName} ADD {sSQL};")
            If bResetActive Then
                ' Runs only after the column has been added, and sets it to -1 on every row.
                pConnection.Execute($"UPDATE {sTblName} SET {"isactive"} = -1;")
            End If
        End If
    End Sub

    Friend Shared Sub CreateTable(pConnection As Connection, sTblName As String, pTblDef As List(Of DBColumnDef))
        If IsNothing(pConnection) Then Return
        If IsNothing(pTblDef) OrElse pTblDef.Count < 1 Then Return
        If String.IsNullOrEmpty(sTblName) Then Return

        Dim sCreationCmd As String = ""
        Dim sPrimary As String = ""
        For Each pColDef As DBColumnDef In pTblDef
            Dim sCMD As String = pColDef.GetCreationCmd()
            If Not String.IsNullOrEmpty(sCMD) Then
                If Not String.IsNullOrEmpty(sCreationCmd) Then sCreationCmd = sCreationCmd & ","
                sCreationCmd = sCreationCmd & sCMD

                ' Only columns with a non-empty creation command can join the key. Keys are listed
                ' in definition order, so key columns A and C give PRIMARY KEY (A,C).
                If pColDef.FPrimaryKey Then
                    If Not String.IsNullOrEmpty(sPrimary) Then sPrimary = sPrimary & ","
                    sPrimary = sPrimary & pColDef.FColName
                End If
            End If
        Next

        If Not String.IsNullOrEmpty(sCreationCmd) Then
            If Not String.IsNullOrEmpty(sPrimary) Then
                pConnection.Execute($"CREATE TABLE {sTblName} ({sCreationCmd}, PRIMARY KEY ({sPrimary}));")
            Else
                pConnection.Execute($"CREATE TABLE {sTblName} ({sCreationCmd});")
            End If
        End If
    End Sub
End Class
