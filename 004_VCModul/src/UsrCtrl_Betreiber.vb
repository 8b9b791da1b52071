''' <summary>
''' Eingabe eines Betreibers (Tabelle Betreiber) in den Stammdaten.
''' </summary>
Public Class UsrCtrl_Betreiber
    ''' <summary>
    ''' The edited operator record, set by LoadData and then read and written by UpdateDataFromGui
    ''' and SaveData.
    ''' </summary>
    Private _pItem As Stamm_Betreiber = Nothing
    Private _bLoading As Boolean = False

    Public Sub New()
        InitializeComponent()
        HookChangeEvents(Me, AddressOf DataChanged)
        UpdateLanguage()
    End Sub

    ''' <summary>
    ''' Skipped while _bLoading is True, so only edits made after LoadData set FHasChanged.
    ''' </summary>
    Private Sub DataChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Not _bLoading Then FHasChanged = True
    End Sub

    Public Overrides Sub LoadData(pData As StammBase)
        _pItem = TryCast(pData, Stamm_Betreiber)
        If IsNothing(_pItem) Then Exit Sub
        _bLoading = True
        txtName.Text = _pItem.FName
        txtZusatz.Text = _pItem.FZusatz
        txtStrasse.Text = _pItem.FStrasse
        txtPLZ.Text = _pItem.FPLZ
        txtOrt.Text = _pItem.FOrt
        txtPhone.Text = _pItem.FPhone
        chkActive.Checked = _pItem.FIsActive
        _bLoading = False
    End Sub

    Public Overrides Sub UpdateDataFromGui()
        If IsNothing(_pItem) Then Exit Sub
        ' Trimming turns a name of only spaces into an empty one, which SaveData then rejects.
        ' SaveData reads only _pItem, so UpdateDataFromGui must run first for edits to be stored.
        _pItem.FName = Trim(txtName.Text)
        _pItem.FZusatz = Trim(txtZusatz.Text)
        _pItem.FStrasse = Trim(txtStrasse.Text)
        _pItem.FPLZ = Trim(txtPLZ.Text)
        _pItem.FOrt = Trim(txtOrt.Text)
        _pItem.FPhone = Trim(txtPhone.Text)
        _pItem.FIsActive = chkActive.Checked
    End Sub

    Public Overrides Function SaveData() As Boolean
        If IsNothing(_pItem) Then Return False
        ' name ist Pflichtfeld der Tabelle
        If _pItem.FName = "" Then
            ' The beep and the focus on the name box show the user which field is missing, and the
            ' caller receives False.
            Beep()
            txtName.Focus()
            Return False
        End If
        Dim pValues As New Dictionary(Of String, Object) From {
            {"isactive", _pItem.FIsActive}, {"name", _pItem.FName}, {"zusatz", _pItem.FZusatz},
            {"strasse", _pItem.FStrasse}, {"plz", _pItem.FPLZ}, {"ort", _pItem.FOrt}, {"phone", _pItem.FPhone}}
        ' A negative id counts as failure. A valid one is written back to FID so the next save
        ' addresses the same row.
        Dim iID As Integer = SaveStammRow(FDB, "Betreiber", "id_betreiber", _pItem.FID, pValues)
        If iID < 0 Then Return False
        _pItem.FID = iID
        Return True
    End Function

    Public Overrides Sub SetFocus()
        txtName.Focus()
    End Sub

    Public Sub UpdateLanguage()
        ' Only the name and postcode labels are set from the language table; the other labels keep
        ' their designer text.
        lblName.Text = FLanguageUtils.GetItem(264, "Name", "") & ":"
        lblPLZ.Text = FLanguageUtils.GetItem(1513, "PLZ", "") & ":"
    End Sub
End Class
