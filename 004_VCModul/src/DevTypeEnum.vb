''' <summary>
''' Device categories, with Unknown as the zero default value.
''' </summary>
Public Enum DevTypeEnum
    Unknown = 0
    Mengenumwerter
    Counter
    Drucksensor
    Temperatursensor
    Messwertspeicher
    Pruefmittel
End Enum
