''' <summary>
''' Friend contract for a communication object that reads device identifiers and data, exposes named
''' values by indexer, and reports cancel, transaction and BCC states.
''' </summary>
Friend Interface _CBaseKomm
    Default ReadOnly Property Item(Name As String) As Object
    ReadOnly Property Kennung As String
    ReadOnly Property Kennung5 As String
    ReadOnly Property Cancel As Boolean
    ReadOnly Property transactionActive As Boolean
    ReadOnly Property BCC As Boolean
    Sub ReadKennung()
    Sub ReadIDData()
    Sub Read(Optional ByRef TelNr As String = "")
    Sub Fetch(Optional ByRef TelNr As String = "")
    Function ReadParameter(sDEA As String) As String
End Interface
