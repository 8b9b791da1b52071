''' <summary>
''' Kennung der aktuellen Auslesung und der aktuellen Prüfung, auf die sich Berichte, Export und
''' das Zurückschreiben beziehen. AktAuslesung wird nach "VC-Daten lesen" gesetzt und beim Start
''' aus [Auslesung] der VCModul.INI gelesen.
''' </summary>
Module basAktDaten

    Public Structure TAktDaten
        Public UID As String
        Public FactoryNumber As String
        Public CustomerCode As String
        Public MeasurePlace As String
        ''' <summary>
        ''' PC time of the record, as text (PCTIME column).
        ''' </summary>
        Public DateTime As String
    End Structure

    Public AktAuslesung As TAktDaten
    Public AktPruefung As TAktDaten

End Module
