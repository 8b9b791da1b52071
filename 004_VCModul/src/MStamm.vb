''' <summary>
''' Plain data classes for master records: operators, sites, devices, test equipment, the equipment
''' used in a test, and the test itself. Every class passes an ID and an active flag to StammBase,
''' and the parameterless constructors pass -1 and True. Stamm_Geraet keeps its sub-device IDs in
''' one list that is also readable and writable as a pipe-separated string, and its type and
''' serial-number setters rebuild the header text FDevInfo. Stamm_Pruefmittel loads its fields from
''' a per-instance INI file "device&lt;n&gt;.ini" in DataDir when constructed, and writes them back
''' to that file with SaveData. Stamm_Pruefung holds a list of Stamm_PruefmittelPruefung records
''' that tie equipment to a test.
''' </summary>
Public Class Stamm_Betreiber
    Inherits StammBase

    Public Property FName As String = ""
    Public Property FZusatz As String = ""
    Public Property FStrasse As String = ""
    Public Property FPLZ As String = ""
    Public Property FOrt As String = ""

    Public Property FPhone As String = ""

    Sub New()
        MyBase.New(-1, True)
    End Sub

    Sub New(ByVal iID As Integer,
        ByVal bIsActive As Boolean,
        ByVal sName As String,
        ByVal sZusatz As String,
        ByVal sStrasse As String,
        ByVal sPLZ As String,
        ByVal sOrt As String,
        ByVal sPhone As String)
        MyBase.New(iID, bIsActive)
        FName = sName
        FZusatz = sZusatz
        FStrasse = sStrasse
        FPLZ = sPLZ
        FOrt = sOrt
        FPhone = sPhone
    End Sub
End Class

