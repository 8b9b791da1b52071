' Stand-in for the DAO and ADODB COM libraries, doing the work with SQLite: this file is the cursor both
' recordset kinds use. The rows are read into memory when the recordset opens; a row is written back by
' its rowid (INSERT / UPDATE / DELETE), so an open recordset never blocks another writer.
Option Strict Off
Imports System.Text.RegularExpressions

Namespace DaoAdoCore

    Friend Class RowData
        Public RowId As Long
        Public Values As Object()
    End Class

    Friend Enum EditModes
        None = 0
        Edit = 1
        AddNew = 2
    End Enum

    Friend Class RowSet
        Public File As SqlFile
        Public Table As String            ' base table when the rows can be written back, else Nothing
        Public IsTableType As Boolean     ' DAO table-type recordset: Index/Seek, re-read on changes
        Public Cols As New List(Of ColInfo)
        Public Rows As New List(Of RowData)
        Public Pos As Integer = 0
        Public Mode As EditModes = EditModes.None
        Public Buffer As Object()
        Public Dirty As Boolean()
        Public DeletedCurrent As Boolean
        Public Stamp As Long
        Public LastRowId As Long = -1
        Private _sql As String
        Private _params As IList(Of Object)
        Private _sortCols As New List(Of Integer)
        Private _sortDesc As New List(Of Boolean)
        Private _posBeforeAdd As Long = -1

        ''' <summary>A whole table, rows in rowid order (Jet's order without an index).</summary>
        Friend Shared Function ForTable(f As SqlFile, table As String, tableType As Boolean) As RowSet
            Dim r As New RowSet With {.File = f, .Table = table, .IsTableType = tableType}
            r._sql = "SELECT rowid AS ""__rowid"", * FROM " & TypeMap.Quote(table)
            r.Load()
            Return r
        End Function

        ''' <summary>
        ''' Rows of a query. A single-table "SELECT * FROM t ..." can be written back; anything else is read-only.
        ''' </summary>
        Friend Shared Function ForQuery(f As SqlFile, sql As String, params As IList(Of Object), updatable As Boolean) As RowSet
            Dim r As New RowSet With {.File = f, ._params = params}
            Dim s As String = JetSql.Booleans(sql.Trim().TrimEnd(";"c))
            Dim m As Match = Regex.Match(s, "^SELECT\s+\*\s+FROM\s+(\[[^\]]+\]|""[^""]+""|[\w$]+)(\s.*)?$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            ' Only a bare "SELECT * FROM table" can be written back in this stub, so a
            ' single-table query with a column list opens read-only, whereas a DAO dynaset over
            ' such a query can be edited.
            If updatable AndAlso m.Success Then
                Dim t As String = f.FindObject(JetSql.Unquote(m.Groups(1).Value))
                If t IsNot Nothing Then
                    r.Table = t
                    s = "SELECT rowid AS ""__rowid"", * FROM " & m.Groups(1).Value & m.Groups(2).Value
                End If
            End If
            r._sql = s
            r.Load()
            Return r
        End Function

        ''' <summary>Column list of an in-memory result (ADO OpenSchema).</summary>
        Friend Shared Function ForValues(names As String(), rows As List(Of Object())) As RowSet
            Dim r As New RowSet
            For Each n As String In names
                r.Cols.Add(New ColInfo With {.Name = n, .DeclType = "", .DaoType = 0})
            Next
            For Each v As Object() In rows
                r.Rows.Add(New RowData With {.RowId = -1, .Values = v})
            Next
            Return r
        End Function

        Private Sub Load()
            Dim q As QueryResult = File.Query(_sql, _params)
            Dim off As Integer = If(Table IsNot Nothing, 1, 0)
            Cols.Clear()
            Dim tcols As List(Of ColInfo) = If(Table IsNot Nothing, File.Columns(Table), Nothing)
            For i As Integer = off To q.Names.Count - 1
                Dim c As ColInfo = Nothing
                Dim qn As String = q.Names(i)
                If tcols IsNot Nothing Then c = tcols.Find(Function(x) String.Equals(x.Name, qn, StringComparison.OrdinalIgnoreCase))
                If c Is Nothing Then
                    c = New ColInfo With {.Name = q.Names(i), .DeclType = q.DeclTypes(i)}
                    c.DaoType = TypeMap.DaoTypeOf(c.DeclType, c.Size)
                End If
                Cols.Add(c)
            Next
            Rows.Clear()
            For Each row As Object() In q.Rows
                Dim v(Cols.Count - 1) As Object
                For i As Integer = 0 To Cols.Count - 1
                    v(i) = TypeMap.FromDb(row(i + off), Cols(i).DaoType)
                Next
                Rows.Add(New RowData With {.RowId = If(off = 1, Convert.ToInt64(row(0)), -1), .Values = v})
            Next
            Stamp = File.ChangeCount
            SortRows()
        End Sub

        ''' <summary>Re-reads a table-type recordset after writes elsewhere, keeping the current row.</summary>
        Friend Sub Refresh()
            If File Is Nothing OrElse Not IsTableType OrElse Stamp = File.ChangeCount Then Return
            Dim cur As Long = CurrentRowId()
            Load()
            Pos = If(cur >= 0, Math.Max(0, Rows.FindIndex(Function(r) r.RowId = cur)), 0)
            If cur >= 0 AndAlso Rows.FindIndex(Function(r) r.RowId = cur) < 0 Then Pos = Rows.Count
        End Sub

        Friend Function CurrentRowId() As Long
            If Pos >= 0 AndAlso Pos < Rows.Count AndAlso Not DeletedCurrent Then Return Rows(Pos).RowId
            Return -1
        End Function

        Friend Function ColIndex(name As Object) As Integer
            If TypeMap.IsNum(name) AndAlso Not TypeOf name Is Boolean Then
                Dim i As Integer = CInt(name)
                If i >= 0 AndAlso i < Cols.Count Then Return i
                Throw JetErr.NotFound(name)
            End If
            Dim n As String = CStr(name)
            For i As Integer = 0 To Cols.Count - 1
                If String.Equals(Cols(i).Name, n, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Throw JetErr.NotFound(name)
        End Function

        Friend ReadOnly Property EOF As Boolean
            Get
                Return Mode <> EditModes.AddNew AndAlso Pos >= Rows.Count
            End Get
        End Property

        Friend ReadOnly Property BOF As Boolean
            Get
                Return Mode <> EditModes.AddNew AndAlso (Pos < 0 OrElse Rows.Count = 0)
            End Get
        End Property

        Friend Function GetValue(i As Integer) As Object
            If Mode <> EditModes.None AndAlso Dirty(i) Then Return Buffer(i)
            If Mode = EditModes.AddNew Then Return Buffer(i)
            If DeletedCurrent Then Throw JetErr.Make(3167, "Record is deleted.")
            If Pos < 0 OrElse Pos >= Rows.Count Then Throw JetErr.NoCurrent()
            If Table IsNot Nothing AndAlso Stamp <> File.ChangeCount AndAlso Mode = EditModes.None Then RereadCurrent()
            Return Rows(Pos).Values(i)
        End Function

        ''' <summary>Picks up a write made through another recordset or connection to the current row.</summary>
        Private Sub RereadCurrent()
            Dim row As RowData = Rows(Pos)
            Dim q As QueryResult = File.Query("SELECT * FROM " & TypeMap.Quote(Table) & " WHERE rowid=?", New Object() {row.RowId})
            If q.Rows.Count = 0 Then Return
            For i As Integer = 0 To Cols.Count - 1
                Dim cn As String = Cols(i).Name
                Dim k As Integer = q.Names.FindIndex(Function(n) String.Equals(n, cn, StringComparison.OrdinalIgnoreCase))
                If k >= 0 Then row.Values(i) = TypeMap.FromDb(q.Rows(0)(k), Cols(i).DaoType)
            Next
        End Sub

        Friend Sub StartEdit()
            If Table Is Nothing Then Throw JetErr.Make(3027, "Cannot update. Database or object is read-only.")
            If DeletedCurrent Then Throw JetErr.Make(3167, "Record is deleted.")
            If Pos < 0 OrElse Pos >= Rows.Count Then Throw JetErr.NoCurrent()
            Mode = EditModes.Edit
            Buffer = CType(Rows(Pos).Values.Clone(), Object())
            ReDim Dirty(Cols.Count - 1)
        End Sub

        Friend Sub StartAddNew(preassignAutoNumber As Boolean)
            If Table Is Nothing Then Throw JetErr.Make(3027, "Cannot update. Database or object is read-only.")
            _posBeforeAdd = CurrentRowId()
            Mode = EditModes.AddNew
            ReDim Buffer(Cols.Count - 1)
            ReDim Dirty(Cols.Count - 1)
            For i As Integer = 0 To Cols.Count - 1
                Buffer(i) = DBNull.Value
                If preassignAutoNumber AndAlso Cols(i).AutoInc Then
                    Buffer(i) = CInt(File.NextAutoNumber(Table))
                    Dirty(i) = True
                End If
            Next
        End Sub

        Friend Sub SetValue(i As Integer, v As Object)
            ' Check the conversion now, as Jet does on assignment.
            TypeMap.ToDb(v, Cols(i).DaoType)
            Buffer(i) = TypeMap.FromDb(If(TypeOf v Is [Enum], Convert.ToInt64(v), v), If(Cols(i).DaoType = 0, -1, Cols(i).DaoType))
            If Cols(i).DaoType = TypeMap.dbDate AndAlso Not (v Is Nothing OrElse v Is DBNull.Value) Then
                Dim d As DateTime
                If TypeMap.TryDate(v, d) Then Buffer(i) = d
            End If
            If v Is Nothing Then Buffer(i) = DBNull.Value
            Dirty(i) = True
        End Sub

        ''' <summary>Writes the pending AddNew/Edit back; returns the rowid of the written row.</summary>
        Friend Function Save() As Long
            Dim names As New List(Of String)
            Dim vals As New List(Of Object)
            For i As Integer = 0 To Cols.Count - 1
                If Dirty(i) Then
                    names.Add(TypeMap.Quote(Cols(i).Name))
                    vals.Add(TypeMap.ToDb(Buffer(i), Cols(i).DaoType))
                End If
            Next
            Dim rid As Long
            Try
                If Mode = EditModes.AddNew Then
                    If names.Count = 0 Then
                        File.ExecNonQuery("INSERT INTO " & TypeMap.Quote(Table) & " DEFAULT VALUES", Nothing)
                    Else
                        Dim qs As New List(Of String)
                        For Each n In names
                            qs.Add("?")
                        Next
                        File.ExecNonQuery("INSERT INTO " & TypeMap.Quote(Table) & " (" & String.Join(", ", names) & ") VALUES (" & String.Join(", ", qs) & ")", vals)
                    End If
                    rid = Convert.ToInt64(File.Scalar("SELECT last_insert_rowid()", Nothing))
                Else
                    rid = Rows(Pos).RowId
                    If names.Count > 0 Then
                        Dim sets As New List(Of String)
                        For Each n In names
                            sets.Add(n & "=?")
                        Next
                        vals.Add(rid)
                        File.ExecNonQuery("UPDATE " & TypeMap.Quote(Table) & " SET " & String.Join(", ", sets) & " WHERE rowid=?", vals)
                    End If
                End If
            Catch ex As Exception
                Throw JetErr.FromSqlite(ex)
            End Try
            File.Touch()
            ' Read the row back (defaults, AutoNumber, stored forms).
            Dim q As QueryResult = File.Query("SELECT * FROM " & TypeMap.Quote(Table) & " WHERE rowid=?", New Object() {rid})
            Dim v(Cols.Count - 1) As Object
            For i As Integer = 0 To Cols.Count - 1
                Dim cn As String = Cols(i).Name
                Dim k As Integer = q.Names.FindIndex(Function(n) String.Equals(n, cn, StringComparison.OrdinalIgnoreCase))
                v(i) = If(k >= 0 AndAlso q.Rows.Count > 0, TypeMap.FromDb(q.Rows(0)(k), Cols(i).DaoType), DBNull.Value)
            Next
            If Mode = EditModes.AddNew Then
                Rows.Add(New RowData With {.RowId = rid, .Values = v})
            Else
                Rows(Pos).Values = v
            End If
            Mode = EditModes.None
            Buffer = Nothing
            Stamp = File.ChangeCount
            LastRowId = rid
            Return rid
        End Function

        ''' <summary>After an AddNew, goes back to the row that was current before it (DAO) or to the new row (ADO).</summary>
        Friend Sub PlaceAfterAdd(rid As Long, onNewRow As Boolean)
            SortRows()
            Dim target As Long = If(onNewRow, rid, _posBeforeAdd)
            Dim k As Integer = Rows.FindIndex(Function(r) r.RowId = target)
            Pos = If(k >= 0, k, If(onNewRow, Rows.Count - 1, Pos))
            DeletedCurrent = False
        End Sub

        Friend Sub Cancel()
            Mode = EditModes.None
            Buffer = Nothing
        End Sub

        Friend Sub DeleteCurrent()
            If Table Is Nothing Then Throw JetErr.Make(3027, "Cannot update. Database or object is read-only.")
            If DeletedCurrent OrElse Pos < 0 OrElse Pos >= Rows.Count Then Throw JetErr.NoCurrent()
            Try
                File.ExecNonQuery("DELETE FROM " & TypeMap.Quote(Table) & " WHERE rowid=?", New Object() {Rows(Pos).RowId})
            Catch ex As Exception
                Throw JetErr.FromSqlite(ex)
            End Try
            File.Touch()
            Rows.RemoveAt(Pos)
            DeletedCurrent = True
            Stamp = File.ChangeCount
        End Sub

        Friend Sub MoveFirst()
            ' On an empty recordset this only sets Pos to 0 and raises nothing, while DAO raises
            ' error 3021 (no current record) for MoveFirst on an empty recordset.
            Pos = 0 : DeletedCurrent = False
        End Sub

        Friend Sub MoveLast()
            ' On an empty recordset Pos becomes -1 without an error, while DAO raises error 3021
            ' for MoveLast when there are no records.
            Pos = Rows.Count - 1 : DeletedCurrent = False
        End Sub

        Friend Sub MoveNext()
            If DeletedCurrent Then
                DeletedCurrent = False ' the rows after the deleted one have moved up
            Else
                ' Moving past the end only clamps Pos at Rows.Count, so a MoveNext while EOF is
                ' already True is silently ignored, whereas DAO raises error 3021 in that case.
                Pos = Math.Min(Pos + 1, Rows.Count)
            End If
        End Sub

        Friend Sub MovePrevious()
            DeletedCurrent = False
            ' Pos is clamped at -1, so a MovePrevious while BOF is already True raises nothing
            ' here, while DAO raises error 3021.
            Pos = Math.Max(Pos - 1, -1)
        End Sub

        ''' <summary>Orders the rows by a DAO index (Index property of a table-type recordset).</summary>
        Friend Sub SetIndex(ix As IndexInfo)
            _sortCols.Clear() : _sortDesc.Clear()
            If ix IsNot Nothing Then
                For k As Integer = 0 To ix.Columns.Count - 1
                    _sortCols.Add(ColIndex(ix.Columns(k)))
                    _sortDesc.Add(ix.Desc(k))
                Next
            End If
            SortRows()
            Pos = 0 : DeletedCurrent = False
        End Sub

        Private Sub SortRows()
            If _sortCols.Count = 0 Then Return
            ' Stable sort, ties in rowid order.
            Dim keyed As New List(Of KeyValuePair(Of Integer, RowData))
            For i As Integer = 0 To Rows.Count - 1
                keyed.Add(New KeyValuePair(Of Integer, RowData)(i, Rows(i)))
            Next
            keyed.Sort(Function(a, b)
                           Dim c As Integer = CompareKey(a.Value.Values, b.Value.Values, _sortCols.Count)
                           Return If(c <> 0, c, a.Key.CompareTo(b.Key))
                       End Function)
            Rows.Clear()
            For Each kv In keyed
                Rows.Add(kv.Value)
            Next
        End Sub

        Private Function CompareKey(a As Object(), b As Object(), n As Integer) As Integer
            For k As Integer = 0 To n - 1
                Dim c As Integer = TypeMap.CompareValues(a(_sortCols(k)), b(_sortCols(k)))
                If _sortDesc(k) Then c = -c
                If c <> 0 Then Return c
            Next
            Return 0
        End Function

        Friend ReadOnly Property HasIndex As Boolean
            Get
                Return _sortCols.Count > 0
            End Get
        End Property

        ''' <summary>DAO Seek on the current index: "=", "&gt;=", "&gt;", "&lt;=", "&lt;" with all or the leading key values.</summary>
        Friend Function Seek(op As String, keys As Object()) As Boolean
            ' Neither a set index nor a table-type recordset is checked in this stub. With no
            ' index, n is 0, every row compares equal, and "=" lands on the first row. DAO raises
            ' error 3019 for Seek without a current index and error 3251 on recordsets that are
            ' not table-type.
            Dim n As Integer = Math.Min(keys.Length, _sortCols.Count)
            Dim probe(Cols.Count - 1) As Object
            For k As Integer = 0 To n - 1
                probe(_sortCols(k)) = keys(k)
            Next
            Dim found As Integer = -1
            Select Case op.Trim()
                Case "="
                    found = Rows.FindIndex(Function(r) CompareKey(r.Values, probe, n) = 0)
                Case ">="
                    found = Rows.FindIndex(Function(r) CompareKey(r.Values, probe, n) >= 0)
                Case ">"
                    found = Rows.FindIndex(Function(r) CompareKey(r.Values, probe, n) > 0)
                Case "<="
                    found = Rows.FindLastIndex(Function(r) CompareKey(r.Values, probe, n) <= 0)
                Case "<"
                    found = Rows.FindLastIndex(Function(r) CompareKey(r.Values, probe, n) < 0)
                Case Else
                    Throw JetErr.Make(3001, "Invalid argument.")
            End Select
            DeletedCurrent = False
            Pos = If(found >= 0, found, Rows.Count)
            Return found >= 0
        End Function
    End Class

End Namespace
