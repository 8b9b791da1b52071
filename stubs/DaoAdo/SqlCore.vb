' Stand-in for the DAO and ADODB COM libraries (there is no Access/Jet engine here): this file is the
' shared core that does the work with SQLite through Mono.Data.Sqlite. The database files keep their
' .mdb names but are SQLite files. One connection per file is shared by every DAO Database and ADO
' Connection on it (registry keyed by full path), and recordsets hold their rows in memory, so no
' open read ever blocks a write.
Option Strict Off
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace DaoAdoCore

    ''' <summary>Errors with the Access engine's numbers, thrown as COMException(msg, &amp;H800A0000 Or n).</summary>
    Friend Module JetErr
        Friend Function Make(num As Integer, msg As String) As COMException
            Return New COMException(msg, &H800A0000 Or num)
        End Function

        Friend Function NotFound(name As Object) As COMException
            Return Make(3265, "Item not found in this collection. (" & CStr(name) & ")")
        End Function

        Friend Function NoCurrent() As COMException
            Return Make(3021, "No current record.")
        End Function

        ''' <summary>Maps an SQLite failure onto the Jet error number the program checks.</summary>
        Friend Function FromSqlite(ex As Exception) As Exception
            If TypeOf ex Is COMException Then Return ex
            Dim m As String = ex.Message
            Dim l As String = m.ToLowerInvariant()
            If l.Contains("unique constraint") OrElse l.Contains("is not unique") OrElse l.Contains("must be unique") Then
                Return Make(3022, "The changes you requested to the table were not successful because they would create duplicate values in the index, primary key, or relationship. (" & m & ")")
            ElseIf l.Contains("not null constraint") Then
                Return Make(3314, "A field cannot contain a Null value. (" & m & ")")
            ElseIf l.Contains("no such table") OrElse l.Contains("no such view") Then
                Return Make(3078, "The database engine cannot find the input table or query. (" & m & ")")
            ElseIf l.Contains("no such column") OrElse l.Contains("has no column named") Then
                Return Make(3061, "Too few parameters / unknown field name. (" & m & ")")
            ElseIf l.Contains("already exists") Then
                Return Make(3010, "Object already exists. (" & m & ")")
            ElseIf l.Contains("locked") OrElse l.Contains("busy") Then
                Return Make(3218, "Could not update; currently locked. (" & m & ")")
            ElseIf l.Contains("not a database") OrElse l.Contains("malformed") Then
                Return Make(3343, "Unrecognized database format. (" & m & ")")
            ElseIf l.Contains("syntax error") Then
                Return Make(3075, "Syntax error in query expression. (" & m & ")")
            End If
            Return Make(3000, m)
        End Function
    End Module

    ''' <summary>One column of a table or result: name, declared SQLite type and the DAO type it stands for.</summary>
    Friend Class ColInfo
        Public Name As String
        Public DeclType As String
        Public DaoType As Integer
        Public Size As Integer
        Public AutoInc As Boolean
        Public NotNull As Boolean
        Public DefaultValue As String
        Public Pk As Integer
    End Class

    ''' <summary>An index as DAO sees it: DAO name, SQLite name, columns and descending flags.</summary>
    Friend Class IndexInfo
        Public DaoName As String
        Public SqlName As String
        Public Primary As Boolean
        Public Unique As Boolean
        Public Columns As New List(Of String)
        Public Desc As New List(Of Boolean)
    End Class

    Friend Class QueryResult
        Public Names As New List(Of String)
        Public DeclTypes As New List(Of String)
        Public Rows As New List(Of Object())
    End Class

    ''' <summary>Type names and value conversion between DAO/ADO values and what SQLite stores.</summary>
    Friend Module TypeMap
        Public Const dbBoolean As Integer = 1, dbByte As Integer = 2, dbInteger As Integer = 3, dbLong As Integer = 4
        Public Const dbCurrency As Integer = 5, dbSingle As Integer = 6, dbDouble As Integer = 7, dbDate As Integer = 8
        Public Const dbBinary As Integer = 9, dbText As Integer = 10, dbLongBinary As Integer = 11, dbMemo As Integer = 12, dbGUID As Integer = 15

        Friend Function DaoTypeOf(decl As String, ByRef size As Integer) As Integer
            Dim d As String = If(decl, "").Trim().ToUpperInvariant()
            size = 0
            If d = "" Then Return 0
            Dim m As Match = Regex.Match(d, "^([A-Z_0-9]+)\s*(?:\(\s*(\d+))?")
            Dim b As String = m.Groups(1).Value
            Dim n As Integer = If(m.Groups(2).Success, CInt(m.Groups(2).Value), 0)
            Select Case b
                Case "BIT", "YESNO", "BOOLEAN", "LOGICAL", "LOGICAL1" : size = 1 : Return dbBoolean
                Case "TINYINT", "BYTE", "INTEGER1" : size = 1 : Return dbByte
                Case "SMALLINT", "SHORT", "INTEGER2" : size = 2 : Return dbInteger
                Case "INT", "INTEGER", "LONG", "COUNTER", "AUTOINCREMENT", "INTEGER4", "BIGINT" : size = 4 : Return dbLong
                ' DECIMAL and NUMERIC columns come back as dbCurrency with size 8 in this stub,
                ' whereas DAO reports a decimal field as dbDecimal (20).
                Case "CURRENCY", "MONEY", "DECIMAL", "NUMERIC" : size = 8 : Return dbCurrency
                Case "REAL", "SINGLE", "FLOAT4" : size = 4 : Return dbSingle
                Case "DOUBLE", "FLOAT", "FLOAT8" : size = 8 : Return dbDouble
                Case "DATETIME", "DATE", "TIME", "TIMESTAMP" : size = 8 : Return dbDate
                Case "MEMO", "LONGTEXT", "LONGCHAR", "NOTE", "NTEXT" : Return dbMemo
                Case "BLOB", "LONGBINARY", "IMAGE", "OLEOBJECT", "GENERAL" : Return dbLongBinary
                Case "BINARY", "VARBINARY" : size = If(n > 0, n, 255) : Return dbBinary
                Case "GUID", "UNIQUEIDENTIFIER" : size = 16 : Return dbGUID
                Case Else : size = If(n > 0, n, 255) : Return dbText
            End Select
        End Function

        ''' <summary>SQLite declaration written for a DAO field type (CreateField / Fields.Append).</summary>
        Friend Function DeclOf(daoType As Integer, size As Integer) As String
            Select Case daoType
                Case dbBoolean : Return "BIT"
                Case dbByte : Return "TINYINT"
                Case dbInteger : Return "SMALLINT"
                Case dbLong : Return "INT"
                Case dbCurrency : Return "CURRENCY"
                Case dbSingle : Return "REAL"
                Case dbDouble : Return "DOUBLE"
                Case dbDate : Return "DATETIME"
                Case dbMemo : Return "MEMO COLLATE NOCASE"
                Case dbLongBinary, dbBinary : Return "BLOB"
                ' A dbGUID field is stored as VARCHAR(38), and DaoTypeOf reads that declaration
                ' back as dbText with size 38. Its Type therefore reads 10 on reopening in this
                ' stub, where DAO keeps reporting dbGUID (15).
                Case dbGUID : Return "VARCHAR(38)"
                Case Else : Return "VARCHAR(" & If(size > 0, size, 255) & ") COLLATE NOCASE"
            End Select
        End Function

        Friend Function IsNum(v As Object) As Boolean
            Return TypeOf v Is Byte OrElse TypeOf v Is Short OrElse TypeOf v Is Integer OrElse TypeOf v Is Long OrElse
                   TypeOf v Is Single OrElse TypeOf v Is Double OrElse TypeOf v Is Decimal OrElse TypeOf v Is Boolean OrElse
                   TypeOf v Is SByte OrElse TypeOf v Is UShort OrElse TypeOf v Is UInteger OrElse TypeOf v Is ULong OrElse
                   TypeOf v Is [Enum]
        End Function

        Private ReadOnly IsoFormats As String() = {"yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-ddTHH:mm:ss",
            "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm", "yyyy-MM-dd"}
        Private ReadOnly GermanFormats As String() = {"dd.MM.yyyy  HH:mm", "dd.MM.yyyy HH:mm", "dd.MM.yyyy HH:mm:ss",
            "dd.MM.yyyy  HH:mm:ss", "dd.MM.yyyy", "d.M.yyyy H:mm", "d.M.yyyy"}

        Friend Function TryDate(v As Object, ByRef d As DateTime) As Boolean
            If TypeOf v Is DateTime Then d = CType(v, DateTime) : Return True
            If TypeOf v Is Double Then d = DateTime.FromOADate(CDbl(v)) : Return True
            Dim s As String = CStr(v).Trim()
            If DateTime.TryParseExact(s, IsoFormats, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return True
            If DateTime.TryParseExact(s, GermanFormats, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return True
            Return DateTime.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, d)
        End Function

        Friend Function ToBool(v As Object) As Boolean
            If TypeOf v Is Boolean Then Return CBool(v)
            If TypeOf v Is String Then
                Dim s As String = CStr(v).Trim().ToLowerInvariant()
                If s = "true" OrElse s = "yes" OrElse s = "on" Then Return True
                If s = "false" OrElse s = "no" OrElse s = "off" OrElse s = "" Then Return False
                Return CDbl(s) <> 0
            End If
            Return Convert.ToDouble(v, CultureInfo.InvariantCulture) <> 0
        End Function

        ''' <summary>Value read from SQLite or assigned, turned into the .NET type DAO gives for the column type (text as Jet converts it, with the regional settings).</summary>
        Friend Function FromDb(v As Object, t As Integer) As Object
            If v Is Nothing OrElse v Is DBNull.Value Then Return DBNull.Value
            Try
                Select Case t
                    Case dbBoolean
                        Return ToBool(v)
                    Case dbByte, dbInteger, dbLong
                        Dim d As Double = If(TypeOf v Is String, Double.Parse(CStr(v), CultureInfo.CurrentCulture), Convert.ToDouble(v, CultureInfo.InvariantCulture))
                        If d <> Math.Floor(d) Then Return d
                        If t = dbByte AndAlso d >= 0 AndAlso d <= 255 Then Return CByte(d)
                        If t <> dbLong AndAlso d >= Short.MinValue AndAlso d <= Short.MaxValue Then Return CShort(d)
                        If d >= Integer.MinValue AndAlso d <= Integer.MaxValue Then Return CInt(d)
                        Return CLng(d)
                    Case dbCurrency
                        Return Convert.ToDecimal(v, CultureInfo.CurrentCulture)
                    Case dbSingle
                        Return Convert.ToSingle(v, CultureInfo.CurrentCulture)
                    Case dbDouble
                        Return Convert.ToDouble(v, CultureInfo.CurrentCulture)
                    Case dbDate
                        Dim d As DateTime
                        If TryDate(v, d) Then Return d
                        Return v
                    Case dbText, dbMemo, dbGUID
                        If TypeOf v Is String Then Return v
                        If TypeOf v Is DateTime Then Return CType(v, DateTime).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
                        If TypeOf v Is Byte() Then Return Encoding.UTF8.GetString(CType(v, Byte()))
                        Return Convert.ToString(v, CultureInfo.CurrentCulture)
                    Case Else
                        If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
                        Return v
                End Select
            Catch ex As Exception
                Return v
            End Try
        End Function

        ''' <summary>Value to store for a column of DAO type t: Jet's -1/0 booleans, ISO dates, numbers parsed as VB does.</summary>
        Friend Function ToDb(v As Object, t As Integer) As Object
            If v Is Nothing OrElse v Is DBNull.Value Then Return DBNull.Value
            Try
                Select Case t
                    Case dbBoolean
                        Return If(ToBool(v), -1L, 0L)
                    Case dbByte, dbInteger, dbLong
                        If TypeOf v Is String AndAlso CStr(v).Trim() = "" Then Return DBNull.Value
                        Dim d As Double = If(TypeOf v Is Boolean, If(CBool(v), -1.0, 0.0), CDbl(v))
                        If d = Math.Floor(d) Then Return CLng(d)
                        Return d
                    Case dbCurrency, dbSingle, dbDouble
                        If TypeOf v Is String AndAlso CStr(v).Trim() = "" Then Return DBNull.Value
                        Return CDbl(v)
                    Case dbDate
                        Dim d As DateTime
                        If Not TryDate(v, d) Then Throw New FormatException(CStr(v))
                        Return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
                    Case dbText, dbMemo, dbGUID
                        If TypeOf v Is Boolean Then Return If(CBool(v), "True", "False")
                        Return CStr(v)
                    Case dbLongBinary, dbBinary
                        Return v
                    Case Else
                        If TypeOf v Is Boolean Then Return If(CBool(v), -1L, 0L)
                        If TypeOf v Is DateTime Then Return CType(v, DateTime).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
                        If TypeOf v Is [Enum] Then Return Convert.ToInt64(v)
                        Return v
                End Select
            Catch ex As Exception
                Throw JetErr.Make(3421, "Data type conversion error. (" & CStr(v) & ")")
            End Try
        End Function

        ''' <summary>Order used by indexes and Seek: Null first, numbers by value, text ignoring case.</summary>
        Friend Function CompareValues(a As Object, b As Object) As Integer
            Dim an As Boolean = a Is Nothing OrElse a Is DBNull.Value
            Dim bn As Boolean = b Is Nothing OrElse b Is DBNull.Value
            If an OrElse bn Then Return If(an, If(bn, 0, -1), 1)
            If TypeOf a Is DateTime OrElse TypeOf b Is DateTime Then
                Dim da, db As DateTime
                If TryDate(a, da) AndAlso TryDate(b, db) Then Return da.CompareTo(db)
            End If
            Dim x, y As Double
            If (IsNum(a) OrElse TypeOf a Is String) AndAlso (IsNum(b) OrElse TypeOf b Is String) AndAlso
               (IsNum(a) OrElse IsNum(b)) AndAlso NumOf(a, x) AndAlso NumOf(b, y) Then
                Return x.CompareTo(y)
            End If
            Return String.Compare(Convert.ToString(a, CultureInfo.InvariantCulture), Convert.ToString(b, CultureInfo.InvariantCulture), StringComparison.OrdinalIgnoreCase)
        End Function

        Private Function NumOf(v As Object, ByRef d As Double) As Boolean
            If TypeOf v Is Boolean Then d = If(CBool(v), -1, 0) : Return True
            If IsNum(v) Then d = Convert.ToDouble(v, CultureInfo.InvariantCulture) : Return True
            Return Double.TryParse(CStr(v), NumberStyles.Float, CultureInfo.InvariantCulture, d)
        End Function

        Friend Function Quote(name As String) As String
            Return "[" & name & "]"
        End Function
    End Module

    ''' <summary>
    ''' One SQLite file, shared by every DAO Database and ADO Connection open on it (process-wide registry
    ''' keyed by full path). ChangeCount goes up on every write, so table recordsets know to re-read.
    ''' </summary>
    Friend NotInheritable Class SqlFile
        Private Shared ReadOnly Files As New Dictionary(Of String, SqlFile)(StringComparer.Ordinal)
        Public ReadOnly FullPath As String
        Public Conn As SqliteConnection
        Public RefCount As Integer
        Public ChangeCount As Long
        Public LastChanges As Integer

        Private Sub New(path As String)
            FullPath = path
        End Sub

        ''' <summary>Windows-style names as the program builds them (backslashes, other case) to a file path here.</summary>
        Friend Shared Function ResolvePath(name As String) As String
            Dim p As String = If(name, "").Trim().Replace("\"c, "/"c)
            If Regex.IsMatch(p, "^[A-Za-z]:/") Then p = p.Substring(2)
            Do While p.Contains("//")
                p = p.Replace("//", "/")
            Loop
            If p = "" Then Return p
            Dim full As String = Path.GetFullPath(p)
            Dim parts As String() = full.Split("/"c)
            Dim cur As String = "/"
            For i As Integer = 1 To parts.Length - 1
                If parts(i) = "" Then Continue For
                Dim cand As String = Path.Combine(cur, parts(i))
                If Not File.Exists(cand) AndAlso Not Directory.Exists(cand) AndAlso Directory.Exists(cur) Then
                    For Each e As String In Directory.EnumerateFileSystemEntries(cur)
                        If String.Equals(Path.GetFileName(e), parts(i), StringComparison.OrdinalIgnoreCase) Then cand = e : Exit For
                    Next
                End If
                cur = cand
            Next
            Return cur
        End Function

        Friend Shared Function Find(name As String) As SqlFile
            Dim f As SqlFile = Nothing
            SyncLock Files
                Files.TryGetValue(ResolvePath(name), f)
            End SyncLock
            Return f
        End Function

        ''' <summary>Opens (or shares) the file. A missing file is error 3024, a real Jet file 3343.</summary>
        Friend Shared Function Acquire(name As String) As SqlFile
            Dim p As String = ResolvePath(name)
            SyncLock Files
                Dim f As SqlFile = Nothing
                If Files.TryGetValue(p, f) Then
                    f.RefCount += 1
                    Return f
                End If
                If p = "" OrElse Not File.Exists(p) Then Throw JetErr.Make(3024, "Could not find file '" & name & "'.")
                Dim head(19) As Byte
                Using fs As New FileStream(p, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    fs.Read(head, 0, 20)
                End Using
                Dim sig As String = Encoding.ASCII.GetString(head, 4, 15)
                ' DAO opens Jet and ACE database files directly. This stub opens only SQLite
                ' files, and a file carrying either Access header is refused here with error 3343
                ' instead of being opened.
                If sig = "Standard Jet DB" OrElse sig = "Standard ACE DB" Then
                    Throw JetErr.Make(3343, "Unrecognized database format '" & name & "': this is an Access (Jet) file; this program needs it converted to SQLite.")
                End If
                f = New SqlFile(p)
                f.Conn = New SqliteConnection("Data Source=" & p & ";Version=3;")
                Try
                    f.Conn.Open()
                    f.ExecNonQuery("PRAGMA busy_timeout=5000", Nothing)
                    f.Scalar("SELECT count(*) FROM sqlite_master", Nothing)
                Catch ex As Exception
                    f.Conn.Dispose()
                    Throw JetErr.FromSqlite(ex)
                End Try
                f.RefCount = 1
                Files(p) = f
                Return f
            End SyncLock
        End Function

        Friend Sub Release()
            SyncLock Files
                RefCount -= 1
                If RefCount <= 0 AndAlso Conn IsNot Nothing Then
                    Conn.Close()
                    Conn.Dispose()
                    Conn = Nothing
                    Files.Remove(FullPath)
                End If
            End SyncLock
        End Sub

        Friend Sub Touch()
            ChangeCount += 1
        End Sub

        Private Function NewCommand(sql As String, params As IList(Of Object)) As SqliteCommand
            If Conn Is Nothing Then Throw JetErr.Make(3420, "Object invalid or no longer set.")
            Dim cmd As SqliteCommand = Conn.CreateCommand()
            cmd.CommandText = sql
            If params IsNot Nothing Then
                For Each v As Object In params
                    Dim p As New SqliteParameter()
                    p.Value = If(v, DBNull.Value)
                    cmd.Parameters.Add(p)
                Next
            End If
            Return cmd
        End Function

        Friend Function ExecNonQuery(sql As String, params As IList(Of Object)) As Integer
            Using cmd As SqliteCommand = NewCommand(sql, params)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Friend Function Scalar(sql As String, params As IList(Of Object)) As Object
            Using cmd As SqliteCommand = NewCommand(sql, params)
                Return cmd.ExecuteScalar()
            End Using
        End Function

        ''' <summary>Runs a query and reads every row into memory (no reader stays open).</summary>
        Friend Function Query(sql As String, params As IList(Of Object)) As QueryResult
            Dim r As New QueryResult
            Using cmd As SqliteCommand = NewCommand(sql, params)
                Using rdr As SqliteDataReader = cmd.ExecuteReader()
                    For i As Integer = 0 To rdr.FieldCount - 1
                        r.Names.Add(rdr.GetName(i))
                        Dim dt As String = ""
                        Try
                            dt = rdr.GetDataTypeName(i)
                        Catch ex As Exception
                        End Try
                        r.DeclTypes.Add(dt)
                    Next
                    While rdr.Read()
                        Dim row(rdr.FieldCount - 1) As Object
                        For i As Integer = 0 To rdr.FieldCount - 1
                            row(i) = RawValue(rdr, i)
                        Next
                        r.Rows.Add(row)
                    End While
                End Using
            End Using
            Return r
        End Function

        ''' <summary>
        ''' A column value. The provider converts by declared type (TINYINT holding -1, a DATETIME holding
        ''' other text fail there); then the stored value is taken as it is, and TypeMap converts it.
        ''' </summary>
        Private Shared Function RawValue(rdr As SqliteDataReader, i As Integer) As Object
            If rdr.IsDBNull(i) Then Return DBNull.Value
            Try
                Return rdr.GetValue(i)
            Catch ex As Exception
            End Try
            Try
                Return rdr.GetInt64(i)
            Catch ex As Exception
            End Try
            Try
                Return rdr.GetDouble(i)
            Catch ex As Exception
            End Try
            Try
                Return rdr.GetString(i)
            Catch ex As Exception
            End Try
            Return DBNull.Value
        End Function

        Private Function SchemaPrefix(schema As String) As String
            Return If(String.IsNullOrEmpty(schema), "", Quote(schema) & ".")
        End Function

        ''' <summary>Tables (not views), sorted by name ignoring case, as Jet lists TableDefs.</summary>
        Friend Function TableNames(Optional schema As String = Nothing) As List(Of String)
            Dim l As New List(Of String)
            For Each row In Query("SELECT name FROM " & SchemaPrefix(schema) & "sqlite_master WHERE type='table' AND name NOT LIKE 'sqlite!_%' ESCAPE '!'", Nothing).Rows
                l.Add(CStr(row(0)))
            Next
            l.Sort(StringComparer.OrdinalIgnoreCase)
            Return l
        End Function

        Friend Function ViewNames() As List(Of String)
            Dim l As New List(Of String)
            For Each row In Query("SELECT name FROM sqlite_master WHERE type='view'", Nothing).Rows
                l.Add(CStr(row(0)))
            Next
            l.Sort(StringComparer.OrdinalIgnoreCase)
            Return l
        End Function

        ''' <summary>Name of a table (or a view when views is True) as stored, found ignoring case; Nothing if absent.</summary>
        Friend Function FindObject(name As String, Optional views As Boolean = False, Optional schema As String = Nothing) As String
            If name Is Nothing Then Return Nothing
            Dim n As String = name.Trim()
            If n.StartsWith("[") AndAlso n.EndsWith("]") Then n = n.Substring(1, n.Length - 2)
            Dim r As QueryResult = Query("SELECT name FROM " & SchemaPrefix(schema) & "sqlite_master WHERE type=? AND name=? COLLATE NOCASE", New Object() {If(views, "view", "table"), n})
            If r.Rows.Count = 0 Then Return Nothing
            Return CStr(r.Rows(0)(0))
        End Function

        Friend Function ObjectSql(name As String, Optional schema As String = Nothing) As String
            Dim r As QueryResult = Query("SELECT sql FROM " & SchemaPrefix(schema) & "sqlite_master WHERE name=? COLLATE NOCASE AND type IN ('table','view')", New Object() {name})
            If r.Rows.Count = 0 Then Return Nothing
            Return CStr(r.Rows(0)(0))
        End Function

        Friend Function Columns(table As String, Optional schema As String = Nothing) As List(Of ColInfo)
            Dim l As New List(Of ColInfo)
            Dim r As QueryResult = Query("PRAGMA " & SchemaPrefix(schema) & "table_info(" & Quote(table) & ")", Nothing)
            Dim pkCount As Integer = 0
            For Each row In r.Rows
                If CInt(row(5)) > 0 Then pkCount += 1
            Next
            For Each row In r.Rows
                Dim c As New ColInfo
                c.Name = CStr(row(1))
                c.DeclType = If(row(2) Is DBNull.Value, "", CStr(row(2)))
                c.DaoType = DaoTypeOf(c.DeclType, c.Size)
                c.NotNull = CInt(row(3)) <> 0
                c.DefaultValue = If(row(4) Is DBNull.Value, Nothing, CStr(row(4)))
                c.Pk = CInt(row(5))
                c.AutoInc = c.Pk > 0 AndAlso pkCount = 1 AndAlso c.DeclType.Trim().ToUpperInvariant() = "INTEGER"
                If c.AutoInc Then c.DaoType = dbLong
                l.Add(c)
            Next
            Return l
        End Function

        ''' <summary>DAO's view of the indexes: the PRIMARY KEY as "PrimaryKey", "T.X" as "X".</summary>
        Friend Function Indexes(table As String) As List(Of IndexInfo)
            Dim l As New List(Of IndexInfo)
            Dim cols As List(Of ColInfo) = Columns(table)
            Dim hasPkIndex As Boolean = False
            For Each row In Query("PRAGMA index_list(" & Quote(table) & ")", Nothing).Rows
                Dim ix As New IndexInfo
                ix.SqlName = CStr(row(1))
                ix.Unique = CInt(row(2)) <> 0
                Dim origin As String = If(row.Length > 3, CStr(row(3)), "c")
                If origin = "pk" Then
                    ix.DaoName = "PrimaryKey" : ix.Primary = True : hasPkIndex = True
                ElseIf ix.SqlName.StartsWith(table & ".", StringComparison.OrdinalIgnoreCase) Then
                    ix.DaoName = ix.SqlName.Substring(table.Length + 1)
                Else
                    ix.DaoName = ix.SqlName
                End If
                If String.Equals(ix.DaoName, "PrimaryKey", StringComparison.OrdinalIgnoreCase) Then ix.Primary = True
                For Each c In Query("PRAGMA index_xinfo(" & Quote(ix.SqlName) & ")", Nothing).Rows
                    If CInt(c(5)) = 0 OrElse c(2) Is DBNull.Value Then Continue For
                    ix.Columns.Add(CStr(c(2)))
                    ix.Desc.Add(CInt(c(3)) <> 0)
                Next
                l.Add(ix)
            Next
            If Not hasPkIndex Then
                ' INTEGER PRIMARY KEY has no separate index in SQLite; show it as Jet's PrimaryKey.
                Dim pk As ColInfo = cols.Find(Function(c) c.AutoInc)
                If pk IsNot Nothing AndAlso Not l.Exists(Function(x) x.Primary) Then
                    Dim ix As New IndexInfo With {.DaoName = "PrimaryKey", .SqlName = Nothing, .Primary = True, .Unique = True}
                    ix.Columns.Add(pk.Name) : ix.Desc.Add(False)
                    l.Add(ix)
                End If
            End If
            ' A named PrimaryKey index wins over the table's own PRIMARY KEY.
            Dim named As IndexInfo = l.Find(Function(x) x.SqlName IsNot Nothing AndAlso Not x.SqlName.StartsWith("sqlite_autoindex") AndAlso String.Equals(x.DaoName, "PrimaryKey", StringComparison.OrdinalIgnoreCase))
            If named IsNot Nothing Then l.RemoveAll(Function(x) x IsNot named AndAlso x.Primary AndAlso String.Equals(x.DaoName, "PrimaryKey", StringComparison.OrdinalIgnoreCase))
            l.Sort(Function(a, b) String.Compare(a.DaoName, b.DaoName, StringComparison.OrdinalIgnoreCase))
            Return l
        End Function

        Friend Function FindIndex(table As String, daoName As String) As IndexInfo
            Return Indexes(table).Find(Function(x) String.Equals(x.DaoName, daoName, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' Runs Jet SQL: other files named as [path].[table] are attached under that exact bracketed name for
        ''' the statement; without failOnError (DAO Execute) key violations skip rows as Jet does.
        ''' </summary>
        Friend Function ExecJet(sql As String, params As IList(Of Object), orIgnore As Boolean) As Integer
            Dim attached As List(Of String) = AttachFor(sql)
            Dim total As Integer = 0
            Try
                For Each s As String In JetSql.Translate(Me, sql)
                    If orIgnore Then s = Regex.Replace(s, "^\s*(INSERT|UPDATE)\b", "$1 OR IGNORE", RegexOptions.IgnoreCase)
                    Dim n As Integer = ExecNonQuery(s, params)
                    If Regex.IsMatch(s, "^\s*(INSERT|UPDATE|DELETE)\b", RegexOptions.IgnoreCase) Then total += n
                Next
                LastChanges = total
                Return total
            Catch ex As Exception
                LastChanges = 0
                Throw JetErr.FromSqlite(ex)
            Finally
                Touch()
                For Each a As String In attached
                    Dim other As SqlFile = Find(a)
                    If other IsNot Nothing AndAlso other IsNot Me Then other.Touch()
                    Try
                        ExecNonQuery("DETACH DATABASE " & Quote(a), Nothing)
                    Catch ex As Exception
                    End Try
                Next
            End Try
        End Function

        ''' <summary>Attaches each [file path].[...] named in the SQL under its bracketed name.</summary>
        Friend Function AttachFor(sql As String) As List(Of String)
            Dim done As New List(Of String)
            For Each m As Match In Regex.Matches(sql, "\[([^\]]+)\]\s*\.\s*[\[\w]")
                Dim a As String = m.Groups(1).Value
                If done.Contains(a) OrElse Not (a.Contains("\") OrElse a.Contains("/") OrElse a.Contains(".")) Then Continue For
                Dim p As String = ResolvePath(a)
                If Not File.Exists(p) Then Throw JetErr.Make(3024, "Could not find file '" & a & "'.")
                Try
                    ExecNonQuery("ATTACH DATABASE ? AS " & Quote(a), New Object() {p})
                Catch ex As Exception
                    Throw JetErr.FromSqlite(ex)
                End Try
                done.Add(a)
            Next
            Return done
        End Function

        ''' <summary>Next AutoNumber value, so DAO can show it between AddNew and Update as Jet does.</summary>
        Friend Function NextAutoNumber(table As String) As Long
            Dim seq As Long = 0
            Try
                Dim o As Object = Scalar("SELECT seq FROM sqlite_sequence WHERE name=?", New Object() {table})
                If o IsNot Nothing AndAlso o IsNot DBNull.Value Then seq = Convert.ToInt64(o)
            Catch ex As Exception
            End Try
            Dim mx As Object = Scalar("SELECT max(rowid) FROM " & Quote(table), Nothing)
            If mx IsNot Nothing AndAlso mx IsNot DBNull.Value Then seq = Math.Max(seq, Convert.ToInt64(mx))
            Return seq + 1
        End Function
    End Class

End Namespace
