Imports System.Runtime.InteropServices
Friend Class frmBatchDef
#Region "3*(Klassenvariablen)"


    ''' <summary>
    ''' Combo entry. DisplayString is shown through DisplayMember, and ItemData holds the block
    ''' number 1 to 999.
    ''' </summary>
    Private Class ComboItem
        Public Property DisplayString As String
        Public Property ItemData As Short
        '
        Sub New(DisplayString As String, Optional ItemData As Short = 0)
            Me.DisplayString = DisplayString
            Me.ItemData = ItemData
        End Sub
    End Class
	
	
	Private NoShow() As Integer ={4,5,17,31,36,42,47,48,49,50,58,59,100,101, _
		102,103,106,107,108, _
		207,208,209,210,211,212,213,214,215,216,217,218,219,220,221,222,223,224,225,226, _
		234,238,239,240,241,308,324,325,403,408, 512}
	'Liste mit Parameterwerten, die in der Parameterliste nicht angezeigt werden sollen
	
	Private NoParam() As Integer ={7,8,42}
	'Liste mit Parameterwerten, die keinen extra Wert benoetigen
	
	Private lVCPCState As TVCPC
	'Merkt sich die TVCPC-Daten als Backup fuer die Abbruchmoeglichkeit
	
	Private oDragItem As System.Windows.Forms.ListViewItem
	'Feld fuer den zu verschiebenden Eintrag der Listview
	
	Private FileOK As Boolean
	'Merkt sich, ob die Datei ausgesucht und existierend ist
	
	Private TestFlag As Boolean
	Dim MyItems As New List(Of ComboItem)

	Private lvwColSorter As ListViewColumnSort
	'Die Sortierklasse
