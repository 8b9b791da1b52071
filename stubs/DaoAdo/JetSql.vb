' Stand-in for the DAO and ADODB COM libraries, doing the work with SQLite: this file turns the Jet SQL
' forms the program sends into SQLite statements (SELECT * INTO ... WHERE 1=2, INSERT ... SELECT *
' matched by column name, ALTER COLUMN, multi-column ADD, COUNTER, True/False as -1/0, PARAMETERS).
Option Strict Off
Imports System.Text
Imports System.Text.RegularExpressions

Namespace DaoAdoCore

    Friend Module JetSql
        Private Const RxName As String = "(?:\[[^\]]+\]|""[^""]+""|`[^`]+`|[\w$]+)"
        Private Const RxQName As String = "(?:" & RxName & "\s*\.\s*)?" & RxName

        Friend Function Unquote(n As String) As String
            n = n.Trim()
            If n.Length >= 2 AndAlso ((n(0) = "["c AndAlso n(n.Length - 1) = "]"c) OrElse (n(0) = """"c AndAlso n(n.Length - 1) = """"c) OrElse (n(0) = "`"c AndAlso n(n.Length - 1) = "`"c)) Then
                Return n.Substring(1, n.Length - 2)
            End If
            Return n
        End Function

        ''' <summary>Splits "schema.table" (either part bracketed) into its parts; schema is Nothing when absent.</summary>
        Friend Sub SplitQName(q As String, ByRef schema As String, ByRef table As String)
            Dim m As Match = Regex.Match(q.Trim(), "^(" & RxName & ")\s*\.\s*(" & RxName & ")$")
            If m.Success Then
                schema = Unquote(m.Groups(1).Value) : table = Unquote(m.Groups(2).Value)
            Else
                schema = Nothing : table = Unquote(q)
            End If
        End Sub

        ''' <summary>Applies f to the parts of sql outside string literals and quoted names.</summary>
        Friend Function MapCode(sql As String, f As Func(Of String, String)) As String
            Dim sb As New StringBuilder
            Dim code As New StringBuilder
            Dim i As Integer = 0
            While i < sql.Length
                Dim c As Char = sql(i)
                Dim close As Char = Nothing
                If c = "'"c Then close = "'"c
                If c = """"c Then close = """"c
                If c = "["c Then close = "]"c
                If c = "`"c Then close = "`"c
                If close = Nothing Then
                    code.Append(c) : i += 1 : Continue While
                End If
                sb.Append(f(code.ToString())) : code.Clear()
                Dim j As Integer = i + 1
                While j < sql.Length
                    If sql(j) = close Then
                        If (close = "'"c OrElse close = """"c) AndAlso j + 1 < sql.Length AndAlso sql(j + 1) = close Then
                            j += 2 : Continue While
                        End If
                        Exit While
                    End If
                    j += 1
                End While
                j = Math.Min(j, sql.Length - 1)
                sb.Append(sql, i, j - i + 1)
                i = j + 1
            End While
            sb.Append(f(code.ToString()))
            Return sb.ToString()
        End Function

        ''' <summary>Jet's True/False are -1/0.</summary>
        Friend Function Booleans(sql As String) As String
            Return MapCode(sql, Function(s) Regex.Replace(Regex.Replace(s, "\bTrue\b", "-1", RegexOptions.IgnoreCase), "\bFalse\b", "0", RegexOptions.IgnoreCase))
        End Function

        ''' <summary>Splits at commas that are not inside brackets, parentheses or literals.</summary>
        Friend Function SplitTop(s As String) As List(Of String)
            Dim l As New List(Of String)
            Dim depth As Integer = 0
            Dim quote As Char = Nothing
            Dim start As Integer = 0
            For i As Integer = 0 To s.Length - 1
                Dim c As Char = s(i)
                If quote <> Nothing Then
                    If c = quote Then quote = Nothing
                    Continue For
                End If
                Select Case c
                    Case "'"c, """"c, "`"c : quote = c
                    Case "["c : quote = "]"c
                    Case "("c : depth += 1
                    Case ")"c : depth -= 1
                    Case ","c
                        If depth = 0 Then l.Add(s.Substring(start, i - start).Trim()) : start = i + 1
                End Select
            Next
            Dim last As String = s.Substring(start).Trim()
            If last <> "" Then l.Add(last)
            Return l
        End Function

        ''' <summary>One Jet column definition in SQLite form; autoIncName gets the COUNTER column's name.</summary>
        Private Function ColumnDef(def As String, forAdd As Boolean, ByRef autoIncName As String) As String
            Dim m As Match = Regex.Match(def, "^(" & RxName & ")\s+([A-Za-z_]\w*)(\s*\(\s*\d+(?:\s*,\s*\d+)?\s*\))?(.*)$", RegexOptions.Singleline)
            If Not m.Success Then Return def
            Dim name As String = m.Groups(1).Value
            Dim typ As String = m.Groups(2).Value.ToUpperInvariant()
            Dim size As String = m.Groups(3).Value
            Dim rest As String = m.Groups(4).Value
            If typ = "COUNTER" OrElse typ = "AUTOINCREMENT" Then
                ' An added COUNTER or AUTOINCREMENT column becomes a plain INTEGER in this stub,
                ' so it is neither numbered nor filled in for existing rows, unlike Jet, where the
                ' added column is an AutoNumber.
                If forAdd Then Return name & " INTEGER"
                autoIncName = Unquote(name)
                Return name & " INTEGER PRIMARY KEY AUTOINCREMENT"
            End If
            If forAdd AndAlso Regex.IsMatch(rest, "\bNOT\s+NULL\b", RegexOptions.IgnoreCase) AndAlso Not Regex.IsMatch(rest, "\bDEFAULT\b", RegexOptions.IgnoreCase) Then
                ' SQLite cannot add a NOT NULL column without a default to a table that may hold rows.
                rest = Regex.Replace(rest, "\bNOT\s+NULL\b", "", RegexOptions.IgnoreCase)
            End If
            Dim isText As Boolean = typ = "VARCHAR" OrElse typ = "TEXT" OrElse typ = "CHAR" OrElse typ = "NVARCHAR" OrElse typ = "MEMO" OrElse typ = "LONGTEXT" OrElse typ = "STRING" OrElse typ = "NCHAR"
            If isText AndAlso Not Regex.IsMatch(rest, "\bCOLLATE\b", RegexOptions.IgnoreCase) Then rest = " COLLATE NOCASE" & rest
            Return name & " " & typ & size & rest
        End Function

        ''' <summary>The SQLite statements for one Jet statement (none for a no-op such as ALTER COLUMN).</summary>
        Friend Function Translate(f As SqlFile, sqlIn As String) As List(Of String)
            ' Any ALTER TABLE ... ALTER COLUMN statement yields an empty list here, so the column
            ' keeps its declared type, whereas Jet actually changes the column's data type.
            Dim l As New List(Of String)
            Dim sql As String = sqlIn.Trim()
            Do While sql.EndsWith(";")
                sql = sql.Substring(0, sql.Length - 1).TrimEnd()
            Loop
            Dim m As Match
            Const O As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline

            ' ALTER TABLE t ALTER COLUMN c type: SQLite types are affinities only; the schema already has the final type.
            If Regex.IsMatch(sql, "^ALTER\s+TABLE\s+" & RxQName & "\s+ALTER\s+COLUMN\b", O) Then Return l

            ' ALTER TABLE t ADD a T1, b T2: one ADD COLUMN per column.
            m = Regex.Match(sql, "^ALTER\s+TABLE\s+(" & RxQName & ")\s+ADD\s+(?!CONSTRAINT\b)(?:COLUMN\s+)?(.+)$", O)
            If m.Success Then
                For Each c As String In SplitTop(m.Groups(2).Value)
                    l.Add("ALTER TABLE " & m.Groups(1).Value & " ADD COLUMN " & Booleans(ColumnDef(c, True, Nothing)))
                Next
                Return l
            End If

            ' CREATE TABLE with Jet types (COUNTER, text without collation).
            m = Regex.Match(sql, "^CREATE\s+TABLE\s+(" & RxQName & ")\s*\((.*)\)$", O)
            If m.Success Then
                Dim defs As New List(Of String)
                Dim auto As String = Nothing
                Dim pk As String = Nothing
                For Each c As String In SplitTop(m.Groups(2).Value)
                    Dim pm As Match = Regex.Match(c, "^(?:CONSTRAINT\s+" & RxName & "\s+)?PRIMARY\s+KEY\s*\((.*)\)$", O)
                    If pm.Success Then
                        pk = pm.Groups(1).Value
                    Else
                        defs.Add(ColumnDef(c, False, auto))
                    End If
                Next
                If pk IsNot Nothing Then
                    Dim keep As New List(Of String)
                    For Each k As String In SplitTop(pk)
                        If auto Is Nothing OrElse Not String.Equals(Unquote(k), auto, StringComparison.OrdinalIgnoreCase) Then keep.Add(k)
                    Next
                    If keep.Count > 0 AndAlso auto Is Nothing Then defs.Add("PRIMARY KEY (" & String.Join(", ", keep) & ")")
                    ' When a COUNTER column is part of a composite primary key, the other key
                    ' columns get their own UNIQUE constraint in this stub, so rows that differ
                    ' only in the counter are rejected, whereas Jet enforces uniqueness only on
                    ' the whole key.
                    If keep.Count > 0 AndAlso auto IsNot Nothing Then defs.Add("UNIQUE (" & String.Join(", ", keep) & ")")
                End If
                l.Add("CREATE TABLE " & m.Groups(1).Value & " (" & Booleans(String.Join(", ", defs)) & ")")
                Return l
            End If

            ' SELECT * INTO target FROM src WHERE 1=2: an empty copy of src's structure (indexes are added by the caller).
            m = Regex.Match(sql, "^SELECT\s+\*\s+INTO\s+(" & RxQName & ")\s+FROM\s+(" & RxName & ")\s+WHERE\s+1\s*=\s*2$", O)
            If m.Success Then
                Dim tSchema As String = Nothing, tTable As String = Nothing
                SplitQName(m.Groups(1).Value, tSchema, tTable)
                Dim src As String = f.FindObject(Unquote(m.Groups(2).Value))
                If src Is Nothing Then Throw JetErr.Make(3078, "The database engine cannot find the input table or query '" & Unquote(m.Groups(2).Value) & "'.")
                If f.FindObject(tTable, False, tSchema) IsNot Nothing Then Throw JetErr.Make(3010, "Table '" & tTable & "' already exists.")
                Dim ddl As String = f.ObjectSql(src)
                Dim target As String = If(tSchema Is Nothing, "", TypeMap.Quote(tSchema) & ".") & TypeMap.Quote(tTable)
                l.Add(Regex.Replace(ddl, "^CREATE\s+TABLE\s+" & RxName & "\s*\(", "CREATE TABLE " & target & " (", O))
                Return l
            End If

            ' INSERT INTO target SELECT * FROM src ...: Jet matches the columns by name, SQLite by position.
            m = Regex.Match(sql, "^INSERT\s+INTO\s+(" & RxQName & ")\s+SELECT\s+\*\s+FROM\s+(" & RxQName & ")(\s.*)?$", O)
            If m.Success Then
                Dim tSchema As String = Nothing, tTable As String = Nothing, sSchema As String = Nothing, sTable As String = Nothing
                SplitQName(m.Groups(1).Value, tSchema, tTable)
                SplitQName(m.Groups(2).Value, sSchema, sTable)
                Dim srcCols As List(Of ColInfo) = f.Columns(sTable, sSchema)
                If srcCols.Count = 0 Then Throw JetErr.Make(3078, "The database engine cannot find the input table or query '" & sTable & "'.")
                Dim dstCols As List(Of ColInfo) = f.Columns(tTable, tSchema)
                If dstCols.Count = 0 Then Throw JetErr.Make(3078, "The database engine cannot find the output table '" & tTable & "'.")
                Dim names As New List(Of String)
                For Each c As ColInfo In srcCols
                    If Not dstCols.Exists(Function(d) String.Equals(d.Name, c.Name, StringComparison.OrdinalIgnoreCase)) Then
                        Throw JetErr.Make(3127, "The INSERT INTO statement contains the following unknown field name: '" & c.Name & "'.")
                    End If
                    names.Add(TypeMap.Quote(c.Name))
                Next
                Dim cols As String = String.Join(", ", names)
                l.Add("INSERT INTO " & m.Groups(1).Value & " (" & cols & ") SELECT " & cols & " FROM " & m.Groups(2).Value & Booleans(m.Groups(3).Value))
                Return l
            End If

            l.Add(Booleans(sql))
            Return l
        End Function

        ''' <summary>
        ''' Strips a DAO "PARAMETERS a Type, b Type;" clause and puts ? where the names stand; order gets the
        ''' parameter name for each ?.
        ''' </summary>
        Friend Function StripParameters(sql As String, declared As List(Of String), order As List(Of String)) As String
            Dim m As Match = Regex.Match(sql, "^\s*PARAMETERS\s+([^;]*);(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not m.Success Then Return sql
            For Each p As String In SplitTop(m.Groups(1).Value)
                Dim pm As Match = Regex.Match(p, "^(" & RxName & ")")
                If pm.Success Then declared.Add(Unquote(pm.Groups(1).Value))
            Next
            ' Only bare words are replaced, because MapCode leaves bracketed text untouched, so a
            ' parameter written as [name] in the body stays as it is in this stub, while Jet
            ' resolves a bracketed reference to the declared parameter.
            Return MapCode(m.Groups(2).Value.Trim(),
                Function(s) Regex.Replace(s, "\b[\w]+\b", Function(w)
                                                              Dim n As String = declared.Find(Function(d) String.Equals(d, w.Value, StringComparison.OrdinalIgnoreCase))
                                                              If n Is Nothing Then Return w.Value
                                                              order.Add(n)
                                                              Return "?"
                                                          End Function))
        End Function
    End Module

End Namespace
