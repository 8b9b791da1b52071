Option Strict Off
Option Explicit On

''' <summary>
''' Edits one customer of the customer list. The record is the one MoTeKuLi/FrmKunden prepared:
''' for a new customer (bKunNeu) the global Kunde, otherwise the table entry KunSel. Fields are
''' written back only on OK; Kunde then points at the edited record.
''' </summary>
Friend Class FrmKunEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The customer list this edit belongs to; its device filter decides the devices offered.
    ''' </summary>
    Public FFrmKunden As FrmKunden

    Private _pKunde As KundenTyp
    Private chkKan() As System.Windows.Forms.CheckBox

    Private Sub FrmKunEdit_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim sFilter As String = ""
        Dim i As Short

        If bKunNeu Or KunSel < 0 Or KunTab Is Nothing OrElse KunSel >= KunTab.Count Then
            If Kunde Is Nothing Then KundeIni()
            _pKunde = Kunde
        Else
            _pKunde = KunTab(KunSel)
        End If

        ' Connection types "direkt", "Mux-G1" ... from ModKunden.
        cboSr.Items.Clear()
        For i = 0 To UBound(SrAnschlTab)
            cboSr.Items.Add(SrAnschlTab(i))
        Next i

        ' Offered are the devices of the list's filter (all filters and the devices already in the
        ' table when it has none) that the device configuration knows; any known name may be typed.
        If FFrmKunden IsNot Nothing Then sFilter = FFrmKunden.FGerFilter
        If sFilter = "" Then
            sFilter = MoteKundenListe.MoTeKuLi.C_VCModul_Filter & MoteKundenListe.MoTeKuLi.C_TDSModul_Filter
            If KunTab IsNot Nothing Then
                For Each kd As KundenTyp In KunTab
                    sFilter &= Trim(kd.Ger) & "|"
                Next
            End If
        End If
        cboGer.Items.Clear()
        For Each sGer As String In sFilter.Split("|"c)
            If sGer <> "" AndAlso Not cboGer.Items.Contains(sGer) AndAlso FGerCfg.GerNameToIndex(sGer) >= 0 Then cboGer.Items.Add(sGer)
        Next

        With _pKunde
            txtKenn.Text = RTrim(.Kenn)
            txtName.Text = RTrim(.Name)
            txtTelNr.Text = RTrim(.TelNr)
            txtPass.Text = .Pass
            If .MIni >= udnMIni.Minimum And .MIni <= udnMIni.Maximum Then udnMIni.Value = .MIni
            If .Sr >= 0 And .Sr < cboSr.Items.Count Then cboSr.SelectedIndex = .Sr Else cboSr.SelectedIndex = 0
            cboGer.Text = RTrim(.Ger)
            For i = 0 To UBound(chkKan)
                chkKan(i).Checked = .Kan(i)
            Next i
            chkMark.Checked = .Mark
        End With
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim i As Short
        Dim pTest As New KundenTyp

        If Trim(txtTelNr.Text) = "" Then
            MsgBox(FLanguageUtils.GetItem(1850, "Bitte eine Telefon-Nummer eingeben", ""), MsgBoxStyle.Critical)
            txtTelNr.Focus()
            Exit Sub
        End If
        ' The same check the list applies (known device, number present).
        pTest.TelNr = txtTelNr.Text
        pTest.Ger = Trim(cboGer.Text)
        If Not pTest.IsValid(True) Then Exit Sub

        With _pKunde
            .Kenn = txtKenn.Text
            .Name = txtName.Text
            .TelNr = txtTelNr.Text
            .Pass = txtPass.Text
            .MIni = CShort(udnMIni.Value)
            .Sr = CShort(cboSr.SelectedIndex)
            .Ger = Trim(cboGer.Text)
            For i = 0 To UBound(chkKan)
                .Kan(i) = chkKan(i).Checked
            Next i
            .Mark = chkMark.Checked
        End With
        Kunde = _pKunde
        KunTabIstGeändert = True

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        ' Index = channel number of KundenTyp.Kan; 0 is the channel written as "Z".
        chkKan = New System.Windows.Forms.CheckBox() {_chkKan_0, _chkKan_1, _chkKan_2, _chkKan_3, _chkKan_4, _chkKan_5}
        UpdateLanguage()
    End Sub

    Public Sub UpdateLanguage()
        lblKenn.Text = FLanguageUtils.GetItem("KuKenn", "Kennung", "") & ":"
        lblName.Text = FLanguageUtils.GetItem("KuName", "Kundenname", "") & ":"
        lblTelNr.Text = FLanguageUtils.GetItem(8533, "Telefon-Nummer/IP-Adresse", "") & ":"
        lblPass.Text = FLanguageUtils.GetItem(1494, "Passwort", "") & ":"
        lblMIni.Text = FLanguageUtils.GetItem("KuMIni", "Modem-Init.", "") & ":"
        lblSr.Text = FLanguageUtils.GetItem("KuSr", "Anschluss", "") & ":"
        lblGer.Text = FLanguageUtils.GetItem("KuGer", "Gerät", "") & ":"
        lblKan.Text = FLanguageUtils.GetItem(759, "Kanal", "") & ":"
        chkMark.Text = FLanguageUtils.GetItem("KuMark", "Markiert (Abruf)", "")
        cmdOK.Text = "&OK"
        cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        Me.Text = FLanguageUtils.GetItem(1310, "Kunde", "") & " - " & FLanguageUtils.GetItem(4142, "Bearbeiten", "")
    End Sub
End Class
