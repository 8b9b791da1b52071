''' <summary>
''' Enumerations for message direction or severity and for transmission encoding.
''' </summary>
Public Enum MessageType
    Incoming = 0
    Outgoing
    Normal
    Warning
    [Error]
End Enum
Public Enum TransmissionType
    Text = 0
    Hex
    Bin
End Enum
