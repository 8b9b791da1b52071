Option Strict Off
Option Explicit On

Module basDeclares

    ''' <summary>
    ''' Device type number (gVCPCState.VCType) as it selects the input types in frmChannelSettings:
    ''' VC keeps the pulse and encoder inputs, DL the Ho.n inputs (3, 4), HZ only Ho.n + rho.n (4).
    ''' Same numbers as DeviceType.
    ''' </summary>
    Public Enum enuVCType
        VC = DeviceType.VC3
        DL = DeviceType.VCC
        HZ = DeviceType.MEC
    End Enum

End Module

''' <summary>
''' Device type number held in gVCPCState.VCType: -1 when the FIRMWARE answer starts with "VC2 ",
''' otherwise the DEVICETYPE answer (cboDeviceType "VC3", "VCC", "MEC"; devicetypeToString).
''' </summary>
Public Enum DeviceType
    VC2 = -1
    VC3 = 0
    VCC = 1
    MEC = 2
End Enum

''' <summary>
''' Module types on the same device type number: from VC1 on the devices have the Ho.n inputs with
''' CRC offset, from VC1E the energy pulse outputs (kWh); both are VCC and MEC.
''' </summary>
Public Enum e_ModulType
    VC1 = DeviceType.VCC
    VC1E = DeviceType.VCC
End Enum

''' <summary>
''' Device type number of the VC400, whose optical interface also serves CL and TTL when the
''' device has no CL line (frmInterfaces).
''' </summary>
Public Enum VCType
    VC400 = DeviceType.VC2
End Enum

Namespace Global.VBCallBacks

    ''' <summary>
    ''' Callback with a Boolean, e.g. whether the user control's data can be saved.
    ''' </summary>
    Public Delegate Sub CB_Boolean(ByVal bVal As Boolean)

    ''' <summary>
    ''' Callback with a text, e.g. a line of the communication trace (FCBTrace).
    ''' </summary>
    Public Delegate Sub CB_String(ByVal sVal As String)

End Namespace
