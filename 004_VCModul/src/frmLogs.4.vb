' Shows three logs, one per tab, each with its own list view, oldest and newest entry fields, fill
' level and raw-telegram text box. InitControls must run first: it gathers the designer's numbered
' controls into index-aligned arrays, gives each list view its own sorter, wires the handlers and
' then calls UpdateLanguage for the captions. FillForm then copies answers from gaJobList into the
' controls whose Tag matches and derives the entry counts. The list views share the fields XTip,
' YTip, NoSort and ActiveColumn: MouseDown records the mouse position, ColumnClick uses it to sort
' and to show a status tooltip, and tmrFade hides that tooltip after five seconds.
Partial Class frmLogs
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Private Structure POINTAPI
		Dim X As Integer
		Dim Y As Integer
	End Structure
#End Region 
	''' <summary>
	''' Every control is checked against every job entry, so one control is filled once for each
	''' entry with a matching Tag. The job list is read from index 1, so element 0 is never used.
	''' The min/max block below reads the text boxes just filled, so it must run after the loop.
	''' </summary>
	Public Sub FillForm()
		Dim k As Integer
		Dim Ctl As System.Windows.Forms.Control
		Dim ctlList As New List(Of System.Windows.Forms.Control)
		FindAllControls(ctlList, Me) 'Add all controls in the dialog to list
		For Each Ctl In ctlList
			For k = 1 To UBound(gaJobList)
				' Controls whose Tag matches no sFunction keep their current text.
				If Ctl.Tag = gaJobList(k).sFunction Then
					Select Case gaJobList(k).sFunction
						Case "BAUDRATE"
							' The baud rate comes from the stored state index, not from the job
							' answer, and is written to lblBaudrate whatever control carried the
							' tag. The +1 maps the zero-based gVCPCState index onto the sBaudrate
							' table.
							lblBaudrate.text = ComSettings.sBaudrate(gVCPCState.iIndexBaudrate + 1)
						Case Else
							' VCGetValue converts the raw answer according to the entry's data
							' type before it is shown.
							Ctl.text = VCGetValue(gaJobList(k).sRealAnswer, gaJobList(k).sDataType)
					End Select
				End If
			Next k
		Next Ctl

		' fill "min/max" fields 

		lblOldest(1).Text = FLanguageUtils.GetItem(6876, "Ältester Eintrag: Ordnungsnummer:", "") & " " & txtOrdNrOld(1).Text & " von: " & txtTimeOld(1).Text
		' The text boxes are read as they stand here, so the labels show whatever ordinal numbers
		' and times the job loop wrote.
		lblNewest(1).Text = FLanguageUtils.GetItem(6878, "Neuster Eintrag: Ordnungsnummer:", "") & " " & txtOrdNrNew(1).Text & " von: " & txtTimeNew(1).Text
		' Entry count is newest minus oldest plus one, both ends included. For example oldest 5
		' and newest 12 give 12 - 5 + 1 = 8. CInt raises an exception if either box holds text
		' that is not a number, for example an empty box.
		txtContent(1).Text = CInt(txtOrdNrNew(1).Text) - CInt(txtOrdNrOld(1).Text) + 1

		lblOldest(0).Text = FLanguageUtils.GetItem(6876, "Ältester Eintrag: Ordnungsnummer:", "") & " " & txtOrdNrOld(0).Text & " von: " & txtTimeOld(0).Text
		lblNewest(0).Text = FLanguageUtils.GetItem(6878, "Neuster Eintrag: Ordnungsnummer:", "") & " " & txtOrdNrNew(0).Text & " von: " & txtTimeNew(0).Text
		txtContent(0).Text = CInt(txtOrdNrNew(0).Text) - CInt(txtOrdNrOld(0).Text) + 1


		lblOldest(2).Text = FLanguageUtils.GetItem(6876, "Ältester Eintrag: Ordnungsnummer:", "") & " " & txtOrdNrOld(2).Text & " von: " & txtTimeOld(2).Text
		lblNewest(2).Text = FLanguageUtils.GetItem(6878, "Neuster Eintrag: Ordnungsnummer:", "") & " " & txtOrdNrNew(2).Text & " von: " & txtTimeNew(2).Text
		txtContent(2).Text = CInt(txtOrdNrNew(2).Text) - CInt(txtOrdNrOld(2).Text) + 1


		' The fIECfix flag chooses between the "Fix" and "Variabel" captions for the IEC mode.
		If (gVCPCState.VCCode.fIECfix) Then
			lblIECModus.Text = FLanguageUtils.GetItem(1083, "Fix", "")
		Else
			lblIECModus.Text = FLanguageUtils.GetItem(1085, "Variabel", "")
		End If

		' All three buttons follow the single fEichschalter right here. Tab1_SelectedIndexChanged
		' later recomputes cmdAck and cmdDel per tab from WriteLocked.
		cmdAck.Enabled = gVCPCState.Rights.fEichschalter
		cmdDel.Enabled = gVCPCState.Rights.fEichschalter
		cmdDelAll.Enabled = gVCPCState.Rights.fEichschalter
		' This replaces the caption set by UpdateLanguage with MyCaption plus the factory number.
		Me.Text = MyCaption & " " & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & gVCPCState.FactoryNumber
	End Sub

	Private Sub lvlog_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
		Beep()
		Debug.Print(sender.name) 'Event Argument data
		Debug.Print(e.ToString) 'Event Argument data
	End Sub

	''' <summary>
	''' Each of the three list views is wired to this handler in InitControls, and GetIndexOfSender
	''' maps the sender back to its array slot. MouseDown on the third list may also call it
	''' directly or raise it through a synthetic click.
	''' </summary>
	Private Sub lvLog_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs)
		Dim Index As Short = GetIndexOfSender(lvLog, eventSender)
		Dim Column As ColumnHeader
		Column = lvLog(Index).Columns(eventArgs.Column)
		Dim code As Integer
		Dim Tab As String = " | "
		Dim Msg As String = ""

		'ToolTip users
		Dim c_UseItemToolTip As Boolean = True

		'Sort
		If NoSort = False Then
			' Clicking the current sort column flips its order. Clicking another column makes that
			' column the sort column and starts it ascending. Each list has its own sorter, so the
			' lists keep separate sort states.
			With lvwColSorter(Index)
				If eventArgs.Column = .SortColumn Then
					If .Order = System.Windows.Forms.SortOrder.Ascending Then
						.Order = System.Windows.Forms.SortOrder.Descending
					Else
						.Order = System.Windows.Forms.SortOrder.Ascending
					End If
				Else
					.SortColumn = eventArgs.Column
					.Order = System.Windows.Forms.SortOrder.Ascending
				End If
				lvLog(Index).Sort()
			End With
		End If
		' ActiveColumn keeps the clicked column index, which the tooltip lookup below uses.
		ActiveColumn = CShort(eventArgs.Column)

		If c_UseItemToolTip Then
			' The item is found at the position stored by lvLog_MouseDown, not at the header that
			' was clicked. GetItemAt returns Nothing when no row lies under that point.
			Dim ListItem As System.Windows.Forms.ListViewItem = lvLog(Index).GetItemAt(XTip, YTip)
			Msg = ListViewUtils.GetItemStatusToolTip(ListItem, ActiveColumn, 1, FLanguageUtils)
		Else
			If ActiveColumn < 4 Then 'Only show GS info, not channel
				' The trailing "&" makes Val read the hex text as a Long, so a four-digit value
				' such as FFFF gives 65535 instead of a negative number. The low byte, code Mod
				' 256, indexes ZSTNotification, and bits 8 to 15 add the extra texts.
				code = CInt(Val("&H" & lvLog(Index).FocusedItem.SubItems(1).Text & "&"))
				Msg = Msg & " " & ZSTNotification(code Mod 256).sMeaning

				If mclIsBitTrue(code, 8) Then Msg = Msg & " MP1"
				If mclIsBitTrue(code, 9) Then Msg = Msg & Tab & FLanguageUtils.GetItem(7457, "Meldungen in", "") & " MP1"
				If mclIsBitTrue(code, 10) Then Msg = Msg & Tab & "MP2"
				If mclIsBitTrue(code, 11) Then Msg = Msg & Tab & FLanguageUtils.GetItem(7457, "Meldungen in", "") & " MP2"
				If mclIsBitTrue(code, 12) Then Msg = Msg & Tab & FLanguageUtils.GetItem(7460, "TW", "")
				If mclIsBitTrue(code, 13) Then Msg = Msg & Tab & FLanguageUtils.GetItem(7461, "Meldungen in Tag", "")
				If mclIsBitTrue(code, 14) Then Msg = Msg & Tab & FLanguageUtils.GetItem(7462, "Monat", "")
				If mclIsBitTrue(code, 15) Then Msg = Msg & Tab & FLanguageUtils.GetItem(7463, "Meldungen in Monat", "")

			Else
				' The status column sits just before the value column, so the text is read from
				' ActiveColumn - 1. Bit 0 chooses "OK" or "!".
				code = CInt(Val("&H" & lvLog(Index).FocusedItem.SubItems(ActiveColumn - 1).Text))
				If mclIsBitTrue(code, 0) Then
					Msg = "OK"
				Else
					Msg = "!"
				End If

				If mclIsBitTrue(code, 1) Then Msg = Msg & " | " & FLanguageUtils.GetItem(3467, "Meldung betrifft Kanal", "")

				' Integer division by 256 drops the low status byte, and the Select then compares
				' the upper part. For example &H0301 gives "OK" from bit 0 and then 3 selects
				' "Festwert". &HFFFFFF80 is the Integer -128, so that case matches only a negative
				' upper part.
				code = code \ 256
				Select Case code
					Case &H1 : Msg = Msg & " | " & FLanguageUtils.GetItem(3468, "gestoppt", "")
					Case &H2 : Msg = Msg & " | " & FLanguageUtils.GetItem(3469, "Ersatzwert", "")
					Case &H3 : Msg = Msg & " | " & FLanguageUtils.GetItem(3470, "Festwert", "")
					Case &H4 : Msg = Msg & " | " & FLanguageUtils.GetItem(3471, "gehaltener Wert", "")
					Case &H80 : Msg = Msg & " | " & FLanguageUtils.GetItem(3472, "Grenzwertverletzung", "")
					Case &HFFFFFF80 : Msg = Msg & " | " & FLanguageUtils.GetItem(3473, "Kanal deaktiviert", "")
				End Select

			End If
		End If

		' The flag is cleared after every click, so a suppressed sort from MouseDown never carries
		' over to the next real header click.
		NoSort = False
		'We preserved the previous mouse position in the procedure
		'lvLog(Index)_MouseDown
		ToolTip2.show(Msg, lvLog(Index), XTip, YTip)
		' Restarting the timer gives each new tooltip a full 5000 ms before tmrFade_Tick hides it.
		tmrFade.Stop()
		tmrFade.Interval = 5000
		tmrFade.Start()
	End Sub

    Private Sub lvLog_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim Index As Short = GetIndexOfSender(lvLog, eventSender)

        ' These coordinates are relative to the list view. ColumnClick uses them both to find the
        ' row and to place the tooltip.
        XTip = eventArgs.X
        YTip = eventArgs.Y

        '3rd Click Activate Column Data
        
        If Index = 2 And lvLog(Index).Items.Count > 0 Then
            If Environment.OSVersion.Platform <> PlatformID.Win32NT Then
                ' No user32 outside Windows: raise the header click of the column under the mouse
                ' directly, as the synthetic click below does, without sorting.
                Dim pHit As ListViewHitTestInfo = lvLog(Index).HitTest(XTip, YTip)
                NoSort = True
                ' The column index is the position of the hit subitem within its row. When the
                ' point hits no subitem, column 0 is used. NoSort is set first so that ColumnClick
                ' shows the tooltip without re-sorting.
                lvLog_ColumnClick(lvLog(Index), New ColumnClickEventArgs(If(pHit.SubItem Is Nothing, 0, pHit.Item.SubItems.IndexOf(pHit.SubItem))))
                Exit Sub
            End If
            'As the sort comes 
            Dim formX As Integer
            Dim formY As Integer
            'Get absolute location of mouse in
            GetPositionOf(Me, lvLog(Index), formX, formY)
            ' The form offset, the parent's offset and the mouse X give a screen-level X. The Y is
            ' fixed 5 pixels below the parent's top so that the cursor lands on the column header
            ' row.
            Dim MouseX As Integer = formX + lvLog(Index).Parent.Left + XTip
            Dim MouseY As Integer = formY + lvLog(Index).Parent.Top + 5 'Go to column header MouseUp
            'Move cursor to Column "ONr" Header
            'such that 3rd click comes into "ColumnClick"
            'This is not really nice, cause it fires MouseDown twice due to SetCursorPos
            'If work around like SetDoubleBuffer and Flags fails, 
            'maybe mouse_event

            SetCursorPos(MouseX, MouseY)
            ' The flag has to be set before the synthetic down/up pair. The ColumnClick that the
            ' pair raises then skips sorting and clears the flag again.
            NoSort = True 'We try to set a flag
            'Start mouse event
            mouse_event(MOUSEEVENTF_LEFTDOWN, 0, 0, 0, 0)
            mouse_event(MOUSEEVENTF_LEFTUP, 0, 0, 0, 0)
            'ColumnClick comes received, maybe it will be called
            'twice, cause Cursor was set twice such that
            'sorting does not happen, if no second incl. in front of ColumnClick
            MouseX = 3 + formX + lvLog(Index).Parent.Left + XTip
            MouseY = 3 + formY + lvLog(Index).Parent.Top + YTip
            SetCursorPos(MouseX, MouseY) 'seems to prevent that mouse_event is fired to
            'the control, that has been lost
            'An error not to re-set the cursor caused
            'the click to be lost - seems to work better by
            'treating all as double event
        End If

    End Sub
	''' <summary>
	''' The timer does not record which list showed the tooltip, so it is hidden on all three.
	''' Stopping the timer makes each fade a single shot.
	''' </summary>
	Private Sub tmrFade_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrFade.Tick
		ToolTip2.Hide(_lvLog_0)
		ToolTip2.Hide(_lvLog_1)
		ToolTip2.Hide(_lvLog_2)
		tmrFade.Stop()
	End Sub
	''' <summary>
	''' Switching radio buttons raises CheckedChanged for both the button being cleared and the
	''' button being set, and only the one being set passes this test. The list and the raw-telegram
	''' box of the current tab are shown or hidden according to option 0 and option 1.
	''' </summary>
	Private Sub optShowType_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If eventSender.Checked Then
			Dim Index As Short = GetIndexOfSender(optShowType, eventSender)
			lvLog(Tab1.SelectedIndex).Visible = optShowType(0).Checked
			txtOrigTel(Tab1.SelectedIndex).Visible = optShowType(1).Checked
		End If
	End Sub

	Private Sub Tab1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tab1.SelectedIndexChanged
		' A Static local is initialised only on the first call and keeps its value between calls.
		Static OldTabNr As Short = Tab1.SelectedIndex

		Dim k As Integer
		Dim lBCCColorOK As Boolean
		' A BCC shape filled with the plain window colour disables cmdSave, and any other fill
		' colour enables it.
		lBCCColorOK = shpBCC(Tab1.SelectedIndex).FillColor.Equals(SystemColors.Window)
		cmdSave.Enabled = Not lBCCColorOK
		' Option 0 is passed as the sender, so the list/telegram visibility is refreshed for the
		' new tab only while option 0 is checked.
		optShowType_CheckedChanged(optShowType(0), New EventArgs)
		' Only the BCC shape of the selected tab stays visible.
		For k = 0 To shpBCC.GetUpperBound(0)
			shpBCC(k).Visible = (k = Tab1.SelectedIndex)
		Next k

		' Acknowledging is always disabled on the third tab and otherwise follows the ACKELOG
		' write lock.
		cmdAck.Enabled = Not (WriteLocked("ACKELOG") Or Tab1.SelectedIndex = 2) 'Nicht für das Zählerstandsarchiv
        ' Each of the first two tabs has its own write lock for deleting. On the third tab cmdDel
        ' keeps whatever state it had before.
        If Tab1.SelectedIndex = 0 Then
            cmdDel.Enabled = Not WriteLocked("DELELOG")
        Else
            If Tab1.SelectedIndex = 1 Then
                cmdDel.Enabled = Not WriteLocked("DELNELOG")
            End If
        End If


        OldTabNr = Tab1.SelectedIndex
    End Sub

    Private Sub _txtAcknowledged_1_TextChanged(sender As Object, e As EventArgs) Handles _txtAcknowledged_1.TextChanged

    End Sub

    Private Sub _Label5_1_Click(sender As Object, e As EventArgs) Handles _Label5_1.Click

    End Sub

    Private Sub _Label12_1_Click(sender As Object, e As EventArgs) Handles _Label12_1.Click

    End Sub

    ''' <summary>
    ''' This must run exactly once per form instance. AddHandler adds another delegate each time it
    ''' runs, so a second call would make every click, mouse-down and paint handler fire twice.
    ''' </summary>
    Private Sub InitControls()
		Dim ctl As System.Windows.Forms.ListView

		DoubleBuffered = InitThisForm(Me, False)
		Me.StartPosition = FormStartPosition.CenterScreen
		Me.MaximizeBox = False

		' ReDim with an upper bound of 2 creates three slots, indices 0 to 2, one per tab. The
		' sorter, list and shape arrays rely on this shared indexing.
		ReDim lvwColSorter(2)

		lvwColSorter(0) = New ListViewColumnSort
		lvwColSorter(1) = New ListViewColumnSort
		lvwColSorter(2) = New ListViewColumnSort

		ReDim lvLog(2)

		lvLog(0) = _lvLog_0
		lvLog(1) = _lvLog_1
		lvLog(2) = _lvLog_2

		Dim index As Short = 0
		For Each ctl In lvLog
			' Sorter i is attached to list i, which is the pairing that lvLog_ColumnClick expects
			' when it uses the same Index for both arrays.
			ctl.ListViewItemSorter = lvwColSorter(index)
			AddHandler ctl.ColumnClick, AddressOf lvLog_ColumnClick
			AddHandler ctl.MouseDown, AddressOf lvLog_MouseDown
			index = index + 1
		Next ctl

		ReDim shpBCC(2)
		shpBCC(0) = _shpBCC_0
		shpBCC(1) = _shpBCC_1
		shpBCC(2) = _shpBCC_2

		ReDim Label5(2)
		Label5(0) = _Label5_0
		Label5(1) = _Label5_1
		Label5(2) = _Label5_2
		ReDim Label10(2)
		Label10(0) = _Label10_0
		Label10(1) = _Label10_1
		Label10(2) = _Label10_2
		' Label11, Label12, txtAcknowledged and txtNotAck get only two slots, because only the
		' first two tabs have these controls.
		ReDim Label11(1)
		Label11(0) = _Label11_0
		Label11(1) = _Label11_1
		ReDim Label12(1)
		Label12(0) = _Label12_0
		Label12(1) = _Label12_1

		ReDim lblOldest(2)
		lblOldest(0) = _lblOldest_0
		lblOldest(1) = _lblOldest_1
		lblOldest(2) = _lblOldest_2

		ReDim lblNewest(2)
		lblNewest(0) = _lblNewest_0
		lblNewest(1) = _lblNewest_1
		lblNewest(2) = _lblNewest_2

		ReDim txtSize(2)
		txtSize(0) = _txtSize_0
		txtSize(1) = _txtSize_1
		txtSize(2) = _txtSize_2

		ReDim txtTimeOld(2)
		txtTimeOld(0) = _txtTimeOld_0
		txtTimeOld(1) = _txtTimeOld_1
		txtTimeOld(2) = _txtTimeOld_2


		ReDim txtTimeNew(2)
		txtTimeNew(0) = _txtTimeNew_0
		txtTimeNew(1) = _txtTimeNew_1
		txtTimeNew(2) = _txtTimeNew_2

		ReDim txtOrdNrOld(2)
		txtOrdNrOld(0) = _txtOrdNrOld_0
		txtOrdNrOld(1) = _txtOrdNrOld_1
		txtOrdNrOld(2) = _txtOrdNrOld_2

		ReDim txtOrdNrNew(2)
		txtOrdNrNew(0) = _txtOrdNrNew_0
		txtOrdNrNew(1) = _txtOrdNrNew_1
		txtOrdNrNew(2) = _txtOrdNrNew_2

		ReDim txtAcknowledged(1)
		txtAcknowledged(0) = _txtAcknowledged_0
		txtAcknowledged(1) = _txtAcknowledged_1

		ReDim txtNotAck(1)
		txtNotAck(0) = _txtNotAck_0
		txtNotAck(1) = _txtNotAck_1

		ReDim txtContent(2)
		txtContent(0) = _txtContent_0
		txtContent(1) = _txtContent_1
		txtContent(2) = _txtContent_2

		ReDim txtOrigTel(2)
		txtOrigTel(0) = _txtOrigTel_0
		txtOrigTel(1) = _txtOrigTel_1
		txtOrigTel(2) = _txtOrigTel_2

		ReDim optShowType(1)
		optShowType(0) = _optShowType_0
		optShowType(1) = _optShowType_1
		Dim varOptShowType As System.Windows.Forms.RadioButton
		For Each varOptShowType In optShowType
			AddHandler varOptShowType.CheckedChanged, AddressOf optShowType_CheckedChanged
		Next varOptShowType

		' Every tab page gets the shared gradient paint handler.
		For Each pg As Windows.Forms.TabPage In Tab1.TabPages
			AddHandler pg.Paint, AddressOf MyHelper.PaintGradient
		Next

		UpdateLanguage()
	End Sub
	''' <summary>
	''' GetItem is passed a text number and a German fallback text. FillForm later overwrites the
	''' oldest/newest labels and the window caption set here, so this mainly matters before data is
	''' loaded and after a language change.
	''' </summary>
	Public Sub UpdateLanguage()

		' This caption is a fixed English text and is not looked up through FLanguageUtils.
		cmdDelAll.Text = "Clear" & vbCrLf & "All"
		ToolTip1.SetToolTip(_lvLog_2, FLanguageUtils.GetItem(7473, "Klicken Sie auf einen Wert, um den zugehörigen Status anzuzeigen", ""))
		cmdDel.Text = "&" & FLanguageUtils.GetItem(3915, "Löschen", "")
		cmdAck.Text = "&" & FLanguageUtils.GetItem(6891, "Quittieren", "")
		cmdReadLog.Text = "&" & FLanguageUtils.GetItem(1331, "Lesen", "")

		cmdSave.Text = "&" & FLanguageUtils.GetItem(1966, "Speichern", "")
		_optShowType_1.Text = FLanguageUtils.GetItem(6245, "Orig. Tel", "")
		_optShowType_0.Text = FLanguageUtils.GetItem(6246, "Liste", "")
		cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
		Frame1.Text = FLanguageUtils.GetItem(3220, "Einstellungen", "")
		chkDate.Text = FLanguageUtils.GetItem(6958, "Zeitraum", "") & ":"
		lblVon.Text = FLanguageUtils.GetItem(3908, "Von:", "")
		lblBis.Text = FLanguageUtils.GetItem(3909, "Bis:", "")
		Label1.Text = FLanguageUtils.GetItem(2005, "Passwort für Abfrage:", "")
		lblIEC.Text = FLanguageUtils.GetItem(1128, "IEC-Modus:", "")
		Label3.Text = FLanguageUtils.GetItem(970, "Messstelle:", "")
		lblBaud.Text = FLanguageUtils.GetItem(1129, "Baudrate", "") & ":"
		_Tab1_TabPage0.Text = FLanguageUtils.GetItem(6551, "eLog", "")
		_lblOldest_0.Text = FLanguageUtils.GetItem(6876, "Ältester Eintrag: Ordnungsnummer:", "") & " "
		_lblNewest_0.Text = FLanguageUtils.GetItem(6878, "Neuster Eintrag: Ordnungsnummer:", "") & " "
		_Label5_1.Text = FLanguageUtils.GetItem(3908, "Von:", "")
		_Label10_1.Text = FLanguageUtils.GetItem(6534, "Füllstand", "") & ":"
		_Label11_1.Text = FLanguageUtils.GetItem(6537, "unquittiert", "") & ":"
		_Label12_1.Text = FLanguageUtils.GetItem(6536, "quittiert", "") & ":"
		__lvLog_0_ColumnHeader_1.Text = FLanguageUtils.GetItem(6264, "ONr", "")
		__lvLog_0_ColumnHeader_2.Text = FLanguageUtils.GetItem(6265, "Datum/Zeit", "")
		__lvLog_0_ColumnHeader_3.Text = FLanguageUtils.GetItem(6266, "Meld.Nr.", "")
		__lvLog_0_ColumnHeader_4.Text = FLanguageUtils.GetItem(759, "Kanal", "")
		__lvLog_0_ColumnHeader_5.Text = FLanguageUtils.GetItem(6268, "ONr ZST-Archiv", "")
		__lvLog_0_ColumnHeader_6.Text = FLanguageUtils.GetItem(6269, "Meldungstext", "")
		Label2.Text = "BCC:"
		_Tab1_TabPage1.Text = FLanguageUtils.GetItem(6563, "neLog", "")
		__lvLog_1_ColumnHeader_1.Text = FLanguageUtils.GetItem(6264, "ONr", "")
		__lvLog_1_ColumnHeader_2.Text = FLanguageUtils.GetItem(6265, "Datum/Zeit", "")
		__lvLog_1_ColumnHeader_3.Text = FLanguageUtils.GetItem(6266, "Meld.Nr.", "")
		__lvLog_1_ColumnHeader_4.Text = FLanguageUtils.GetItem(759, "Kanal", "")
		__lvLog_1_ColumnHeader_5.Text = FLanguageUtils.GetItem(6268, "ONr ZST-Archiv", "")
		__lvLog_1_ColumnHeader_6.Text = FLanguageUtils.GetItem(6269, "Meldungstext", "")
		_Label12_0.Text = FLanguageUtils.GetItem(6536, "quittiert", "") & ":"
		_Label11_0.Text = FLanguageUtils.GetItem(6537, "unquittiert", "") & ":"
		_Label10_0.Text = FLanguageUtils.GetItem(6534, "Füllstand", "") & ":"
		_Label5_0.Text = FLanguageUtils.GetItem(3908, "Von:", "")
		_lblNewest_1.Text = FLanguageUtils.GetItem(6878, "Neuster Eintrag: Ordnungsnummer:", "") & " "
		_lblOldest_1.Text = FLanguageUtils.GetItem(6876, "Ältester Eintrag: Ordnungsnummer:", "") & " "
		_Tab1_TabPage2.Text = FLanguageUtils.GetItem(6896, "Zählerstandsarchiv", "")
		_lblOldest_2.Text = FLanguageUtils.GetItem(6876, "Ältester Eintrag: Ordnungsnummer:", "") & " "
		_lblNewest_2.Text = FLanguageUtils.GetItem(6878, "Neuster Eintrag: Ordnungsnummer:", "") & " "
		_Label5_2.Text = FLanguageUtils.GetItem(3908, "Von:", "")
		_Label10_2.Text = FLanguageUtils.GetItem(6534, "Füllstand", "") & ":"
		__lvLog_2_ColumnHeader_1.Text = FLanguageUtils.GetItem(6264, "ONr", "")
		' On the third list, each value column comes right after its status column.
		' lvLog_ColumnClick relies on that order when it reads ActiveColumn - 1.
		__lvLog_2_ColumnHeader_2.Text = FLanguageUtils.GetItem(7474, "Gesamtatus(unsichtbar)", "")
		__lvLog_2_ColumnHeader_3.Text = FLanguageUtils.GetItem(6265, "Datum/Zeit", "")
		__lvLog_2_ColumnHeader_4.Text = FLanguageUtils.GetItem(7476, "Kanalstatus", "") & " Vn"
		__lvLog_2_ColumnHeader_5.Text = "Vn"
		__lvLog_2_ColumnHeader_6.Text = FLanguageUtils.GetItem(7476, "Kanalstatus", "") & " " & FLanguageUtils.GetItem(6947, "Vn-Stör", "")
		__lvLog_2_ColumnHeader_7.Text = FLanguageUtils.GetItem(6947, "Vn-Stör", "")
		__lvLog_2_ColumnHeader_8.Text = FLanguageUtils.GetItem(7476, "Kanalstatus", "") & " Vb"
		__lvLog_2_ColumnHeader_9.Text = FLanguageUtils.GetItem(775, "Vb", "")
		__lvLog_2_ColumnHeader_10.Text = FLanguageUtils.GetItem(7476, "Kanalstatus", "") & " " & FLanguageUtils.GetItem(6949, "Vb-Stör", "")
		__lvLog_2_ColumnHeader_11.Text = FLanguageUtils.GetItem(6949, "Vb-Stör", "")
		__lvLog_2_ColumnHeader_12.Text = FLanguageUtils.GetItem(7476, "Kanalstatus", "") & " " & FLanguageUtils.GetItem(6950, "Vb-Orig", "")
		__lvLog_2_ColumnHeader_13.Text = FLanguageUtils.GetItem(6950, "Vb-Orig", "")
		__lvLog_2_ColumnHeader_14.Text = FLanguageUtils.GetItem(7476, "Kanalstatus", "") & " Vref"
		__lvLog_2_ColumnHeader_15.Text = "Vref"
		__lvLog_2_ColumnHeader_16.Text = FLanguageUtils.GetItem(7476, "Kanalstatus", "") & " Vref-Orig"
		__lvLog_2_ColumnHeader_17.Text = "Vref-Orig"
		__lvLog_2_ColumnHeader_18.Text = FLanguageUtils.GetItem(7476, "Kanalstatus", "") & " " & FLanguageUtils.GetItem(1210, "Druck", "")
		__lvLog_2_ColumnHeader_19.Text = FLanguageUtils.GetItem(1210, "Druck", "") & "/bar.abs"
		__lvLog_2_ColumnHeader_20.Text = FLanguageUtils.GetItem(7476, "Kanalstatus", "") & " " & FLanguageUtils.GetItem(1769, "Temperatur", "")
		__lvLog_2_ColumnHeader_21.Text = FLanguageUtils.GetItem(1769, "Temperatur", "") & "/K"
		__lvLog_2_ColumnHeader_22.Text = FLanguageUtils.GetItem(7476, "Kanalstatus", "") & " " & FLanguageUtils.GetItem(3521, "Zustandszahl", "")
		__lvLog_2_ColumnHeader_23.Text = FLanguageUtils.GetItem(3521, "Zustandszahl", "")
		__lvLog_2_ColumnHeader_24.Text = FLanguageUtils.GetItem(7476, "Kanalstatus", "") & " Rho,n"
		__lvLog_2_ColumnHeader_25.Text = "Rho,n"
		Label4.Text = "BCC:"
		Me.Text = FLanguageUtils.GetItem(7472, "Logbücher und Zählerstandsarchiv", "")
	End Sub
End Class
