Option Strict Off
Option Explicit On

Imports System.IO
''' <summary>
''' Customer list (MOTE_KUN.CSV of the folder [Directories] Kundenliste) shown through
''' MoteKundenListe.MoTeKuLi: list, filter, mark, edit, print, and pick a customer to connect to.
''' The table itself is the global KunTab of ModKunden; OK stores changes to the CSV file, Cancel
''' reloads the file so changes are dropped.
''' </summary>
Friend Class FrmKunden
    Inherits System.Windows.Forms.Form

    Public FMoteKuLi As MoteKundenListe.MoTeKuLi

    Private _sKundenPath As String
    Private _sGerFilter As String
    Private _iLizAnzahl As Short

    ''' <summary>
    ''' Device filter the list was opened with ("" = all devices); FrmKunEdit offers these
    ''' devices.
    ''' </summary>
    Public ReadOnly Property FGerFilter As String
        Get
            Return _sGerFilter
        End Get
    End Property

    ''' <summary>
    ''' Default instance: the list folder from the ini file, no device filter.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        Me.New(ReadPrivateProfileString(GetVCIniFile(), "Directories", "Kundenliste", Path.GetFullPath(Path.Combine(PathUtils.GetProgramDataDir(), "..\Global")), True), "", 1000)
    End Sub

    ''' <summary>
    ''' The table is loaded only when none is in memory yet, so a list opened while a customer is
    ''' being edited or added (MoTeKuLi.EditKunde, AddToKuList) keeps the table, and Kunde/KunSel.
    ''' </summary>
    Public Sub New(ByVal sKundenPath As String, ByVal sGerFilter As String, ByVal iLizAnzahl As Integer)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        _sKundenPath = sKundenPath
        _sGerFilter = If(sGerFilter, "")
        _iLizAnzahl = CShort(iLizAnzahl)

        If KunTab Is Nothing Then
            KunIni(_sKundenPath)
            KunTabCsvLaden(_iLizAnzahl, _sKundenPath)
        End If

        FMoteKuLi = New MoteKundenListe.MoTeKuLi(lvKunden, _sKundenPath, _sGerFilter, lblCount, _iLizAnzahl)
        InitControls()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' In picker mode (double click closes) a customer must be chosen; GetSelectedItem sets
        ' Kunde and KunSel.
        If FMoteKuLi.F_DblClick_Close Then
            If FMoteKuLi.GetSelectedItem() Is Nothing Then Exit Sub
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FrmKunden_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FMoteKuLi.SetKuLiSortSettings(FMoteKuLi.GetIniSettingSort())
        If KunTabIstGeändert Then
            If Me.DialogResult = System.Windows.Forms.DialogResult.OK Then
                KunCsvSpeichern()
            Else
                ' Marks and edits made in this window are dropped.
                KunIni(_sKundenPath)
                KunTabCsvLaden(_iLizAnzahl, _sKundenPath)
            End If
        End If
    End Sub

    Private Sub cmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew.Click
        Dim iFId As Integer = 0

        If KunTab.Count >= _iLizAnzahl Then
            MsgBox("Anzahl Kunden ist auf" & Str(_iLizAnzahl) & " begrenzt", vbCritical, "Nicht möglich")
            Exit Sub
        End If
        For Each kd As KundenTyp In KunTab
            If kd.FId > iFId Then iFId = kd.FId
        Next
        KundeIni()
        Kunde.FId = iFId + 1
        ' A new customer is appended (KunSel -1) once the edit dialog returns OK.
        KunSel = -1
        bKunNeu = True
        bKunTemp = False
        If FMoteKuLi.EditKunde() Then
            FMoteKuLi.KundenAdd(Kunde)
        End If
        bKunNeu = False
    End Sub

    Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
        ' The same steps as a double click in edit mode.
        If FMoteKuLi.GetSelectedItem() Is Nothing Then Exit Sub
        bKunNeu = False
        bKunTemp = True
        If FMoteKuLi.EditKunde() Then
            FMoteKuLi.UpdateListView(True)
            FMoteKuLi.SelectKundeInListView(Kunde)
        End If
    End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        Dim liSel As System.Windows.Forms.ListViewItem = FMoteKuLi.GetSelectedItem()
        If liSel Is Nothing Then Exit Sub
        If MsgBox(Kunde.Kenn & " " & Kunde.Name & vbCr & FLanguageUtils.GetItem(6147, "löschen?", ""), MsgBoxStyle.OkCancel Or MsgBoxStyle.Question) = MsgBoxResult.Ok Then
            FMoteKuLi.DeleteKunde(liSel, Kunde)
        End If
    End Sub

    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        FMoteKuLi.PrintKuLi()
    End Sub

    Private Sub chkMarkAll_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMarkAll.CheckedChanged
        FMoteKuLi.MarkAllItems(chkMarkAll.Checked)
    End Sub

    Private Sub txtFilter_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFilter.TextChanged
        FMoteKuLi.FilterItems(txtFilter.Text)
        lblCount.Text = CStr(lvKunden.Items.Count)
    End Sub

    Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        UpdateLanguage()
    End Sub

    Public Sub UpdateLanguage()
        lblFilter.Text = FLanguageUtils.GetItem("KuFilter", "Filter", "") & ":"
        chkMarkAll.Text = FLanguageUtils.GetItem("KuMarkAll", "Alle markieren", "")
        lblAnzahl.Text = FLanguageUtils.GetItem(1496, "Anzahl", "") & ":"
        cmdNew.Text = FLanguageUtils.GetItem(4154, "&Neu", "")
        cmdEdit.Text = "&" & FLanguageUtils.GetItem(4142, "Bearbeiten", "")
        cmdDelete.Text = FLanguageUtils.GetItem(1821, "&Löschen", "")
        cmdPrint.Text = "&" & FLanguageUtils.GetItem(1281, "Drucken", "")
        cmdOK.Text = "&OK"
        cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        Me.Text = FLanguageUtils.GetItem(847, "Kundenliste", "") & " - " & _sKundenPath
    End Sub
End Class
