''' <summary>
''' Eingabe einer Betreiber-Anlage (Tabelle Anlagen) in den Stammdaten; der Betreiber kommt aus
''' der Auswahl im Baum (FID_Operator).
''' </summary>
Public Class UsrCTRL_Anlage
    Private _pItem As Stamm_Anlage = Nothing
    ''' <summary>
    ''' Set while LoadData fills the fields, so the change events those assignments raise do not
    ''' mark the entry as changed.
    ''' </summary>
    Private _bLoading As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' Only the input fields directly inside this control are hooked; fields inside nested
        ' containers raise no DataChanged.
        HookChangeEvents(Me, AddressOf DataChanged)
        UpdateLanguage()
    End Sub

    Private Sub DataChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Not _bLoading Then FHasChanged = True
    End Sub

    Public Overrides Sub LoadData(pData As StammBase)
        ' Any other StammBase type gives Nothing here, which leaves the fields as they were and
        ' makes UpdateDataFromGui and SaveData do nothing.
        _pItem = TryCast(pData, Stamm_Anlage)
        If IsNothing(_pItem) Then Exit Sub
        _bLoading = True
        txtAnlagenNr.Text = _pItem.FAnlagenNr
        txtName.Text = _pItem.FName
        txtZusatz.Text = _pItem.FZusatz
        txtStrasse.Text = _pItem.FStrasse
        txtPLZ.Text = _pItem.FPLZ
        txtOrt.Text = _pItem.FOrt
        txtHoehe.Text = CStr(_pItem.FHoehe)
        txtAirPressure.Text = CStr(_pItem.FAirPressure)
        txtSicherung.Text = _pItem.FSicherg_Ausf
        chkActive.Checked = _pItem.FIsActive
        _bLoading = False
    End Sub

    Public Overrides Sub UpdateDataFromGui()
        If IsNothing(_pItem) Then Exit Sub
        _pItem.FAnlagenNr = Trim(txtAnlagenNr.Text)
        _pItem.FName = Trim(txtName.Text)
        _pItem.FZusatz = Trim(txtZusatz.Text)
        _pItem.FStrasse = Trim(txtStrasse.Text)
        _pItem.FPLZ = Trim(txtPLZ.Text)
        _pItem.FOrt = Trim(txtOrt.Text)
        ' Val reads up to the first character that is not part of a number, so "450 m" gives 450,
        ' empty or text gives 0, and "12,6" gives 12; CInt then rounds, e.g. "12.6" gives 13.
        _pItem.FHoehe = CInt(Val(txtHoehe.Text))
        _pItem.FAirPressure = CInt(Val(txtAirPressure.Text))
        _pItem.FSicherg_Ausf = Trim(txtSicherung.Text)
        _pItem.FIsActive = chkActive.Checked
    End Sub

    Public Overrides Function SaveData() As Boolean
        ' SaveData writes only what _pItem holds, so UpdateDataFromGui must run first or screen
        ' edits are not saved.
        If IsNothing(_pItem) Then Return False
        ' id_betreiber ist Pflichtfeld: ohne Betreiber keine Anlage
        If _pItem.FID_Operator < 0 Then
            MsgBox(FLanguageUtils.GetItem(1515, "Betreiber", "") & "?")
            Return False
        End If
        Dim pValues As New Dictionary(Of String, Object) From {
            {"isactive", _pItem.FIsActive}, {"id_betreiber", _pItem.FID_Operator}, {"anlnr", _pItem.FAnlagenNr},
            {"name", _pItem.FName}, {"zusatz", _pItem.FZusatz}, {"strasse", _pItem.FStrasse}, {"plz", _pItem.FPLZ},
            {"ort", _pItem.FOrt}, {"ort_hoehe", _pItem.FHoehe}, {"airpressure_avg", _pItem.FAirPressure},
            {"sicherg_ausfuehrg", _pItem.FSicherg_Ausf}}
        ' FID below 0 makes SaveStammRow add a new row; storing the returned ID in FID lets a
        ' second save update that row instead of adding another.
        Dim iID As Integer = SaveStammRow(FDB, "Anlagen", "id_anlage", _pItem.FID, pValues)
        If iID < 0 Then Return False
        _pItem.FID = iID
        Return True
    End Function

    Public Overrides Sub SetFocus()
        txtAnlagenNr.Focus()
    End Sub

    Public Sub UpdateLanguage()
        lblName.Text = FLanguageUtils.GetItem(264, "Name", "") & ":"
        lblPLZ.Text = FLanguageUtils.GetItem(1513, "PLZ", "") & ":"
        lblAirPressure.Text = FLanguageUtils.GetItem(3902, "Luftdruck", "") & " [mbar]:"
    End Sub
End Class
