' Edits the correction ranges of one device and writes them back to the device's INI file. The
' ranges are read into the 1-based Bereiche array at load time. The form shows one range at a time
' in the Von/Bis boxes, the standard and unit combo boxes and the correction list view. The
' controls are copied back into the slot named by BereichIndexAlt before another range is shown or
' the ranges are saved, and the Loading flag suppresses that copy while the code itself changes
' the selection. cmdOK_Click rewrites all range and correction keys, then stores a check value
' that GeneriereBCC2 computes from PruefString.
#Region "CImports"
Imports System.ComponentModel
Imports System.IO

Imports ES_Reporting.TextDatabaseReadWrite
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports VCModul.basPrfConst
#End Region


''' <summary>
''' Set FDeviceName or FDevice before the form is shown. frmKofferConfig_Load and cmdOK_Click find
''' the INI file through GetDeviceAndIni, and with neither set the form stays empty and OK does
''' nothing.
''' </summary>
Friend Class frmKofferConfig
    Inherits System.Windows.Forms.Form

    Private _sDeviceName As String = ""
    Private _pDevice As Stamm_Pruefmittel = Nothing

    ''' <summary>
    ''' Captions are set by InitControls before Load runs, so the device name that
    ''' frmKofferConfig_Load appends to Text is not overwritten. The form opens as a child of
    ''' basMain.MymdiVC, and that parent is shown here as well.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
        InitControls()
        MdiParent = basMain.MymdiVC
        basMain.MymdiVC.Show()
    End Sub

    ''' <summary>
    ''' Takes precedence over FDevice in GetDeviceAndIni whenever it is not empty.
    ''' </summary>
    Public Property FDeviceName() As String
        Get
            Return _sDeviceName
        End Get
        Set(ByVal value As String)
            _sDeviceName = value
        End Set
    End Property

    ''' <summary>
    ''' Used only when FDeviceName is empty; then both the INI path and the device name come from
    ''' its definition file.
    ''' </summary>
    Public Property FDevice() As Stamm_Pruefmittel
        Get
            Return _pDevice
        End Get
        Set(ByVal value As Stamm_Pruefmittel)
            _pDevice = value
        End Set
    End Property

    ''' <summary>
    ''' Slot in Bereiche whose values the controls currently show; cboBereich_SelectedIndexChanged
    ''' writes the controls back into this slot before showing another range.
    ''' </summary>
    Private BereichIndexAlt As Short
    ''' <summary>
    ''' While True, cboBereich_SelectedIndexChanged only shows the selected range and skips the
    ''' write-back, so code that changes the selection does not overwrite a range with stale or
    ''' empty control values.
    ''' </summary>
    Private Loading As Boolean
    ''' <summary>
    ''' 1-based, with slot 0 never used. Nothing before ranges are read, and only slot 0 after
    ''' every range is deleted.
    ''' </summary>
    Private Bereiche() As TRange
    ''' <summary>
    ''' Passed to FillRange on load and to every WriteINIWithCheck call on save; the Check key is
    ''' derived from it after the last write.
    ''' </summary>
    Private PruefString As String
    ''' <summary>
    ''' Number of ranges read at load; cmdOK_Click deletes the keys of ranges numbered above the
    ''' current count up to this value.
    ''' </summary>
    Private OrigBereichQty As Short

    ''' <summary>
    ''' Items 0 and 1 (Barometer, Druck) get pressure units and item 2 (Temperatur) gets °C; no
    ''' selection (-1) also counts as pressure. FillEinheit selects the first unit, so callers that
    ''' restore a range's unit read it before setting this combo box.
    ''' </summary>
    Private Sub cboNormaleBez_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNormaleBez.SelectedIndexChanged
        If cboNormaleBez.SelectedIndex < 2 Then
            FillEinheit("PRESSURE")
        Else
            FillEinheit("")
        End If
    End Sub

    Private Sub cmdDelBereich_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelBereich.Click

        If MsgBox(FLanguageUtils.GetItem(4158, "Wollen Sie den gesamten Bereich wirklich löschen:", "") & " " & CStr(cboBereich.SelectedIndex + 1) & "?", MsgBoxStyle.OkCancel, FLanguageUtils.GetItem(1589, "Bestätigen", "")) = MsgBoxResult.Ok Then
            ' Shifts the ranges above the deleted one down by one slot. Example with three ranges,
            ' deleting range 2: bIndex = 2, bIndex2 = 2, slot 3 is copied to slot 2 and the loop
            ' ends with bIndex3 = 3. When the last range is deleted the loop does not run and
            ' bIndex3 keeps bIndex, so bIndex3 always equals the old count.
            Dim bIndex As Short = cboBereich.SelectedIndex + 1
            Dim bIndex2 As Short = UBound(Bereiche) - 1
            Dim bIndex3 As Short

            For bIndex3 = bIndex To bIndex2
                Bereiche(bIndex3) = Bereiche(bIndex3 + 1)
            Next bIndex3

            ' Removes the last combo box item rather than the selected one, since the labels are
            ' only numbers; in the example "Bereich 3" goes and "Bereich 1" and "Bereich 2"
            ' remain.
            cboBereich.Items.RemoveAt(bIndex3 - 1)

            ' bIndex3 = 1 means the only range was deleted. The array keeps only the unused slot
            ' 0, so cmdNeuBereich_Click appends range 1 and the handlers write into slot 0.
            If bIndex3 = 1 Then
                ReDim Bereiche(0)
                BereichIndexAlt = 0
                cmdDelBereich.Enabled = False
            Else
                ReDim Preserve Bereiche(bIndex3 - 1)
                ' Loading keeps the controls, which still hold the deleted range, from being
                ' written into a shifted or dropped slot. The fields are filled again below
                ' because setting SelectedIndex to the value it already has raises no event.
                Loading = True
                cboBereich.SelectedIndex = bIndex3 - 2
                Loading = False
                ' Read before cboNormaleBez is set, because a change of standard runs FillEinheit,
                ' whose selection of the first unit is written into this range by
                ' cboEinheit_SelectedIndexChanged.
                Dim sEinheit As String = Bereiche(cboBereich.SelectedIndex + 1).Einheit
                txtVon.Text = CStr(Bereiche(cboBereich.SelectedIndex + 1).Von)
                txtBis.Text = CStr(Bereiche(cboBereich.SelectedIndex + 1).Bis)
                cboNormaleBez.SelectedIndex = Bereiche(cboBereich.SelectedIndex + 1).Normal - 1
                FillKorrView()
                Dim eIndex As Integer = cboEinheit.Items.IndexOf(sEinheit)
                If eIndex >= 0 Then cboEinheit.SelectedIndex = eIndex
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the shown range back first, then appends an empty range. The write-back is skipped
    ''' while Loading, as during frmKofferConfig_Load when Bereiche may still be Nothing. A new
    ''' range has Normal 0, which selects no standard, and a KorrTab holding only slot 0, so its
    ''' correction list is empty.
    ''' </summary>
    Private Sub cmdNeuBereich_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNeuBereich.Click
        Dim bIndex As Short
        If Not Loading Then cboBereich_SelectedIndexChanged(cboBereich, New System.EventArgs())
        If IsNothing(Bereiche) = True Then
            bIndex = 1
        Else
            ' After every range was deleted the upper bound is 0, so the new range becomes number
            ' 1.
            bIndex = UBound(Bereiche) + 1
        End If
        ReDim Preserve Bereiche(bIndex)
        Bereiche(bIndex).Normal = 0
        Bereiche(bIndex).Von = 0
        Bereiche(bIndex).Bis = 0
        Bereiche(bIndex).Einheit = ""
        ReDim Bereiche(bIndex).KorrTab(0)
        cboBereich.Items.Add(FLanguageUtils.GetItem(3796, "Bereich", "") & " " & CStr(bIndex))

        ' The fields of the range shown before were written back above, so with Loading set the
        ' handler only shows the empty slot. Loading is False on return, also when called from
        ' frmKofferConfig_Load.
        Loading = True
        cboBereich.SelectedIndex = bIndex - 1
        Loading = False
        cmdDelBereich.Enabled = True
    End Sub

    ''' <summary>
    ''' Both parameters are ByRef outputs. FDeviceName "X" gives the file X.ini in basMain.DataDir;
    ''' otherwise FDevice supplies the path and the name. Returns False when neither is set, and
    ''' both callers then return at once.
    ''' </summary>
    Private Function GetDeviceAndIni(ByRef sMyDevice As String, ByRef sIniFile As String) As Boolean
        sMyDevice = FDeviceName
        sIniFile = ""

        If Not String.IsNullOrEmpty(sMyDevice) Then
            sIniFile = basMain.DataDir & "\" & sMyDevice & ".ini"
        ElseIf Not IsNothing(_pDevice) Then
            sIniFile = _pDevice.GetDefFilePath
            sMyDevice = System.IO.Path.GetFileNameWithoutExtension(_pDevice.FDefFile)
        End If

        Return Not String.IsNullOrEmpty(sIniFile)
    End Function
    Private Sub frmKofferConfig_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim sMyDevice As String = FDeviceName
        Dim sIniFile As String = ""

        If Not GetDeviceAndIni(sMyDevice, sIniFile) Then Return

        ' Loading stays True through setup so that selecting the first range below does not write
        ' the still empty text boxes into slot 0.
        Loading = True
        InitPrfConst()
        Text &= " " & ReadPrivateProfileString(sIniFile, "General", "Name", "", True)

        ' The order of these items matters: a range's Normal is the item index plus 1, and
        ' cboNormaleBez_SelectedIndexChanged treats indexes 0 and 1 as pressure.
        cboNormaleBez.Items.Add(FLanguageUtils.GetItem(3913, "Barometer", ""))
        cboNormaleBez.Items.Add(FLanguageUtils.GetItem(1210, "Druck", ""))
        cboNormaleBez.Items.Add(FLanguageUtils.GetItem(1769, "Temperatur", ""))

        PruefString = ""
        FillRange(PruefString, sMyDevice, Bereiche)

        ' Error 9 from UBound means Bereiche holds no array. Then one empty range is added, which
        ' also adds and selects the item "Bereich 1", so the loop below adds nothing.
        ' OrigBereichQty 0 then leaves no INI keys to delete on save.
        On Error Resume Next
        OrigBereichQty = UBound(Bereiche)
        If Err.Number = 9 Then
            OrigBereichQty = 0
            cmdNeuBereich_Click(cmdNeuBereich, New System.EventArgs)
        End If
        On Error GoTo 0

        Dim sData As Short

        For sData = 1 To OrigBereichQty
            cboBereich.Items.Add(FLanguageUtils.GetItem(3796, "Bereich", "") & " " & CStr(sData))
        Next sData

        If OrigBereichQty <> 0 Then
            cboBereich.SelectedIndex = 0
        End If

        Loading = False
    End Sub

    ''' <summary>
    ''' Unless Loading, copies the controls into slot BereichIndexAlt, rebuilding its KorrTab from
    ''' the list view rows (row n goes to KorrTab(n), slot 0 unused). It then shows the newly
    ''' selected range and makes it the new BereichIndexAlt. cmdNeuBereich_Click and cmdOK_Click
    ''' call it directly for the write-back.
    ''' </summary>
    Private Sub cboBereich_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBereich.SelectedIndexChanged
        Dim bIndex As Short
        Dim eIndex As Short
        Dim sEinheit As String
        Dim KorrSortModeAlt, modified As Boolean

        If Not Loading Then
            ' CSng raises an error on text that is not a number; txtVonBis_Validating cancels
            ' leaving such a box.
            Bereiche(BereichIndexAlt).Von = CSng(txtVon.Text)
            Bereiche(BereichIndexAlt).Bis = CSng(txtBis.Text)
            Bereiche(BereichIndexAlt).Normal = cboNormaleBez.SelectedIndex + 1
            Bereiche(BereichIndexAlt).Einheit = cboEinheit.Text

            KorrSortModeAlt = False
            ReDim Bereiche(BereichIndexAlt).KorrTab(0)

            For bIndex = 1 To lvKorr1.Items.Count
                ReDim Preserve Bereiche(BereichIndexAlt).KorrTab(bIndex)
                ' Column 1 holds the space-padded value and column 2 the deviation.
                Bereiche(BereichIndexAlt).KorrTab(bIndex).Wert = CSng(lvKorr1.Items(bIndex - 1).SubItems(1).Text)
                Bereiche(BereichIndexAlt).KorrTab(bIndex).Abweichung = CSng(lvKorr1.Items(bIndex - 1).SubItems(2).Text)
            Next bIndex
        End If

        bIndex = cboBereich.SelectedIndex + 1

        ' No selection (index -1) gives 0 and leaves the controls untouched.
        If bIndex > 0 Then
            ' The unit is read before cboNormaleBez is set; a change of standard runs FillEinheit,
            ' which would overwrite this range's unit with the first item.
            sEinheit = Bereiche(bIndex).Einheit
            txtVon.Text = CStr(Bereiche(bIndex).Von)
            txtBis.Text = CStr(Bereiche(bIndex).Bis)
            cboNormaleBez.SelectedIndex = Bereiche(bIndex).Normal - 1
            modified = False
            FillKorrView()

            ' If the stored unit matches no item, the combo box keeps whatever unit it showed
            ' before.
            For eIndex = 0 To cboEinheit.Items.Count - 1
                If sEinheit = cboEinheit.Items(eIndex).ToString Then
                    cboEinheit.SelectedIndex = eIndex
                End If
            Next eIndex

            BereichIndexAlt = cboBereich.SelectedIndex + 1
        End If
    End Sub

    Private Sub cboEinheit_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboEinheit.TextChanged
        ' Keeps the selected range's unit in step with typed text as well as with selections.
        Bereiche(cboBereich.SelectedIndex + 1).Einheit = cboEinheit.Text

    End Sub

    Private Sub cboEinheit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboEinheit.SelectedIndexChanged
        'UPGRADE_WARNING: Die On Error GoTo-Anweisung wurde auf Fehlerbehandlungsroutinen innerhalb dieser Methode angewendet. Klicken Sie hier, wenn Sie weitere Informationen benötigen ...
        On Error Resume Next
        Bereiche(cboBereich.SelectedIndex + 1).Einheit = cboEinheit.Text

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        Close()

    End Sub

    Private Sub cmdChange_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdChange.Click
        ' Does nothing without a focused row, since lvKorr1_Click enables this button by row count
        ' only. An edited row is not re-sorted until the range is shown again.
        If lvKorr1.FocusedItem Is Nothing Then Exit Sub
        ' frmKorrEntry opens prefilled with the focused row's value and deviation.
        frmKorrEntry.txtValue.Text = lvKorr1.Items(lvKorr1.FocusedItem.Index).SubItems(1).Text
        frmKorrEntry.txtKorr.Text = lvKorr1.Items(lvKorr1.FocusedItem.Index).SubItems(2).Text
        frmKorrEntry.ShowDialog()

        If frmKorrEntry.Buttonpressed = 1 Then
            'UPGRADE_WARNING: Die On Error GoTo-Anweisung wurde auf Fehlerbehandlungsroutinen innerhalb dieser Methode angewendet. Klicken Sie hier, wenn Sie weitere Informationen benötigen ...
            On Error Resume Next
            If lvKorr1.Items(lvKorr1.FocusedItem.Index).SubItems.Count > 1 Then
                ' Right-aligns the value to 12 characters, e.g. "1.5" gets 9 leading spaces. Text
                ' longer than 12 makes Space fail; the error is caught, the cell keeps its old
                ' text and "Wert zu groß" is shown.
                lvKorr1.Items(lvKorr1.FocusedItem.Index).SubItems(1).Text = Space(12 - Len(frmKorrEntry.txtValue.Text)) & frmKorrEntry.txtValue.Text
            Else
                lvKorr1.Items(lvKorr1.FocusedItem.Index).SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, Space(12 - Len(frmKorrEntry.txtValue.Text)) & frmKorrEntry.txtValue.Text))
            End If

            If Err.Number > 0 Then
                MsgBox(FLanguageUtils.GetItem(3850, "Wert zu groß", ""))
            End If

            'UPGRADE_WARNING: Die On Error GoTo-Anweisung wurde auf Fehlerbehandlungsroutinen innerhalb dieser Methode angewendet. Klicken Sie hier, wenn Sie weitere Informationen benötigen ...
            On Error GoTo 0
            If lvKorr1.Items(lvKorr1.FocusedItem.Index).SubItems.Count > 2 Then
                ' The deviation is stored as typed, without padding.
                lvKorr1.Items(lvKorr1.FocusedItem.Index).SubItems(2).Text = frmKorrEntry.txtKorr.Text
            Else
                lvKorr1.Items(lvKorr1.FocusedItem.Index).SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, frmKorrEntry.txtKorr.Text))
            End If

        End If

        frmKorrEntry.Close()
    End Sub

    Private Sub cmdDel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDel.Click
        'UPGRADE_WARNING: Die On Error GoTo-Anweisung wurde auf Fehlerbehandlungsroutinen innerhalb dieser Methode angewendet. Klicken Sie hier, wenn Sie weitere Informationen benötigen ...
        On Error Resume Next
        ' With no focused row the removal fails silently. Row numbers in column 0 are not
        ' renumbered until FillKorrView runs; the Change and Delete buttons stay enabled only
        ' while rows remain.
        lvKorr1.Items.RemoveAt(lvKorr1.FocusedItem.Index)
        lvKorr1_Click(lvKorr1, New System.EventArgs())
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim Dev As String = FDeviceName
        Dim IniFile As String = ""

        If Not GetDeviceAndIni(Dev, IniFile) Then Return

        ' Copies the shown controls into their range first, so edits not yet written back are
        ' saved.
        cboBereich_SelectedIndexChanged(cboBereich, New System.EventArgs())
        PruefString = ""
        Dim bIndex As Short
        Dim kIndex As Short
        Dim modified As Boolean

        For bIndex = 1 To UBound(Bereiche)
            ' Range n is stored as keys Bereichn ("Von Bis"), Bereichn_Normal and
            ' Bereichn_Einheit. These go through WriteINIWithCheck with the device name, while
            ' reads and deletes address the INI path directly.
            WriteINIWithCheck(Dev, "Bereich" & CStr(bIndex), CStr(Bereiche(bIndex).Von) & " " & CStr(Bereiche(bIndex).Bis), PruefString)

            WriteINIWithCheck(Dev, "Bereich" & CStr(bIndex) & "_Normal", CStr(Bereiche(bIndex).Normal), PruefString)

            WriteINIWithCheck(Dev, "Bereich" & CStr(bIndex) & "_Einheit", Bereiche(bIndex).Einheit, PruefString)

            modified = False

            ' Old keys Korrn-1, Korrn-2, ... are deleted before the table is written, so a table
            ' that shrank from 5 to 3 entries leaves no Korrn-4 or Korrn-5 behind. Deletion stops
            ' at the first number with no value.
            kIndex = 1

            While ReadPrivateProfileString(IniFile, "General", "Korr" & CStr(bIndex) & "-" & CStr(kIndex), "", True) > ""
                Kernel32.DeletePrivateProfileString("General", "Korr" & CStr(bIndex) & "-" & CStr(kIndex), 0, IniFile)
                kIndex += 1
            End While

            'UPGRADE_WARNING: Die On Error GoTo-Anweisung wurde auf Fehlerbehandlungsroutinen innerhalb dieser Methode angewendet. Klicken Sie hier, wenn Sie weitere Informationen benötigen ...
            On Error Resume Next
            ' Probes KorrTab: if it is Nothing, UBound raises an error and no Korr keys are
            ' written for this range. Resume Next stays in effect for the rest of the method;
            ' Err.Clear resets the probe for the next range.
            kIndex = UBound(Bereiche(bIndex).KorrTab)

            If Err.Number = 0 Then
                For kIndex = 1 To UBound(Bereiche(bIndex).KorrTab)
                    WriteINIWithCheck(Dev, "Korr" & CStr(bIndex) & "-" & CStr(kIndex), CStr(Bereiche(bIndex).KorrTab(kIndex).Wert) & " " & CStr(Bereiche(bIndex).KorrTab(kIndex).Abweichung), PruefString)
                Next kIndex
            End If

            Err.Clear()
        Next bIndex

        ' Removes every key of ranges that existed at load but were deleted since: 4 loaded and 2
        ' kept clears Bereich3 and Bereich4 with their Korr keys. If ranges were only added, the
        ' loop does not run.
        For bIndex = UBound(Bereiche) + 1 To OrigBereichQty
            Kernel32.DeletePrivateProfileString("General", "Bereich" & CStr(bIndex), 0, IniFile)
            Kernel32.DeletePrivateProfileString("General", "Bereich" & CStr(bIndex) & "_Normal", 0, IniFile)
            Kernel32.DeletePrivateProfileString("General", "Bereich" & CStr(bIndex) & "_Einheit", 0, IniFile)

            modified = False

            kIndex = 1

            While ReadPrivateProfileString(IniFile, "General", "Korr" & CStr(bIndex) & "-" & CStr(kIndex), "", True) > ""
                Kernel32.DeletePrivateProfileString("General", "Korr" & CStr(bIndex) & "-" & CStr(kIndex), 0, IniFile)
                kIndex += 1
            End While

        Next bIndex

        ' Written last and directly, not through WriteINIWithCheck, so it covers what PruefString
        ' holds after all range and correction writes; deleted keys never pass through
        ' PruefString.
        Kernel32.WritePrivateProfileString("General", "Check", GeneriereBCC2(PruefString), IniFile)

        Close()
    End Sub

    Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click
        frmKorrEntry.ShowDialog()

        If frmKorrEntry.Buttonpressed = 1 Then
            ' The new row is numbered Count + 1 and appended at the end; it is sorted by value
            ' only when FillKorrView next runs.
            lvKorr1.Items.Add(CStr(lvKorr1.Items.Count + 1))
            'UPGRADE_WARNING: Die On Error GoTo-Anweisung wurde auf Fehlerbehandlungsroutinen innerhalb dieser Methode angewendet. Klicken Sie hier, wenn Sie weitere Informationen benötigen ...
            On Error Resume Next
            If lvKorr1.Items(lvKorr1.Items.Count - 1).SubItems.Count > 1 Then
                ' Same 12-character right alignment and overflow message as in cmdChange_Click,
                ' here using the dialog's value and Korr properties.
                lvKorr1.Items(lvKorr1.Items.Count - 1).SubItems(1).Text = Space(12 - Len(frmKorrEntry.value)) & frmKorrEntry.value
            Else
                lvKorr1.Items(lvKorr1.Items.Count - 1).SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, Space(12 - Len(frmKorrEntry.value)) & frmKorrEntry.value))
            End If


            If Err.Number > 0 Then
                MsgBox(FLanguageUtils.GetItem(3850, "Wert zu groß", ""))
            End If

            'UPGRADE_WARNING: Die On Error GoTo-Anweisung wurde auf Fehlerbehandlungsroutinen innerhalb dieser Methode angewendet. Klicken Sie hier, wenn Sie weitere Informationen benötigen ...
            On Error GoTo 0
            If lvKorr1.Items(lvKorr1.Items.Count - 1).SubItems.Count > 2 Then
                lvKorr1.Items(lvKorr1.Items.Count - 1).SubItems(2).Text = frmKorrEntry.Korr
            Else
                lvKorr1.Items(lvKorr1.Items.Count - 1).SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, frmKorrEntry.Korr))
            End If

        End If

        frmKorrEntry.Close()
    End Sub

    ''' <summary>
    ''' Always selects the first unit, which raises cboEinheit_SelectedIndexChanged and so writes
    ''' that unit into the selected range.
    ''' </summary>
    Private Sub FillEinheit(Optional ByRef Phys As String = "")
        cboEinheit.Items.Clear()

        If Phys = "PRESSURE" Then
            cboEinheit.Items.Add("bar")
            cboEinheit.Items.Add("mbar")
            cboEinheit.Items.Add("hPa")
        Else
            cboEinheit.Items.Add("°C")
        End If
        cboEinheit.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Rebuilds the list view from the selected range's KorrTab, skipping unused slot 0, then sorts
    ''' it.
    ''' </summary>
    Private Sub FillKorrView()
        Const H_SPACE As Short = 12
        Dim sIndex As Short
        Dim bIndex As Short = cboBereich.SelectedIndex + 1
        Dim sValue As String

        lvKorr1.Items.Clear()
        'UPGRADE_WARNING: Die On Error GoTo-Anweisung wurde auf Fehlerbehandlungsroutinen innerhalb dieser Methode angewendet. Klicken Sie hier, wenn Sie weitere Informationen benötigen ...
        On Error GoTo L0
        ' When KorrTab is Nothing, UBound fails and On Error GoTo L0 jumps to the end, leaving the
        ' list empty and unsorted.
        For sIndex = 1 To UBound(Bereiche(bIndex).KorrTab)
            lvKorr1.Items().Add(CStr(sIndex))

            ' Five decimals, right-aligned to H_SPACE with the current culture's separator: 1.5
            ' becomes the 7-character "1.50000" with 5 leading spaces.
            sValue = Bereiche(bIndex).KorrTab(sIndex).Wert.ToString("0.00000")
            If lvKorr1.Items().Item(sIndex - 1).SubItems.Count > 1 Then
                lvKorr1.Items().Item(sIndex - 1).SubItems(1).Text = Space(H_SPACE - Len(sValue)) & sValue
            Else
                lvKorr1.Items().Item(sIndex - 1).SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, Space(H_SPACE - Len(sValue)) & sValue))
            End If

            sValue = Bereiche(bIndex).KorrTab(sIndex).Abweichung.ToString("0.00000")
            If lvKorr1.Items().Item(sIndex - 1).SubItems.Count > 2 Then
                lvKorr1.Items().Item(sIndex - 1).SubItems(2).Text = sValue
            Else
                lvKorr1.Items().Item(sIndex - 1).SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, sValue))
            End If

        Next sIndex

        SortKorrView()

L0:
    End Sub

    ''' <summary>
    ''' Bubble sort on the numeric value in column 1. Each pass swaps the value and deviation texts
    ''' of adjacent rows that are out of order, while column 0 keeps its numbers, so rows stay
    ''' numbered 1..n from the top. Passes repeat until one makes no swap: 3, 1, 2 becomes 1, 3, 2
    ''' then 1, 2, 3, and a second pass confirms it.
    ''' </summary>
    Private Sub SortKorrView()
        Dim sIndex As Short
        Dim SortOrderOK As Boolean
        Dim s_Renamed, k As String

        Do 
            
            SortOrderOK = True

            ' An empty or one-row list makes no comparison and ends after one pass.
            For sIndex = 0 To lvKorr1.Items.Count - 2
                If CDbl(lvKorr1.Items().Item(sIndex).SubItems(1).Text) > CDbl(lvKorr1.Items().Item(sIndex + 1).SubItems(1).Text) Then
                    s_Renamed = lvKorr1.Items().Item(sIndex).SubItems(1).Text
                    k = lvKorr1.Items().Item(sIndex).SubItems(2).Text
                    If lvKorr1.Items().Item(sIndex).SubItems.Count > 1 Then
                        lvKorr1.Items().Item(sIndex).SubItems(1).Text = lvKorr1.Items().Item(sIndex + 1).SubItems(1).Text
                    Else
                        lvKorr1.Items().Item(sIndex).SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, lvKorr1.Items().Item(sIndex + 1).SubItems(1).Text))
                    End If
                    If lvKorr1.Items().Item(sIndex).SubItems.Count > 2 Then
                        lvKorr1.Items().Item(sIndex).SubItems(2).Text = lvKorr1.Items().Item(sIndex + 1).SubItems(2).Text
                    Else
                        lvKorr1.Items().Item(sIndex).SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, lvKorr1.Items().Item(sIndex + 1).SubItems(2).Text))
                    End If

                    If lvKorr1.Items().Item(sIndex + 1).SubItems.Count > 1 Then
                        lvKorr1.Items().Item(sIndex + 1).SubItems(1).Text = s_Renamed
                    Else
                        lvKorr1.Items().Item(sIndex + 1).SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, s_Renamed))
                    End If
                    If lvKorr1.Items().Item(sIndex + 1).SubItems.Count > 2 Then
                        lvKorr1.Items().Item(sIndex + 1).SubItems(2).Text = k
                    Else
                        lvKorr1.Items().Item(sIndex + 1).SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, k))
                    End If
                    SortOrderOK = False
                End If
            Next sIndex
        Loop While Not (SortOrderOK)
    End Sub

    ''' <summary>
    ''' Also called by cmdDel_Click to update the buttons after a row is removed.
    ''' </summary>
    Private Sub lvKorr1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvKorr1.Click
        cmdChange.Enabled = lvKorr1.Items.Count > 0
        cmdDel.Enabled = lvKorr1.Items.Count > 0
    End Sub


    ''' <summary>
    ''' Shared by both boxes: stores the converted value into the selected range at once. A value
    ''' CSng cannot convert beeps and cancels validation, keeping focus in the box; a Cancel already
    ''' set by another handler stays set.
    ''' </summary>
    Private Sub txtVonBis_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBis.Validating, txtVon.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim bIndex As Short = cboBereich.SelectedIndex + 1

        'UPGRADE_WARNING: Die On Error GoTo-Anweisung wurde auf Fehlerbehandlungsroutinen innerhalb dieser Methode angewendet. Klicken Sie hier, wenn Sie weitere Informationen benötigen ...
        On Error Resume Next
        If eventSender Is txtVon Then Bereiche(bIndex).Von = CSng(txtVon.Text)
        If eventSender Is txtBis Then Bereiche(bIndex).Bis = CSng(txtBis.Text)

        If Err.Number > 0 Then
            Beep()
            Cancel = True
        End If

        eventArgs.Cancel = Cancel
    End Sub
    Private Sub SettingsChanged(sender As Object, e As System.EventArgs) _
            Handles tbFabrikNr.TextChanged, tbHersteller.TextChanged, _
            tbName.TextChanged, nudBaujahr.ValueChanged, tbCalCertNo.TextChanged, nudCalCycle.ValueChanged, _
            dtpLastCal.ValueChanged, dtpNextCal.ValueChanged
        Dim sIndex As Short
        Dim bIndex As Short
        Dim modified As Boolean = False
        Dim CfgLastCal As DateTime
    End Sub

    Private Sub InitControls()
        ' The result of MyHelper.InitThisForm decides double buffering.
        DoubleBuffered = MyHelper.InitThisForm(Me, False)
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        Dim RightToLeftEnabled As Boolean
        RightToLeftEnabled = True

        ' Hiding these two groups leaves only the correction range controls visible.
        gbAllgemein.Visible = False
        gpPruefAngaben.Visible = False


        UpdateLanguage()
    End Sub
    ''' <summary>
    ''' Texts come from FLanguageUtils by number, with the German text as fallback. Running this
    ''' again after Load resets Text and drops the device name that frmKofferConfig_Load appended.
    ''' </summary>
    Public Sub UpdateLanguage()
        gpKorrekturbereiche.Text = FLanguageUtils.GetItem(3906, "Korrekturbereiche", "")
        cmdDelBereich.Text = FLanguageUtils.GetItem(4173, "Bereich löschen", "")
        cmdNeuBereich.Text = FLanguageUtils.GetItem(4174, "Neuer Bereich", "")
        gbNormal.Text = FLanguageUtils.GetItem(1131, "Normal", "")

        Label3.Text = FLanguageUtils.GetItem(4175, "Einheit", "") & ":"
        Label1.Text = FLanguageUtils.GetItem(3908, "Von:", "")
        Label2.Text = FLanguageUtils.GetItem(3909, "Bis:", "")
        gbKorrTabelle.Text = FLanguageUtils.GetItem(3914, "Korrekturtabelle", "")
        cmdDel.Text = FLanguageUtils.GetItem(1821, "&Löschen", "")
        cmdChange.Text = "&" & FLanguageUtils.GetItem(3882, "Ändern", "")
        cmdAdd.Text = "&" & FLanguageUtils.GetItem(3917, "Hinzufügen", "")
        _lvKorr1_ColumnHeader_1.Text = FLanguageUtils.GetItem(3736, "Nr.", "")
        _lvKorr1_ColumnHeader_2.Text = FLanguageUtils.GetItem(1329, "Wert", "")
        _lvKorr1_ColumnHeader_3.Text = FLanguageUtils.GetItem(3920, "Abweichung", "")

        cmdOK.Text = "&OK"
        cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        Text = FLanguageUtils.GetItem(4253, "Einstellungen der Messgeräte", "")

    End Sub

End Class
