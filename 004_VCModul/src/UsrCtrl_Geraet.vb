''' <summary>
''' Eingabe eines Geräts (Tabelle Geraete) in den Stammdaten; die Anlage kommt aus der Auswahl
''' im Baum (FSiteID), die Untergeräte bleiben wie geladen.
''' </summary>
Public Class UsrCtrl_Geraet
    Private _pItem As Stamm_Geraet = Nothing
    ''' <summary>
    ''' Set during LoadData so the control changes made there do not set FHasChanged.
    ''' </summary>
    Private _bLoading As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' Gerätetypen in der Reihenfolge von DevTypeEnum, Index = Enum-Wert
        cboGerTyp.Items.AddRange([Enum].GetNames(GetType(DevTypeEnum)))
        HookChangeEvents(Me, AddressOf DataChanged)
        UpdateLanguage()
    End Sub

    Private Sub DataChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Not _bLoading Then FHasChanged = True
    End Sub

    Public Overrides Sub LoadData(pData As StammBase)
        _pItem = TryCast(pData, Stamm_Geraet)
        If IsNothing(_pItem) Then Exit Sub
        _bLoading = True
        ' The enum value is used directly as the list index. This needs the enum values to run
        ' from 0 without gaps, since GetNames lists them in value order, and a FGerTyp outside the
        ' list range throws.
        cboGerTyp.SelectedIndex = CInt(_pItem.FGerTyp)
        txtFabrikNr.Text = _pItem.FFabrikNr
        txtHersteller.Text = _pItem.FHersteller
        ' A year of 0 or less is shown as empty. Val gives 0 for empty text on the way back, so an
        ' unset year round-trips as 0.
        txtBaujahr.Text = If(_pItem.FBaujahr > 0, CStr(_pItem.FBaujahr), "")
        chkGeeicht.Checked = _pItem.FGeeicht
        txtEichjahr.Text = If(_pItem.FEichjahr > 0, CStr(_pItem.FEichjahr), "")
        ' CStr uses the current culture, so the value can appear with a comma; UpdateDataFromGui
        ' turns a comma back into a dot before Val.
        txtMBMin.Text = CStr(_pItem.FMBMin)
        txtMBMax.Text = CStr(_pItem.FMBMax)
        txtGerEigen1.Text = _pItem.FGerEigen1
        txtGerEigen2.Text = _pItem.FGerEigen2
        txtGerEigen3.Text = _pItem.FGerEigen3
        txtGerEigen4.Text = _pItem.FGerEigen4
        txtGerEigen5.Text = _pItem.FGerEigen5
        txtGerEigen6.Text = _pItem.FGerEigen6
        txtKommentar.Text = _pItem.FKommentar
        chkActive.Checked = _pItem.FIsActive
        _bLoading = False
    End Sub

    Public Overrides Sub UpdateDataFromGui()
        If IsNothing(_pItem) Then Exit Sub
        ' Math.Max maps no selection (-1) to the enum value 0.
        _pItem.FGerTyp = CType(Math.Max(0, cboGerTyp.SelectedIndex), DevTypeEnum)
        _pItem.FFabrikNr = Trim(txtFabrikNr.Text)
        _pItem.FHersteller = Trim(txtHersteller.Text)
        ' Val reads only leading digits: "1998" gives 1998, "19a8" gives 19 and empty text gives
        ' 0.
        _pItem.FBaujahr = CInt(Val(txtBaujahr.Text))
        _pItem.FGeeicht = chkGeeicht.Checked
        _pItem.FEichjahr = CInt(Val(txtEichjahr.Text))
        ' Val accepts only a dot as the decimal separator, so any comma left after
        ' ConvertDecimalSeparator is replaced. For example "1,5" becomes "1.5" and then 1.5, and
        ' text that is not a number gives 0.
        _pItem.FMBMin = CSng(Val(ConvertDecimalSeparator(txtMBMin.Text).Replace(",", ".")))
        _pItem.FMBMax = CSng(Val(ConvertDecimalSeparator(txtMBMax.Text).Replace(",", ".")))
        _pItem.FGerEigen1 = Trim(txtGerEigen1.Text)
        _pItem.FGerEigen2 = Trim(txtGerEigen2.Text)
        _pItem.FGerEigen3 = Trim(txtGerEigen3.Text)
        _pItem.FGerEigen4 = Trim(txtGerEigen4.Text)
        _pItem.FGerEigen5 = Trim(txtGerEigen5.Text)
        _pItem.FGerEigen6 = Trim(txtGerEigen6.Text)
        _pItem.FKommentar = Trim(txtKommentar.Text)
        _pItem.FIsActive = chkActive.Checked
    End Sub

    Public Overrides Function SaveData() As Boolean
        If IsNothing(_pItem) Then Return False
        ' FSiteID and FIDSubDevices are written as the item holds them, not from the form. The
        ' device type and both years are narrowed with CShort, which throws for values above
        ' 32767.
        Dim pValues As New Dictionary(Of String, Object) From {
            {"isactive", _pItem.FIsActive}, {"id_anlage", _pItem.FSiteID}, {"id_subdev", _pItem.FIDSubDevices},
            {"devtype", CShort(_pItem.FGerTyp)}, {"factoryno", _pItem.FFabrikNr}, {"manufacturer", _pItem.FHersteller},
            {"manufactyear", CShort(_pItem.FBaujahr)}, {"calibrated", _pItem.FGeeicht}, {"calibyear", CShort(_pItem.FEichjahr)},
            {"mb_min", _pItem.FMBMin}, {"mb_max", _pItem.FMBMax},
            {"devprop_1", _pItem.FGerEigen1}, {"devprop_2", _pItem.FGerEigen2}, {"devprop_3", _pItem.FGerEigen3},
            {"devprop_4", _pItem.FGerEigen4}, {"devprop_5", _pItem.FGerEigen5}, {"devprop_6", _pItem.FGerEigen6},
            {"comment", _pItem.FKommentar}}
        ' A negative id means failure; otherwise the id is kept in FID for later saves.
        Dim iID As Integer = SaveStammRow(FDB, "Geraete", "id_device", _pItem.FID, pValues)
        If iID < 0 Then Return False
        _pItem.FID = iID
        Return True
    End Function

    Public Overrides Sub SetFocus()
        txtFabrikNr.Focus()
    End Sub

    Public Sub UpdateLanguage()
        lblGerTyp.Text = FLanguageUtils.GetItem(4233, "Gerätetyp", "") & ":"
        lblFabrikNr.Text = FLanguageUtils.GetItem(1433, "Fabriknummer", "") & ":"
        lblHersteller.Text = FLanguageUtils.GetItem(1744, "Hersteller", "") & ":"
        lblBaujahr.Text = FLanguageUtils.GetItem(1745, "Baujahr", "") & ":"
        lblKommentar.Text = FLanguageUtils.GetItem(1738, "Kommentar:", "")
    End Sub
End Class