' ---------------------------------------------------
' Gerätestammdaten
' ---------------------------------------------------
Public Class Stamm_Geraet
    Inherits StammBase

    ' weitere Zusatzinfos hier: (z.Bstw. in Combo 2,3 verwendbar)
    Public Property FDevInfo As String = ""  ' zus. Infoanzeige im Kopf
    ''' <summary>
    ''' Uses -1 as its unset value, the same value the parameterless constructors pass as the record
    ''' ID.
    ''' </summary>
    Public Property FSiteID As Integer = -1  ' ID der Betreiberanlage
    ''' <summary>
    ''' Only caches the last string handed out or assigned. The FIDSubDevices getter rebuilds it
    ''' from _pSubIdList on each read.
    ''' </summary>
    Private _sIdSubDevs As String = ""  ' interne ItemListe als String
    ''' <summary>
    ''' The list is the master copy of the sub-device IDs. FIDSubDevices and FSubIDs both read and
    ''' replace it.
    ''' </summary>
    Private _pSubIdList As List(Of Integer) = New List(Of Integer)  ' Subdevices IDs hier als Liste
    Private _iIDSub2 As Integer = -1
    Private _iIDSub3 As Integer = -1
    Private _eGerTyp As DevTypeEnum = DevTypeEnum.Unknown
    Private _sFabrikNr As String = ""
    ''' <summary>
    ''' The getter writes every ID followed by "|". For example, the list {3, 7} gives "3|7|", and
    ''' an empty list gives "".
    ''' </summary>
    Public Property FIDSubDevices As String
        Get
            ' Immer erst aktueller Stand von Subdevices auslesen
            _sIdSubDevs = ""
            For Each iId As Integer In _pSubIdList
                _sIdSubDevs &= iId.ToString("") & "|"
            Next
            Return _sIdSubDevs
        End Get
        Set(value As String)
            ' Einlesen erst und dann füllen evtl. Duplikate ignorieren
            _pSubIdList = New List(Of Integer)
            _sIdSubDevs = value
            Dim sarrIDs() As String = _sIdSubDevs.Split("|")
            For Each sItemID As String In sarrIDs
                Dim id As Integer
                If (Integer.TryParse(sItemID, id)) Then
                    If (Not _pSubIdList.Contains(id)) Then _pSubIdList.Add(id)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Returns the list instance itself, not a copy. Adding or removing IDs through it shows up in
    ''' FIDSubDevices on its next read. The setter stores the given reference, so assigning Nothing
    ''' would break the FIDSubDevices getter.
    ''' </summary>
    Public Property FSubIDs As List(Of Integer)
        Get
            Return _pSubIdList
        End Get
        Set(value As List(Of Integer))
            _pSubIdList = value
        End Set
    End Property

    ''' <summary>
    ''' Setting the type also refreshes FDevInfo. Any value assigned directly to FDevInfo is
    ''' overwritten on the next set of FGerTyp or FFabrikNr.
    ''' </summary>
    Public Property FGerTyp As DevTypeEnum
        Set(value As DevTypeEnum)
            _eGerTyp = value
            Me.UpdateDevInfoTxt()
        End Set
        Get
            Return _eGerTyp
        End Get
    End Property
    ''' <summary>
    ''' Builds "&lt;type description&gt; [&lt;factory number&gt;]" from the current type and
    ''' _sFabrikNr. For example, factory number "12345" gives "... [12345]". Both the FGerTyp and
    ''' FFabrikNr setters call this, which keeps the text in step with either value.
    ''' </summary>
    Private Sub UpdateDevInfoTxt()
        Me.FDevInfo = String.Format("{0} [{1}]", Stamm_Utils.GetDevTypeDescription(Me.FGerTyp), Me.FFabrikNr)
    End Sub


    Public Property FHersteller As String = ""
    Public Property FBaujahr As Integer = 0
    Public Property FGeeicht As Boolean = False
    ''' <summary>
    ''' The setter refreshes FDevInfo, just like FGerTyp.
    ''' </summary>
    Public Property FFabrikNr As String
        Set(value As String)
            _sFabrikNr = value
            Me.UpdateDevInfoTxt()
        End Set
        Get
            Return _sFabrikNr
        End Get
    End Property
    Public Property FEichjahr As Integer = 0
    Public Property FMBMin As Single = 0
    Public Property FMBMax As Single = 0
    Public Property FGerEigen1 As String = ""
    Public Property FGerEigen2 As String = ""
    Public Property FGerEigen3 As String = ""
    Public Property FGerEigen4 As String = ""
    Public Property FGerEigen5 As String = ""
    Public Property FGerEigen6 As String = ""
    Public Property FKommentar As String = ""

    Sub New()
        MyBase.New(-1, True)
    End Sub

    Sub New(ByVal iID As Integer,
        ByVal bIsActive As Boolean,
        ByVal iSiteId As Integer,
        ByVal sIDSub As String,
        ByVal iGerTyp As Integer,
         ByVal sFabrikNr As String,
        ByVal sHersteller As String,
        ByVal iBaujahr As Integer,
        ByVal bGeeicht As Boolean,
        ByVal iEichJahr As Integer,
        ByVal fMBMin As Single,
        ByVal fMBMax As Single,
        ByVal sGerEigen1 As String,
        ByVal sGerEigen2 As String,
        ByVal sGerEigen3 As String,
        ByVal sGerEigen4 As String,
        ByVal sGerEigen5 As String,
        ByVal sGerEigen6 As String,
        ByVal sKommentar As String
    )
        MyBase.New(iID, bIsActive)
        Me.FSiteID = iSiteId
        ' Goes through the FIDSubDevices setter, so the pipe-separated string is parsed into
        ' _pSubIdList with duplicates removed.
        Me.FIDSubDevices = sIDSub
        ' The type is set before the factory number, so the first refresh gives "<description> []"
        ' and the next line replaces it. CType does not check the integer, so values outside the
        ' enum are stored as they are.
        Me.FGerTyp = CType(iGerTyp, DevTypeEnum)
        Me.FFabrikNr = sFabrikNr
        Me.FHersteller = sHersteller
        Me.FBaujahr = iBaujahr
        Me.FGeeicht = bGeeicht
        Me.FEichjahr = iEichJahr
        Me.FMBMin = fMBMin
        Me.FMBMax = fMBMax
        Me.FGerEigen1 = sGerEigen1
        Me.FGerEigen2 = sGerEigen2
        Me.FGerEigen3 = sGerEigen3
        Me.FGerEigen4 = sGerEigen4
        Me.FGerEigen5 = sGerEigen5
        Me.FGerEigen6 = sGerEigen6
        Me.FKommentar = sKommentar
    End Sub

End Class


' ---------------------------------------------------
' Anlagenstammdaten
' ---------------------------------------------------
Public Class Stamm_Anlage
    Inherits StammBase

    ' Eigenschaften einer Betreiber-Anlage (der Zählerstandort beim Kunden)
    Public Property FID_Operator As Integer = -1
    Public Property FName As String = ""
    Public Property FZusatz As String = ""
    Public Property FStrasse As String = ""
    Public Property FPLZ As String = ""
    Public Property FOrt As String = ""
    Public Property FHoehe As Integer = 0
    Public Property FAirPressure As Integer = 0

    Public Property FSicherg_Ausf As String = ""
    Public Property FAnlagenNr As String = ""

    ''' <summary>
    ''' Assigns every given value to its property. The parameter order is not the same as the
    ''' assignment order, so callers must follow the parameter list.
    ''' </summary>
    Sub New(ByVal iID As Integer,
        ByVal bIsActive As Boolean,
        ByVal iID_Operator As Integer,
        ByVal sName As String,
        ByVal sZusatz As String,
        ByVal sStrasse As String,
        ByVal sPLZ As String,
        ByVal sOrt As String,
        ByVal sAnlagenNr As String,
        ByVal iHoehe As Integer,
        ByVal iAirPressure As Integer,
        ByVal sSicherg_Ausf As String
   )
        MyBase.New(iID, bIsActive)
        Me.FID_Operator = iID_Operator
        Me.FName = sName
        Me.FZusatz = sZusatz
        Me.FStrasse = sStrasse
        Me.FPLZ = sPLZ
        Me.FOrt = sOrt
        Me.FAnlagenNr = sAnlagenNr
        Me.FAirPressure = iAirPressure
        Me.FHoehe = iHoehe
        Me.FSicherg_Ausf = sSicherg_Ausf
    End Sub

    Sub New()
        MyBase.New(-1, True)
    End Sub

End Class

' ---------------------------------------------------
' Prüfmittelstammdaten
' ---------------------------------------------------
Public Class Stamm_Pruefmittel
    Inherits StammBase
    Public Property FName As String = ""
    Public Property FSensor As String = ""
    Public Property FType As Short = 0
    Public Property FDefFile As String = ""
    Public Property FFabrikNr As String = ""
    Public Property FHersteller As String = ""
    Public Property FBaujahr As Short = 0
    ''' <summary>
    ''' A three-element array (indices 0 to 2) matching the keys Normal1 to Normal3 that the
    ''' constructor reads and SaveData writes.
    ''' </summary>
    Public Property FNormale As Short() = New Short(2) {}

    ''' <summary>
    ''' The default of 1 matches the fallback used when the INI file has no PressureType key.
    ''' </summary>
    Public Property FPressureType As Short = 1
    Public Property FHasCorrTab As Boolean = False

    ''' <summary>
    ''' iNo is both the record ID and the file number. For example, iNo = 4 gives "device4.ini" in
    ''' DataDir. For iNo of 0 or less, FDefFile stays "" and GetDefFilePath returns "", so nothing
    ''' is loaded and all defaults remain.
    ''' </summary>
    Sub New(iNo As Integer)
        MyBase.New(iNo, True)
        ' Daten weiter aus ini, falls vorhanden laden.
        If (iNo > 0) Then Me.FDefFile = String.Format("device{0}.ini", iNo)

        Dim sDeviceFile As String = GetDefFilePath()
        If Not String.IsNullOrEmpty(sDeviceFile) AndAlso IO.File.Exists(sDeviceFile) Then
            Dim sGeneralSect As String = "General"
            Me.FName = ReadPrivateProfileString(sDeviceFile, sGeneralSect, "Name", "", True)
            Me.FSensor = ReadPrivateProfileString(sDeviceFile, sGeneralSect, "Sensor", "", True)
            ' CShort throws if the stored text is not numeric. The same holds for the Normal and
            ' PressureType keys below.
            Me.FType = CShort(ReadPrivateProfileString(sDeviceFile, sGeneralSect, "Devicetype", "0", True))
            Me.FFabrikNr = ReadPrivateProfileString(sDeviceFile, sGeneralSect, "FabNo", "", True)
            Me.FHersteller = ReadPrivateProfileString(sDeviceFile, sGeneralSect, "Hersteller", "", True)
            ' Baujahr falls back to 0 when its text does not parse, unlike the CShort reads that
            ' throw.
            If Not Short.TryParse(ReadPrivateProfileString(sDeviceFile, sGeneralSect, "Baujahr", Me.FBaujahr.ToString(), True), Me.FBaujahr) Then
                Me.FBaujahr = 0
            End If
            Me.FNormale(0) = CShort(ReadPrivateProfileString(sDeviceFile, sGeneralSect, "Normal1", "0", True))
            Me.FNormale(1) = CShort(ReadPrivateProfileString(sDeviceFile, sGeneralSect, "Normal2", "0", True))
            Me.FNormale(2) = CShort(ReadPrivateProfileString(sDeviceFile, sGeneralSect, "Normal3", "0", True))
            Me.FPressureType = CShort(ReadPrivateProfileString(sDeviceFile, sGeneralSect, "PressureType", CStr(1), True))

            ' Only the exact text "1" turns the correction table on. Any other value, or a missing
            ' key, leaves it off.
            Me.FHasCorrTab = (ReadPrivateProfileString(sDeviceFile, sGeneralSect, "KorrTab", "0", True) = "1")

        End If
    End Sub

    ''' <summary>
    ''' Returns "" when no definition file name is set. Otherwise it returns the file name combined
    ''' with basMain.DataDir.
    ''' </summary>
    Public Function GetDefFilePath() As String

        If String.IsNullOrEmpty(FDefFile) Then Return ""
        Return IO.Path.Combine(basMain.DataDir, Me.FDefFile)
    End Function

    ''' <summary>
    ''' Writes every field to the "General" section of the file from GetDefFilePath, using the keys
    ''' the constructor reads. Because of AndAlso, the first failed write stops all later writes,
    ''' and the function returns False.
    ''' </summary>
    Friend Function SaveData() As Boolean

        ' Allgemeine Stammdaten speichern zu diesem Prüfmittel / Sensor
        Dim sFdefPath As String = GetDefFilePath()
        Dim bSuccess As Boolean = True
        Dim sSection As String = "General"  ' always general section used only for one file per instance
        bSuccess = bSuccess AndAlso IniFileUtils.WriteConfigString(sFdefPath, sSection, "Name", FName)
        bSuccess = bSuccess AndAlso IniFileUtils.WriteConfigString(sFdefPath, sSection, "Sensor", FSensor)
        bSuccess = bSuccess AndAlso IniFileUtils.WriteConfigString(sFdefPath, sSection, "DeviceType", FType.ToString())
        bSuccess = bSuccess AndAlso IniFileUtils.WriteConfigString(sFdefPath, sSection, "FabNo", FFabrikNr)
        bSuccess = bSuccess AndAlso IniFileUtils.WriteConfigString(sFdefPath, sSection, "Baujahr", FBaujahr.ToString())
        bSuccess = bSuccess AndAlso IniFileUtils.WriteConfigString(sFdefPath, sSection, "Hersteller", FHersteller)
        bSuccess = bSuccess AndAlso IniFileUtils.WriteConfigString(sFdefPath, sSection, "Normal1", FNormale(0).ToString())
        bSuccess = bSuccess AndAlso IniFileUtils.WriteConfigString(sFdefPath, sSection, "Normal2", FNormale(1).ToString())
        bSuccess = bSuccess AndAlso IniFileUtils.WriteConfigString(sFdefPath, sSection, "Normal3", FNormale(2).ToString())
        bSuccess = bSuccess AndAlso IniFileUtils.WriteConfigString(sFdefPath, sSection, "PressureType", FPressureType.ToString())
        ' The flag is written as "1" or "0", the form the constructor compares against.
        bSuccess = bSuccess AndAlso IniFileUtils.WriteConfigString(sFdefPath, sSection, "KorrTab", If(FHasCorrTab, "1", "0"))

        Return bSuccess
    End Function
