' Stand-in for the DAO COM library (no Access/Jet engine here): the members the program calls, doing the
' work with SQLite (see SqlCore.vb). TableDefs are the SQLite tables, a DAO index "X" of table T is the
' SQLite index "T.X" (or "X"), "PrimaryKey" is the table's PRIMARY KEY, saved QueryDefs are SQLite views
' and the user-defined database properties live in the table MSysProperties.
Option Strict Off
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports DaoAdoCore

Namespace DAO

    Public Enum DataTypeEnum
        dbBoolean = 1
        dbByte = 2
        dbInteger = 3
        dbLong = 4
        dbCurrency = 5
        dbSingle = 6
        dbDouble = 7
        dbDate = 8
        dbBinary = 9
        dbText = 10
        dbLongBinary = 11
        dbMemo = 12
        dbGUID = 15
    End Enum

    Public Enum RecordsetOptionEnum
        dbDenyWrite = 1
        dbDenyRead = 2
        dbReadOnly = 4
        dbAppendOnly = 8
        dbInconsistent = 16
        dbConsistent = 32
        dbSQLPassThrough = 64
        dbFailOnError = 128
        dbForwardOnly = 256
        dbSeeChanges = 512
    End Enum

    Public Enum RecordsetTypeEnum
        dbOpenTable = 1
        dbOpenDynaset = 2
        dbOpenSnapshot = 4
        dbOpenForwardOnly = 8
        dbOpenDynamic = 16
    End Enum

    Public Enum WorkspaceTypeEnum
        dbUseODBC = 1
        dbUseJet = 2
    End Enum

    Public Enum FieldAttributeEnum
        dbFixedField = 1
        dbDescending = 1
        dbVariableField = 2
        dbAutoIncrField = 16
        dbUpdatableField = 32
        dbSystemField = 8192
        dbHyperlinkField = 32768
    End Enum

    ''' <summary>Base interface of the DAO objects (the program's DAO_Additions.vb inherits it).</summary>
    Public Interface _DAO
    End Interface

    Friend Module DaoUtil
        Friend Function IsPosition(index As Object) As Boolean
            Return index IsNot Nothing AndAlso Not TypeOf index Is String AndAlso TypeMap.IsNum(index)
        End Function

        Friend Function Missing(o As Object) As Boolean
            Return o Is Nothing OrElse TypeOf o Is System.Reflection.Missing
        End Function

        Friend Function Builtin(name As String, type As Integer, getter As Func(Of Object), setter As Action(Of Object)) As [Property]
            Return New [Property] With {.Name = name, .Type = type, ._getter = getter, ._setter = setter, .Inherited = False}
        End Function
    End Module

    '==================================================================================== Property

    Public Class [Property]
        Implements _DAO
        Friend _getter As Func(Of Object)
        Friend _setter As Action(Of Object)
        Private _value As Object
        Public Property Name As String
        Public Property Type As Integer
        Public Property Inherited As Boolean

        Public Property Value As Object
            Get
                If _getter IsNot Nothing Then Return _getter()
                Return _value
            End Get
            Set(v As Object)
                If _getter IsNot Nothing AndAlso _setter Is Nothing Then Throw JetErr.Make(3326, "Property '" & Name & "' is read-only.")
                If _setter IsNot Nothing Then _setter(v) Else _value = v
            End Set
        End Property
    End Class

    Public Class Properties
        Friend _list As New List(Of [Property])
        Friend _onAppend As Action(Of [Property])

        Default Public ReadOnly Property Item(Index As Object) As [Property]
            Get
                If IsPosition(Index) Then
                    Dim i As Integer = CInt(Index)
                    If i < 0 OrElse i >= _list.Count Then Throw JetErr.NotFound(Index)
                    Return _list(i)
                End If
                Dim p As [Property] = _list.Find(Function(x) String.Equals(x.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                If p Is Nothing Then Throw JetErr.Make(3270, "Property not found. (" & CStr(Index) & ")")
                Return p
            End Get
        End Property

        Public ReadOnly Property Count As Short
            Get
                Return CShort(_list.Count)
            End Get
        End Property

        Public Sub Append(obj As Object)
            Dim p As [Property] = CType(obj, [Property])
            If _list.Exists(Function(x) String.Equals(x.Name, p.Name, StringComparison.OrdinalIgnoreCase)) Then
                Throw JetErr.Make(3367, "Cannot append. An object with that name already exists in the collection. (" & p.Name & ")")
            End If
            If _onAppend IsNot Nothing Then _onAppend(p)
            _list.Add(p)
        End Sub

    End Class

    '==================================================================================== Field

    Public Class Field
        Implements _DAO
        Friend _rs As Recordset
        Friend _i As Integer = -1
        Private _name As String
        Private _props As Properties
        Private _userProps As New List(Of [Property])
        Public Property Type As Short
        Friend Property Size As Integer
        Public Property Attributes As Integer
        Public Property Required As Boolean
        Public Property AllowZeroLength As Boolean
        Public Property DefaultValue As Object = ""
        Friend Property OrdinalPosition As Short
        Friend Property ValidationRule As String = ""
        Friend Property ValidationText As String = ""
        Friend _sourceTable As String = ""

        Public Property Name As String
            Get
                Return _name
            End Get
            Set(v As String)
                If _rs IsNot Nothing Then Throw JetErr.Make(3326, "Property 'Name' is read-only.")
                _name = v
            End Set
        End Property

        Friend Sub SetName(v As String)
            _name = v
        End Sub

        Friend ReadOnly Property SourceTable As String
            Get
                Return _sourceTable
            End Get
        End Property

        Friend ReadOnly Property SourceField As String
            Get
                Return _name
            End Get
        End Property

        Public Property Value As Object
            Get
                If _rs Is Nothing Then Throw JetErr.Make(3219, "Invalid operation.")
                Return _rs.GetFieldValue(_i)
            End Get
            Set(v As Object)
                If _rs Is Nothing Then Throw JetErr.Make(3219, "Invalid operation.")
                _rs.SetFieldValue(_i, v)
            End Set
        End Property

        ''' <summary>Built-in properties first (copied by position between fields), then appended ones.</summary>
        Public ReadOnly Property Properties As Properties
            Get
                ' The list is built once per Field object, and properties appended to it exist
                ' only there, since no _onAppend is set. DAO saves user-defined field properties
                ' such as Description with the table. Here they are lost as soon as TableDefs
                ' builds a fresh Field.
                If _props Is Nothing Then
                    _props = New Properties()
                    With _props._list
                        .Add(Builtin("Name", DataTypeEnum.dbText, Function() _name, Sub(v) Name = CStr(v)))
                        .Add(Builtin("Type", DataTypeEnum.dbInteger, Function() Type, Sub(v) Type = CShort(v)))
                        .Add(Builtin("Size", DataTypeEnum.dbLong, Function() Size, Sub(v) Size = CInt(v)))
                        .Add(Builtin("Attributes", DataTypeEnum.dbLong, Function() Attributes, Sub(v) Attributes = CInt(v)))
                        .Add(Builtin("Required", DataTypeEnum.dbBoolean, Function() Required, Sub(v) Required = CBool(v)))
                        .Add(Builtin("AllowZeroLength", DataTypeEnum.dbBoolean, Function() AllowZeroLength, Sub(v) AllowZeroLength = CBool(v)))
                        .Add(Builtin("DefaultValue", DataTypeEnum.dbText, Function() DefaultValue, Sub(v) DefaultValue = v))
                        .Add(Builtin("OrdinalPosition", DataTypeEnum.dbInteger, Function() OrdinalPosition, Sub(v) OrdinalPosition = CShort(v)))
                        .Add(Builtin("ValidationRule", DataTypeEnum.dbText, Function() ValidationRule, Sub(v) ValidationRule = CStr(v)))
                        .Add(Builtin("ValidationText", DataTypeEnum.dbText, Function() ValidationText, Sub(v) ValidationText = CStr(v)))
                        .Add(Builtin("SourceField", DataTypeEnum.dbText, Function() SourceField, Nothing))
                        .Add(Builtin("SourceTable", DataTypeEnum.dbText, Function() SourceTable, Nothing))
                    End With
                End If
                Return _props
            End Get
        End Property

        Public Function CreateProperty(Optional Name As Object = Nothing, Optional Type As Object = Nothing, Optional Value As Object = Nothing, Optional DDL As Object = Nothing) As [Property]
            Return New [Property] With {.Name = If(Missing(Name), "", CStr(Name)), .Type = If(Missing(Type), 0, CInt(Type)), .Value = Value}
        End Function

        Friend Shared Function FromColumn(c As ColInfo, ordinal As Integer, table As String) As Field
            Dim f As New Field
            f._name = c.Name
            f.Type = CShort(If(c.DaoType = 0, DataTypeEnum.dbText, c.DaoType))
            f.Size = c.Size
            f.Required = c.NotNull
            ' AllowZeroLength is derived from nullability here. Jet keeps it as a separate
            ' setting, independent of Required.
            f.AllowZeroLength = Not c.NotNull
            f.OrdinalPosition = CShort(ordinal)
            f.DefaultValue = If(c.DefaultValue, "")
            f._sourceTable = If(table, "")
            Dim a As Integer = FieldAttributeEnum.dbUpdatableField
            If c.DaoType = DataTypeEnum.dbText OrElse c.DaoType = DataTypeEnum.dbMemo OrElse c.DaoType = DataTypeEnum.dbLongBinary Then
                a = a Or FieldAttributeEnum.dbVariableField
            Else
                a = a Or FieldAttributeEnum.dbFixedField
            End If
            If c.AutoInc Then a = a Or FieldAttributeEnum.dbAutoIncrField
            f.Attributes = a
            Return f
        End Function

        ''' <summary>The column definition written to SQLite for this field.</summary>
        Friend Function ColumnSql(forAdd As Boolean) As String
            Dim s As String = TypeMap.Quote(_name) & " "
            If (Attributes And FieldAttributeEnum.dbAutoIncrField) <> 0 Then
                ' A counter field appended to an existing table becomes a plain INTEGER column
                ' with no automatic numbering, unlike a DAO counter field.
                If forAdd Then Return s & "INTEGER"
                Return s & "INTEGER PRIMARY KEY AUTOINCREMENT"
            End If
            ' ValidationRule and ValidationText are never written into the column. Unlike in Jet,
            ' the rule is therefore not enforced.
            s &= TypeMap.DeclOf(Type, Size)
            Dim d As String = If(DefaultValue Is Nothing, "", CStr(DefaultValue)).Trim()
            If d.StartsWith("=") Then d = d.Substring(1).Trim()
            If Required AndAlso (Not forAdd OrElse d <> "") Then s &= " NOT NULL"
            If d <> "" Then
                Dim num As Double
                If Double.TryParse(d, NumberStyles.Float, CultureInfo.InvariantCulture, num) Then
                    s &= " DEFAULT " & d
                Else
                    s &= " DEFAULT '" & d.Trim(""""c).Replace("'", "''") & "'"
                End If
            End If
            Return s
        End Function
    End Class

    Public Class Fields
        Implements IEnumerable
        Friend _list As New List(Of Field)
        Friend _onAppend As Action(Of Field)
        Friend _onDelete As Action(Of Field)

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                If IsPosition(Index) Then
                    Dim i As Integer = CInt(Index)
                    If i < 0 OrElse i >= _list.Count Then Throw JetErr.NotFound(Index)
                    Return _list(i)
                End If
                Dim f As Field = _list.Find(Function(x) String.Equals(x.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                If f Is Nothing Then Throw JetErr.NotFound(Index)
                Return f
            End Get
        End Property

        Public ReadOnly Property Count As Short
            Get
                Return CShort(_list.Count)
            End Get
        End Property

        Public Sub Append(obj As Object)
            Dim f As Field = CType(obj, Field)
            If _list.Exists(Function(x) String.Equals(x.Name, f.Name, StringComparison.OrdinalIgnoreCase)) Then
                Throw JetErr.Make(3191, "Cannot define field more than once. (" & f.Name & ")")
            End If
            If _onAppend IsNot Nothing Then _onAppend(f)
            f.OrdinalPosition = CShort(_list.Count)
            _list.Add(f)
        End Sub

        Public Sub Delete(Name As String)
            Dim f As Field = Item(Name)
            If _onDelete IsNot Nothing Then _onDelete(f)
            _list.Remove(f)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.ToList().GetEnumerator()
        End Function
    End Class

    '==================================================================================== Index

    Public Class Index
        Implements _DAO
        Friend _foreign As Boolean
        Private _props As Properties
        Public Property Name As String
        Public Property Primary As Boolean
        Public Property Unique As Boolean
        Friend Property Required As Boolean
        Friend Property IgnoreNulls As Boolean
        Friend Property Clustered As Boolean
        Public ReadOnly Property Fields As New Fields

        Public ReadOnly Property Foreign As Boolean
            Get
                Return _foreign
            End Get
        End Property

        Public ReadOnly Property Properties As Properties
            Get
                If _props Is Nothing Then
                    _props = New Properties()
                    With _props._list
                        .Add(Builtin("Name", DataTypeEnum.dbText, Function() Name, Sub(v) Name = CStr(v)))
                        .Add(Builtin("Primary", DataTypeEnum.dbBoolean, Function() Primary, Sub(v) Primary = CBool(v)))
                        .Add(Builtin("Unique", DataTypeEnum.dbBoolean, Function() Unique, Sub(v) Unique = CBool(v)))
                        .Add(Builtin("Required", DataTypeEnum.dbBoolean, Function() Required, Sub(v) Required = CBool(v)))
                        .Add(Builtin("IgnoreNulls", DataTypeEnum.dbBoolean, Function() IgnoreNulls, Sub(v) IgnoreNulls = CBool(v)))
                        .Add(Builtin("Clustered", DataTypeEnum.dbBoolean, Function() Clustered, Sub(v) Clustered = CBool(v)))
                        .Add(Builtin("Foreign", DataTypeEnum.dbBoolean, Function() Foreign, Nothing))
                    End With
                End If
                Return _props
            End Get
        End Property

        Public Function CreateField(Optional Name As Object = Nothing, Optional Type As Object = Nothing, Optional Size As Object = Nothing) As Field
            Dim f As New Field
            f.SetName(If(Missing(Name), "", CStr(Name)))
            If Not Missing(Type) Then f.Type = CShort(Type)
            If Not Missing(Size) Then f.Size = CInt(Size)
            Return f
        End Function

        Public Function CreateProperty(Optional Name As Object = Nothing, Optional Type As Object = Nothing, Optional Value As Object = Nothing, Optional DDL As Object = Nothing) As [Property]
            Return New [Property] With {.Name = If(Missing(Name), "", CStr(Name)), .Type = If(Missing(Type), 0, CInt(Type)), .Value = Value}
        End Function

        Friend Shared Function FromInfo(ix As IndexInfo) As Index
            Dim r As New Index With {.Name = ix.DaoName, .Primary = ix.Primary, .Unique = ix.Unique, .Required = ix.Primary}
            For k As Integer = 0 To ix.Columns.Count - 1
                Dim f As New Field
                f.SetName(ix.Columns(k))
                f.Attributes = If(ix.Desc(k), FieldAttributeEnum.dbDescending, 0)
                r.Fields._list.Add(f)
            Next
            Return r
        End Function

        Friend Function ColumnList() As String
            Dim l As New List(Of String)
            For Each f As Field In Fields._list
                l.Add(TypeMap.Quote(f.Name) & If((f.Attributes And FieldAttributeEnum.dbDescending) <> 0, " DESC", ""))
            Next
            Return String.Join(", ", l)
        End Function
    End Class

    Public Class Indexes
        Friend _list As New List(Of Index)
        Friend _onAppend As Action(Of Index)

        Default Public ReadOnly Property Item(Index As Object) As Index
            Get
                If IsPosition(Index) Then
                    Dim i As Integer = CInt(Index)
                    If i < 0 OrElse i >= _list.Count Then Throw JetErr.NotFound(Index)
                    Return _list(i)
                End If
                Dim x As Index = _list.Find(Function(y) String.Equals(y.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                If x Is Nothing Then Throw JetErr.NotFound(Index)
                Return x
            End Get
        End Property

        Public ReadOnly Property Count As Short
            Get
                Return CShort(_list.Count)
            End Get
        End Property

        ''' <summary>
        ''' On an existing table, an index with the same name and columns is accepted silently. A
        ''' name already in the list is simply not added again. DAO reports a duplicate index name
        ''' as an error.
        ''' </summary>
        Public Sub Append(obj As Object)
            Dim x As Index = CType(obj, Index)
            If _onAppend IsNot Nothing Then _onAppend(x)
            If Not _list.Exists(Function(y) String.Equals(y.Name, x.Name, StringComparison.OrdinalIgnoreCase)) Then _list.Add(x)
        End Sub

    End Class

    '==================================================================================== TableDef

    Public Class TableDef
        Implements _DAO
        Friend _db As Database          ' set once the table exists in the file
        Private _name As String
        Private _fields As Fields
        Private _indexes As Indexes
        Private _props As Properties
        Friend Property Attributes As Integer
        ''' <summary>
        ''' Connect and SourceTableName are only stored; no linked table is created. In DAO they
        ''' attach a table from another database.
        ''' </summary>
        Friend Property Connect As String = ""
        Friend Property SourceTableName As String = ""
        Friend Property ValidationRule As String = ""
        Friend Property ValidationText As String = ""
        Private ReadOnly _created As DateTime = DateTime.Now

        Friend Sub New(db As Database, name As String, exists As Boolean)
            _name = name
            _fields = New Fields()
            _indexes = New Indexes()
            If exists Then
                _db = db
                Dim i As Integer = 0
                For Each c As ColInfo In db._file.Columns(name)
                    _fields._list.Add(Field.FromColumn(c, i, name))
                    i += 1
                Next
                For Each ix As IndexInfo In db._file.Indexes(name)
                    _indexes._list.Add(Index.FromInfo(ix))
                Next
                WireExisting()
            End If
        End Sub

        ''' <summary>After the table exists, appending fields and indexes changes the file.</summary>
        Friend Sub WireExisting()
            _fields._onAppend = Sub(f) AddColumn(f)
            _fields._onDelete = Sub(f) RunDdl("ALTER TABLE " & TypeMap.Quote(_name) & " DROP COLUMN " & TypeMap.Quote(f.Name))
            _indexes._onAppend = Sub(x) AddIndex(x)
        End Sub

        Private Sub RunDdl(sql As String)
            Try
                _db._file.ExecNonQuery(sql, Nothing)
                _db._file.Touch()
            Catch ex As Exception
                Throw JetErr.FromSqlite(ex)
            End Try
        End Sub

        Private Sub AddColumn(f As Field)
            RunDdl("ALTER TABLE " & TypeMap.Quote(_name) & " ADD COLUMN " & f.ColumnSql(True))
        End Sub

        Friend Sub AddIndex(x As Index)
            If String.IsNullOrEmpty(x.Name) Then Throw JetErr.Make(3011, "Index has no name.")
            Dim have As IndexInfo = _db._file.FindIndex(_name, x.Name)
            If have IsNot Nothing Then
                Dim same As Boolean = have.Columns.Count = x.Fields._list.Count
                For k As Integer = 0 To have.Columns.Count - 1
                    If Not same Then Exit For
                    same = String.Equals(have.Columns(k), x.Fields._list(k).Name, StringComparison.OrdinalIgnoreCase)
                Next
                If same Then Return ' the same index is already there (e.g. copied with the table)
                If have.SqlName IsNot Nothing AndAlso Not have.SqlName.StartsWith("sqlite_autoindex") Then
                    Throw JetErr.Make(3375, "Table '" & _name & "' already has an index named '" & x.Name & "'.")
                End If
            End If
            ' A primary index appended to a table that already exists becomes only a unique index
            ' here. Jet makes it the table's primary key.
            RunDdl("CREATE " & If(x.Unique OrElse x.Primary, "UNIQUE ", "") & "INDEX " & TypeMap.Quote(_name & "." & x.Name) & " ON " & TypeMap.Quote(_name) & " (" & x.ColumnList() & ")")
        End Sub

        ''' <summary>CREATE TABLE from the appended fields, with the primary index as PRIMARY KEY.</summary>
        Friend Sub Create(db As Database)
            If _fields._list.Count = 0 Then Throw JetErr.Make(3264, "No field defined--cannot append TableDef or Index.")
            Dim defs As New List(Of String)
            For Each f As Field In _fields._list
                defs.Add(f.ColumnSql(False))
            Next
            Dim pk As Index = _indexes._list.Find(Function(x) x.Primary AndAlso String.Equals(x.Name, "PrimaryKey", StringComparison.OrdinalIgnoreCase))
            ' With an autoincrement field, that field becomes the SQLite INTEGER PRIMARY KEY, and
            ' the PrimaryKey index is then created as a separate unique index by the loop below.
            ' In Jet, a counter field need not be the primary key.
            Dim hasAuto As Boolean = _fields._list.Exists(Function(f) (f.Attributes And FieldAttributeEnum.dbAutoIncrField) <> 0)
            If pk IsNot Nothing AndAlso Not hasAuto Then defs.Add("PRIMARY KEY (" & pk.ColumnList() & ")")
            _db = db
            RunDdl("CREATE TABLE " & TypeMap.Quote(_name) & " (" & String.Join(", ", defs) & ")")
            For Each x As Index In _indexes._list
                If x Is pk AndAlso Not hasAuto Then Continue For
                AddIndex(x)
            Next
            For i As Integer = 0 To _fields._list.Count - 1
                _fields._list(i)._sourceTable = _name
            Next
            WireExisting()
        End Sub

        Public Property Name As String
            Get
                Return _name
            End Get
            Set(v As String)
                If _db IsNot Nothing AndAlso Not String.Equals(v, _name, StringComparison.Ordinal) Then
                    RunDdl("ALTER TABLE " & TypeMap.Quote(_name) & " RENAME TO " & TypeMap.Quote(v))
                End If
                _name = v
            End Set
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                If _db Is Nothing Then Return 0
                Return CInt(_db._file.Scalar("SELECT count(*) FROM " & TypeMap.Quote(_name), Nothing))
            End Get
        End Property

        Friend ReadOnly Property Updatable As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Both dates come from the database file's own times, so every table reports the same
        ''' values. Jet keeps creation and update dates for each table.
        ''' </summary>
        Friend ReadOnly Property DateCreated As Object
            Get
                Return If(_db Is Nothing, _created, File.GetCreationTime(_db._file.FullPath))
            End Get
        End Property

        Friend ReadOnly Property LastUpdated As Object
            Get
                Return If(_db Is Nothing, _created, File.GetLastWriteTime(_db._file.FullPath))
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                Return _fields
            End Get
        End Property

        Public ReadOnly Property Indexes As Indexes
            Get
                Return _indexes
            End Get
        End Property

        Public ReadOnly Property Properties As Properties
            Get
                If _props Is Nothing Then
                    _props = New Properties()
                    With _props._list
                        .Add(Builtin("Name", DataTypeEnum.dbText, Function() Name, Sub(v) Name = CStr(v)))
                        .Add(Builtin("Updatable", DataTypeEnum.dbBoolean, Function() Updatable, Nothing))
                        .Add(Builtin("DateCreated", DataTypeEnum.dbDate, Function() DateCreated, Nothing))
                        .Add(Builtin("LastUpdated", DataTypeEnum.dbDate, Function() LastUpdated, Nothing))
                        .Add(Builtin("Connect", DataTypeEnum.dbText, Function() Connect, Sub(v) Connect = CStr(v)))
                        .Add(Builtin("Attributes", DataTypeEnum.dbLong, Function() Attributes, Sub(v) Attributes = CInt(v)))
                        .Add(Builtin("SourceTableName", DataTypeEnum.dbText, Function() SourceTableName, Sub(v) SourceTableName = CStr(v)))
                        .Add(Builtin("RecordCount", DataTypeEnum.dbLong, Function() RecordCount, Nothing))
                        .Add(Builtin("ValidationRule", DataTypeEnum.dbText, Function() ValidationRule, Sub(v) ValidationRule = CStr(v)))
                        .Add(Builtin("ValidationText", DataTypeEnum.dbText, Function() ValidationText, Sub(v) ValidationText = CStr(v)))
                    End With
                End If
                Return _props
            End Get
        End Property

        Public Function CreateField(Optional Name As Object = Nothing, Optional Type As Object = Nothing, Optional Size As Object = Nothing) As Field
            Dim f As New Field
            f.SetName(If(Missing(Name), "", CStr(Name)))
            If Not Missing(Type) Then f.Type = CShort(Type)
            If Not Missing(Size) Then f.Size = CInt(Size)
            If f.Type = DataTypeEnum.dbText AndAlso f.Size = 0 Then f.Size = 255
            f.AllowZeroLength = False
            f.DefaultValue = ""
            Return f
        End Function

        Public Function CreateIndex(Optional Name As Object = Nothing) As Index
            Return New Index With {.Name = If(Missing(Name), "", CStr(Name))}
        End Function

        Public Function CreateProperty(Optional Name As Object = Nothing, Optional Type As Object = Nothing, Optional Value As Object = Nothing, Optional DDL As Object = Nothing) As [Property]
            Return New [Property] With {.Name = If(Missing(Name), "", CStr(Name)), .Type = If(Missing(Type), 0, CInt(Type)), .Value = Value}
        End Function
    End Class

    Public Class TableDefs
        Implements IEnumerable
        Private ReadOnly _db As Database

        Friend Sub New(db As Database)
            _db = db
        End Sub

        ''' <summary>Every table of the file (MSys* included, as Jet lists them), sorted by name.</summary>
        Default Public ReadOnly Property Item(Index As Object) As TableDef
            Get
                ' Each access builds a new TableDef from the file. Values held only in memory
                ' (Attributes, Connect, ValidationRule, appended properties) are therefore gone on
                ' the next lookup, whereas DAO keeps them with the table.
                Dim names As List(Of String) = _db._file.TableNames()
                If IsPosition(Index) Then
                    Dim i As Integer = CInt(Index)
                    If i < 0 OrElse i >= names.Count Then Throw JetErr.NotFound(Index)
                    Return New TableDef(_db, names(i), True)
                End If
                Dim n As String = _db._file.FindObject(CStr(Index))
                If n Is Nothing Then Throw JetErr.NotFound(Index)
                Return New TableDef(_db, n, True)
            End Get
        End Property

        Public ReadOnly Property Count As Short
            Get
                Return CShort(_db._file.TableNames().Count)
            End Get
        End Property

        Public Sub Append(obj As Object)
            Dim td As TableDef = CType(obj, TableDef)
            If _db._file.FindObject(td.Name) IsNot Nothing OrElse _db._file.FindObject(td.Name, True) IsNot Nothing Then
                Throw JetErr.Make(3010, "Table '" & td.Name & "' already exists.")
            End If
            td.Create(_db)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim l As New List(Of TableDef)
            For Each n As String In _db._file.TableNames()
                l.Add(New TableDef(_db, n, True))
            Next
            Return l.GetEnumerator()
        End Function
    End Class

    '==================================================================================== QueryDef

    Public Class Parameter
        Implements _DAO
        Friend Property Name As String
        Friend Property Type As Short
        Public Property Value As Object
    End Class

    Public Class Parameters
        Friend _list As New List(Of Parameter)

        Default Public ReadOnly Property Item(Index As Object) As Parameter
            Get
                If IsPosition(Index) Then
                    Dim i As Integer = CInt(Index)
                    If i < 0 OrElse i >= _list.Count Then Throw JetErr.NotFound(Index)
                    Return _list(i)
                End If
                Dim p As Parameter = _list.Find(Function(x) String.Equals(x.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                If p Is Nothing Then Throw JetErr.NotFound(Index)
                Return p
            End Get
        End Property

    End Class

    ''' <summary>A query: saved ones are SQLite views; one created with an empty name is temporary.</summary>
    Public Class QueryDef
        Implements _DAO
        Private ReadOnly _db As Database
        Private _sql As String = ""
        Private _body As String = ""
        Private ReadOnly _order As New List(Of String)
        Friend Property Name As String = ""
        Public ReadOnly Property Parameters As New Parameters
        Friend ReadOnly Property RecordsAffected As Integer

        Friend Sub New(db As Database, name As String, sql As String)
            _db = db
            Me.Name = name
            SetSql(sql)
        End Sub

        Private Sub SetSql(sql As String)
            _sql = If(sql, "")
            Dim declared As New List(Of String)
            _order.Clear()
            _body = JetSql.StripParameters(_sql, declared, _order)
            Parameters._list.Clear()
            Dim m As Match = Regex.Match(_sql, "^\s*PARAMETERS\s+([^;]*);", RegexOptions.IgnoreCase)
            For Each d As String In declared
                Dim t As Short = DataTypeEnum.dbText
                If m.Success Then
                    Dim tm As Match = Regex.Match(m.Groups(1).Value, "\b" & Regex.Escape(d) & "\s+(\w+)", RegexOptions.IgnoreCase)
                    Dim sz As Integer
                    If tm.Success Then t = CShort(TypeMap.DaoTypeOf(tm.Groups(1).Value, sz))
                End If
                Parameters._list.Add(New Parameter With {.Name = d, .Type = t})
            Next
        End Sub

        Public Property SQL As String
            Get
                Return _sql
            End Get
            Set(v As String)
                If Name <> "" Then
                    _db._file.ExecNonQuery("DROP VIEW IF EXISTS " & TypeMap.Quote(Name), Nothing)
                    _db._file.ExecNonQuery("CREATE VIEW " & TypeMap.Quote(Name) & " AS " & JetSql.Booleans(v.Trim().TrimEnd(";"c)), Nothing)
                    _db._file.Touch()
                End If
                SetSql(v)
            End Set
        End Property

        Private Function Values() As List(Of Object)
            Dim l As New List(Of Object)
            For Each n As String In _order
                Dim p As Parameter = Parameters(n)
                l.Add(TypeMap.ToDb(p.Value, p.Type))
            Next
            Return l
        End Function

        Public Sub Execute(Optional Options As Object = Nothing)
            Dim fail As Boolean = Not Missing(Options) AndAlso (CInt(Options) And RecordsetOptionEnum.dbFailOnError) <> 0
            _RecordsAffected = _db._file.ExecJet(_body, Values(), Not fail)
        End Sub
    End Class

    Public Class QueryDefs
        Private ReadOnly _db As Database

        Friend Sub New(db As Database)
            _db = db
        End Sub

        Default Public ReadOnly Property Item(Index As Object) As QueryDef
            Get
                Dim n As String = Nothing
                If IsPosition(Index) Then
                    Dim names As List(Of String) = _db._file.ViewNames()
                    If CInt(Index) >= 0 AndAlso CInt(Index) < names.Count Then n = names(CInt(Index))
                Else
                    n = _db._file.FindObject(CStr(Index), True)
                End If
                If n Is Nothing Then Throw JetErr.NotFound(Index)
                Return New QueryDef(_db, n, ViewBody(_db._file.ObjectSql(n)))
            End Get
        End Property

        Friend Shared Function ViewBody(ddl As String) As String
            Dim m = Regex.Match(If(ddl, ""), "^\s*CREATE\s+VIEW\s+(?:\[[^\]]+\]|""[^""]+""|`[^`]+`|\S+)\s+AS\s+(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Return If(m.Success, m.Groups(1).Value.Trim(), ddl)
        End Function
    End Class

    '==================================================================================== Containers / Documents

    ''' <summary>A document of the "Databases" container; its user-defined properties are rows of MSysProperties.</summary>
    Public Class Document
        Implements _DAO
        Private ReadOnly _db As Database
        Friend ReadOnly Property Name As String

        Friend Sub New(db As Database, name As String)
            _db = db
            Me.Name = name
        End Sub

        Private Function HasTable() As Boolean
            Return _db._file.FindObject("MSysProperties") IsNot Nothing
        End Function

        Public ReadOnly Property Properties As Properties
            Get
                ' Only the user-defined properties stored in MSysProperties are listed. A DAO
                ' Document also has built-in ones such as Name, Owner and DateCreated.
                Dim ps As New Properties()
                If HasTable() Then
                    For Each row In _db._file.Query("SELECT Name, Type FROM MSysProperties WHERE Document=? COLLATE NOCASE ORDER BY rowid", New Object() {Name}).Rows
                        ps._list.Add(Bound(CStr(row(0)), If(row(1) Is DBNull.Value, DataTypeEnum.dbText, CInt(row(1)))))
                    Next
                End If
                ps._onAppend = Sub(p)
                                   _db._file.ExecNonQuery("CREATE TABLE IF NOT EXISTS MSysProperties(Document TEXT, Name TEXT, Type INTEGER, Value TEXT, PRIMARY KEY(Document, Name))", Nothing)
                                   _db._file.ExecNonQuery("INSERT INTO MSysProperties(Document, Name, Type, Value) VALUES (?,?,?,?)", New Object() {Name, p.Name, p.Type, StoreText(p.Value, p.Type)})
                                   _db._file.Touch()
                                   Dim b As [Property] = Bound(p.Name, p.Type)
                                   p._getter = b._getter : p._setter = b._setter
                               End Sub
                Return ps
            End Get
        End Property

        Private Shared Function StoreText(v As Object, type As Integer) As Object
            Dim s As Object = TypeMap.ToDb(v, type)
            If s Is DBNull.Value Then Return s
            Return Convert.ToString(s, CultureInfo.InvariantCulture)
        End Function

        Private Function Bound(pname As String, ptype As Integer) As [Property]
            Return Builtin(pname, ptype,
                Function() TypeMap.FromDb(_db._file.Scalar("SELECT Value FROM MSysProperties WHERE Document=? COLLATE NOCASE AND Name=? COLLATE NOCASE", New Object() {Name, pname}), ptype),
                Sub(v)
                    _db._file.ExecNonQuery("UPDATE MSysProperties SET Value=? WHERE Document=? COLLATE NOCASE AND Name=? COLLATE NOCASE", New Object() {StoreText(v, ptype), Name, pname})
                    _db._file.Touch()
                End Sub)
        End Function
    End Class

    Public Class Documents
        Private ReadOnly _db As Database
        Private Shared ReadOnly Standard As String() = {"MSysDb", "SummaryInfo", "UserDefined"}

        Friend Sub New(db As Database)
            _db = db
        End Sub

        Private Function Names() As List(Of String)
            Dim l As New List(Of String)(Standard)
            If _db._file.FindObject("MSysProperties") IsNot Nothing Then
                For Each row In _db._file.Query("SELECT DISTINCT Document FROM MSysProperties", Nothing).Rows
                    Dim n As String = CStr(row(0))
                    If Not l.Exists(Function(x) String.Equals(x, n, StringComparison.OrdinalIgnoreCase)) Then l.Add(n)
                Next
            End If
            Return l
        End Function

        Default Public ReadOnly Property Item(Index As Object) As Document
            Get
                Dim l As List(Of String) = Names()
                If IsPosition(Index) Then
                    If CInt(Index) < 0 OrElse CInt(Index) >= l.Count Then Throw JetErr.NotFound(Index)
                    Return New Document(_db, l(CInt(Index)))
                End If
                Dim n As String = l.Find(Function(x) String.Equals(x, CStr(Index), StringComparison.OrdinalIgnoreCase))
                If n Is Nothing Then Throw JetErr.NotFound(Index)
                Return New Document(_db, n)
            End Get
        End Property
    End Class

    Public Class Container
        Implements _DAO
        Friend ReadOnly Property Name As String
        Public ReadOnly Property Documents As Documents

        Friend Sub New(db As Database, name As String)
            Me.Name = name
            Documents = New Documents(db)
        End Sub
    End Class

    Public Class Containers
        Private ReadOnly _db As Database

        Friend Sub New(db As Database)
            _db = db
        End Sub

        Default Public ReadOnly Property Item(Index As Object) As Container
            Get
                ' Only the Databases container exists here. Jet also provides containers such as
                ' Tables and Relationships.
                If (IsPosition(Index) AndAlso CInt(Index) = 0) OrElse String.Equals(CStr(Index), "Databases", StringComparison.OrdinalIgnoreCase) Then
                    Return New Container(_db, "Databases")
                End If
                Throw JetErr.NotFound(Index)
            End Get
        End Property
    End Class

    '==================================================================================== Recordset

    Public Class Recordset
        Implements _DAO
        Private _rs As RowSet
        Private ReadOnly _db As Database
        Private ReadOnly _fields As New Fields
        Private _index As String = ""
        Private _noMatch As Boolean
        Public ReadOnly Property Name As String

        Friend Sub New(db As Database, name As String, rs As RowSet)
            _db = db
            Me.Name = If(name IsNot Nothing AndAlso name.Length > 256, name.Substring(0, 256), name)
            _rs = rs
            For i As Integer = 0 To rs.Cols.Count - 1
                Dim f As Field = Field.FromColumn(rs.Cols(i), i, rs.Table)
                f._rs = Me
                f._i = i
                _fields._list.Add(f)
            Next
        End Sub

        Private Function Core() As RowSet
            If _rs Is Nothing OrElse _db._file Is Nothing Then Throw JetErr.Make(3420, "Object invalid or no longer set.")
            Return _rs
        End Function

        Friend Function GetFieldValue(i As Integer) As Object
            Return Core().GetValue(i)
        End Function

        Friend Sub SetFieldValue(i As Integer, v As Object)
            If Core().Mode = EditModes.None Then Throw JetErr.Make(3020, "Update or CancelUpdate without AddNew or Edit.")
            _rs.SetValue(i, v)
        End Sub

        Public ReadOnly Property Fields As Fields
            Get
                Core()
                Return _fields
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

        Public ReadOnly Property NoMatch As Boolean
            Get
                Return _noMatch
            End Get
        End Property

        ''' <summary>Table-type recordsets only: orders the rows by the named index (PrimaryKey = primary key).</summary>
        Public Property Index As String
            Get
                Return _index
            End Get
            Set(v As String)
                Dim r As RowSet = Core()
                If Not r.IsTableType Then Throw JetErr.Make(3251, "Operation is not supported for this type of object.")
                Dim ix As IndexInfo = Nothing
                If Not String.IsNullOrEmpty(v) Then
                    ix = r.File.FindIndex(r.Table, v)
                    If ix Is Nothing Then Throw JetErr.Make(3800, "'" & v & "' is not an index in this table.")
                End If
                r.Cancel()
                r.Refresh()
                r.SetIndex(ix)
                _index = v
            End Set
        End Property

        Public Sub Seek(Comparison As String, ParamArray Keys() As Object)
            Dim r As RowSet = Core()
            If Not r.IsTableType Then Throw JetErr.Make(3251, "Operation is not supported for this type of object.")
            If Not r.HasIndex Then Throw JetErr.Make(3019, "Operation invalid without a current index.")
            r.Cancel()
            r.Refresh()
            _noMatch = Not r.Seek(Comparison, Keys)
        End Sub

        Public Sub MoveFirst()
            Dim r As RowSet = Core()
            r.Cancel()
            r.Refresh()
            If r.Rows.Count = 0 Then Throw JetErr.NoCurrent()
            r.MoveFirst()
        End Sub

        Public Sub MoveLast(Optional Options As Integer = 0)
            Dim r As RowSet = Core()
            r.Cancel()
            r.Refresh()
            If r.Rows.Count = 0 Then Throw JetErr.NoCurrent()
            r.MoveLast()
        End Sub

        Public Sub MoveNext()
            Dim r As RowSet = Core()
            If r.EOF AndAlso Not r.DeletedCurrent Then Throw JetErr.NoCurrent()
            r.Cancel()
            r.MoveNext()
        End Sub

        Public Sub AddNew()
            Core().StartAddNew(True)
        End Sub

        Public Sub Edit()
            Core().StartEdit()
        End Sub

        ''' <summary>
        ''' UpdateType and Force are ignored; DAO uses them for batch updates.
        ''' </summary>
        Public Sub Update(Optional UpdateType As Integer = 1, Optional Force As Boolean = False)
            Dim r As RowSet = Core()
            If r.Mode = EditModes.None Then Throw JetErr.Make(3020, "Update or CancelUpdate without AddNew or Edit.")
            Dim wasAdd As Boolean = r.Mode = EditModes.AddNew
            Dim rid As Long = r.Save()
            ' DAO stays on the row that was current before AddNew, and on the edited row after Edit.
            r.PlaceAfterAdd(rid, Not wasAdd)
        End Sub

        Public Sub Delete()
            Dim r As RowSet = Core()
            r.Cancel()
            r.DeleteCurrent()
        End Sub

        ''' <summary>Bookmark of the row last added or changed through this recordset.</summary>
        Public ReadOnly Property LastUpdated As Object
            Get
                If Core().LastRowId < 0 Then Throw JetErr.NoCurrent()
                Return BitConverter.GetBytes(_rs.LastRowId)
            End Get
        End Property

        Public Sub Close()
            _rs = Nothing
        End Sub
    End Class

    '==================================================================================== Database / Workspace / Engine

    Public Class Database
        Implements _DAO
        Friend _file As SqlFile
        Private ReadOnly _name As String
        Private _affected As Integer

        Friend Sub New(name As String, file As SqlFile)
            _name = name
            _file = file
        End Sub

        ''' <summary>The name as it was opened; the program splices it into SQL as [name].[table].</summary>
        Public ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property

        Private Function F() As SqlFile
            If _file Is Nothing Then Throw JetErr.Make(3420, "Object invalid or no longer set.")
            Return _file
        End Function

        Public ReadOnly Property RecordsAffected As Integer
            Get
                Return _affected
            End Get
        End Property

        Public ReadOnly Property TableDefs As TableDefs
            Get
                F()
                Return New TableDefs(Me)
            End Get
        End Property

        Public ReadOnly Property QueryDefs As QueryDefs
            Get
                F()
                Return New QueryDefs(Me)
            End Get
        End Property

        Public ReadOnly Property Containers As Containers
            Get
                F()
                Return New Containers(Me)
            End Get
        End Property

        ''' <summary>A table name opens a table-type recordset (Index/Seek); other text is SQL.</summary>
        Public Function OpenRecordset(Name As String, Optional Type As Object = Nothing, Optional Options As Object = Nothing, Optional LockEdit As Object = Nothing) As Recordset
            Dim fl As SqlFile = F()
            ' Options and LockEdit are ignored, so dbReadOnly or dbAppendOnly does not restrict
            ' the recordset as it would in DAO.
            Dim t As Integer = If(Missing(Type), 0, CInt(Type))
            Dim table As String = fl.FindObject(Name)
            Try
                If table IsNot Nothing Then
                    If t = 0 OrElse t = RecordsetTypeEnum.dbOpenTable Then Return New Recordset(Me, table, RowSet.ForTable(fl, table, True))
                    If t = RecordsetTypeEnum.dbOpenSnapshot OrElse t = RecordsetTypeEnum.dbOpenForwardOnly Then Return New Recordset(Me, table, RowSet.ForQuery(fl, "SELECT * FROM " & TypeMap.Quote(table), Nothing, False))
                    Return New Recordset(Me, table, RowSet.ForTable(fl, table, False))
                End If
                Dim view As String = fl.FindObject(Name, True)
                ' A saved query always opens read-only here. DAO opens it as a dynaset by default,
                ' which can be updated when the query allows it.
                If view IsNot Nothing Then Return New Recordset(Me, view, RowSet.ForQuery(fl, "SELECT * FROM " & TypeMap.Quote(view), Nothing, False))
                If Not Regex.IsMatch(Name, "^\s*(SELECT|TRANSFORM|PARAMETERS)\b", RegexOptions.IgnoreCase) Then
                    Throw JetErr.Make(3078, "The database engine cannot find the input table or query '" & Name & "'.")
                End If
                Dim upd As Boolean = t <> RecordsetTypeEnum.dbOpenSnapshot AndAlso t <> RecordsetTypeEnum.dbOpenForwardOnly
                Return New Recordset(Me, Name, RowSet.ForQuery(fl, Name, Nothing, upd))
            Catch ex As Exception
                Throw JetErr.FromSqlite(ex)
            End Try
        End Function

        Public Sub Execute(Query As String, Optional Options As Object = Nothing)
            Dim fail As Boolean = Not Missing(Options) AndAlso (CInt(Options) And RecordsetOptionEnum.dbFailOnError) <> 0
            _affected = 0
            _affected = F().ExecJet(Query, Nothing, Not fail)
        End Sub

        Public Function CreateTableDef(Optional Name As Object = Nothing, Optional Attributes As Object = Nothing, Optional SourceTableName As Object = Nothing, Optional Connect As Object = Nothing) As TableDef
            Dim td As New TableDef(Me, If(Missing(Name), "", CStr(Name)), False)
            If Not Missing(Attributes) Then td.Attributes = CInt(Attributes)
            If Not Missing(SourceTableName) Then td.SourceTableName = CStr(SourceTableName)
            If Not Missing(Connect) Then td.Connect = CStr(Connect)
            Return td
        End Function

        ''' <summary>A named query is saved as an SQLite view (3012 if the name is taken); an empty name is temporary.</summary>
        Public Function CreateQueryDef(Optional Name As Object = Nothing, Optional SQLText As Object = Nothing) As QueryDef
            Dim fl As SqlFile = F()
            Dim n As String = If(Missing(Name), "", CStr(Name))
            Dim sql As String = If(Missing(SQLText), "", CStr(SQLText))
            If n <> "" Then
                If fl.FindObject(n, True) IsNot Nothing OrElse fl.FindObject(n) IsNot Nothing Then Throw JetErr.Make(3012, "Object '" & n & "' already exists.")
                If sql <> "" Then
                    Try
                        fl.ExecNonQuery("CREATE VIEW " & TypeMap.Quote(n) & " AS " & JetSql.Booleans(sql.Trim().TrimEnd(";"c)), Nothing)
                        fl.Touch()
                    Catch ex As Exception
                        Throw JetErr.FromSqlite(ex)
                    End Try
                End If
            End If
            Return New QueryDef(Me, n, sql)
        End Function

        Public Sub Close()
            If _file IsNot Nothing Then _file.Release()
            _file = Nothing
        End Sub
    End Class

    Public Class Databases
        Friend _list As New List(Of Database)

        Public Sub Refresh()
            ' A closed Database stays in this list until Refresh removes it. DAO drops a database
            ' from the Databases collection as soon as it is closed.
            _list.RemoveAll(Function(d) d._file Is Nothing)
        End Sub
    End Class

    Public Class Workspace
        Implements _DAO
        Public ReadOnly Property Databases As New Databases

        ''' <summary>Opens a database file (an SQLite file under its .mdb name); the password part of Connect is not used.</summary>
        Public Function OpenDatabase(Name As String, Optional Options As Object = Nothing, Optional [ReadOnly] As Object = Nothing, Optional Connect As Object = Nothing) As Database
            ' Options, ReadOnly and Connect are ignored, so a database opened read-only can still
            ' be written.
            Dim db As New Database(Name, SqlFile.Acquire(Name))
            Databases._list.Add(db)
            Return db
        End Function

        ''' <summary>Creates a new, empty database file (error 3204 if it exists).</summary>
        Public Function CreateDatabase(Name As String, Locale As String, Optional Options As Object = Nothing) As Database
            ' Locale and Options are ignored, so no collating order, version or encryption is
            ' applied as DAO would.
            Dim p As String = SqlFile.ResolvePath(Name)
            If File.Exists(p) Then Throw JetErr.Make(3204, "Database already exists.")
            Try
                File.WriteAllBytes(p, New Byte() {})
            Catch ex As Exception
                Throw JetErr.Make(3044, "'" & Name & "' is not a valid path. (" & ex.Message & ")")
            End Try
            Return OpenDatabase(Name)
        End Function

        Public Sub Close()
            For Each db As Database In Databases._list.ToList()
                db.Close()
            Next
            Databases._list.Clear()
        End Sub
    End Class

    Public Class DBEngine
        Implements _DAO
        Public Function CreateWorkspace(Name As String, UserName As String, Password As String, Optional UseType As Object = Nothing) As Workspace
            ' Name, UserName, Password and UseType are neither checked nor kept. DAO validates the
            ' user against the workgroup information file and can also create an ODBCDirect
            ' workspace.
            Return New Workspace()
        End Function
    End Class

End Namespace
