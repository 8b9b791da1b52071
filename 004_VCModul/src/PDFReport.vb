''' <summary>
''' Stand-in for the report assembly's PDFReport (ES_Reporting, not to be had): the readout report
''' after "VC-Daten lesen" is the program's own readout document. frmDocument.Auslesung builds it,
''' frmDocument.ShowDocument stores it in the Protokoll folder and shows it, where it can be printed.
''' </summary>
Module PDFReport

    Public Sub Auslesung(ByRef sUID As String)
        Dim frmDoc As New frmDocument
        Dim sHtml As String = frmDoc.Auslesung(sUID)

        If String.IsNullOrEmpty(sHtml) Then
            frmDoc.Dispose()
            MsgBox(FLanguageUtils.GetItem(550, "Auslesung nicht gefunden", ""), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Dieselben Angaben wie in frmAllData.WriteData, für den Dateinamen des Protokolls.
        frmDoc.key = sUID
        frmDoc.DocumentType = "Auslesung"
        frmDoc.DocumentChar = "A"
        frmDoc.FactoryNumber = AktAuslesung.FactoryNumber
        frmDoc.MeasureDate = AktAuslesung.DateTime
        frmDoc.CustomerCode = AktAuslesung.CustomerCode
        frmDoc.MeasurePlace = AktAuslesung.MeasurePlace

        If Not frmDoc.ShowDocument(sHtml) Then frmDoc.Dispose()
    End Sub

End Module
