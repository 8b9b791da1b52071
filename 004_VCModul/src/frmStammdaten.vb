' Provides a master-data window in which a tree control lists records loaded from ADODatenDB, and
' selecting a node shows one matching editor user control filled with that record. Five editors
' are created once in LoadUserCtrl and kept in _pControls, and all the handlers share their slot
' numbers. Slot 0 is for Stamm_Anlage, 1 for Stamm_Betreiber, 2 for Stamm_Geraet, 3 for
' Stamm_Pruefmittel and 4 for Stamm_Pruefung. The Save, New and Delete actions work on the editor
' that is visible or the node that is selected, and a successful save or delete reloads the tree.
' Each editor reports whether saving is possible through the CanSaveChanges callback, which
' enables or disables the Save button.
Imports System.Windows.Forms
Imports VBCallBacks
Imports VCModul.TabellenTypen
Imports VCModul.basPrfConst
Imports VCModul.basConstants

Public Class frmStammdaten
    ''' <summary>
    ''' Set once in InitControls from the ini file and passed both to the tree reload and to every
    ''' editor, so all of them filter the same way.
    ''' </summary>
    Private _bOnlyActiveItems As Boolean = True
    ''' <summary>
    ''' Five slots, indices 0 to 4; a slot index is the key used by SelectedItemChanged,
    ''' LoadUserCtrl, SaveChanges, HideAllControls and AddNewItem alike.
    ''' </summary>
    Private _pControls(4) As UsrCtrlBase

    Public Sub New()
        InitializeComponent()
        ' Must follow InitializeComponent because InitControls uses the designer-created controls
        ' (tree, panel, buttons).
        InitControls()
    End Sub
    ''' <summary>
    ''' Fenster anzeigen
    ''' </summary>
    ''' <param name="frmParent"></param>
    Friend Sub ShowThis(ByVal frmParent As Form)
        ' With a parent the window opens as an MDI child, and the parent is turned into an MDI
        ' container first; without one it opens as a normal top-level window.
        If frmParent IsNot Nothing Then
            frmParent.IsMdiContainer = True
            Me.MdiParent = frmParent
        End If
        Me.Show()
    End Sub
    Private Sub CloseThis()
        Passed = False
        Me.Close()
    End Sub
    Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = True

        ' The default "0" means a missing key also counts as "0", so only active items are shown
        ' unless ShowDeletedItems holds another value.
        _bOnlyActiveItems = (IniFileUtils.ReadConfigString(GetVCIniFile, "MasterData", "ShowDeletedItems", "0", True) = "0")
        ' The callback is hooked up before the tree is loaded, so selection changes on the tree
        ' reach this form from then on.
        _ctrlStammTree.FCBSelectedItemChanged = AddressOf SelectedItemChanged

        UpdateLanguage()

        ' User-Control laden
        Call LoadUserCtrl()
        ' Daten aus der Datenbank laden
        Call LoadDBData()

        AddHandler btnCancel.Click, Sub() CloseThis()
    End Sub

    Public Sub UpdateLanguage()
        Me.Text = FLanguageUtils.GetItem(9101, "Stammdatenverwaltung", "")
        ' The leading "&" makes the first letter an Alt-key mnemonic; only Save and Delete get
        ' one.
        btnSave.Text = "&" & FLanguageUtils.GetItem(1966, "Speichern", "")
        btnCancel.Text = FLanguageUtils.GetItem(7669, "Schließen", "")
        btnDelete.Text = "&" & FLanguageUtils.GetItem(3915, "Löschen", "")
        btnNew.Text = FLanguageUtils.GetItem(4154, "Neu", "")
    End Sub

    ''' <summary>
    ''' Zurufen, wenn in den Stammdaten ein anderer Eintrag ausgewählt wurde. Erst mal die
    ''' User-Controls ausblenden -> Immer alle ausblenden
    ''' </summary>
    ''' <param name="bVal"></param>
    Private Sub SelectedItemChanged(ByVal bVal As Boolean)
        ' A False argument does nothing at all, so the editors keep their current state.
        If bVal Then
            ' Stays -1 when nothing is selected or the type matches no case, and then the loop
            ' below hides every editor.
            Dim iCtrl As Integer = -1

            If IsNothing(_ctrlStammTree.FSelectedItem) Then
                CanSaveChanges(False)
                btnDelete.Enabled = False
            Else
                btnDelete.Enabled = True

                ' Select Case on Type values matches the exact runtime type only; for example, a
                ' Stamm_Geraet node gives iCtrl = 2.
                Select Case _ctrlStammTree.FType
                    Case GetType(Stamm_Anlage)
                        iCtrl = 0 ' UsrCTRL_Anlage verwenden
                    Case GetType(Stamm_Betreiber)
                        iCtrl = 1 ' UsrCTRL_Betreiber verwenden
                    Case GetType(Stamm_Geraet)
                        iCtrl = 2 ' UsrCTRL_Device verwenden
                    Case GetType(Stamm_Pruefmittel)
                        iCtrl = 3 ' UsrCTRL_Normale verwenden
                    Case GetType(Stamm_Pruefung)
                        iCtrl = 4
                End Select
            End If

            ' Layout is suspended while editors are swapped, and the Finally block resumes it even
            ' if LoadData throws.
            pnlClient.SuspendLayout()
            Try
                For i As Integer = 0 To _pControls.Length - 1
                    Dim ctrl As UsrCtrlBase = _pControls(i)
                    If IsNothing(ctrl) Then
                        ' Noch nicht in der Liste
                    Else
                        ' Setting every slot's visibility leaves at most one editor shown.
                        ctrl.Visible = (i = iCtrl)

                        ' Daten aktualisieren, wenn sichtbar
                        If ctrl.Visible Then
                            ctrl.LoadData(_ctrlStammTree.FSelectedItem)
                            ctrl.SetFocus()

                            ' The test-equipment editor is still shown and loaded, but it is
                            ' editable only when CheckPassword succeeds; the check runs again on
                            ' every selection.
                            If iCtrl = 3 Then
                                ctrl.Enabled = CheckPassword()
                            End If
                        End If
                    End If
                Next
            Finally
                pnlClient.ResumeLayout()
            End Try
        End If
    End Sub
    Private Sub LoadDBData()
        _ctrlStammTree.ReloadTreeView(ADODatenDB, _bOnlyActiveItems)
    End Sub

    ''' <summary>
    ''' Die Werte aus dem jeweiligen Usercontrol speichern
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub SaveChanges(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Only the first visible editor is saved, and the loop stops there whether or not the save
        ' succeeded; the tree is reloaded only when SaveChanges returns True.
        For i As Integer = 0 To _pControls.Length - 1
            Dim ctrl As UsrCtrlBase = _pControls(i)
            If IsNothing(ctrl) Then
            Else
                If ctrl.Visible Then
                    If ctrl.SaveChanges Then
                        LoadDBData()
                    End If
                    Exit For
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Neuen Eintrag hinzufügen (entweder über den Button)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub AddItem(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' The editors are hidden before the choice dialog, so a cancel leaves the client panel
        ' empty.
        Call HideAllControls()
        Dim iVal As Integer = -1

        Dim frmDlg As New frmSelectionDlg
        ' The list order matches slots 0 to 3, so FIndex is used directly as the slot index; slot
        ' 4 is never offered here.
        If frmDlg.ShowThis("Neuer Eintrag",
                           New List(Of String) From {
                           "Anlage",
                           "Betreiber",
                           "Gerät",
                           "Prüfmittel"
                           }) = Windows.Forms.DialogResult.OK Then
            iVal = frmDlg.FIndex
        End If
        frmDlg.Dispose()

        ' The returned editor is not used; a cancel leaves iVal at -1, and AddNewItem then shows
        ' nothing.
        Dim pCtrl As UsrCtrlBase = AddNewItem(iVal)
    End Sub

    ''' <summary>
    ''' Das ausgewählte Element löschen
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub DeleteItem(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click, miDelItem.Click
        Dim bOK As Boolean = False
        Dim pObj As Object = _ctrlStammTree.FSelectedItem

        If IsNothing(pObj) Then
            Exit Sub
        End If

        ' Each record type maps to its own table and key column; test equipment is deleted through
        ' Pruefmittel_Utils instead. An unmatched type leaves bOK False, so nothing is refreshed.
        Select Case pObj.GetType
            Case GetType(Stamm_Betreiber)
                bOK = DBUtils.DeleteItem(ADODatenDB, "Betreiber", DirectCast(pObj, Stamm_Betreiber).FID, "id_betreiber")
            Case GetType(Stamm_Anlage)
                bOK = DBUtils.DeleteItem(ADODatenDB, "Anlagen", DirectCast(pObj, Stamm_Anlage).FID, "id_anlage")
            Case GetType(Stamm_Geraet)
                bOK = DBUtils.DeleteItem(ADODatenDB, "Geraete", DirectCast(pObj, Stamm_Geraet).FID, "id_device")
            Case GetType(Stamm_Pruefung)
                bOK = DBUtils.DeleteItem(ADODatenDB, "Pruefungen", DirectCast(pObj, Stamm_Pruefung).FID, "id_pruefung")
            Case GetType(Stamm_Pruefmittel)
                bOK = Pruefmittel_Utils.DeletePruefmittel(DirectCast(pObj, Stamm_Pruefmittel))
        End Select

        If bOK Then
            ' The selection is cleared before the reload, so the following
            ' SelectedItemChanged(True) hides all editors and disables Save and Delete.
            _ctrlStammTree.FSelectedItem = Nothing
            Call LoadDBData()
            Call SelectedItemChanged(True)
        End If
    End Sub
    ''' <summary>
    ''' UserControls einmal laden und später immer wieder verwenden
    ''' </summary>
    Private Sub LoadUserCtrl()
        ' Only empty slots are filled, so calling this again creates no duplicate editors.
        pnlClient.SuspendLayout()
        Try
            For i As Integer = 0 To _pControls.Length - 1
                Dim ctrl As UsrCtrlBase = _pControls(i)
                If IsNothing(ctrl) Then
                    If (i = 0) Then
                        ctrl = New UsrCTRL_Anlage()
                    Else
                        If (i = 1) Then
                            ctrl = New UsrCtrl_Betreiber
                        Else
                            If (i = 2) Then
                                ctrl = New UsrCtrl_Geraet
                            Else
                                If (i = 3) Then
                                    ctrl = New UsrCtrl_Normale
                                Else
                                    If (i = 4) Then
                                        ctrl = New UsrCTRL_Pruefung()
                                    End If
                                End If
                            End If
                        End If
                    End If

                    _pControls(i) = ctrl
                    ' GeräteUserCTRL (i = 2) ausnehmen:
                    If (i = 2) Then
                        ctrl.Dock = DockStyle.Fill
                        ctrl.AutoSize = False
                        pnlClient.AutoScroll = False
                    Else
                        ctrl.Dock = DockStyle.Top
                        ctrl.AutoSize = True
                        pnlClient.AutoScroll = True
                    End If
                    pnlClient.Controls.Add(ctrl)
                    ' Every editor gets the save-state callback, the database and the filter flag,
                    ' and stays hidden until a selection or a new item shows it.
                    ctrl.FCBCanSave = AddressOf CanSaveChanges
                    ctrl.FDB = ADODatenDB
                    ctrl.FShowOnlyActiveItems = _bOnlyActiveItems
                    ctrl.Visible = False
                End If
            Next
        Finally
            pnlClient.ResumeLayout()
        End Try
    End Sub

    Private Sub CanSaveChanges(ByVal bState As Boolean)
        btnSave.Enabled = bState
        ' DoEvents processes pending window messages so the changed button state is painted at
        ' once.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Wenn das ContextMenue geöffnet wird, werden die Items enabled bzw. disabled, je nach Eintrag
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cmTreeView_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmTreeView.Opening
        Dim pObj As Object = _ctrlStammTree.FSelectedItem

        miAddBetreiber.Enabled = True
        miAddAnlage.Enabled = True
        ' A device can only be added under a selected Stamm_Anlage or next to a selected
        ' Stamm_Geraet, because AddNewItem takes the new device's site from that record.
        miAddDevice.Enabled = Not IsNothing(pObj) AndAlso (pObj.GetType Is GetType(Stamm_Anlage) OrElse pObj.GetType Is GetType(Stamm_Geraet))
        miAddNormale.Enabled = True
        ' Delete is offered for any selected record except a Stamm_Pruefung.
        miDelItem.Enabled = Not IsNothing(pObj) AndAlso pObj.GetType IsNot GetType(Stamm_Pruefung)
    End Sub

    ''' <summary>
    ''' Neues Item hinzufügen
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub AddNewItem(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAddBetreiber.Click, miAddAnlage.Click, miAddDevice.Click, miAddNormale.Click
        Call HideAllControls()
        Dim iVal As Integer = -1

        ' Maps each menu item to the same slot numbers the dialog in AddItem uses (0 for Anlage, 1
        ' for Betreiber, 2 for device, 3 for Normale).
        If sender Is miAddBetreiber Then
            iVal = 1
        Else
            If sender Is miAddAnlage Then
                iVal = 0
            Else
                If sender Is miAddDevice Then
                    iVal = 2
                Else
                    If sender Is miAddNormale Then
                        iVal = 3
                    End If
                End If
            End If
        End If

        ' Called with an Integer, so this resolves to the AddNewItem function below rather than to
        ' this handler.
        Dim pCtrl As UsrCtrlBase = AddNewItem(iVal)
    End Sub

    Private Sub HideAllControls()
        Dim pCtrl As UsrCtrlBase = Nothing
        For i As Integer = 0 To _pControls.Length - 1
            pCtrl = _pControls(i)
            If IsNothing(pCtrl) Then
            Else
                If pCtrl.Visible Then
                    pCtrl.Visible = False
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds a blank record for the given slot, prefills its parent link from the current tree
    ''' selection, and then shows the slot's editor loaded with that record. An index of -1 returns
    ''' Nothing.
    ''' </summary>
    Private Function AddNewItem(ByVal iIndex As Integer) As UsrCtrlBase
        Dim pCtrl As UsrCtrlBase = Nothing
        Dim pVal As StammBase = Nothing
        Dim pObj As Object = _ctrlStammTree.FSelectedItem

        If iIndex > -1 Then
            pCtrl = _pControls(iIndex)
            ' UsrCTRL_Anlage vorbereiten
            If iIndex = 0 Then
                Dim pAnlage As New Stamm_Anlage()
                If IsNothing(pCtrl) Then
                Else
                    ' The editor is loaded here before FID_Operator is set, and loaded again at
                    ' the end, so it finally sees the prefilled value.
                    pCtrl.LoadData(pAnlage)
                End If

                ' For example, with a Stamm_Betreiber of FID 7 selected, the new Stamm_Anlage gets
                ' FID_Operator = 7; with a Stamm_Anlage selected, it copies that record's
                ' FID_Operator, making the new site a sibling.
                If Not IsNothing(pObj) AndAlso pObj.GetType Is GetType(Stamm_Betreiber) Then
                    pAnlage.FID_Operator = DirectCast(pObj, Stamm_Betreiber).FID
                Else
                    If Not IsNothing(pObj) AndAlso pObj.GetType Is GetType(Stamm_Anlage) Then
                        pAnlage.FID_Operator = DirectCast(pObj, Stamm_Anlage).FID_Operator
                    End If
                End If

                pVal = pAnlage
            Else
                If iIndex = 1 Then
                    Dim pBetreiber As New Stamm_Betreiber()
                    If IsNothing(pCtrl) Then
                    Else
                        pCtrl.LoadData(pBetreiber)
                    End If

                    pVal = pBetreiber
                Else
                    If iIndex = 2 Then
                        Dim pGeraet As New Stamm_Geraet()
                        If IsNothing(pCtrl) Then
                        Else
                            pCtrl.LoadData(pGeraet)
                        End If
                        ' The new device gets the selected site's FID, or the FSiteID of a
                        ' selected device, so it lands under the same site.
                        If Not IsNothing(pObj) AndAlso pObj.GetType Is GetType(Stamm_Anlage) Then
                            pGeraet.FSiteID = DirectCast(pObj, Stamm_Anlage).FID
                        Else
                            If Not IsNothing(pObj) AndAlso pObj.GetType Is GetType(Stamm_Geraet) Then
                                pGeraet.FSiteID = DirectCast(pObj, Stamm_Geraet).FSiteID
                            End If
                        End If
                        pVal = pGeraet
                    Else
                        If iIndex = 3 Then
                            ' New test equipment needs a passed CheckPassword; on failure pCtrl
                            ' becomes Nothing, so no editor is shown and Nothing is returned.
                            If CheckPassword() Then
                                Dim pPruefmittel As Stamm_Pruefmittel = Pruefmittel_Utils.AddNewPruefmittel()
                                If IsNothing(pCtrl) Then
                                Else
                                    pCtrl.LoadData(pPruefmittel)
                                End If

                                pVal = pPruefmittel
                            Else
                                pCtrl = Nothing
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' The editor is made visible first, then loaded with the new record and focused.
        If Not IsNothing(pCtrl) Then
            pCtrl.Visible = True
            pCtrl.LoadData(pVal)
            pCtrl.SetFocus()
        End If

        Return pCtrl
    End Function

End Class
