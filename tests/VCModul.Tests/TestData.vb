Imports System.Reflection
Imports System.Windows.Forms
Imports Mono.Data.Sqlite

' The tests share the program's global state (DataDir, gcVCPC, ADODatenDB, the language), so they run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Fresh data folder for one test, made as an installer (scripts/start.sh) makes it: basMain.DataDir
''' points at a new temp folder holding FirmwareDB.mdb and Daten.mdb built from the shipped SQL
''' (004_VCModul/db/*.sql, copied beside the test assembly).
''' </summary>
Friend NotInheritable Class TestData

    Private Sub New()
    End Sub

    Public Shared Function NewDataDir() As String
        Dim sDir As String = Path.Combine(Path.GetTempPath(), "vcmodul-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sDir)
        For Each sDb As String In {"FirmwareDB", "Daten"}
            Dim sSql As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "db", sDb & ".sql"))
            Using con As New SqliteConnection("Data Source=" & Path.Combine(sDir, sDb & ".mdb") & ";Version=3;")
                con.Open()
                Using cmd As SqliteCommand = con.CreateCommand()
                    cmd.CommandText = sSql
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Next
        basMain.DataDir = sDir
        Return sDir
    End Function

    ''' <summary>
    ''' Rows of a query on one of the data folder's files, read past the program (expected values).
    ''' </summary>
    Public Shared Function Query(ByVal sFile As String, ByVal sSql As String) As List(Of Object())
        Dim rows As New List(Of Object())
        Using con As New SqliteConnection("Data Source=" & sFile & ";Version=3;")
            con.Open()
            Using cmd As SqliteCommand = con.CreateCommand()
                cmd.CommandText = sSql
                Using rdr As SqliteDataReader = cmd.ExecuteReader()
                    While rdr.Read()
                        Dim row(rdr.FieldCount - 1) As Object
                        rdr.GetValues(row)
                        rows.Add(row)
                    End While
                End Using
            End Using
        End Using
        Return rows
    End Function

End Class

''' <summary>
''' Answers every modal dialog (MsgBox of a failure path) with OK after a few seconds, so a broken job
''' fails its test instead of hanging the headless run; the texts are kept for the assert. The timer
''' ticks inside the dialog's own message loop on the test thread.
''' </summary>
Friend NotInheritable Class DialogGuard
    Implements IDisposable

    Public ReadOnly Shown As New List(Of String)
    Private ReadOnly _timer As New Timer With {.Interval = 2000}

    Public Sub New()
        AddHandler _timer.Tick, AddressOf OnTick
        _timer.Start()
    End Sub

    Private Sub OnTick(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal Then
                Dim sText As String = f.GetType().Name & " '" & f.Text & "'"
                ' The message box draws its text itself; take it from the form's string fields.
                For Each fi As FieldInfo In f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
                    If fi.FieldType Is GetType(String) AndAlso Not String.IsNullOrEmpty(CStr(fi.GetValue(f))) Then
                        sText &= " " & CStr(fi.GetValue(f))
                    End If
                Next
                Shown.Add(sText)
                f.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    ''' <summary>
    ''' Text for an assert message: every dialog that came up.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return "dialogs: " & String.Join(" | ", Shown)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Stop()
        _timer.Dispose()
    End Sub

End Class
