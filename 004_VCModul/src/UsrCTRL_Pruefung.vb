''' <summary>
''' Anzeige und Bearbeitung einer Prüfung (Tabelle Pruefungen) in den Stammdaten. Gerät und
''' Messung sind fest, bearbeitet werden Prüfstelle, Tätigkeit, Ergebnis, Luftfeuchte, Kommentar.
''' </summary>
Public Class UsrCTRL_Pruefung
    ''' <summary>
    ''' The record shown by this control, taken from LoadData; while it is Nothing,
    ''' UpdateDataFromGui does nothing and SaveData returns False.
    ''' </summary>
    Private _pItem As Stamm_Pruefung = Nothing
    ''' <summary>
    ''' True only while LoadData fills the controls, so that change events raised by that filling do
    ''' not set FHasChanged.
    ''' </summary>
    Private _bLoading As Boolean = False

    Public Sub New()
        InitializeComponent()
        HookChangeEvents(Me, AddressOf DataChanged)
        UpdateLanguage()
    End Sub

    Private Sub DataChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Not _bLoading Then FHasChanged = True
    End Sub

    Public Overrides Sub LoadData(pData As StammBase)
        ' TryCast gives Nothing for any other StammBase type, and the controls then keep their
        ' previous contents.
        _pItem = TryCast(pData, Stamm_Pruefung)
        If IsNothing(_pItem) Then Exit Sub
        _bLoading = True
        txtFabrikNr.Text = _pItem.FFabrikNr
        txtIDMessung.Text = _pItem.FIDMessung
        txtPruefstelle.Text = _pItem.FPruefstelle
        txtTaetigkeit.Text = _pItem.FTaetigkeit
        txtTestResult.Text = _pItem.FTestResult
        ' -1 = keine Angabe
        txtHumidity.Text = If(_pItem.FHumidity < 0, "", CStr(_pItem.FHumidity))
        txtKommentar.Text = _pItem.FComment
        chkActive.Checked = _pItem.FIsActive
        _bLoading = False
    End Sub

    Public Overrides Sub UpdateDataFromGui()
        If IsNothing(_pItem) Then Exit Sub
        _pItem.FPruefstelle = Trim(txtPruefstelle.Text)
        _pItem.FTaetigkeit = Trim(txtTaetigkeit.Text)
        _pItem.FTestResult = Trim(txtTestResult.Text)
        ' Numeric text is rounded to a whole number, so "12.5" gives 12 because CInt rounds halves
        ' to even. Empty or non-numeric text gives -1.
        _pItem.FHumidity = If(IsNumeric(txtHumidity.Text), CInt(Val(txtHumidity.Text)), -1)
        _pItem.FComment = Trim(txtKommentar.Text)
        _pItem.FIsActive = chkActive.Checked
    End Sub

    Public Overrides Function SaveData() As Boolean
        If IsNothing(_pItem) Then Return False
        ' Without a factory number nothing is saved and no message appears. The factory number is
        ' not taken from the form, so it comes only from the loaded record.
        If _pItem.FFabrikNr = "" Then Return False
        Dim pValues As New Dictionary(Of String, Object) From {
            {"isactive", _pItem.FIsActive}, {"id_messung", _pItem.FIDMessung}, {"id_Auslesung", _pItem.FIDAuslesung},
            {"factoryno", _pItem.FFabrikNr}, {"pruefstelle", _pItem.FPruefstelle}, {"taetigkeit", _pItem.FTaetigkeit},
            {"testresult", _pItem.FTestResult}, {"humidity", If(_pItem.FHumidity < 0, DBNull.Value, CObj(_pItem.FHumidity))},
            {"comment", _pItem.FComment}}
        ' A negative result counts as failure. Otherwise the returned id is kept in FID, so a
        ' later save passes that id again.
        Dim iID As Integer = SaveStammRow(FDB, "Pruefungen", "id_pruefung", _pItem.FID, pValues)
        If iID < 0 Then Return False
        _pItem.FID = iID
        Return True
    End Function

    Public Overrides Sub SetFocus()
        txtPruefstelle.Focus()
    End Sub

    Public Sub UpdateLanguage()
        ' The label gets a colon after the translated text, while the comment label's default text
        ' already ends in one.
        lblFabrikNr.Text = FLanguageUtils.GetItem(1433, "Fabriknummer", "") & ":"
        lblPruefstelle.Text = FLanguageUtils.GetItem(3172, "Prüfstelle", "") & ":"
        lblTestResult.Text = FLanguageUtils.GetItem(20, "Ergebnis", "") & ":"
        lblKommentar.Text = FLanguageUtils.GetItem(1738, "Kommentar:", "")
    End Sub
End Class
