Imports System.IO

''' <summary>
''' Prüfmittel (Normale) sind die Definitionsdateien device&lt;n&gt;.ini im Datenordner, nicht
''' Tabellenzeilen; Stamm_Pruefmittel(n) liest und speichert die Datei device&lt;n&gt;.ini.
''' </summary>
Module Pruefmittel_Utils

    ''' <summary>
    ''' Highest device number, as in frmDeviceSelect.
    ''' </summary>
    Private Const C_MaxDevice As Short = 20

    ''' <summary>
    ''' All test equipment of the data folder, ordered by device number.
    ''' </summary>
    Public Function LoadPruemittel() As List(Of StammBase)
        Dim pList As New List(Of StammBase)
        Dim pNumbers As New List(Of Integer)

        If Not Directory.Exists(basMain.DataDir) Then Return pList
        For Each sFile As String In Directory.GetFiles(basMain.DataDir, "device*.ini")
            Dim iNo As Integer
            ' Nur device<Zahl>.ini, z. B. device12.ini -> 12
            If Integer.TryParse(Mid(Path.GetFileNameWithoutExtension(sFile), 7), iNo) AndAlso iNo > 0 Then pNumbers.Add(iNo)
        Next
        pNumbers.Sort()

        For Each iNo As Integer In pNumbers
            pList.Add(New Stamm_Pruefmittel(iNo))
        Next
        Return pList
    End Function

    ''' <summary>
    ''' New test equipment with the first free device number (device1.ini, device2.ini, ...); the
    ''' file is written only when the entry is saved. Nothing when all numbers are used.
    ''' </summary>
    Public Function AddNewPruefmittel() As Stamm_Pruefmittel
        For i As Integer = 1 To C_MaxDevice
            If Not File.Exists(Path.Combine(basMain.DataDir, String.Format("device{0}.ini", i))) Then
                Return New Stamm_Pruefmittel(i)
            End If
        Next
        MsgBox(FLanguageUtils.GetItem("MAXDEVICES", "Es können keine weiteren Prüfmittel angelegt werden.", ""), MsgBoxStyle.Exclamation)
        Return Nothing
    End Function

    ''' <summary>
    ''' Deletes the definition file of the test equipment after the user confirms. True when it
    ''' was deleted.
    ''' </summary>
    Public Function DeletePruefmittel(ByVal pPruefmittel As Stamm_Pruefmittel) As Boolean
        If pPruefmittel Is Nothing Then Return False
        Dim sFile As String = pPruefmittel.GetDefFilePath()
        If String.IsNullOrEmpty(sFile) OrElse Not File.Exists(sFile) Then Return False

        If MsgBox(FLanguageUtils.GetItem(4146, "Wollen Sie das markierte Gerät wirklich löschen? Alle gespeicherten Daten gehen dabei verloren!", ""),
                  MsgBoxStyle.OkCancel, FLanguageUtils.GetItem(1589, "Bestätigen", "")) <> MsgBoxResult.Ok Then
            Return False
        End If

        Try
            File.Delete(sFile)
            Return True
        Catch ex As Exception
            WriteExceptionLog(ex)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
    End Function

End Module
