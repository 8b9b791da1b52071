Imports ADODB
''' <summary>
''' Gemeinsame Hilfen der Stammdaten-Usercontrols (UsrCTRL_Anlage, UsrCtrl_Betreiber, UsrCtrl_Geraet,
''' UsrCTRL_Pruefung): Änderungen der Eingabefelder melden und eine Zeile der Stammdatentabellen
''' (clsADOData.GetTableDefs) schreiben.
''' </summary>
Friend Module StammCtrlUtils

    ''' <summary>
    ''' Hängt pHandler an TextChanged, CheckedChanged und SelectedIndexChanged aller Eingabefelder.
    ''' </summary>
    Friend Sub HookChangeEvents(ByVal pParent As Control, ByVal pHandler As EventHandler)
        For Each pCtrl As Control In pParent.Controls
            If TypeOf pCtrl Is TextBox Then
                AddHandler pCtrl.TextChanged, pHandler
            ElseIf TypeOf pCtrl Is CheckBox Then
                AddHandler DirectCast(pCtrl, CheckBox).CheckedChanged, pHandler
            ElseIf TypeOf pCtrl Is RadioButton Then
                AddHandler DirectCast(pCtrl, RadioButton).CheckedChanged, pHandler
            ElseIf TypeOf pCtrl Is ComboBox Then
                AddHandler DirectCast(pCtrl, ComboBox).SelectedIndexChanged, pHandler
                AddHandler pCtrl.TextChanged, pHandler
            End If
        Next
    End Sub

    ''' <summary>
    ''' Schreibt die Spalten pValues in die Zeile sIdColumn = iID von sTable; iID &lt; 0 legt eine
    ''' neue Zeile an (Zählerfeld). Gibt die ID der Zeile zurück, -1 bei Fehler.
    ''' </summary>
    Friend Function SaveStammRow(ByVal pDB As clsADOData, ByVal sTable As String, ByVal sIdColumn As String,
                                 ByVal iID As Integer, ByVal pValues As Dictionary(Of String, Object)) As Integer
        Dim rs As New Recordset

        If pDB Is Nothing Then pDB = ADODatenDB
        Try
            If iID < 0 Then
                rs.Open(sTable, pDB.gdbdata, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockPessimistic)
                rs.AddNew()
            Else
                Dim cmd As New Command
                cmd.ActiveConnection = pDB.gdbdata
                cmd.CommandType = CommandTypeEnum.adCmdText
                cmd.CommandText = "Select * FROM " & sTable & " WHERE " & sIdColumn & " = ?"
                cmd.Parameters.Append(cmd.CreateParameter(sIdColumn, DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, iID))
                rs.Open(cmd, Type.Missing, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockPessimistic)
                If rs.EOF Then
                    rs.Close()
                    MsgBox(FLanguageUtils.GetItem(2189, "Record nicht gefunden", ""))
                    Return -1
                End If
            End If
            For Each kv As KeyValuePair(Of String, Object) In pValues
                rs.Fields(kv.Key).Value = If(kv.Value, DBNull.Value)
            Next
            rs.Update()
            SaveStammRow = CInt(rs.Fields(sIdColumn).Value)
            rs.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            WriteExceptionLog(ex)
            Return -1
        End Try
    End Function

    ' Zahl aus einem Eingabefeld, leer = DBNull
    Friend Function NumOrNull(ByVal sText As String) As Object
        If IsNumeric(ConvertDecimalSeparator(Trim(sText))) Then Return CDbl(ConvertDecimalSeparator(Trim(sText)))
        Return DBNull.Value
    End Function
End Module
