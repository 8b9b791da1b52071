Imports System.IO
Imports System.Text

''' <summary>
''' Bericht zu einer Auslesung ("VC-Daten lesen"): frmDocument.Auslesung erzeugt das Protokoll als
''' HTML, es wird als ProtDir\&lt;UID&gt;.htm gespeichert und im Protokollfenster angezeigt, wo es
''' gedruckt oder gespeichert werden kann.
''' </summary>
Module PDFReport

    Public Sub Auslesung(ByRef sUID As String)
        Dim frmDoc As New frmDocument
        Dim sHtml As String = frmDoc.Auslesung(sUID)

        If String.IsNullOrEmpty(sHtml) Then
            frmDoc.Dispose()
            MsgBox(FLanguageUtils.GetItem(1391, "Keine Messung gefunden!", ""), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Dieselben Angaben wie in frmAllData.WriteData, für Dateinamen beim Speichern.
        frmDoc.key = sUID
        frmDoc.DocumentType = "Auslesung"
        frmDoc.DocumentChar = "A"
        frmDoc.FactoryNumber = AktAuslesung.FactoryNumber
        frmDoc.MeasureDate = AktAuslesung.DateTime
        frmDoc.CustomerCode = AktAuslesung.CustomerCode
        frmDoc.MeasurePlace = AktAuslesung.MeasurePlace

        Dim sDir As String = ProtDir
        If Path.DirectorySeparatorChar <> "\"c Then sDir = sDir.Replace("\"c, Path.DirectorySeparatorChar)
        Dim sFile As String = Path.Combine(sDir, sUID & ".htm")
        Try
            File.WriteAllText(sFile, sHtml, New UTF8Encoding(True))
        Catch ex As Exception
            WriteExceptionLog(ex)
            frmDoc.Dispose()
            MsgBox(ex.Message & vbCr & sFile, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        frmDoc.htmldocument.Navigate(New Uri(Path.GetFullPath(sFile)))
        frmDoc.Show()
    End Sub

End Module
