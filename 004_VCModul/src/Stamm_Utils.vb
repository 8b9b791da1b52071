''' <summary>
''' Hilfen zu den Stammdaten.
''' </summary>
Module Stamm_Utils

    ''' <summary>
    ''' Display name of a device type, e.g. for the device info "Mengenumwerter [12345]".
    ''' </summary>
    Public Function GetDevTypeDescription(ByVal eType As DevTypeEnum) As String
        Select Case eType
            Case DevTypeEnum.Mengenumwerter : Return "Mengenumwerter"
            Case DevTypeEnum.Counter : Return "Zähler"
            Case DevTypeEnum.Drucksensor : Return "Drucksensor"
            Case DevTypeEnum.Temperatursensor : Return "Temperatursensor"
            Case DevTypeEnum.Messwertspeicher : Return "Messwertspeicher"
            Case DevTypeEnum.Pruefmittel : Return "Prüfmittel"
            Case Else : Return "unbekannt"
        End Select
    End Function

End Module
