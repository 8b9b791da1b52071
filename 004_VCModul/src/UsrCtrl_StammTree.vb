''' <summary>
''' Shows master data as a tree under three fixed root nodes for sites, operators and test
''' equipment, with each site's devices, sub-devices and inspections nested below it. ReloadTreeView
''' drives a rebuild: it records the current selection, empties the roots, refills them from the
''' database helpers and then selects the same item again. GetSelectedItemDetails fills the
''' selection fields before each reload and on each AfterSelect, and SelectItemFromDetails reads
''' them back. Item nodes carry their StammBase object in Tag, which reselection and nesting rely
''' on.
''' </summary>
Public Class UsrCtrl_StammTree

    Private _db As clsADOData = Nothing
    Private _bOnlyActiveItems As Boolean = True
    ''' <summary>
    ''' Holds the three root nodes, indices 0 to 2. They are created once and reused, so a reload
    ''' replaces only their children and a selected root keeps its identity.
    ''' </summary>
    Private _pMainNodes(2) As TreeNode

    Public FCBSelectedItemChanged As VBCallBacks.CB_Boolean = Nothing   'Eingabefelder anzeigen

    ''' <summary>
    ''' Level of the remembered node: -1 when nothing is selected, 0 for a root, which is restored
    ''' by reference rather than by id.
    ''' </summary>
    Private _iSelLvl As Integer = -1
    Private _iSelId As Integer = -1
    Private _pSelected As TreeNode = Nothing
    Private _pSelType As Type = Nothing
    Private _pSelStammItem As StammBase = Nothing

    Public Sub New()
        InitializeComponent()
    End Sub

    Friend Sub ReloadTreeView(ByVal pDB As clsADOData, ByVal bOnlyActive As Boolean)

        ' A Nothing database keeps the one from an earlier call. If none was ever given, the roots
        ' stay empty after the reload.
        If IsNothing(pDB) = False Then _db = pDB
        _bOnlyActiveItems = bOnlyActive

        'aktuell selektieren Eintrag holen
        GetSelectedItemDetails()


        'Hauptnodes anlegen, falls noch nicht da
        '- bereits vorhandene Items aber clearen
        GetMainNodes()


        ' The selection was captured before GetMainNodes cleared the children, because that clear
        ' discards the selected node.
        If IsNothing(_db) = False Then
            Dim pAnlagen As List(Of StammBase) = DBUtils_Stammdaten.LoadAnlagen(_db, _bOnlyActiveItems, -1, Nothing)
            LoadSubNodes(_pMainNodes(0), pAnlagen)
            For Each oNode As TreeNode In _pMainNodes(0).Nodes
                LoadSiteItems(oNode)
            Next

            LoadSubNodes(_pMainNodes(1), DBUtils_Stammdaten.LoadBetreiber(_db, _bOnlyActiveItems, Nothing))
            For Each oNode As TreeNode In _pMainNodes(1).Nodes
                Dim pBeitrag As Stamm_Betreiber = CType(oNode.Tag, Stamm_Betreiber)
                If IsNothing(pBeitrag) Then Continue For

                ' Each site whose FID_Operator equals the operator's FID gets a second node with
                ' its own devices. For example, a site with FID_Operator 7 appears under the sites
                ' root and again under operator 7.
                For Each oAnlage As Stamm_Anlage In pAnlagen
                    If oAnlage.FID_Operator <> pBeitrag.FID Then Continue For

                    Dim pAnlageNode As TreeNode = oNode.Nodes.Add(oAnlage.GetDisplayTxt)
                    pAnlageNode.Tag = oAnlage
                    LoadSiteItems(pAnlageNode)
                Next
            Next


            LoadSubNodes(_pMainNodes(2), Pruefmittel_Utils.LoadPruemittel())
        End If

        'Selektierte Itemns wieder selektieren
        SelectItemFromDetails()
    End Sub

    ''' <summary>
    ''' Creates a root only when its slot is empty, but clears the children of all three on every
    ''' call.
    ''' </summary>
    Private Sub GetMainNodes()
        For i As Integer = 0 To (_pMainNodes.Length - 1)
            Select Case i
                Case 0
                    If IsNothing(_pMainNodes(i)) Then _pMainNodes(i) = FTree.Nodes.Add("Anlagen")

                Case 1
                    If IsNothing(_pMainNodes(i)) Then _pMainNodes(i) = FTree.Nodes.Add("Betreiber")

                Case 2
                    If IsNothing(_pMainNodes(i)) Then _pMainNodes(i) = FTree.Nodes.Add("Prüfmittel")

            End Select
            _pMainNodes(i).Nodes.Clear()
        Next
    End Sub

    ''' <summary>
    ''' A Nothing parent or list adds nothing.
    ''' </summary>
    Private Sub LoadSubNodes(ByVal pParentNode As TreeNode, ByVal pItems As List(Of StammBase))
        If IsNothing(pParentNode) Then Exit Sub
        If IsNothing(pItems) Then Exit Sub

        Dim pNotes As TreeNode

        For Each oItem As StammBase In pItems
            pNotes = pParentNode.Nodes.Add(oItem.GetDisplayTxt)
            pNotes.Tag = oItem
        Next
    End Sub

    Private Sub LoadSiteItems(ByVal pSiteNode As TreeNode)
        If IsNothing(pSiteNode) Then Exit Sub
        pSiteNode.Nodes.Clear()

        Dim pAnlage As Stamm_Anlage = CType(pSiteNode.Tag, Stamm_Anlage)
        If IsNothing(pAnlage) Then Exit Sub

        LoadSubNodes(pSiteNode, DBUtils_Stammdaten.LoadGeraete(_db, _bOnlyActiveItems, pAnlage.FID, Nothing))
        ' The device nodes are copied first because UpdateChildNode moves nodes out of
        ' pSiteNode.Nodes while they would otherwise be enumerated. Moved nodes stay in the copy
        ' and are still processed.
        Dim pGeraeteNodes As New List(Of TreeNode)
        Dim pGeraet As Stamm_Geraet

        For Each oNode As TreeNode In pSiteNode.Nodes
            pGeraeteNodes.Add(oNode)
        Next

        For Each oNode As TreeNode In pGeraeteNodes
            pGeraet = oNode.Tag
            If IsNothing(pGeraet) Then Continue For

            ' Sub-devices are moved under their parent device: the top-level node is removed and
            ' added again under the parent device node.
            For Each iId As Integer In pGeraet.FSubIDs
                UpdateChildNode(pGeraeteNodes, oNode, iId)
            Next

            ' Inspections are matched by the device's FFabrikNr, not its FID.
            Dim pPruefungen As List(Of StammBase) = DBUtils_Pruefung.LoadPruefungen(_db, _bOnlyActiveItems, pGeraet.FFabrikNr)
            ' The group node has no Tag and is added only when at least one inspection exists.
            If pPruefungen.Count > 0 Then LoadSubNodes(oNode.Nodes.Add("Prüfungen"), pPruefungen)

        Next

    End Sub

    ''' <summary>
    ''' Moves the first listed node whose item FID equals iId under pParent, detaching it first. Ids
    ''' below 1 and unmatched ids change nothing.
    ''' </summary>
    Private Sub UpdateChildNode(ByVal pNodes As List(Of TreeNode), ByVal pParent As TreeNode, ByVal iId As Integer)
        If IsNothing(pNodes) Then Exit Sub
        If IsNothing(pParent) Then Return
        If iId < 1 Then Return

        For Each oChild As TreeNode In pNodes
            If IsNothing(oChild.Tag) Then Continue For

            Dim pItem As StammBase = CType(oChild.Tag, StammBase)
            If pItem.FID <> iId Then Continue For

            oChild.Remove()
            pParent.Nodes.Add(oChild)
            Return
        Next
    End Sub

    Public Property FType As Type
        Get
            Return _pSelType
        End Get
        Set(value As Type)
            _pSelType = value
        End Set
    End Property


    Public Property FSelectedItem As StammBase
        Get
            Return _pSelStammItem
        End Get
        Set(value As StammBase)
            _pSelStammItem = value
            ' Only clearing touches the tree. A non-Nothing value is stored without selecting a
            ' node.
            If value Is Nothing Then FTree.SelectedNode = Nothing
        End Set
    End Property


    ''' <summary>
    ''' A tagless node below the roots, such as a "Prüfungen" group, is recorded as its parent. All
    ''' fields are reset first, so a root keeps only its level.
    ''' </summary>
    Private Sub GetSelectedItemDetails()
        If IsNothing(FTree.SelectedNode) = False AndAlso FTree.SelectedNode.Level > 0 AndAlso IsNothing(FTree.SelectedNode.Tag) Then
            _pSelected = FTree.SelectedNode.Parent
        Else
            _pSelected = FTree.SelectedNode
        End If

        _iSelLvl = -1
        _iSelId = -1
        _pSelType = Nothing
        _pSelStammItem = Nothing

        If IsNothing(_pSelected) = False Then
            _iSelLvl = _pSelected.Level
            If _iSelLvl > 0 Then
                _pSelStammItem = CType(_pSelected.Tag, StammBase)
                If IsNothing(_pSelStammItem) = False Then
                    _pSelType = _pSelected.Tag.GetType
                    _iSelId = _pSelStammItem.FID
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' An item is found by a depth-first search for the first node with the same FID and exactly
    ''' the same runtime type. A site shown under both roots is therefore reselected in the sites
    ''' branch, which is searched first. Without a match, the selection is cleared.
    ''' </summary>
    Private Sub SelectItemFromDetails()
        If _iSelLvl = 0 Then
            FTree.SelectedNode = _pSelected
            Exit Sub
        ElseIf _iSelId > 0 AndAlso IsNothing(_pSelType) = False Then
            For Each oNode As TreeNode In GetNodeList()
                Dim pItem As StammBase = CType(oNode.Tag, StammBase)
                If IsNothing(pItem) Then Continue For

                If pItem.FID <> _iSelId Then Continue For
                If pItem.GetType IsNot _pSelType Then Continue For

                FTree.SelectedNode = oNode
                Exit Sub
            Next
        End If

        FTree.SelectedNode = Nothing
    End Sub

    Private Sub SelectedNodeChanged(sender As Object, e As TreeViewEventArgs) Handles FTree.AfterSelect
        GetSelectedItemDetails()
        If IsNothing(FCBSelectedItemChanged) = False Then FCBSelectedItemChanged.Invoke(True)
    End Sub

    ''' <summary>
    ''' Lists every node depth-first, each node before its children and the roots in their order.
    ''' </summary>
    Private Function GetNodeList() As List(Of TreeNode)
        Dim pNodes As New List(Of TreeNode)

        For Each oNode As TreeNode In FTree.Nodes
            AddToNodeList(oNode, pNodes)
        Next

        Return pNodes
    End Function

    Private Sub AddToNodeList(ByVal pThisNode As TreeNode, ByVal pNodeList As List(Of TreeNode))
        If IsNothing(pThisNode) Then Exit Sub
        If IsNothing(pNodeList) Then Exit Sub

        pNodeList.Add(pThisNode)
        For Each oNode As TreeNode In pThisNode.Nodes
            AddToNodeList(oNode, pNodeList)
        Next
    End Sub

End Class
