Imports System.IO
Imports System.Xml

''' <summary>
''' XML-Parameterimport: übernimmt die Parameter einer XML-Datei in eine VC-Batch-Konfiguration
''' (*.VCB, Abschnitt [Parameter], Blocknummer=Wert), die mit "Batch starten" in das Gerät
''' geschrieben wird. Parameter sind Elemente ohne Unterelemente, deren Name eine Funktion der
''' Firmwaretabelle ist (z. B. &lt;CUSTOMERCODE&gt;4711&lt;/CUSTOMERCODE&gt;); andere Elemente werden
''' übergangen.
''' </summary>
Public Class XMLImportUtils

    Public Sub RunXMLImport()
        Dim sIniFile As String = GetVCIniFile()
        Dim sBatchDir As String = ReadPrivateProfileString(sIniFile, "Directories", "Batch", "", True)
        If sBatchDir = "" OrElse Not Directory.Exists(sBatchDir) Then sBatchDir = DataDir

        Dim sXmlFile As String
        Using dlgOpen As New OpenFileDialog
            dlgOpen.Title = FLanguageUtils.GetItem("XMLIMPORT", "XML-Parameterimport", "")
            dlgOpen.Filter = FLanguageUtils.GetItem("XMLFILES", "XML-Dateien", "") & " |*.xml"
            dlgOpen.InitialDirectory = DataDir
            If dlgOpen.ShowDialog() <> DialogResult.OK Then Exit Sub
            sXmlFile = dlgOpen.FileName
        End Using

        Dim pParams As List(Of KeyValuePair(Of String, String))
        Try
            pParams = ReadXMLParameters(sXmlFile)
        Catch ex As Exception
            WriteExceptionLog(ex)
            MsgBox(FLanguageUtils.GetItem("FILEINVALID", "Die Datei ist ungültig!", "") & vbCr & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        If pParams.Count = 0 Then
            MsgBox(FLanguageUtils.GetItem("XMLNOPARAM", "Die Datei enthält keine Parameter des Geräts.", ""), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim sBatchFile As String
        Using dlgSave As New SaveFileDialog
            dlgSave.Filter = FLanguageUtils.GetItem(6047, "VC-Batch-Konfiguration |" & "*.VCB", "")
            dlgSave.InitialDirectory = sBatchDir
            dlgSave.FileName = Path.GetFileNameWithoutExtension(sXmlFile) & ".VCB"
            dlgSave.OverwritePrompt = True
            If dlgSave.ShowDialog() <> DialogResult.OK Then Exit Sub
            sBatchFile = dlgSave.FileName
        End Using

        ' Eine bestehende Datei wird ersetzt, nicht ergänzt.
        Kernel32.DeletePrivateProfileSection("Parameter", 0, 0, sBatchFile)
        For Each kv As KeyValuePair(Of String, String) In pParams
            If Kernel32.WritePrivateProfileString("Parameter", kv.Key, kv.Value, sBatchFile) = 0 Then
                MsgBox(FLanguageUtils.GetItem("FILENOTSAVED", "Die Datei konnte nicht gespeichert werden:", "") & vbCr & sBatchFile, MsgBoxStyle.Critical)
                Exit Sub
            End If
        Next

        MsgBox(CStr(pParams.Count) & " " & FLanguageUtils.GetItem("XMLIMPORTED", "Parameter übernommen in", "") & vbCr & sBatchFile,
               MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Block number and value of every leaf element whose name (upper case) is a function of the
    ''' firmware table, in document order; empty values are skipped, a later element of the same
    ''' block replaces the earlier one.
    ''' </summary>
    Private Function ReadXMLParameters(ByVal sXmlFile As String) As List(Of KeyValuePair(Of String, String))
        Dim pParams As New List(Of KeyValuePair(Of String, String))
        Dim xmlDoc As New XmlDocument()
        xmlDoc.Load(sXmlFile)

        For Each xmlEl As XmlElement In xmlDoc.GetElementsByTagName("*")
            If xmlEl.SelectSingleNode("*") IsNot Nothing Then Continue For
            Dim sValue As String = xmlEl.InnerText.Trim()
            If sValue = "" Then Continue For

            Dim sFunction As String = UCase(xmlEl.LocalName)
            If sFunction = "DUMMYCOMMAND" Then Continue For
            Dim sBlockNr As String = GetBlocNumber(sFunction)
            If sBlockNr = "" Then Continue For

            pParams.RemoveAll(Function(kv) kv.Key = sBlockNr)
            pParams.Add(New KeyValuePair(Of String, String)(sBlockNr, sValue))
        Next
        Return pParams
    End Function

End Class