End Class

''' <summary>
''' Hält die Assoziation, welche Prüfmittel bei einer konkreten Prüfung verwendet wurden (Sensor, Normale)
''' </summary>
Public Class Stamm_PruefmittelPruefung
    Inherits StammBase
    ' Hier für die Prüfung verwendetes Prüfmittel
    Public Property FIDPruefung As Integer = -1

    ''' <summary>
    ''' Links a record to the test given by iIdPruefung through FIDPruefung.
    ''' </summary>
    Sub New(iId As Integer,
         bIsActive As Boolean,
         iIdPruefung As Integer)
        MyBase.New(iId, bIsActive)
        Me.FIDPruefung = iIdPruefung
    End Sub

End Class

' ---------------------------------------------------
' Hier nur allgemeine Eigenschaften einer Prüfung
' ---------------------------------------------------
Public Class Stamm_Pruefung
    Inherits StammBase
    Public Property FFabrikNr As String = ""  ' foreign key: object id (geräte fabriknr.) 
    Public Property FIDMessung As String = ""
    Public Property FIDAuslesung As String = ""
    Public Property FPruefstelle As String = ""

    Public Property FTaetigkeit As String = ""  ' Instandsetzung , Konstruktion...
    Public Property FTestResult As String = ""
    ''' <summary>
    ''' A relative humidity from 0 to 100 percent. The default of -1 lies outside that range.
    ''' </summary>
    Public Property FHumidity As Integer = -1  ' Relative Luftfeuchte  v. 0..100 int%

    Public Property FComment As String = ""  ' Details
    ' Prüfmittel (Normale, Zuordnung gerät ->Prüfmittel)
    Private _pPruefmittel As List(Of Stamm_PruefmittelPruefung) = New List(Of Stamm_PruefmittelPruefung)
    ''' <summary>
    ''' The getter and setter hand over the list reference without copying it, so changes made by a
    ''' caller act on this test's own list.
    ''' </summary>
    Public Property FPruefmittel As List(Of Stamm_PruefmittelPruefung)
        Get
            Return _pPruefmittel
        End Get
        Set(value As List(Of Stamm_PruefmittelPruefung))
            _pPruefmittel = value
        End Set
    End Property

    Sub New()
        MyBase.New(-1, True)
    End Sub

    Sub New(ByVal iID As Integer,
        ByVal bIsActive As Boolean,
        ByVal sFabrikNr As String,
        ByVal sIDMessung As String,
        ByVal sIDAuslesung As String,
        ByVal sPruefstelle As String,
        ByVal sTestResult As String,
        ByVal sTaetigkeit As String,
        ByVal sComment As String,
        ByVal iHumidity As Integer
        )
        MyBase.New(iID, bIsActive)
        Me.FFabrikNr = sFabrikNr
        Me.FIDMessung = sIDMessung
        Me.FIDAuslesung = sIDAuslesung
        Me.FPruefstelle = sPruefstelle
        Me.FTaetigkeit = sTaetigkeit
        Me.FTestResult = sTestResult
        Me.FHumidity = iHumidity
        Me.FComment = sComment
    End Sub
End Class
