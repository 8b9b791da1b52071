' A modal dialog for entering one device parameter, chosen by the caller through sBlockNr and
' preloaded through value. On Load, the data type and block number decide which single input is
' shown: date and time pickers, a check box, one of several combo boxes, or the text box. The
' stored value is turned into that control's state. On OK, the control state is turned back into
' the value string and Buttonpressed is set to 1, while Cancel sets it to 2. The caller reads both
' after the dialog closes. Block-number ranges are compared as strings, which relies on
' three-digit, zero-padded numbers, so "030" to "039" fall in the bit range.
Option Strict Off
Option Explicit On
Friend Class frmParamEnter
	Inherits System.Windows.Forms.Form
	Public sBlockNr As String
	Public value As String
	Public Buttonpressed As Short
	Private DataType As String
	Private bTenthsApplied As Boolean
	
	Private Sub chkactDate_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkactDate.CheckStateChanged
		' CBool of CheckState is False only for Unchecked, so the pickers hide whenever "current
		' time" is ticked.
		dtpDate.Visible = Not CBool(chkactDate.CheckState)
		dtpTime.Visible = Not CBool(chkactDate.CheckState)
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCancel.Click
		Buttonpressed = 2
		Close()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdOK.Click
        ' Any conversion error below, such as non-numeric text for block 614, is caught by the Err
        ' check at the end, which keeps the dialog open.
        On Error Resume Next
		If DataType = "DATE" Or DataType = "DATETIME" Then
			If dtpDate.Visible Then
				value = dtpDate.Value.ToString("dd.MM.yyyy") & " " & dtpTime.Value.ToString("HH:mm")
			Else
				' The value "1" stands for "use the current time", and Load reads it back the same
				' way when it ticks chkactDate.
				value = "1"
			End If
        ElseIf (sBlockNr >= "030" And sBlockNr < "040") Or sBlockNr = "520" Then
            ' The CheckState enum converts to its number, so the stored value is "0" or "1".
            value = chkValue.CheckState
        ElseIf sBlockNr = "504" Or sBlockNr = "524" Or sBlockNr = "525" Then
            ' Baud rates are stored one-based: index 2 is saved as "3", and Load subtracts 1
            ' again.
            value = CStr(cboBaudrate.SelectedIndex + 1)
        ElseIf sBlockNr = "508" Then 'Range
            value = CStr(cboRange.SelectedIndex)
        ElseIf sBlockNr = "509" Then 'TRange
            value = CStr(cboTRange.SelectedIndex)
        ElseIf (sBlockNr >= "500" And sBlockNr <= "503") Or (sBlockNr >= "517" And sBlockNr <= "518") Then 'Impulswert
            value = CStr(cboImpulsionValue.SelectedIndex)
        ElseIf (sBlockNr >= "510" And sBlockNr <= "511") Then 'Inpulsdauer
            value = CStr(cboRange.SelectedIndex + 1)
        ElseIf ((sBlockNr >= "514" And sBlockNr <= "516") Or sBlockNr = "507") Then 'impulsfunktion
            ' The stored value is the parameter ID of the chosen impulse kind, not its list
            ' position, and Load maps it back through iKindofImp.
            value = CStr(ChannelSettings.sOutputKindOfImpulsion(cboImpulsionFunction.SelectedIndex + 1).iParameterID)
        ElseIf sBlockNr = "614" And chkValue.CheckState = System.Windows.Forms.CheckState.Checked Then 'Display Live
            ' The leading-zeros flag is folded into the number by adding 16: text 3 with the box
            ' ticked is stored as "19".
            value = CStr(CDbl(txtValue.Text) + 16)
        Else
            value = txtValue.Text
        End If
		If Err.Number = 0 Then
			Buttonpressed = 1
			' Closing a modal dialog only hides it, so the caller can still read value; under Mono
			' only Close enables the windows ShowDialog disabled again.
			Close()
		Else
			Beep()
		End If
	End Sub

    Private Sub frmParamEnter_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load

        Dim nCounter As Short

        ' Buttonpressed stays 0 if the window is closed without either button.
        Buttonpressed = 0
        lblDescription.Text = GetMeaning(sBlockNr)
        txtValue.Text = value
        ' DataType also drives key filtering, the Validating checks and the maximum text length
        ' below.
        DataType = GetDataType(GetFunction(sBlockNr))

        If DataType = "DATE" Or DataType = "DATETIME" Then
            dtpDate.Visible = True
            If IsDate(value) Then
                dtpDate.Value = CDate(value)
            Else
                dtpDate.Value = Today
            End If
            dtpTime.Visible = True
            If IsTime(value) Then
                dtpTime.Value = CDate(value)
            Else
                dtpTime.Value = Now
            End If
            chkactDate.Visible = True
            ' Setting CheckState raises CheckStateChanged, so a stored "1" hides the pickers right
            ' away.
            If value = "1" Then
                chkactDate.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkactDate.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        ElseIf (sBlockNr >= "030" And sBlockNr < "040") Or sBlockNr = "520" Then 'bits
            chkValue.Visible = True
        ElseIf sBlockNr = "504" Or sBlockNr = "524" Or sBlockNr = "525" Then 'Baudrate
            FillBaudCom(Me.cboBaudrate)
            If value <> "" Then
                ' A stored "3" selects index 2, the reverse of the +1 done in cmdOK_Click.
                cboBaudrate.SelectedIndex = CDbl(value) - 1
            End If
            cboBaudrate.Visible = True
        ElseIf sBlockNr = "508" Then 'Range
            FillPRange(Me.cboRange)
            If value <> "" Then
                cboRange.SelectedIndex = CInt(value)
            End If
            cboRange.Visible = True
        ElseIf sBlockNr = "509" Then 'TRange
            If value <> "" Then
                cboTRange.SelectedIndex = CInt(value)
            End If
            cboTRange.Visible = True
        ElseIf (sBlockNr >= "500" And sBlockNr <= "503") Or (sBlockNr >= "517" And sBlockNr <= "518") Then 'Impulswert
            ' The 18 impulse values, from entry 1 to 18, are listed with their decimal separator
            ' converted.
            For nCounter = 1 To 18
                cboImpulsionValue.Items.Add(ConvertDecimalSeparator(ChannelSettings.sOutputImpulsionValue(nCounter)))
            Next nCounter
            If value <> "" Then
                cboImpulsionValue.SelectedIndex = CInt(value)
            End If
            cboImpulsionValue.Visible = True
        ElseIf (sBlockNr >= "510" And sBlockNr <= "511") Then 'Inpulsdauer
            ' Five pulse durations, MaxPulse(0) to MaxPulse(4), are stored one-based like the baud
            ' rate.
            For nCounter = 0 To 4
                cboRange.Items.Add(MaxPulse(nCounter))
            Next nCounter
            If value <> "" Then
                cboRange.SelectedIndex = CDbl(value) - 1
            End If
            cboRange.Visible = True
        ElseIf ((sBlockNr >= "514" And sBlockNr <= "516") Or sBlockNr = "507") Then 'impulsfunktion
            For nCounter = 1 To 13
                cboImpulsionFunction.Items.Add(ChannelSettings.sOutputKindOfImpulsion(nCounter).sName)
            Next nCounter
            If value <> "" Then
                ' Int drops any fraction before the ID is mapped to a one-based list position.
                cboImpulsionFunction.SelectedIndex = iKindofImp(CShort(Int(CDbl(value)))) - 1
            End If
            cboImpulsionFunction.Visible = True
        ElseIf sBlockNr = "614" Then 'Display Live
            chkValue.Visible = True
            chkValue.Text = FLanguageUtils.GetItem(1193, "Führende Nullen", "")
            txtValue.Visible = True
            txtValue.Width = 140%
            ' A non-numeric text is left as it is instead of raising an error; On Error GoTo 0
            ' restores normal error handling afterwards.
            On Error Resume Next
            ' This undoes the +16 from cmdOK_Click: a stored "19" becomes text "3" with the box
            ' ticked.
            If CShort(txtValue.Text) > 16 Then
                txtValue.Text = CStr(CShort(txtValue.Text) - 16)
                chkValue.CheckState = System.Windows.Forms.CheckState.Checked
            End If
            On Error GoTo 0
        Else
            txtValue.Visible = True
        End If
        ' Only the fixed-length string types limit the text length; every other type keeps the
        ' default.
        Select Case DataType
            Case "STRING4"
                txtValue.MaxLength = 4
            Case "STRING6"
                txtValue.MaxLength = 6
            Case "STRING20"
                txtValue.MaxLength = 20
            Case "STRING33"
                txtValue.MaxLength = 33
            Case Else

        End Select

    End Sub
	
	Private Sub txtValue_KeyPress(ByVal eventSender As Object, ByVal eventArgs As KeyPressEventArgs) Handles txtValue.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		' For numeric types, any key that Zahl rejects is turned into character 0 and marked
		' Handled, so it never reaches the text box.
		If DataType = "BYTE" Or DataType = "INTEGER" Or DataType = "LONGINT" Or DataType = "FLOAT" Then
			If Not Zahl(KeyAscii) Then
				Beep()
			    KeyAscii = 0
			End If
		Else
        
		End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If (KeyAscii = 0) Then eventArgs.Handled = True
    End Sub

    Private Sub txtValue_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtValue.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim TempVar As Object
        On Error Resume Next
        ' Block numbers are converted to numbers here, so "020" to "025" count as counters.
        If CShort(sBlockNr) >= 20 And CShort(sBlockNr) <= 25 Then 'Counter
            txtValue.Text = AdjustCounter(txtValue.Text)
        ElseIf (sBlockNr >= "610" And sBlockNr <= "613") Or (sBlockNr >= "618" And sBlockNr <= "623") Then 'nachkomma
            ' Stored values are in tenths and are divided by 10 only once, for example "125"
            ' becomes "12.5". The division is repeated only after the user edits the text. If the
            ' conversion fails, Modified stays True, so the next validation tries again.
            If txtValue.Modified Or Not bTenthsApplied Then
                txtValue.Text = CStr(CLng(txtValue.Text) / 10)
                bTenthsApplied = (Err.Number = 0)
                txtValue.Modified = Not bTenthsApplied
            End If
        End If
        On Error Resume Next
        ' Each conversion only tests whether the text fits its type, and the result is discarded.
        ' For example, "300" fails CByte and cancels the focus change. Date and time types are not
        ' checked.
        Select Case DataType
            Case "BYTE"
                TempVar = CByte(Me.txtValue.Text)
            Case "INTEGER"
                TempVar = CShort(Me.txtValue.Text)
            Case "LONGINT"
                TempVar = CInt(Me.txtValue.Text)
            Case "FLOAT"
                TempVar = CDbl(Me.txtValue.Text)
            Case "DATE"
            Case "TIME"
            Case "DATETIME"
        End Select
        Cancel = Err.Number > 0
        If Cancel Then
            Beep()
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub InitControls()

        ' The form helper's return value decides double buffering. The dialog opens centred on its
        ' parent.
        DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MaximizeBox = False
        UpdateLanguage()
    End Sub

    ''' <summary>
    ''' Each cboTRange entry is wrapped in a ComboItem that keeps its text and carries an item
    ''' value. The first five entries get their index, 0 to 4, and every later entry gets 0.
    ''' DisplayMember keeps the list showing the text.
    ''' </summary>
    Private Sub UpdateItemData()
        Dim count As Short

        With Me.cboTRange
            For count = 0 To .Items.Count - 1 'uebernehme alle Parameter in die Combos
                If count <= 4 Then
                    .Items(count) = New ComboItem(.GetItemText(.Items(count)), count)
                Else
                    .Items(count) = New ComboItem(.GetItemText(.Items(count)), 0)
                End If
            Next count
            .DisplayMember = "DisplayString"
        End With

    End Sub

    Sub UpdateLanguage()

        chkValue.Text = FLanguageUtils.GetItem(950, "Ein", "")
        chkactDate.Text = FLanguageUtils.GetItem(7706, "Aktuelle Zeit", "")
        cmdOK.Text = "&OK"
        cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        lblValue.Text = FLanguageUtils.GetItem(1329, "Wert", "") & ":"
        Me.Text = FLanguageUtils.GetItem(5471, "Parameter eintragen/ändern", "")

        ' The last cboTRange entry gets its localized text before UpdateItemData wraps the items,
        ' so the ComboItem takes over the translated text.
        cboTRange.Items(cboTRange.Items.Count - 1) = FLanguageUtils.GetItem(2439, "frei", "")

        UpdateItemData()

    End Sub
End Class
