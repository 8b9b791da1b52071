' Stand-in for the ADODB COM library (no Access/Jet engine or ODBC driver here): the members the program
' calls, doing the work with SQLite (see SqlCore.vb). The connection string's Dbq= / Data Source= file is
' opened as an SQLite file and shares its connection with DAO; "?" parameters are bound by position.
Option Strict Off
Imports System.Text.RegularExpressions
Imports DaoAdoCore

Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
        adOpenForwardOnly = 0
        adOpenKeyset = 1
        adOpenDynamic = 2
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
        adLockReadOnly = 1
        adLockPessimistic = 2
        adLockOptimistic = 3
        adLockBatchOptimistic = 4
    End Enum

    Public Enum CommandTypeEnum
        adCmdUnspecified = -1
        adCmdText = 1
        adCmdTable = 2
        adCmdStoredProc = 4
        adCmdUnknown = 8
        adCmdTableDirect = 512
    End Enum

    Public Enum ParameterDirectionEnum
        adParamUnknown = 0
        adParamInput = 1
        adParamOutput = 2
        adParamInputOutput = 3
        adParamReturnValue = 4
    End Enum

    Public Enum DataTypeEnum
        adEmpty = 0
        adSmallInt = 2
        adInteger = 3
        adSingle = 4
        adDouble = 5
        adCurrency = 6
        adDate = 7
        adBSTR = 8
        adBoolean = 11
        adVariant = 12
        adDecimal = 14
        adTinyInt = 16
        adUnsignedTinyInt = 17
        adBigInt = 20
        adGUID = 72
        adBinary = 128
        adChar = 129
        adWChar = 130
        adNumeric = 131
        adDBTimeStamp = 135
        adVarChar = 200
        adLongVarChar = 201
        adVarWChar = 202
        adLongVarWChar = 203
        adVarBinary = 204
        adLongVarBinary = 205
    End Enum

    Public Enum AffectEnum
        adAffectCurrent = 1
        adAffectGroup = 2
        adAffectAll = 3
    End Enum

    Public Enum SchemaEnum
        adSchemaColumns = 4
        adSchemaTables = 20
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Friend Module AdoUtil
        Friend Function Missing(o As Object) As Boolean
            Return o Is Nothing OrElse TypeOf o Is System.Reflection.Missing
        End Function

        Friend Function ClosedErr() As Exception
            Return JetErr.Make(3704, "Operation is not allowed when the object is closed.")
        End Function

        ''' <summary>DAO type (as the core knows it) to ADO field type.</summary>
        Friend Function AdoTypeOf(daoType As Integer) As DataTypeEnum
            Select Case daoType
                Case TypeMap.dbBoolean : Return DataTypeEnum.adBoolean
                Case TypeMap.dbByte : Return DataTypeEnum.adUnsignedTinyInt
                Case TypeMap.dbInteger : Return DataTypeEnum.adSmallInt
                Case TypeMap.dbLong : Return DataTypeEnum.adInteger
                Case TypeMap.dbCurrency : Return DataTypeEnum.adCurrency
                Case TypeMap.dbSingle : Return DataTypeEnum.adSingle
                Case TypeMap.dbDouble : Return DataTypeEnum.adDouble
                Case TypeMap.dbDate : Return DataTypeEnum.adDate
                Case TypeMap.dbText : Return DataTypeEnum.adVarWChar
                Case TypeMap.dbMemo : Return DataTypeEnum.adLongVarWChar
                Case TypeMap.dbBinary : Return DataTypeEnum.adVarBinary
                Case TypeMap.dbLongBinary : Return DataTypeEnum.adLongVarBinary
                Case TypeMap.dbGUID : Return DataTypeEnum.adGUID
                Case Else : Return DataTypeEnum.adVariant
            End Select
        End Function

        ''' <summary>ADO parameter type to the DAO type used to convert its value.</summary>
        Friend Function DaoTypeOf(t As DataTypeEnum) As Integer
            Select Case t
                Case DataTypeEnum.adBoolean : Return TypeMap.dbBoolean
                Case DataTypeEnum.adTinyInt, DataTypeEnum.adUnsignedTinyInt : Return TypeMap.dbByte
                Case DataTypeEnum.adSmallInt : Return TypeMap.dbInteger
                Case DataTypeEnum.adInteger, DataTypeEnum.adBigInt : Return TypeMap.dbLong
                Case DataTypeEnum.adCurrency, DataTypeEnum.adDecimal, DataTypeEnum.adNumeric : Return TypeMap.dbCurrency
                Case DataTypeEnum.adSingle : Return TypeMap.dbSingle
                Case DataTypeEnum.adDouble : Return TypeMap.dbDouble
                Case DataTypeEnum.adDate, DataTypeEnum.adDBTimeStamp : Return TypeMap.dbDate
                Case DataTypeEnum.adLongVarChar, DataTypeEnum.adLongVarWChar : Return TypeMap.dbMemo
                Case DataTypeEnum.adBinary, DataTypeEnum.adVarBinary, DataTypeEnum.adLongVarBinary : Return TypeMap.dbLongBinary
                Case DataTypeEnum.adEmpty, DataTypeEnum.adVariant : Return 0
                Case Else : Return TypeMap.dbText
            End Select
        End Function

        ''' <summary>OLE DB type code that OpenSchema reports in DATA_TYPE.</summary>
        Friend Function SchemaTypeOf(daoType As Integer) As Integer
            Select Case daoType
                Case TypeMap.dbText, TypeMap.dbMemo, 0 : Return 130
                Case TypeMap.dbBinary, TypeMap.dbLongBinary : Return 128
                Case Else : Return AdoTypeOf(daoType)
            End Select
        End Function
    End Module

    '==================================================================================== Connection

    Public Class Connection
        Friend _file As SqlFile
        Public Property ConnectionString As String = ""

        ''' <summary>Opens the file named by Dbq= or Data Source= (Jet/ACE OLE DB or Access ODBC string).</summary>
        Public Sub Open(Optional ConnectionString As String = "", Optional UserID As String = "", Optional Password As String = "", Optional Options As Integer = -1)
            If Not String.IsNullOrEmpty(ConnectionString) Then Me.ConnectionString = ConnectionString
            If _file IsNot Nothing Then Throw JetErr.Make(3705, "Operation is not allowed when the object is open.")
            Dim m As Match = Regex.Match(Me.ConnectionString, "(?:^|;)\s*(?:Dbq|Data\s+Source)\s*=\s*(""[^""]*""|[^;]*)", RegexOptions.IgnoreCase)
            If Not m.Success OrElse m.Groups(1).Value.Trim() = "" Then Throw JetErr.Make(3706, "Provider cannot be found / no database file in the connection string.")
            _file = SqlFile.Acquire(m.Groups(1).Value.Trim().Trim(""""c))
        End Sub

        Friend Function F() As SqlFile
            If _file Is Nothing Then Throw ClosedErr()
            Return _file
        End Function

        Public Sub Close()
            If _file Is Nothing Then Throw ClosedErr()
            _file.Release()
            _file = Nothing
        End Sub

        Public ReadOnly Property State As Integer
            Get
                Return If(_file Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
            End Get
        End Property

        ''' <summary>The catalog name: the database file without its extension, as the Access driver gives it.</summary>
        Public ReadOnly Property DefaultDatabase As String
            Get
                Dim p As String = F().FullPath
                Return IO.Path.Combine(IO.Path.GetDirectoryName(p), IO.Path.GetFileNameWithoutExtension(p))
            End Get
        End Property

        ''' <summary>
        ''' Options (such as adCmdText or adExecuteNoRecords) is ignored in this stub. Only the
        ''' leading SELECT test decides whether rows come back.
        ''' </summary>
        Public Function Execute(CommandText As String, Optional ByRef RecordsAffected As Object = Nothing, Optional Options As Integer = -1) As Recordset
            Dim fl As SqlFile = F()
            If Regex.IsMatch(CommandText, "^\s*SELECT\b", RegexOptions.IgnoreCase) Then
                Dim rs As New Recordset()
                rs.OpenOn(Me, RowSet.ForQuery(fl, CommandText, Nothing, False))
                Return rs
            End If
            RecordsAffected = fl.ExecJet(CommandText, Nothing, False)
            Return New Recordset()
        End Function

        ''' <summary>Tables and columns from the SQLite catalogue; restrictions: {catalog, schema, table, column or type}.</summary>
        Public Function OpenSchema(Schema As SchemaEnum, Optional Restrictions As Object = Nothing, Optional SchemaID As Object = Nothing) As Recordset
            Dim fl As SqlFile = F()
            Dim r() As Object = If(Missing(Restrictions), New Object() {}, CType(Restrictions, Object()))
            Dim want = Function(i As Integer, v As String) As Boolean
                           If r.Length <= i OrElse r(i) Is Nothing OrElse r(i) Is DBNull.Value OrElse TypeOf r(i) Is System.Reflection.Missing Then Return True
                           Return String.Equals(CStr(r(i)), v, StringComparison.OrdinalIgnoreCase)
                       End Function
            Dim cat As String = DefaultDatabase
            Dim rows As New List(Of Object())
            Dim objs As New List(Of KeyValuePair(Of String, String))
            For Each t As String In fl.TableNames()
                objs.Add(New KeyValuePair(Of String, String)(t, If(t.StartsWith("MSys", StringComparison.OrdinalIgnoreCase), "SYSTEM TABLE", "TABLE")))
            Next
            For Each v As String In fl.ViewNames()
                objs.Add(New KeyValuePair(Of String, String)(v, "VIEW"))
            Next
            objs.Sort(Function(a, b) String.Compare(a.Key, b.Key, StringComparison.OrdinalIgnoreCase))
            Select Case Schema
                Case SchemaEnum.adSchemaTables
                    For Each o In objs
                        If want(2, o.Key) AndAlso want(3, o.Value) Then rows.Add(New Object() {cat, DBNull.Value, o.Key, o.Value, DBNull.Value})
                    Next
                    Return Recordset.FromValues(Me, {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE", "DESCRIPTION"}, rows)
                Case SchemaEnum.adSchemaColumns
                    For Each o In objs
                        If Not want(2, o.Key) Then Continue For
                        Dim i As Integer = 1
                        For Each c As ColInfo In fl.Columns(o.Key)
                            If want(3, c.Name) Then
                                rows.Add(New Object() {cat, DBNull.Value, o.Key, c.Name, i, Not c.NotNull, SchemaTypeOf(c.DaoType),
                                                       If(c.DaoType = TypeMap.dbText, CObj(c.Size), DBNull.Value), If(c.DefaultValue, CObj(DBNull.Value))})
                            End If
                            i += 1
                        Next
                    Next
                    Return Recordset.FromValues(Me, {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "COLUMN_NAME", "ORDINAL_POSITION", "IS_NULLABLE", "DATA_TYPE", "CHARACTER_MAXIMUM_LENGTH", "COLUMN_DEFAULT"}, rows)
                Case Else
                    Throw JetErr.Make(3251, "Operation is not supported for this type of object.")
            End Select
        End Function
    End Class

    '==================================================================================== Command

    Public Class Parameter
        Friend Property Name As String = ""
        Friend Property Type As DataTypeEnum = DataTypeEnum.adEmpty
        ''' <summary>
        ''' Direction and Size are stored but never used: Values sends every parameter as input, in
        ''' "?" order. Output and return-value parameters therefore never get a value back, as they
        ''' would in ADO.
        ''' </summary>
        Friend Property Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput
        Friend Property Size As Integer
        Friend Property Value As Object
    End Class

    Public Class Parameters
        Friend _list As New List(Of Parameter)

        Public Sub Append(Object_ As Object)
            _list.Add(CType(Object_, Parameter))
        End Sub
    End Class

    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String = ""
        Public Property CommandType As CommandTypeEnum = CommandTypeEnum.adCmdUnknown
        Public ReadOnly Property Parameters As New Parameters

        Public Function CreateParameter(Optional Name As String = "", Optional Type As DataTypeEnum = DataTypeEnum.adEmpty, Optional Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput, Optional Size As Integer = 0, Optional Value As Object = Nothing) As Parameter
            Return New Parameter With {.Name = Name, .Type = Type, .Direction = Direction, .Size = Size, .Value = Value}
        End Function

        ''' <summary>The parameter values in "?" order, converted by their declared ADO type.</summary>
        Friend Function Values() As List(Of Object)
            Dim l As New List(Of Object)
            For Each p As Parameter In Parameters._list
                l.Add(TypeMap.ToDb(p.Value, DaoTypeOf(p.Type)))
            Next
            Return l
        End Function
    End Class

    '==================================================================================== Recordset

    Public Class Field
        Private ReadOnly _rs As Recordset
        Private ReadOnly _i As Integer
        Friend _col As ColInfo

        Friend Sub New(rs As Recordset, i As Integer, c As ColInfo)
            _rs = rs
            _i = i
            _col = c
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _col.Name
            End Get
        End Property

        Public ReadOnly Property Type As DataTypeEnum
            Get
                Return AdoTypeOf(_col.DaoType)
            End Get
        End Property

        Public Property Value As Object
            Get
                Return _rs.GetFieldValue(_i)
            End Get
            Set(v As Object)
                _rs.SetFieldValue(_i, v)
            End Set
        End Property
    End Class

    Public Class Fields
        Implements IEnumerable
        Friend _list As New List(Of Field)
        Friend _core As Func(Of RowSet)

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Return _list(_core().ColIndex(Index))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    Public Class Recordset
        Private _rs As RowSet
        Private _conn As Connection
        Private _fields As New Fields
        Private _lockType As LockTypeEnum = LockTypeEnum.adLockReadOnly

        Public Property ActiveConnection As Object
            Get
                Return _conn
            End Get
            Set(v As Object)
                _conn = CType(v, Connection)
            End Set
        End Property

        Friend Shared Function FromValues(conn As Connection, names As String(), rows As List(Of Object())) As Recordset
            Dim rs As New Recordset()
            rs.OpenOn(conn, RowSet.ForValues(names, rows))
            Return rs
        End Function

        Friend Sub OpenOn(conn As Connection, core As RowSet)
            _conn = conn
            _rs = core
            _fields = New Fields With {._core = AddressOf Me.Core}
            For i As Integer = 0 To core.Cols.Count - 1
                _fields._list.Add(New Field(Me, i, core.Cols(i)))
            Next
        End Sub

        ''' <summary>Source: a table name, SQL text or a Command; the connection may be left out when a Command carries it.</summary>
        Public Sub Open(Optional Source As Object = Nothing, Optional ActiveConnection As Object = Nothing, Optional CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified, Optional Options As Integer = -1)
            If _rs IsNot Nothing Then Throw JetErr.Make(3705, "Operation is not allowed when the object is open.")
            Dim conn As Connection = If(Missing(ActiveConnection), _conn, CType(ActiveConnection, Connection))
            Dim sql As String
            Dim params As List(Of Object) = Nothing
            If TypeOf Source Is Command Then
                Dim cmd As Command = CType(Source, Command)
                If Missing(ActiveConnection) AndAlso cmd.ActiveConnection IsNot Nothing Then conn = cmd.ActiveConnection
                sql = cmd.CommandText
                params = cmd.Values()
            Else
                sql = CStr(Source)
            End If
            If conn Is Nothing Then Throw JetErr.Make(3709, "The connection cannot be used to perform this operation.")
            Dim fl As SqlFile = conn.F()
            If LockType <> LockTypeEnum.adLockUnspecified Then _lockType = LockType
            Dim upd As Boolean = _lockType <> LockTypeEnum.adLockReadOnly
            Dim core As RowSet
            Try
                Dim table As String = If(Regex.IsMatch(sql, "^\s*(SELECT|PARAMETERS)\b", RegexOptions.IgnoreCase), Nothing, fl.FindObject(sql))
                If table IsNot Nothing Then
                    core = If(upd, RowSet.ForTable(fl, table, False), RowSet.ForQuery(fl, "SELECT * FROM " & TypeMap.Quote(table), Nothing, False))
                ElseIf Not Regex.IsMatch(sql, "^\s*(SELECT|PARAMETERS)\b", RegexOptions.IgnoreCase) AndAlso fl.FindObject(sql, True) IsNot Nothing Then
                    core = RowSet.ForQuery(fl, "SELECT * FROM " & TypeMap.Quote(fl.FindObject(sql, True)), Nothing, False)
                Else
                    core = RowSet.ForQuery(fl, sql, params, upd)
                End If
            Catch ex As Exception
                Throw JetErr.FromSqlite(ex)
            End Try
            OpenOn(conn, core)
        End Sub

        Friend Function Core() As RowSet
            If _rs Is Nothing Then Throw ClosedErr()
            Return _rs
        End Function

        Friend Function GetFieldValue(i As Integer) As Object
            Dim r As RowSet = Core()
            If r.Mode = EditModes.None AndAlso (r.EOF OrElse r.BOF OrElse r.DeletedCurrent) Then
                Throw JetErr.Make(3021, "Either BOF or EOF is True, or the current record has been deleted.")
            End If
            Return r.GetValue(i)
        End Function

        ''' <summary>ADO edits the current row on assignment; Update or a move writes it.</summary>
        Friend Sub SetFieldValue(i As Integer, v As Object)
            Dim r As RowSet = Core()
            If r.Mode = EditModes.None Then
                If r.EOF OrElse r.BOF OrElse r.DeletedCurrent Then Throw JetErr.Make(3021, "Either BOF or EOF is True, or the current record has been deleted.")
                r.StartEdit()
            End If
            r.SetValue(i, v)
        End Sub

        Public ReadOnly Property Fields As Fields
            Get
                Core()
                Return _fields
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Return Fields(Index)
            End Get
        End Property

        Public ReadOnly Property State As Integer
            Get
                Return If(_rs Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return Core().EOF
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                Return Core().BOF
            End Get
        End Property

        ''' <summary>Moving off a changed row saves it, as ADO does.</summary>
        Private Sub SavePending()
            If Core().Mode <> EditModes.None Then Update()
        End Sub

        Public Sub MoveFirst()
            SavePending()
            _rs.MoveFirst()
        End Sub

        Public Sub MoveLast()
            SavePending()
            _rs.MoveLast()
        End Sub

        Public Sub MoveNext()
            SavePending()
            If _rs.EOF AndAlso Not _rs.DeletedCurrent Then Throw JetErr.Make(3021, "Either BOF or EOF is True, or the current record has been deleted.")
            _rs.MoveNext()
        End Sub

        Public Sub MovePrevious()
            SavePending()
            If _rs.BOF Then Throw JetErr.Make(3021, "Either BOF or EOF is True, or the current record has been deleted.")
            _rs.MovePrevious()
        End Sub

        ''' <summary>
        ''' FieldList and Values are ignored here. In ADO, passing them fills the new row and saves
        ''' it at once.
        ''' </summary>
        Public Sub AddNew(Optional FieldList As Object = Nothing, Optional Values As Object = Nothing)
            SavePending()
            _rs.StartAddNew(False)
        End Sub

        ''' <summary>
        ''' Fields and Values are ignored here. In ADO they are assigned to the current row before
        ''' it is saved.
        ''' </summary>
        Public Sub Update(Optional Fields As Object = Nothing, Optional Values As Object = Nothing)
            Dim r As RowSet = Core()
            If r.Mode = EditModes.None Then Return
            Dim rid As Long = r.Save()
            r.PlaceAfterAdd(rid, True)
        End Sub

        Public Sub CancelUpdate()
            Dim r As RowSet = Core()
            Dim wasAdd As Boolean = r.Mode = EditModes.AddNew
            r.Cancel()
            If wasAdd Then r.PlaceAfterAdd(-1, False)
        End Sub

        ''' <summary>
        ''' AffectRecords is ignored, so only the current row is deleted. ADO can also delete all
        ''' rows or the filtered group.
        ''' </summary>
        Public Sub Delete(Optional AffectRecords As AffectEnum = AffectEnum.adAffectCurrent)
            Dim r As RowSet = Core()
            If r.Mode = EditModes.AddNew Then r.Cancel() : Return
            r.Cancel()
            r.DeleteCurrent()
        End Sub

        Public Sub Close()
            If _rs Is Nothing Then Throw ClosedErr()
            _rs = Nothing
        End Sub
    End Class

End Namespace
