''' <summary>
''' Read-only dialog that shows which PC interface serves each communication role (PC, modem, send
''' and receive of the calorific-value telegram, S1 encoder) and how the three standard sensors are
''' connected. On load it reads role keys from the module ini file and turns each "InterfaceN" value
''' into an index into ComSettings.sInterface. For each sensor it reads an assignment name, opens
''' that template ini under DataDir and decides the text from its device type. Load indexes
''' lblNormalValue, so InitControls must have built that array first. UpdateLanguage sets all
''' captions, and OK only hides the form.
''' </summary>
Friend Class frmPCInterfaces
    Inherits System.Windows.Forms.Form
    Public lblNormal() As System.Windows.Forms.Label
    Public lblNormalValue() As System.Windows.Forms.Label

    Private Sub frmPCInterfaces_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim ZuoFile As String
        Dim z As Short
        Dim Entry, Entry1 As String
        Dim k As Short
        Dim l As Short
        Dim inifile As String
        ' A failed conversion or an index out of range skips only that statement, so the label
        ' keeps its designer text.
        On Error Resume Next
        inifile = GetVCIniFile()

        Entry = ReadPrivateProfileString(inifile, "CommunicationVC2Modul", "Interface", "Interface1", True)
        ' Strips the "Interface" prefix and makes it zero-based: "Interface3" gives 3 - 1 = 2, the
        ' third entry of sInterface, and the default "Interface1" gives 0.
        z = CShort(Mid(Entry, Len("Interface") + 1)) - 1
        lblPCInterfaceValue.Text = ComSettings.sInterface(z)

        Entry = ReadPrivateProfileString(inifile, "CommunicationVC2Modul", "ModemInterface", "Interface1", True)
        z = CShort(Mid(Entry, Len("Interface") + 1)) - 1
        lblModemInterfaceValue.Text = ComSettings.sInterface(z)

        'HON
        Entry = ReadPrivateProfileString(inifile, "CommunicationVC2Modul", "HonInterface", "Interface1", True)
        z = CShort(Mid(Entry, Len("Interface") + 1)) - 1
        lblHonSendValue.Text = ComSettings.sInterface(z)
        Entry = ReadPrivateProfileString(inifile, "CommunicationVC2Modul", "HonReceiveInterface", "Interface1", True)
        z = CShort(Mid(Entry, Len("Interface") + 1)) - 1
        lblHonReceiveValue.Text = ComSettings.sInterface(z)

        'S1ENCODER
        Entry = ReadPrivateProfileString(inifile, "CommunicationVC2Modul", "EncInterface", "Interface1", True)
        z = CShort(Mid(Entry, Len("Interface") + 1)) - 1
        lblEncSendValue.Text = ComSettings.sInterface(z)

        ' k runs from 1 to 3 to match the keys Normal1 to Normal3 and array slots 1 to 3, so slot
        ' 0 is never written.
        For k = 1 To 3
            Entry1 = ReadPrivateProfileString(inifile, "Zuordnung", "Normal" & k, "", True)
            ZuoFile = DataDir & "\" & Entry1 & ".ini"
            ' -1 comes back when the template file or its Devicetype key is missing.
            l = CShort(ReadPrivateProfileString(ZuoFile, "General", "Devicetype", "-1", True))
            ' -1 shows manual entry, types 1 and 2 show "n/a", and any other type shows the
            ' template's Interface entry.
            If (l = -1) Then
                lblNormalValue(k).Text = FLanguageUtils.GetItem("gcManual", "Manuell", "")
            ElseIf (l = 1 Or l = 2) Then
                lblNormalValue(k).Text = "n/a"
            Else              'liest einen Wert aus der Vorlagedatei aus
                lblNormalValue(k).Text = ReadPrivateProfileString(ZuoFile, "General", "Interface", "", True)
            End If
        Next k
        
    End Sub

    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        ' Hiding keeps the instance and its labels for a later Show.
        Me.Hide()
    End Sub

    Private Sub InitControls()
        DoubleBuffered = MyHelper.InitThisForm(Me, False)
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False

        'nur einmal machen
        ' kann aber nicht in InitializeComponent() - wird sonst immer überschrieben
        lblNormal = New Label() {New Label, _lblNormal_1, _lblNormal_2, _lblNormal_3}
        ' Element 0 is a spare label, so that index k lines up with _lblNormalValue_k.
        lblNormalValue = New Label() {New Label, _lblNormalValue_1, _lblNormalValue_2, _lblNormalValue_3}

        UpdateLanguage()
    End Sub
    ''' <summary>
    ''' Each caption is looked up by a numeric text ID with German fallback text, so calling this
    ''' again re-translates the open form.
    ''' </summary>
    Public Sub UpdateLanguage()
        Frame2.Text = FLanguageUtils.GetItem(7967, "Brennwert-Telegramm", "")
        lblHonReceive.Text = FLanguageUtils.GetItem(8327, "Senden", "") & ":"
        lblHonSend.Text = FLanguageUtils.GetItem(8400, "Empfangen", "") & ":"

        Frame1.Text = FLanguageUtils.GetItem(1132, "Normale", "")
        _lblNormal_3.Text = FLanguageUtils.GetItem(13, "Temperatur:", "")
        _lblNormal_2.Text = FLanguageUtils.GetItem(1558, "Druck:", "")
        _lblNormal_1.Text = FLanguageUtils.GetItem(3902, "Luftdruck", "") & ":"

        OKButton.Text = "OK"

        lblEncSend.Text = "S1 " & FLanguageUtils.GetItem(8385, "Encoder-Telegramm", "")
        lblModemInterface.Text = "Modem:"
        lblPCInterface.Text = FLanguageUtils.GetItem(7399, "PC-Schnittstelle", "") & ":"

        Text = FLanguageUtils.GetItem(1879, "Schnittstellen", "") & " - " & FLanguageUtils.GetItem(8041, "Übersicht", "")
    End Sub
End Class