#End Region
#Region "12*(Events)..."
	
	Private Sub frmBatchDef_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		'Liest die Strings der Parameterbeschreibungen ein, die beim Programmstart
		' noetig sind, und initialisiert das VC
		Dim intFrom As Short
		Dim strText As String
		Dim cLine As String
		Dim strBlock As String
		
		FileOK = False
        'Datei ist nicht geoeffnet

		'Backup der Daten erzeugen
		lVCPCState = gVCPCState
		
		' Uses the last firmware entry of the database.
		gVCPCState.iIndexFirmware = UBound(gcVCPC.DB.Firmware)
        'Parameterversion bekannt

        'Zugriffsrechte zuweisen
        gVCPCState.Rights.fEichschalter = True
        gVCPCState.Rights.fFTL = True
		
		'Fill the combobox
		For intFrom = 1 To 999
			strBlock = intFrom.ToString("000")
			cLine = GetFunction(strBlock)
			If Not WriteLocked(cLine) Then
				strBlock = intFrom.ToString("000")
				strText = GetMeaning(strBlock)
				' Blocks with no description and those in NoShow are not offered.
				If CStr(strText) > "" And Not ValueInNoShow(intFrom) Then
					'Add a new item in the combo box
                    MyItems.Add(New ComboItem(strText, intFrom))
				End If
			End If
		Next intFrom
		cboParam.DisplayMember = "DisplayString"
		cboParam.ValueMember = "ItemData"
		
		For Each itm In MyItems
            cboParam.Items.Add(itm)
		Next
		
	End Sub
	
	Private Sub chkSorted_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSorted.CheckStateChanged
		'Schaltet die Sortierung der Liste mit Checkbox ein oder aus
		
		'Sortierung umschalten
		If chkSorted.CheckState = System.Windows.Forms.CheckState.Checked Then
			' MyItems is sorted and then the combo is refilled from it, because the combo items
			' are a separate list filled from MyItems.
			MyItems.Sort(Function(s1 As ComboItem, s2 As ComboItem) s1.DisplayString.CompareTo(s2.DisplayString))
		Else
			MyItems.Sort(Function(s1 As ComboItem, s2 As ComboItem) s1.ItemData.CompareTo(s2.ItemData))
		End If
		'Liste neu aufbauen
		Dim selItem As Object = cboParam.SelectedItem
		cboParam.Items.Clear()
		For Each itm In MyItems
            cboParam.Items.Add(itm)
		Next
		cboParam.SelectedItem = selItem
		
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        'Wird nur das Formular geschlossen. Es wird der Backup der VCPC-Daten wieder geladen
        gVCPCState = lVCPCState
        Me.Close()
		
	End Sub
	
	''' <summary>
	''' Linear scan with no early exit. Returns True if value occurs anywhere in NoShow.
	''' </summary>
	Private Function ValueInNoShow(ByRef value As Short) As Boolean
		'Tests, ob der Value in der Liste mit Werten vorkommt,
		'die nicht angezeigt werden sollen:
		Dim i As Short
		ValueInNoShow = False
		For i = 0 To UBound(NoShow)
			If NoShow(i) = value Then ValueInNoShow = True
		Next 
		
	End Function
	
	Private Function ValueInNoParam(ByRef value As Short) As Boolean
		'Tests, ob der Value in der Liste mit Werten vorkommt,
		'die keinen extra Wert benoetigen:
		Dim i As Short
		ValueInNoParam = False
		For i = 0 To UBound(NoParam)
			If NoParam(i) = value Then ValueInNoParam = True
		Next i
		
	End Function
	
	'NOte: Die Parameterdaten werden aus der INI-Datei entnommen.
	'Zugriffe auf gcVCPC.Data() werden immer direkt ausgeloest.
	'
	Private Sub ReadParams()
		'Liest die Parameterbloecke und Werte aus der Datei ein und zeigt die
		' passende Beschreibung und den Wert an
		Dim strBlockNr, value As String, strText As String
		Dim i As Short
		
        Dim exports As Long
        Dim fileReadBuffer As IntPtr = Marshal.StringToHGlobalAnsi(New String(ChrW(0), 1024))

        strText = New String(" ", 1000)
        exports = Kernel32.GetPrivateProfileSection("Parameter", fileReadBuffer, 1024, lblFile.Text)
        ' GetPrivateProfileSection fills the buffer with key=value pairs, each ending in Chr(0),
        ' and returns the character count, so only that many characters are turned into the
        ' string. The buffer holds 1024 characters, so a longer section is cut short.
        strText = Marshal.PtrToStringAnsi(fileReadBuffer, CInt(exports)) & Chr(0)
        Marshal.FreeHGlobal(fileReadBuffer)
        lvSelParams.Items.Clear()
        While InStr(strText, "=") > 0
            ' The block number is taken as the three characters before "=". This only works for
            ' keys of exactly three digits, which is how SaveParams writes them. Example: "012=5"
            ' followed by Chr(0) gives "=" at 4, so the block is "012". Chr(0) is at 6, so i =
            ' 6-4-1 = 1 and the value is "5".
            strBlockNr = Mid(strText, InStr(strText, "=") - 3, 3)
            i = InStr(strText, Chr(0)) - InStr(strText, "=") - 1
            value = Mid(strText, InStr(strText, "=") + 1, i)
            ' Drops the pair just read so the next loop finds the following "=".
            strText = Mid(strText, InStr(strText, Chr(0)) + 1)

            ' A new item has only its text subitem, so the Insert branches below are the ones that
            ' run. Column order is block, description, value.
            lvSelParams.Items.Add("")
            lvSelParams.Items(lvSelParams.Items.Count - 1).Text = strBlockNr
            If lvSelParams.Items(lvSelParams.Items.Count - 1).SubItems.Count > 1 Then
                lvSelParams.Items(lvSelParams.Items.Count - 1).SubItems(1).Text = GetMeaning(strBlockNr)
            Else
                lvSelParams.Items(lvSelParams.Items.Count - 1).SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, GetMeaning(strBlockNr)))
            End If
            If lvSelParams.Items(lvSelParams.Items.Count - 1).SubItems.Count > 2 Then
                lvSelParams.Items(lvSelParams.Items.Count - 1).SubItems(2).Text = value
            Else
                lvSelParams.Items(lvSelParams.Items.Count - 1).SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, value))
            End If
        End While
		
	End Sub
	
	Private Sub cmdFileOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFileOpen.Click
		'Es soll eine Batch-Datei geoeffnet werden
        Dim MsgBoxAnswer As MsgBoxResult
		Dim OpenOK As Boolean
		
		OpenOK = False
		' Asks only when the list already has rows. ReadParams clears the list before filling it.
		If lvSelParams.Items.Count > 0 Then
            MsgBoxAnswer = MsgBox(FLanguageUtils.GetItem(6048, "Soll die Liste überschrieben werden?", ""), MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.Critical)
			If MsgBoxAnswer = MsgBoxResult.Yes Then OpenOK = True
		Else 
			OpenOK = True
		End If
		If OpenOK Then
			If OpenFile Then
				FileOK = True
				ReadParams()
			End If
		End If
		
	End Sub


    Private Function GetSaveFile() As Boolean
        'Wenn noch keine Datei geoeffnet war und gespeichert wird,
        ' muss zuerst ein Dateiname angegeben werden
        ' Der Funktionsrueckgabewert zeigt Erfolg oder Misserfolg an
        GetSaveFile = False
        DialogOpen.InitialDirectory = DataDir
        DialogSave.InitialDirectory = DataDir
        DialogOpen.Filter = FLanguageUtils.GetItem(6047, "VC-Batch-Konfiguration |*.VCB", "")
        DialogSave.Filter = FLanguageUtils.GetItem(6047, "VC-Batch-Konfiguration |*.VCB", "")
        DialogOpen.ShowReadOnly = False
        On Error Resume Next
        If DialogSave.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Function
        ' The name is copied into DialogOpen so both dialogs start on the same file next time.
        DialogOpen.FileName = DialogSave.FileName

        If Err.Number = 0 And DialogOpen.FileName <> "" Then
            'Check if the file already exists
            If FileExists(DialogOpen.FileName) Then
                ' If the user declines to overwrite, the result is False and lblFile keeps the
                ' earlier file.
                If (MsgBox(FLanguageUtils.GetItem(6050, "Existierende Datei überschreiben?", ""), MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.Critical) = MsgBoxResult.Yes) Then
                    lblFile.Text = DialogOpen.FileName : GetSaveFile = True
                End If
            Else
                lblFile.Text = DialogOpen.FileName : GetSaveFile = True
            End If
        End If
    End Function

    Private Function OpenFile() As Boolean
        'Replaced Save/LinputFile with INIFiles[read/write]Sections penalty..
        DialogOpen.InitialDirectory = DataDir
        DialogSave.InitialDirectory = DataDir
        DialogOpen.Filter = FLanguageUtils.GetItem(6047, "VC-Batch-Konfiguration |*.VCB", "")
        DialogSave.Filter = FLanguageUtils.GetItem(6047, "VC-Batch-Konfiguration |*.VCB", "")
        DialogOpen.ShowReadOnly = False
        On Error Resume Next
        If DialogOpen.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then OpenFile = False : Exit Function
        ' Keeps DialogSave on the opened file so Save As starts there.
        DialogSave.FileName = DialogOpen.FileName

        If Err.Number = 0 And DialogOpen.FileName <> "" Then
            ' lblFile.Text is the path that ReadParams and SaveParams use.
            lblFile.Text = DialogOpen.FileName : OpenFile = True
        Else
            OpenFile = False
        End If

    End Function

	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		'Speichert die in der Tabelle stehenden Parameter ab
		
		If FileOK = False Then
			' Only the first save without a file asks for a name. After that FileOK sends every
			' save to lblFile.Text.
			If GetSaveFile Then
				FileOK = True
			End If
		End If
		If FileOK Then
			SaveParams()
		End If
		
	End Sub
	
	Private Sub cmdSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveAs.Click
		'Speichert die Datei unter einem beliebigen Namen
		
		If GetSaveFile Then
			FileOK = True
			SaveParams()
		End If
		
	End Sub
	
	Private Sub cmdGetParam_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGetParam.Click
		'Holt sich den Wert fuer den Parameter und fuegt die Auswahl in die Liste zur Batchdatei ein
        Dim blockNr = CInt(cboParam.Items(cboParam.SelectedIndex).itemdata).ToString("000")
		Dim blNr As Short
		frmParamEnter.sBlockNr = blockNr
		frmParamEnter.value = ""
		blNr = CShort(blockNr)
		' Blocks in NoParam are added without opening the dialog, and their value stays "".
		If ValueInNoParam(blNr) Then
			'Alle Parameter, die noParam als TRUE haben, werden - ohne
			' zu fragen - uebernommen.
			frmParamEnter.Buttonpressed = vbOK
		Else 
			frmParamEnter.ShowDialog()
		End If
		If frmParamEnter.Buttonpressed = vbOK Then
			' fuegt da neue Eintarg in eine freies Feld ein:
			lvSelParams.Items.Add("")
			lvSelParams.Items(lvSelParams.Items.Count - 1).Text = blockNr
            If lvSelParams.Items(lvSelParams.Items.Count - 1).SubItems.Count > 1 Then
                lvSelParams.Items(lvSelParams.Items.Count - 1).SubItems(1).Text = cboParam.Text
            Else
                lvSelParams.Items(lvSelParams.Items.Count - 1).SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, cboParam.Text))
            End If
			If lvSelParams.Items(lvSelParams.Items.Count - 1).SubItems.Count > 2 Then
				lvSelParams.Items(lvSelParams.Items.Count - 1).SubItems(2).Text = frmParamEnter.value
			Else 
				lvSelParams.Items(lvSelParams.Items.Count - 1).SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, frmParamEnter.value))
			End If
		End If
		frmParamEnter.Close()
		
	End Sub
	
	Private Sub SaveParams()
		'schreibt die Tabelle in die Ini-Datei
		Dim Value As String
		Dim blockNr As String
		Dim i As Short
		
        ' Empties the section first, so rows deleted from the list do not survive in the file.
        ' After that, keys are written in list order. If a block number appears twice, the later
        ' row's value is the one stored.
        Kernel32.DeletePrivateProfileSection("Parameter", 0, 0, lblFile.Text)

        For i = 0 To lvSelParams.Items.Count - 1
            blockNr = lvSelParams.Items(i).Text
            ' Column 2 holds the value. ReadParams, cmdGetParam and cmdChange all make sure this
            ' subitem exists.
            Value = lvSelParams.Items(i).SubItems(2).Text
            Kernel32.WritePrivateProfileString("Parameter", blockNr, Value, lblFile.Text)
        Next

    End Sub

    Private Sub cmdChange_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdChange.Click
        'Aendert einen Parameter-Wert in der Tabelle
        If lvSelParams.FocusedItem Is Nothing Then Exit Sub

        frmParamEnter.sBlockNr = lvSelParams.Items(lvSelParams.FocusedItem.Index).Text
        frmParamEnter.value = lvSelParams.Items(lvSelParams.FocusedItem.Index).SubItems(2).Text
        frmParamEnter.ShowDialog()

        If frmParamEnter.Buttonpressed = vbOK Then
            If lvSelParams.Items(lvSelParams.FocusedItem.Index).SubItems.Count > 2 Then
                lvSelParams.Items(lvSelParams.FocusedItem.Index).SubItems(2).Text = frmParamEnter.value
            Else
                lvSelParams.Items(lvSelParams.FocusedItem.Index).SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, frmParamEnter.value))
            End If
            cmdSave.Enabled = True
        End If
        frmParamEnter.Close()
        '
    End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        'Loescht einen Parametereintrag aus der Tabelle
        On Error Resume Next
        ' FocusedItem is used, not the selection, so the row with keyboard focus is the one
        ' removed.
        lvSelParams.Items.RemoveAt(lvSelParams.FocusedItem.Index)
        ' Runs the click handler, which turns Delete and Change on again even if the list is now
        ' empty.
        lvSelParams_Click(lvSelParams, New System.EventArgs())

    End Sub

    ''' <summary>
    ''' This handler is also attached to Click in InitControls, so it can run on both events. It
    ''' only ever enables the buttons.
    ''' </summary>
    Private Sub lvSelParams_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvSelParams.SelectedIndexChanged
        'Schaltet die zugehoerigen Splaten ein, wenn die Tabelle angeklickt ist
        cmdDelete.Enabled = True
        cmdChange.Enabled = True
    End Sub

    Private Sub cboParam_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboParam.SelectedIndexChanged
		cmdGetParam.Enabled = True
	End Sub
	
	Private Sub lvSelParams_ColumnClick(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs)
		' Clicking the same column again flips the order, and a new column starts ascending.
		If eventArgs.Column = lvwColSorter.SortColumn Then
			' Reverse the current sort direction for this column.
            If lvwColSorter.Order = SortOrder.Ascending Then
                lvwColSorter.Order = SortOrder.Descending
            Else
                lvwColSorter.Order = SortOrder.Ascending
            End If
		Else
			' Sort by the new column in ascending order.
			lvwColSorter.SortColumn = eventArgs.Column
            lvwColSorter.Order = SortOrder.Ascending
		End If

        lvSelParams.Sort()
    End Sub

    Private Sub lvSelParams_ItemDrag(sender As Object, e As System.Windows.Forms.ItemDragEventArgs)
        'Der Drag-Parameter: Es wird der erste ausgewaehlte Eintrag verwendet
        oDragItem = lvSelParams.SelectedItems(0)
        sender.DoDragDrop(oDragItem, DragDropEffects.Move)
    End Sub

    Private Sub lvSelParams_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs)
        'Beginn des Drag and Drop: Testet, ob ein Eintrag bewegt wird (Menge ungleich Leere)
        If oDragItem Is Nothing Then
            ' oDragItem is set only in ItemDrag of this list, so drags from elsewhere are refused.
            e.Effect = DragDropEffects.None
            '
        Else
            e.Effect = DragDropEffects.Move
        End If
    End Sub

    Private Sub lvSelParams_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs)
        'gleicher Code wie bei Drag und Drop der Folien. Die Eintraege muessen erst in ein Temp-String eingelesen werden,
        ' da das Einfuegen der Spalte den Namen verliert und die Daten nicht mehr ausgelesen oder geschrieben werden koennen.
        Dim point As System.Drawing.Point
        Dim dropitem As System.Windows.Forms.ListViewItem
        Dim neweintrag As System.Windows.Forms.ListViewItem
        Dim target As System.Windows.Forms.ListView
        Dim Index As Short
        Dim strName As String
        Dim j As Short
        '
        target = lvSelParams
        point = target.PointToClient(New System.Drawing.Point(e.X, e.Y))
        dropitem = target.GetItemAt(point.X, point.Y)
        If Not dropitem Is Nothing And TypeOf sender Is System.Windows.Forms.ListView And Not oDragItem Is Nothing Then
            ' Insert(text) creates a fresh item, so the name is saved here and put back on the
            ' copy after the original is removed.
            strName = oDragItem.Name
            Index = dropitem.Index
            ' When the item is dropped lower down, it is inserted one place past the target
            ' because the original still sits above it. Example: drag row 1 onto row 3. Insert at
            ' 4, then remove row 1, and the copy ends at row 3. Dragging upward, row 3 onto row 1:
            ' insert at 1, the original shifts to 4 and is removed.
            If Index > oDragItem.Index Then Index = Index + 1
            neweintrag = lvSelParams.Items.Insert(Index, oDragItem.Text)
            '

            For j = 1 To target.Columns.Count - 1
                '
                If neweintrag.SubItems.Count > j Then
                    neweintrag.SubItems(j).Text = oDragItem.SubItems(j).Text
                Else
                    neweintrag.SubItems.Insert(j, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, oDragItem.SubItems(j).Text))
                End If
            Next j
            '
            sender.Items.RemoveAt(oDragItem.Index)
            neweintrag.Name = strName
            ' Cleared so a later drag from outside is not taken as a move.
            oDragItem = Nothing
        End If
        target = Nothing
    End Sub

#End Region
#Region "1.Section..."
    Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        '
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        '
        lvwColSorter = New ListViewColumnSort
        ' Column sorting goes through lvwColSorter. lvSelParams.Sort() uses it.
        lvSelParams.ListViewItemSorter = lvwColSorter
        AddHandler lvSelParams.ColumnClick, AddressOf lvSelParams_ColumnClick
        AddHandler lvSelParams.Click, AddressOf lvSelParams_Click
        lvSelParams.AllowDrop = True
        AddHandler lvSelParams.ItemDrag, AddressOf lvSelParams_ItemDrag
        AddHandler lvSelParams.DragDrop, AddressOf lvSelParams_DragDrop
        AddHandler lvSelParams.DragEnter, AddressOf lvSelParams_DragEnter
        ' Runs after InitializeComponent, so the translated texts replace the designer texts.
        UpdateLanguage()
        '
    End Sub

    Sub UpdateLanguage()
        '
        cmdCancel.Text = FLanguageUtils.GetItem(7956, "&Schließen", "")
        cmdFileOpen.Text = FLanguageUtils.GetItem(6053, "&Öffnen", "")
        cmdSaveAs.Text = FLanguageUtils.GetItem(6055, "Speichern &unter", "")
        cmdDelete.Text = FLanguageUtils.GetItem(1821, "&Löschen", "")
        cmdChange.Text = "&" + FLanguageUtils.GetItem(3882, "Ändern", "")
        cmdSave.Text = "&" + FLanguageUtils.GetItem(1966, "Speichern", "")
        cmdGetParam.Text = FLanguageUtils.GetItem(5050, "&Übernehmen", "")
        chkSorted.Text = FLanguageUtils.GetItem(6056, "Alphabetisch sortiert", "")
        '
        BlockNr.Text = FLanguageUtils.GetItem(5028, "Block-Nr", "")
        Description.Text = FLanguageUtils.GetItem(5029, "Parameter-Beschreibung", "")
        Value.Text = FLanguageUtils.GetItem(1329, "Wert", "")
        lblFile.Text = FLanguageUtils.GetItem(6057, "Keine Datei ausgewählt", "")
        '
        Me.Text = FLanguageUtils.GetItem(5037, "Batch-Auftrag erstellen", "")
        '

    End Sub
#End Region
End Class
