''' <summary>
''' A modal dialog that lets the user pick a device by factory number from the distinct devices
''' found in the readings table, and hands the choice back through selectedDevice with DialogResult
''' OK. The constructor builds the list columns and the sorter, and the Load event then fills the
''' rows from the database. Clicking a column header re-sorts the list through the shared
''' ListViewColumnSort instance. Typing in the search box filters the rows against _pItemsBackup,
''' which keeps every row seen so far, so rows hidden by one search come back when the text changes.
''' </summary>
Friend Class frmDevSelect
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the first-column text of the chosen row; it is set only on the OK path, so callers
    ''' should read it only after DialogResult OK.
    ''' </summary>
    Public selectedDevice As String
    Private _colsort As ListViewColumnSort 'instance of column sort class
    ''' <summary>
    ''' Filled lazily on the first search keystroke, because the rows are loaded on Load and not
    ''' here; rows removed from the view stay here so a later search can restore them.
    ''' </summary>
    Private _pItemsBackup As New List(Of ListViewItem)

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Must follow InitializeComponent, because it sets properties on controls that only exist
        ' after that call.
        InitControls()
    End Sub

    Private Sub frmDevSelect_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        FillDeviceNames()
    End Sub


    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelect.Click
        ' With no focused row the dialog stays open and the button is disabled instead of
        ' returning an empty selection.
        If lsvDevice.FocusedItem Is Nothing Then
            cmdSelect.Enabled = False
            Exit Sub
        End If
        ' Text of an item is its column 0 value, so the result is the factory number.
        selectedDevice = lsvDevice.FocusedItem.Text
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub lsvDevice_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        cmdSelect.Enabled = lsvDevice.FocusedItem.Selected
    End Sub

    Private Sub lsvDevice_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' The handler is hooked to both DoubleClick and MouseDoubleClick, so one double click can
        ' arrive twice; once the first call has set OK, the second returns here.
        If DialogResult = Windows.Forms.DialogResult.OK Then Exit Sub
        cmdSelect_Click(cmdSelect, New EventArgs)
    End Sub

    Private Sub InitListView()
        _colsort = New ListViewColumnSort()

        'set more properties
        With lsvDevice
            .FullRowSelect = True
            .CheckBoxes = False
            .MultiSelect = False
            .HideSelection = False
            .View = System.Windows.Forms.View.Details
            .AllowColumnReorder = False
            'add some columns
            InitColumnHeader()

            .Items.Clear()

            ' The sorter has to be attached before Sort is called, otherwise the default text sort
            ' is used instead of _colsort.
            .ListViewItemSorter = _colsort

            ' Starts on the factory number column in ascending order, matching the first header.
            _colsort.SortColumn = 0
            _colsort.Order = System.Windows.Forms.SortOrder.Ascending
            .Sorting = _colsort.Order
            .Sort()
            ListViewColumnSort.ShowSortDirection(lsvDevice, _colsort.SortColumn)

            AddHandler .Click, AddressOf lsvDevice_Click

            AddHandler .DoubleClick, AddressOf lsvDevice_DoubleClick

            AddHandler .ColumnClick, AddressOf ListColumnClick
            AddHandler .MouseDoubleClick, AddressOf lsvDevice_DoubleClick
        End With
    End Sub

    Private Sub InitColumnHeader()
        With lsvDevice.Columns
            .Clear()
            Dim intRow As Short
            ' Columns 0 to 2 match the subitem indices that FillDeviceNames fills: factory number,
            ' customer, measuring place.
            For intRow = 0 To 2
                Dim oCol As New ColumnHeader
                oCol.Name = "_col_" & intRow.ToString
                oCol.TextAlign = HorizontalAlignment.Left
                Select Case intRow
                    Case 0
                        oCol.Text = FLanguageUtils.GetItem(1433, "Fabriknummer", "")
                        oCol.Width = 120
                        oCol.TextAlign = HorizontalAlignment.Left
                    Case 1
                        oCol.Text = FLanguageUtils.GetItem(1310, "Kunde", "")
                        oCol.Width = 160
                        oCol.TextAlign = HorizontalAlignment.Left
                    Case 2
                        oCol.Text = FLanguageUtils.GetItem(1670, "Messstelle", "")
                        oCol.Width = 180
                        oCol.TextAlign = HorizontalAlignment.Left
                End Select
                .Add(oCol)
            Next intRow
        End With
    End Sub

    Private Sub ListColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs)

        If _colsort Is Nothing Then Exit Sub
        ' Example: sorted on column 0 ascending, a click on column 1 gives column 1 ascending, and
        ' a second click on column 1 gives descending.
        If e.Column = _colsort.SortColumn Then
            ' Reverse the current sort direction for this column.
            If (_colsort.Order = System.Windows.Forms.SortOrder.Ascending) Then
                _colsort.Order = System.Windows.Forms.SortOrder.Descending
            Else
                _colsort.Order = System.Windows.Forms.SortOrder.Ascending
            End If
        Else
            ' Sort the new column in ascending order.
            _colsort.SortColumn = e.Column
            _colsort.Order = System.Windows.Forms.SortOrder.Ascending
        End If

        ' Sorting is kept in step with the sorter's order so both describe the same direction.
        lsvDevice.Sorting = _colsort.Order
        lsvDevice.Sort()

        ListViewColumnSort.ShowSortDirection(lsvDevice, _colsort.SortColumn)

    End Sub


    Private Sub SearchListItems(ByVal sender As Object, ByVal e As EventArgs) Handles tbSearch.TextChanged
        Dim strSearch As String

        strSearch = tbSearch.Text
        With lsvDevice
            .BeginUpdate()

            Try
                For Each item As ListViewItem In .Items
                    ' Contains keeps the backup free of duplicates when the same rows are still in
                    ' the view on each keystroke.
                    If Not _pItemsBackup.Contains(item) Then _pItemsBackup.Add(item)
                Next

                .Items.Clear()
                For Each oItem As ListViewItem In _pItemsBackup
                    If String.IsNullOrEmpty(strSearch) Then
                        .Items.Add(oItem)
                    Else
                        For Each subItm As ListViewItem.ListViewSubItem In oItem.SubItems
                            ' String.Contains is case-sensitive, so "ab" does not match "AB"; the
                            ' factory number is subitem 0, so every column is searched.
                            If subItm.Text.Contains(strSearch) Then
                                .Items.Add(oItem)
                                Exit For
                            End If
                        Next
                    End If
                Next

            Finally
                .EndUpdate()
            End Try

        End With
    End Sub

    Private Sub FillDeviceNames()
        Dim _DB As New clsData

        Try
            lsvDevice.Refresh()
            lsvDevice.Items.Clear()

            ' DISTINCT applies to the whole triple, so one factory number shows on several rows if
            ' it has readings with different customers or measuring places.
            Dim sSql As String = String.Format("SELECT DISTINCT {0}, {1}, {2} FROM {3}", "FACTORYNUMBER", "CUSTOMERCODE", "MEASUREPLACE", "Auslesungen")
            Dim oRs As DAO.Recordset
            Dim hasDemoDevices = False

            oRs = _DB.gdbData.OpenRecordset(sSql, DAO.RecordsetTypeEnum.dbOpenSnapshot)

            ' On an empty recordset MoveFirst would raise a DAO error, so it runs only when there are
            ' rows. Other errors are shown by the outer Catch, and the list stays empty.
            If Not oRs.EOF Then oRs.MoveFirst()
            Do While Not oRs.EOF
                Try
                    Dim dbVal = oRs.Fields("FACTORYNUMBER").Value

                    ' DBNull values are shown as empty strings in every column.
                    Dim item As ListViewItem = lsvDevice.Items.Add(If(Not IsDBNull(dbVal), dbVal.ToString, ""))

                    dbVal = oRs.Fields("CUSTOMERCODE").Value
                    ' A new item has one subitem, its own text, so the Insert branch normally runs
                    ' here; Count becomes 2, and the next block inserts at 2.
                    If item.SubItems.Count > 1 Then
                        item.SubItems(1).Text = If(Not IsDBNull(dbVal), dbVal.ToString, "")
                    Else
                        item.SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, If(Not IsDBNull(dbVal), dbVal.ToString, "")))
                    End If

                    dbVal = oRs.Fields("MEASUREPLACE").Value
                    If item.SubItems.Count > 2 Then
                        item.SubItems(2).Text = If(Not IsDBNull(dbVal), dbVal.ToString, "")
                    Else
                        item.SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, If(Not IsDBNull(dbVal), dbVal.ToString, "")))
                    End If

                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

                oRs.MoveNext()
            Loop

            ' Puts focus in the search box so the user can start typing at once.
            tbSearch.Select()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The database is closed whether loading worked or not.
            _DB.CloseDB()
        End Try
    End Sub

    Private Sub InitControls()

        ' DoubleBuffered takes the value returned by MyHelper.InitThisForm.
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = FormStartPosition.CenterParent
        ' Runs before InitListView, which sets its own column texts in InitColumnHeader.
        UpdateLanguage()

        InitListView()
    End Sub

    ''' <summary>
    ''' Public so the captions can be refreshed again from outside after the form is built.
    ''' </summary>
    Public Sub UpdateLanguage()

        Me.cmdSelect.Text = "&OK"
        ' The leading ampersand makes the first letter an Alt access key.
        Me.cmdCancel.Text = "&" & FLanguageUtils.GetItem(1345, "Abbruch", "")
        Me.Text = FLanguageUtils.GetItem(4152, "Messgerät auswählen", "")
        Me.lSearch.Text = FLanguageUtils.GetItem(866, "Suchen", "") + ":"
    End Sub

End Class
