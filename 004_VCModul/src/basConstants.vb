Option Strict Off
Option Explicit On

''' <summary>
''' Global state of the program: the state of the connected VC (gVCPCState), the constants and the
''' loaded firmware database (gcVCPC), the job list (gaJobList), the PC interfaces (ComSettings),
''' the channel tables (ChannelSettings) and the UI language (FLanguageUtils). gCInit fills them at
''' start-up, before the licence check and the language switch.
''' </summary>
Module basConstants

#Region "Strukturen"

    ''' <summary>
    ''' Flags of the VC2CODE parameter, decoded bit by bit by GetVCCode and put back by SetVCCode.
    ''' </summary>
    Public Structure TVCCode
        Public fShowMWSMenu As Boolean
        Public fGERGIsUsed As Boolean
        Public fGERGIsBuildIn As Boolean
        Public fMWSIsUsed As Boolean
        Public fMWSIsBuildIn As Boolean
        Public fIECfix As Boolean
        Public fClockIsFast As Boolean
        Public fMenuShutDownAfterDC As Boolean
        Public fMWSIsCalibrated As Boolean
        Public fVBIsGoingOnDisturbation As Boolean
        Public fGSRII As Boolean
        Public fGSRI As Boolean
    End Structure

    ''' <summary>
    ''' Rights read with RIGHTS (mclVCGetRights) and held by the user.
    ''' </summary>
    Public Structure TRights
        Public fCustomerSupplier As Boolean
        Public fCustomer As Boolean
        Public fSupplier As Boolean
        Public fFTL As Boolean
        Public fEichschalter As Boolean
    End Structure

    ''' <summary>
    ''' Tries per protocol state: the limits in gcVCPC.Trys, the counters in gVCPCState.Trys.
    ''' </summary>
    Public Structure TTrys
        Public iFindsettings As Integer
        Public iPowerUp As Integer
        Public iIDData As Integer
        Public iJobWork As Integer
        Public iPowerDown As Integer
        Public iBlocError As Integer
    End Structure

    ''' <summary>
    ''' One entry of the device's message list (MELDLIST), see mclVC2GetMeldlist.
    ''' </summary>
    Public Structure TMeldlistEntry
        Public iMsgNumber As Integer
        Public dateFrom As String
        Public timeFrom As String
        Public dateUntil As String
        Public timeUntil As String
    End Structure

    ''' <summary>
    ''' State of the connected VC and of the running job list.
    ''' </summary>
    Public Structure TVCPC
        Public sStatus As String                ' current protocol state, one of gcVCPC.State
        Public sCommunication As String         ' "TCP", "Modem", "gcManual" or the direct interface
        Public sModemInterface As String
        Public iIndexInterface As Integer       ' index into ComSettings.sInterface
        Public iIndexBaudrate As Integer        ' index into ComSettings.sBaudrate (minus 1)
        Public iFirmware As Integer             ' e.g. 215 for firmware 02.15
        Public iIndexFirmware As Integer        ' index into gcVCPC.DB.Firmware
        Public VCType As Integer                ' device type number, see DeviceType
        Public FactoryNumber As String
        Public lngCommandNumber As Integer      ' job being worked on (gaJobList index)
        Public lngNumberOfJobCommands As Integer
        Public bAverage As Boolean
        Public bCancel As Boolean
        Public bError As Boolean
        Public ErrList() As Short               ' gaJobList indexes of failed jobs, from 1
        Public eLogOld As Integer
        Public eLogNew As Integer
        Public eLogSize As Integer
        Public sMeldlist As String
        Public Meldlist() As TMeldlistEntry
        Public Rights As TRights
        Public Trys As TTrys
        Public VCCode As TVCCode
    End Structure

    ''' <summary>
    ''' One job of gaJobList: a function of the firmware table to read (R) or write (W).
    ''' </summary>
    Public Structure TJob
        Public sFunction As String
        Public sRW As String
        Public sState As String
        Public sParameter As String
        Public sSendValue As String
        Public sDataToSend As String
        Public sDataType As String
        Public sSupposedAnswer As String
        Public sRealAnswer As String
        Public sErr As String
        Public lngTimeoutMs As Integer
        Public fStatus As Boolean
    End Structure

    ''' <summary>
    ''' One row of a firmware table (name prefix gcVCPC.DBTable.sFirmware), read by mDbReadFirmwareDB.
    ''' </summary>
    Public Structure TFirmwareRow
        Public sFunction As String
        Public sBlocNr As String
        Public sState As String
        Public fMWS As Boolean
        Public fEich As Boolean
        Public fFTL As Boolean
        Public fCustomer As Boolean
        Public fSupplier As Boolean
        Public fSupplierCustomer As Boolean
        Public fReadableNotLimited As Boolean
        Public fANDED As Boolean
        Public lTimeoutMs4800 As Integer
        Public sMeaning As String
        Public sRemark As String
        Public sDataType As String
    End Structure

    Public Structure TFirmware
        Public sVersion As String               ' three digits taken from the table name
        Public Row() As TFirmwareRow
    End Structure

    ''' <summary>
    ''' Message texts per language; index 0 stays unused, 1.. are the language columns.
    ''' </summary>
    Public Structure TMeldText
        Public iMsgID As Short
        Public sMsgShort() As String
        Public sMsgLong() As String
    End Structure

    Public Structure TBlocState
        Public sBlocNr As String
        Public sLanguage() As String            ' from 0
    End Structure

    Public Structure TDBLanguage
        Public sMeldlist() As String
        Public sBlocstate() As String
    End Structure

    Public Structure TNumberOfLanguages
        Public iMeldlist As Integer
        Public iBlocstate As Integer
    End Structure

    ''' <summary>
    ''' Prefixes of the column names of the message and block-state tables. They are compared with
    ''' the upper-cased column name, so they are held in upper case.
    ''' </summary>
    Public Structure TDBFieldnames
        Public sMLMsgID As String
        Public sMLMsgShort As String
        Public sMLMsgLong As String
        Public sBSMsg As String
    End Structure

    ''' <summary>
    ''' Table names of the firmware database. The table name is upper-cased before it is compared,
    ''' so sMeldlist, sBlocstate and the four-character prefix sFirmware are held in upper case.
    ''' </summary>
    Public Structure TDBTables
        Public sFirmware As String
        Public sMeldlist As String
        Public sBlocstate As String
        Public sZSTNotification As String
    End Structure

    Public Structure TFirmwareDB
        Public iNumberOfFirmwares As Integer
        Public Firmware() As TFirmware
        Public Meldlist() As TMeldText
        Public BlocState() As TBlocState
        Public Language As TDBLanguage
        Public NumberOfLanguages As TNumberOfLanguages
        Public Fieldname As TDBFieldnames
    End Structure

    ''' <summary>
    ''' Names of the protocol states; they are also the sState of the jobs (AddCommand).
    ''' </summary>
    Public Structure TStates
        Public Findsettings As String
        Public PowerUp As String
        Public IDData As String
        Public JobWork As String
        Public PowerDown As String
    End Structure

    Public Structure TInputColors
        Public Enabled As Color
        Public Disabled As Color
    End Structure

    Public Structure TVCPCConst
        Public DBTable As TDBTables
        Public DB As TFirmwareDB
        Public State As TStates
        Public Trys As TTrys
        Public InputControlBackColor As TInputColors
        Public InputControlForeColor As TInputColors
        Public aPRange()() As Double            ' pressure ranges (PRANGE): (0) min, (1) max in bar
        Public aTRange()() As Double            ' temperature ranges (TRANGE): (0) min, (1) max in °C
        Public aPIndex()() As Integer           ' (0) PRANGE, (1) range of the sensor file
        Public aCounterTyp() As String          ' max. counter size per pulse value, from 1
    End Structure

    ''' <summary>
    ''' Entry of the ZST notification table of the firmware database.
    ''' </summary>
    Public Structure TZSTNotification
        Public ID As Integer
        Public sMeaning As String
    End Structure

    ''' <summary>
    ''' Output pulse function: the code the device holds and the text shown.
    ''' </summary>
    Public Structure TKindOfImpulsion
        Public iParameterID As Short
        Public sTextID As String
        Public sDefault As String
        Public ReadOnly Property sName As String
            Get
                Return FLanguageUtils.GetItem(sTextID, sDefault, "")
            End Get
        End Property
    End Structure

    Public Structure TChannelSettings
        Public sInputImpulsionValue() As String     ' m3/imp, from 1
        Public sOutputImpulsionValue() As String    ' m3/imp, from 1
        Public sOutputKindOfImpulsion() As TKindOfImpulsion ' from 1
    End Structure

    Public Structure TComSettings
        Public NrOfComPorts As Integer
        Public sInterface() As String           ' "COMn", from 0
        Public sBaudrate() As String            ' from 1
        Public sBlueIni() As String             ' from 1
        Public bBluetooth As Boolean
        Public bManuell As Boolean
    End Structure

    ''' <summary>
    ''' One field of an IEC telegram: its name, data type, where it is found (pattern and token, or
    ''' data address DEA) and the value read.
    ''' </summary>
    Public Structure TFieldDescription
        Public Name As String
        Public DataType As String
        Public Pattern As String
        Public TokenNr As Short
        Public DEA As String
        Public Value As String
    End Structure

    ''' <summary>
    ''' One step of an IEC command sequence (frmIECComExt): the command, the end of its answer and
    ''' the answer received.
    ''' </summary>
    Public Structure TIECKommStep
        Public sCommand As String
        Public EndPattern As String
        Public Answer As String
    End Structure

#End Region

#Region "Konstanten"

    ' text formats of PCTIME (sorted as text) and FACTORYYEAR in the data database
    Public Const C_DTFormat_PCTime As String = "yyyy-MM-dd HH:mm:ss"
    Public Const C_DTFormat_FactoryYear As String = "dd.MM.yyyy"

    ' tables of the data database that are copied into an export file
    Public ReadOnly C_TblNames_DataDb As String() = {"Messungen", "Messpunkte", "Auslesungen", "Meldungen", "MWSTemp", "Fertigungsdaten"}

#End Region

#Region "Globale Variablen"

    Public FLanguageUtils As New LanguageUtils(True)

    Public gVCPCState As TVCPC
    Public gcVCPC As TVCPCConst
    Public gaJobList() As TJob                  ' jobs from 1, see AddCommand
    Public ComSettings As TComSettings
    Public ChannelSettings As TChannelSettings
    Public BasicBaudRates() As String

    Public VCCommOK As Boolean                  ' last job list ran without error
    Public ExpertCommand As String              ' block number of DUMMYCOMMAND
    Public gfSyncTime As Boolean                ' send the PC time with the job
    Public gsTimeReceive As String              ' PC time of the GETTIME answer

    ' passwords sent with PASSWORD (four characters each)
    Public FTLPW As String = ""
    Public SupplierPW As String = ""
    Public CustomerPW As String = ""

    ' Lizenz (CheckLizenz)
    Public FTLLizenz As String = ""
    Public LizCode As String = ""
    Public LizNehmer As String = ""
    Public LizenzEnde As String = ""

    ' Benutzer und Messort (frmUser)
    Public User As String = ""
    Public City As String = ""

    Public ProtDir As String = ""
    Public SaveDir As String = ""
    Public HelpContextID As Integer

    ' last remote connection (frmModemControl)
    Public LastIP As String = ""
    Public LastPort As String = ""
    Public LastPhoneNumber As String = ""
    Public LastMux As String = ""
    Public LastMuxChannel As Short

    ' Firmware-Datenbank (basDatabase)
    Public gwrkFirmware As DAO.Workspace
    Public gdbFirmware As DAO.Database
    Public grsFirmware As DAO.Recordset
    Public FirmwareDBVersion As String = ""
    Public FirmwareDate As String = ""
    Public DBFirmwareVersion As String = ""
    Public ZSTNotification() As TZSTNotification

#End Region

    ''' <summary>
    ''' Fills the constants and the PC settings. Called once by Main before anything else uses them.
    ''' </summary>
    Public Sub gCInit()
        Dim i As Short

        gcVCPC.DBTable.sFirmware = "FIRM"
        gcVCPC.DBTable.sMeldlist = "MELDLISTE"
        gcVCPC.DBTable.sBlocstate = "BLOCSTATE"
        gcVCPC.DBTable.sZSTNotification = "ZSTNOTIFICATION"

        gcVCPC.DB.Fieldname.sMLMsgID = "MSGID"
        gcVCPC.DB.Fieldname.sMLMsgShort = "MSGSHORT"
        gcVCPC.DB.Fieldname.sMLMsgLong = "MSGLONG"
        gcVCPC.DB.Fieldname.sBSMsg = "BSMSG"

        gcVCPC.State.Findsettings = "FINDSETTINGS"
        gcVCPC.State.PowerUp = "POWERUP"
        gcVCPC.State.IDData = "IDDATA"
        gcVCPC.State.JobWork = "JOBWORK"
        gcVCPC.State.PowerDown = "POWERDOWN"

        gcVCPC.InputControlBackColor.Enabled = SystemColors.Window
        gcVCPC.InputControlBackColor.Disabled = SystemColors.Control
        gcVCPC.InputControlForeColor.Enabled = SystemColors.WindowText
        gcVCPC.InputControlForeColor.Disabled = SystemColors.GrayText

        ' Druckbereiche wie in FillPRange, Temperaturbereiche wie in cboTRange (frmParamEnter)
        gcVCPC.aPRange = New Double()() {New Double() {0.75, 1.8}, New Double() {0.9, 4.5}, New Double() {1.8, 9},
                                         New Double() {3.6, 18}, New Double() {9, 45}, New Double() {18, 90},
                                         New Double() {0.05, 100}, New Double() {0.85, 6}}
        gcVCPC.aTRange = New Double()() {New Double() {-25, 60}, New Double() {-25, 100}, New Double() {-10, 60},
                                         New Double() {-5, 35}, New Double() {0, 24}}
        ReDim gcVCPC.aPIndex(UBound(gcVCPC.aPRange))
        For i = 0 To UBound(gcVCPC.aPRange)
            ' the sensor file gives the range by its upper limit in whole bar
            gcVCPC.aPIndex(i) = New Integer() {i, CInt(Math.Ceiling(gcVCPC.aPRange(i)(1)))}
        Next i

        ' Impulswertigkeiten in m3/imp; entry 20 is the fixed value of the functions without a unit
        ChannelSettings.sOutputImpulsionValue = New String() {"", "0.001", "0.002", "0.005", "0.01", "0.02", "0.05",
            "0.1", "0.2", "0.5", "1", "2", "5", "10", "20", "50", "100", "200", "500", "1000", "20"}
        ReDim ChannelSettings.sInputImpulsionValue(18)
        Array.Copy(ChannelSettings.sOutputImpulsionValue, ChannelSettings.sInputImpulsionValue, 19)
        ' max. counter size (G) per input pulse value
        gcVCPC.aCounterTyp = New String() {"", "1.6", "2.5", "4", "6", "10", "16", "25", "40", "65", "100",
            "160", "250", "400", "650", "1000", "1600", "2500", "4000"}

        ' Impulsarten 1 to 13: 1 Vref, 2-4 Vb, 5-7 Vn, 8-10 without value, 11-13 energy
        Dim sKinds As String() = {"Vref", "Vb", "Vb gestört", "Vb gesamt", "Vn", "Vn gestört", "Vn gesamt",
            "Zeittakt", "Meldung", "Warnung", "E", "E gestört", "E gesamt"}
        ReDim ChannelSettings.sOutputKindOfImpulsion(sKinds.Length)
        For i = 1 To sKinds.Length
            ChannelSettings.sOutputKindOfImpulsion(i).iParameterID = i - 1
            ChannelSettings.sOutputKindOfImpulsion(i).sTextID = "gcImpKind" & i.ToString("00")
            ChannelSettings.sOutputKindOfImpulsion(i).sDefault = sKinds(i - 1)
        Next i

        gMainFillTryArray()
        FillBaudrates()
        FillCOMPorts()
    End Sub

    ''' <summary>
    ''' Text of the encoder read rate code (ENCODERACCESSRATE) in seconds, as offered in
    ''' frmChannelSettings (codes 5 to 10).
    ''' </summary>
    Public Function EncoderAccessRates(ByVal iCode As Short) As String
        Select Case iCode
            Case 5 : Return "6"
            Case 6 : Return "10"
            Case 7 : Return "12"
            Case 8 : Return "15"
            Case 9 : Return "20"
            Case 10 : Return "30"
            Case Else : Return "n/a"
        End Select
    End Function

    ''' <summary>
    ''' Text of the period codes of MP1 (1 to 5) and MP2 (1 to 4).
    ''' </summary>
    Public Function MaxPulse(ByVal iCode As Short) As String
        Select Case iCode
            Case 1 : Return "5 min"
            Case 2 : Return "15 min"
            Case 3 : Return "30 min"
            Case 4 : Return "60 min"
            Case 5 : Return "24 h"
            Case Else : Return "n/a"
        End Select
    End Function

    ''' <summary>
    ''' Name of an input type code (INPUTTYPEVB/INPUTTYPEVREF), as offered in frmChannelSettings.
    ''' </summary>
    Public Function InputTypes(ByVal iCode As Short) As String
        Select Case iCode
            Case 0 : Return "Reed IG"
            Case 1 : Return "Namur IG"
            Case 2 : Return "Encoder"
            Case 3 : Return "Ho.n"
            Case 4 : Return "Ho.n + rho.n"
            Case 5 : Return "SCR-Encoder"
            Case Else : Return "n/a"
        End Select
    End Function

End Module

''' <summary>
''' Message codes of a MELDLIST answer (GetMeldListCodes); Codes(0) stays unused, Counter is the
''' number of codes.
''' </summary>
Public Class TMeldCodes
    Public Codes() As String
    Public Counter As Integer
End Class
