''' <summary>
''' Editor eines Normals (Prüfmittel): schreibt die Definition in DataDir\device&lt;n&gt;.ini, Abschnitt
''' [General] (Name, Sensor, DeviceType, FabNo, Hersteller, Baujahr, Normal1..3, PressureType, KorrTab
''' über Stamm_Pruefmittel.SaveData; Interface und Baud für die seriellen Normale).
''' </summary>
Public Class UsrCtrl_Normale
    Private _pItem As Stamm_Pruefmittel = Nothing
    ''' <summary>
    ''' Set while LoadData fills the controls so those changes do not set FHasChanged.
    ''' </summary>
    Private _bLoading As Boolean = False

    ''' <summary>
    ''' Gerätetyp in device&lt;n&gt;.ini je Eintrag von basPrfConst.devicetypes(1..4):
    ''' MC5 = 3, VCx = 6, dpi620G = 5, MC6 = 7 (wie frmSerTest/frmNormale sie auswerten).
    ''' </summary>
    Private ReadOnly _aTypeValues() As Short = {0, 3, 6, 5, 7}

    Public Sub New()
        InitializeComponent()

        ' InitPrfConst fills devicetypes when it does not exist yet, so the loop below can read
        ' entries 1 onwards.
        If devicetypes Is Nothing Then InitPrfConst()
        cboType.DisplayMember = "DisplayString"
        cboType.ValueMember = "ItemData"
        For i As Integer = 1 To UBound(devicetypes)
            ' Entry i of devicetypes is paired with _aTypeValues(i), so both arrays must stay
            ' aligned. Empty entries are skipped, so a combo index need not match a devicetypes
            ' index, which is why LoadData looks items up by ItemData.
            If Not String.IsNullOrEmpty(devicetypes(i)) Then cboType.Items.Add(New ComboItem(devicetypes(i), _aTypeValues(i)))
        Next
        ' The port list is taken once, at construction. A stored interface that is not in the list
        ' still shows, because LoadData sets the Text.
        cboInterface.Items.AddRange(MySerialCom.GetPortNames())
        cboBaud.Items.AddRange(New String() {"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})

        HookChangeEvents(Me, AddressOf DataChanged)
        UpdateLanguage()
    End Sub

    Private Sub DataChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Not _bLoading Then FHasChanged = True
    End Sub

    ''' <summary>
    ''' sDeviceName ist der Dateiname ohne Endung, z.B. "device3"; eine fehlende Datei gibt ein
    ''' leeres Normal.
    ''' </summary>
    Public Sub LoadDeviceData(ByRef sDeviceName As String)
        ' Mid from the seventh character takes what follows "device": "device3" gives 3,
        ' "device12" gives 12, and a name without digits there gives 0.
        SetDataItem(New Stamm_Pruefmittel(CInt(Val(Mid(sDeviceName, 7)))))
    End Sub

    Public Overrides Sub LoadData(pData As StammBase)
        _pItem = TryCast(pData, Stamm_Pruefmittel)
        If IsNothing(_pItem) Then Exit Sub
        _bLoading = True
        txtName.Text = _pItem.FName
        txtSensor.Text = _pItem.FSensor
        ' The selection is cleared first so that a FType with no matching item leaves nothing
        ' selected. If several items match, the last one wins.
        cboType.SelectedIndex = -1
        For i As Integer = 0 To cboType.Items.Count - 1
            If CType(cboType.Items(i), ComboItem).ItemData = _pItem.FType Then cboType.SelectedIndex = i
        Next
        txtFabNo.Text = _pItem.FFabrikNr
        txtHersteller.Text = _pItem.FHersteller
        txtBaujahr.Text = If(_pItem.FBaujahr > 0, CStr(_pItem.FBaujahr), "")
        ' Only the value 1 checks a box, and UpdateDataFromGui writes back 1 or 0.
        chkNormal1.Checked = _pItem.FNormale(0) = 1
        chkNormal2.Checked = _pItem.FNormale(1) = 1
        chkNormal3.Checked = _pItem.FNormale(2) = 1
        optPressureAbs.Checked = _pItem.FPressureType = 1
        ' Any FPressureType other than 1 selects relative pressure, and saving then writes 2, so a
        ' stored 0 comes back as 2.
        optPressureRel.Checked = _pItem.FPressureType <> 1
        chkKorrTab.Checked = _pItem.FHasCorrTab
        ' Interface and baud rate are not fields of Stamm_Pruefmittel and are read straight from
        ' the definition file. With an empty path both combos keep their previous text.
        Dim sFile As String = _pItem.GetDefFilePath()
        If sFile <> "" Then
            cboInterface.Text = ReadPrivateProfileString(sFile, "General", "Interface", "", True)
            cboBaud.Text = ReadPrivateProfileString(sFile, "General", "Baud", "", True)
        End If
        _bLoading = False
    End Sub

    Public Overrides Sub UpdateDataFromGui()
        If IsNothing(_pItem) Then Exit Sub
        _pItem.FName = Trim(txtName.Text)
        _pItem.FSensor = Trim(txtSensor.Text)
        ' With nothing selected, the loaded FType stays as it was.
        If cboType.SelectedIndex >= 0 Then _pItem.FType = CShort(CType(cboType.SelectedItem, ComboItem).ItemData)
        _pItem.FFabrikNr = Trim(txtFabNo.Text)
        _pItem.FHersteller = Trim(txtHersteller.Text)
        ' Val and then CShort: "1998" gives 1998, and empty text gives 0, which LoadData shows as
        ' empty.
        _pItem.FBaujahr = CShort(Val(txtBaujahr.Text))
        _pItem.FNormale(0) = If(chkNormal1.Checked, 1S, 0S)
        _pItem.FNormale(1) = If(chkNormal2.Checked, 1S, 0S)
        _pItem.FNormale(2) = If(chkNormal3.Checked, 1S, 0S)
        _pItem.FPressureType = If(optPressureAbs.Checked, 1S, 2S)
        _pItem.FHasCorrTab = chkKorrTab.Checked
    End Sub

    Public Overrides Function SaveData() As Boolean
        If IsNothing(_pItem) Then Return False
        ' Ohne Name wird das Normal nirgends angeboten (FillNormale, frmDeviceSelect)
        If _pItem.FName = "" Then
            Beep()
            txtName.Focus()
            Return False
        End If
        ' The item writes its own keys first. Interface and Baud are added to the same file only
        ' when that succeeds.
        If Not _pItem.SaveData() Then Return False
        Dim sFile As String = _pItem.GetDefFilePath()
        ' AndAlso skips the baud rate when writing the interface fails, and either failure makes
        ' SaveData return False.
        Return IniFileUtils.WriteConfigString(sFile, "General", "Interface", Trim(cboInterface.Text)) AndAlso
               IniFileUtils.WriteConfigString(sFile, "General", "Baud", Trim(cboBaud.Text))
    End Function

    Public Overrides Sub SetFocus()
        txtName.Focus()
    End Sub

    Public Sub UpdateLanguage()
        lblName.Text = FLanguageUtils.GetItem(264, "Name", "") & ":"
        lblSensor.Text = FLanguageUtils.GetItem(6459, "Sensor-Nr.", "") & ":"
        lblType.Text = FLanguageUtils.GetItem(4233, "Gerätetyp", "") & ":"
        lblFabNo.Text = FLanguageUtils.GetItem(1433, "Fabriknummer", "") & ":"
        lblHersteller.Text = FLanguageUtils.GetItem(1744, "Hersteller", "") & ":"
        lblBaujahr.Text = FLanguageUtils.GetItem(1745, "Baujahr", "") & ":"
        lblInterface.Text = FLanguageUtils.GetItem(1880, "Schnittstelle", "") & ":"
        lblBaud.Text = FLanguageUtils.GetItem(1129, "Baudrate", "") & ":"
        chkNormal1.Text = FLanguageUtils.GetItem(3902, "Luftdruck", "")
        chkNormal2.Text = FLanguageUtils.GetItem(1210, "Druck", "")
        chkNormal3.Text = FLanguageUtils.GetItem(1769, "Temperatur", "")
        optPressureAbs.Text = FLanguageUtils.GetItem(2356, "P abs", "")
        optPressureRel.Text = FLanguageUtils.GetItem(2360, "P Über", "")
        chkKorrTab.Text = FLanguageUtils.GetItem(3914, "Korrekturtabelle", "")
    End Sub
End Class
