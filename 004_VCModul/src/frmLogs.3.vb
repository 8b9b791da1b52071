' Builds the queued job lists that read, or write and then re-read, three groups of log data on
' the device, and turns the device's reply text into rows of the list view on the current tab.
' CreateJobListReadAll and CreateJobList both empty gaJobList and reset the command counter. They
' then queue POWERUP and the ID data first and the power-down last, with AddeLogCommands,
' AddneLogCommands and AddZSTCommands supplying each group's read commands in between. ComFinish
' consumes the shared ReceiveBuf record by record and picks the layout by Tab1.SelectedIndex: tab
' 2 uses fixed-width fields under one of two identifiers, while other tabs use a short fixed
' header followed by semicolon-separated text.
Partial Friend Class frmLogs
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Queues seven read commands for the first group, all tagged JOBWORK; CreateJobList uses it
    ''' after a write on tab 0 or after the delete-all sequence, so the group is read back after it
    ''' was changed.
    ''' </summary>
    Private Sub AddeLogCommands()
        Call AddCommand("ORDNRELOGNEW", "R", "JOBWORK")
        Call AddCommand("ORDNRELOGOLD", "R", "JOBWORK")
        Call AddCommand("TIMEELOGNEW", "R", "JOBWORK")
        Call AddCommand("TIMEELOGOLD", "R", "JOBWORK")
        Call AddCommand("ELOGSIZE", "R", "JOBWORK")
        Call AddCommand("ELOGNOTACK", "R", "JOBWORK")
        Call AddCommand("ELOGACKNOWLEDGED", "R", "JOBWORK")
    End Sub

    ''' <summary>
    ''' Same pattern as AddeLogCommands for the second group, with seven reads in the same order;
    ''' used for tab 1.
    ''' </summary>
    Private Sub AddneLogCommands()
        Call AddCommand("ORDNRNELOGNEW", "R", "JOBWORK")
        Call AddCommand("ORDNRNELOGOLD", "R", "JOBWORK")
        Call AddCommand("TIMENELOGNEW", "R", "JOBWORK")
        Call AddCommand("TIMENELOGOLD", "R", "JOBWORK")
        Call AddCommand("NELOGSIZE", "R", "JOBWORK")
        Call AddCommand("NELOGNOTACK", "R", "JOBWORK")
        Call AddCommand("NELOGACKNOWLEDGED", "R", "JOBWORK")
    End Sub

    ''' <summary>
    ''' Queues five read commands for the group shown on tab 2, the only tab whose reply ComFinish
    ''' parses with the fixed-width layout.
    ''' </summary>
    Private Sub AddZSTCommands()
        Call AddCommand("ORDNRZSTNEW", "R", "JOBWORK")
        Call AddCommand("ORDNRZSTOLD", "R", "JOBWORK")
        Call AddCommand("TIMEZSTNEW", "R", "JOBWORK")
        Call AddCommand("TIMEZSTOLD", "R", "JOBWORK")
        Call AddCommand("ZSTSIZE", "R", "JOBWORK")
    End Sub

    ''' <summary>
    ''' Runs once a reply sits in ReceiveBuf; shows the raw reply in the selected tab's text box
    ''' before the buffer is cut down, then appends one list row per record. ReceiveBuf is consumed
    ''' in place, so afterwards it no longer holds the full reply.
    ''' </summary>
    Public Sub ComFinish()
        txtOrigTel(Tab1.SelectedIndex).Text = ReceiveBuf

        Dim ReceiveText As String
        Dim DateText As String
        Dim ordText As String
        Dim TmpRec As String
        Dim TmpRec2 As String
        Dim Pruefcode As String
        Dim RecStr As String
        Dim ListCount As Integer
        ' Tab 2 replies carry one of two identifiers, and the marker found in the reply picks
        ' which. If neither marker appears, Kennziffer keeps its value from the previous call.
        If Tab1.SelectedIndex = 2 Then
            If InStr(ReceiveBuf, "7.71.(") > 0 Then
                Kennziffer = VC3Kennziffer
            ElseIf InStr(ReceiveBuf, "7.77.(") > 0 Then
                Kennziffer = VCCKennziffer
            End If
            ' Without the identifier in the reply nothing is parsed and the list is left
            ' unchanged.
            If InStr(ReceiveBuf, Kennziffer) > 0 Then
                ' The headers of columns 15 and 17 and the width of column 25 depend on the
                ' identifier: the VC3 layout hides column 25, the other shows it at 95 pixels.
                If InStr(ReceiveBuf, VC3Kennziffer) > 0 Then
                    lvLog(Tab1.SelectedIndex).Columns(15).Text = "Vref"
                    lvLog(Tab1.SelectedIndex).Columns(17).Text = "Vref-Orig"
                    lvLog(Tab1.SelectedIndex).Columns(25).Width = 0
                Else
                    lvLog(Tab1.SelectedIndex).Columns(15).Text = "E"
                    lvLog(Tab1.SelectedIndex).Columns(17).Text = FLanguageUtils.GetItem(7250, "E-Stör", "")
                    lvLog(Tab1.SelectedIndex).Columns(25).Width = 95
                End If
                ' Drops everything before the identifier, then skips its line; the +2 steps over
                ' the CR and the following LF so the buffer starts at the first record.
                ReceiveBuf = Mid(ReceiveBuf, InStr(ReceiveBuf, Kennziffer))
                ReceiveBuf = Mid(ReceiveBuf, InStr(ReceiveBuf, vbCr) + 2)
                Dim ExistTelStr As Boolean = False
                ' Loops while another record line stands before the closing line. The LF ending
                ' the last record followed by ")" CR marks the end; once that record is consumed
                ' the buffer starts with ")", the search returns 0 and the loop stops.
                Do While InStr(ReceiveBuf, vbLf & ")" & vbCr) > 1
                    ExistTelStr = True
                    ' A record is everything up to the next CR; the +3 start skips the record, its
                    ' CR and its LF. Example: a 10-character record leaves the buffer starting at
                    ' its former character 13.
                    RecStr = Mid(ReceiveBuf, 1, InStr(ReceiveBuf, vbCr) - 1)
                    ReceiveBuf = Mid(ReceiveBuf, Len(RecStr) + 3)
                    ' Two-digit year: 80 to 99 map to 1980-1999, 00 to 79 to 2000-2079, so "95"
                    ' gives 1995 and "24" gives 2024. After the first addition the value is at
                    ' least 1980, so the second test cannot add again.
                    Dim TmpJahr As Object = CInt(Mid(RecStr, 1, 2))
                    If TmpJahr >= 80 Then TmpJahr = TmpJahr + 1900
                    If TmpJahr < 80 Then TmpJahr = TmpJahr + 2000
                    Dim TmpMonat As Object = CInt(Mid(RecStr, 3, 2))
                    Dim TmpTag As Object = CInt(Mid(RecStr, 5, 2))
                    ' Characters 1-6 are year, month and day, 7-8 the hour, 9-10 the minute and
                    ' 11-15 the rest of the time; the date part uses the current culture's short
                    ' date format.
                    DateText = New Date(TmpJahr, TmpMonat, TmpTag).ToShortDateString
                    DateText = DateText & "  " & Mid(RecStr, 7, 2) & ":"
                    DateText = DateText & Mid(RecStr, 9, 2) & ":"
                    DateText = DateText & Mid(RecStr, 11, 5)
                    ' The five characters at 21-25 become the row's item text in column 0.
                    Pruefcode = Mid(RecStr, 21, 5)
                    ' The new row is appended at the end; ListCount is its index for all the
                    ' subitem writes below.
                    ListCount = lvLog(Tab1.SelectedIndex).Items().Count
                    lvLog(Tab1.SelectedIndex).Items.Insert(ListCount, "")
                    lvLog(Tab1.SelectedIndex).Items(ListCount).Text = Pruefcode
                    ' Disabling Tab1 around DoEvents keeps the user from switching tabs while the
                    ' UI catches up, since every following write looks up the list by
                    ' Tab1.SelectedIndex and ListCount belongs to the current tab's list.
                    Tab1.Enabled = False
                    Application.DoEvents()
                    Tab1.Enabled = True
                    lvLog(Tab1.SelectedIndex).Items(ListCount).Text = Pruefcode
                    ' Each subitem is overwritten if it exists and inserted otherwise; a freshly
                    ' inserted row has only subitem 0, so the inserts run. Subitem 1 takes
                    ' characters 16-19.
                    If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 1 Then
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(1).Text = Mid(RecStr, 16, 4)
                    Else
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, Mid(RecStr, 16, 4)))
                    End If
                    If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 2 Then
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(2).Text = DateText
                    Else
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, DateText))
                    End If
                    ' From character 27 the record alternates a 4-character and a 13-character
                    ' field with two characters between pairs: 27/31, 46/50, 65/69, 84/88,
                    ' 103/107, 122/126, 141/145, each pair starting 19 characters after the
                    ' previous one.
                    If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 3 Then
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(3).Text = Mid(RecStr, 27, 4)
                    Else
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(3, New ListViewItem.ListViewSubItem(Nothing, Mid(RecStr, 27, 4)))
                    End If
                    If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 4 Then
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(4).Text = Mid(RecStr, 31, 13)
                    Else
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(4, New ListViewItem.ListViewSubItem(Nothing, Mid(RecStr, 31, 13)))
                    End If
                    If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 5 Then
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(5).Text = Mid(RecStr, 46, 4)
                    Else
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(5, New ListViewItem.ListViewSubItem(Nothing, Mid(RecStr, 46, 4)))
                    End If
                    If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 6 Then
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(6).Text = Mid(RecStr, 50, 13)
                    Else
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(6, New ListViewItem.ListViewSubItem(Nothing, Mid(RecStr, 50, 13)))
                    End If
                    If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 7 Then
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(7).Text = Mid(RecStr, 65, 4)
                    Else
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(7, New ListViewItem.ListViewSubItem(Nothing, Mid(RecStr, 65, 4)))
                    End If
                    If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 8 Then
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(8).Text = Mid(RecStr, 69, 13)
                    Else
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(8, New ListViewItem.ListViewSubItem(Nothing, Mid(RecStr, 69, 13)))
                    End If
                    If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 9 Then
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(9).Text = Mid(RecStr, 84, 4)
                    Else
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(9, New ListViewItem.ListViewSubItem(Nothing, Mid(RecStr, 84, 4)))
                    End If
                    If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 10 Then
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(10).Text = Mid(RecStr, 88, 13)
                    Else
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(10, New ListViewItem.ListViewSubItem(Nothing, Mid(RecStr, 88, 13)))
                    End If
                    If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 11 Then
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(11).Text = Mid(RecStr, 103, 4)
                    Else
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(11, New ListViewItem.ListViewSubItem(Nothing, Mid(RecStr, 103, 4)))
                    End If
                    If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 12 Then
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(12).Text = Mid(RecStr, 107, 13)
                    Else
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(12, New ListViewItem.ListViewSubItem(Nothing, Mid(RecStr, 107, 13)))
                    End If
                    If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 13 Then
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(13).Text = Mid(RecStr, 122, 4)
                    Else
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(13, New ListViewItem.ListViewSubItem(Nothing, Mid(RecStr, 122, 4)))
                    End If
                    If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 14 Then
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(14).Text = Mid(RecStr, 126, 13)
                    Else
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(14, New ListViewItem.ListViewSubItem(Nothing, Mid(RecStr, 126, 13)))
                    End If
                    If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 15 Then
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(15).Text = Mid(RecStr, 141, 4)
                    Else
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(15, New ListViewItem.ListViewSubItem(Nothing, Mid(RecStr, 141, 4)))
                    End If
                    If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 16 Then
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(16).Text = Mid(RecStr, 145, 13)
                    Else
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(16, New ListViewItem.ListViewSubItem(Nothing, Mid(RecStr, 145, 13)))
                    End If
                    ' From character 160 the pairs change to 4-character and 6-character fields:
                    ' 160/164, 172/176, and 184 with a 7-character field at 188, each pair
                    ' starting 12 characters after the previous one.
                    If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 17 Then
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(17).Text = Mid(RecStr, 160, 4)
                    Else
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(17, New ListViewItem.ListViewSubItem(Nothing, Mid(RecStr, 160, 4)))
                    End If
                    If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 18 Then
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(18).Text = Mid(RecStr, 164, 6)
                    Else
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(18, New ListViewItem.ListViewSubItem(Nothing, Mid(RecStr, 164, 6)))
                    End If
                    If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 19 Then
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(19).Text = Mid(RecStr, 172, 4)
                    Else
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(19, New ListViewItem.ListViewSubItem(Nothing, Mid(RecStr, 172, 4)))
                    End If
                    If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 20 Then
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(20).Text = Mid(RecStr, 176, 6)
                    Else
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(20, New ListViewItem.ListViewSubItem(Nothing, Mid(RecStr, 176, 6)))
                    End If
                    If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 21 Then
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(21).Text = Mid(RecStr, 184, 4)
                    Else
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(21, New ListViewItem.ListViewSubItem(Nothing, Mid(RecStr, 184, 4)))
                    End If
                    If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 22 Then
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(22).Text = Mid(RecStr, 188, 7)
                    Else
                        lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(22, New ListViewItem.ListViewSubItem(Nothing, Mid(RecStr, 188, 7)))
                    End If
                    ' Only the VCC layout carries two more fields, at 197 (4 characters) and 201
                    ' (6 characters), giving its rows subitems up to index 24.
                    If Kennziffer = VCCKennziffer Then
                        If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 23 Then
                            lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(23).Text = Mid(RecStr, 197, 4)
                        Else
                            lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(23, New ListViewItem.ListViewSubItem(Nothing, Mid(RecStr, 197, 4)))
                        End If
                        If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 24 Then
                            lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(24).Text = Mid(RecStr, 201, 6)
                        Else
                            lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(24, New ListViewItem.ListViewSubItem(Nothing, Mid(RecStr, 201, 6)))
                        End If
                    End If
                    lvLog(Tab1.SelectedIndex).Items(ListCount).ToolTipText = "Klicken Sie auf einen Wert um den zugehörigen Status anzuzeigen"
                Loop
                ' The last row's subitem count tells the layouts apart: VC3 rows end at subitem 22
                ' (23 in all), so column 24 is hidden, while VCC rows have 25, so column 25 is
                ' hidden. ExistTelStr guards this because ListCount is only set inside the loop.
                If ExistTelStr Then
                    If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count < 24 Then
                        lvLog(Tab1.SelectedIndex).Columns(24).Width = 0
                    Else
                        lvLog(Tab1.SelectedIndex).Columns(25).Width = 0
                    End If
                End If
            End If
        Else
            ' On other tabs the records start after the "(" CR LF line; the +3 skips those three
            ' characters.
            ReceiveBuf = Mid(ReceiveBuf, InStr(ReceiveBuf, "(" & vbCr) + 3)
            ' Same end test and record split as the tab 2 loop.
            Do While InStr(ReceiveBuf, vbLf & ")" & vbCr) > 1
                System.Windows.Forms.Application.DoEvents()
                RecStr = Mid(ReceiveBuf, 1, InStr(ReceiveBuf, vbCr) - 1)
                ReceiveBuf = Mid(ReceiveBuf, Len(RecStr) + 3)
                Dim TmpJahr As Object = CInt(Mid(RecStr, 1, 2))
                If TmpJahr >= 80 Then TmpJahr = TmpJahr + 1900
                If TmpJahr < 80 Then TmpJahr = TmpJahr + 2000
                Dim TmpMonat As Object = CInt(Mid(RecStr, 3, 2))
                Dim TmpTag As Object = CInt(Mid(RecStr, 5, 2))
                DateText = New Date(TmpJahr, TmpMonat, TmpTag).ToShortDateString
                DateText = DateText & "  " & Mid(RecStr, 7, 2) & ":"
                DateText = DateText & Mid(RecStr, 9, 2) & ":"
                DateText = DateText & Mid(RecStr, 11, 5)
                ' After the 15-character timestamp come the code at characters 17-20 and two short
                ' fields at 22-23 and 24, then free text from character 26.
                Pruefcode = Mid(RecStr, 17, 4)
                TmpRec = Mid(RecStr, 22, 2)
                TmpRec2 = Mid(RecStr, 24, 1)
                RecStr = Mid(RecStr, 26)
                ' The free text must contain a ";". The part before the first one is the order
                ' text, and the rest, further semicolons included, is the received text. Example:
                ' "12;AB;C" gives "12" and "AB;C".
                ordText = Mid(RecStr, 1, InStr(RecStr, ";") - 1)
                ReceiveText = Mid(RecStr, InStr(RecStr, ";") + 1)
                ' Rows here have six columns: code, date and time, the two short fields, order
                ' text and received text.
                ListCount = lvLog(Tab1.SelectedIndex).Items().Count
                lvLog(Tab1.SelectedIndex).Items.Insert(ListCount, "")
                lvLog(Tab1.SelectedIndex).Items(ListCount).Text = Pruefcode
                If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 1 Then
                    lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(1).Text = DateText
                Else
                    lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, DateText))
                End If
                If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 2 Then
                    lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(2).Text = TmpRec
                Else
                    lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, TmpRec))
                End If
                If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 3 Then
                    lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(3).Text = TmpRec2
                Else
                    lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(3, New ListViewItem.ListViewSubItem(Nothing, TmpRec2))
                End If
                If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 4 Then
                    lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(4).Text = ordText
                Else
                    lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(4, New ListViewItem.ListViewSubItem(Nothing, ordText))
                End If
                If lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems().Count > 5 Then
                    lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems(5).Text = ReceiveText
                Else
                    lvLog(Tab1.SelectedIndex).Items(ListCount).SubItems.Insert(5, New ListViewItem.ListViewSubItem(Nothing, ReceiveText))
                End If
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Builds a job list that only reads: power-up and ID data, baud rate and password, all three
    ''' groups, then power-down. Any earlier list is dropped first.
    ''' </summary>
    Private Sub CreateJobListReadAll()
        gaJobList = Nothing
        gVCPCState.lngNumberOfJobCommands = 0

        Call AddCommand("POWERUP", "R", "POWERUP")
        Call VCIDDATA()
        Call AddCommand("BAUDRATE", "R", "JOBWORK")
        Call AddCommand("IECPASSWORD", "R", "JOBWORK")
        Call AddeLogCommands()
        Call AddneLogCommands()
        Call AddZSTCommands()
        Call VCPowerDown()
    End Sub

    ''' <summary>
    ''' Builds a job list for one write action followed by the reads needed to redisplay what it
    ''' changed; sAction is only compared, not changed.
    ''' </summary>
    Private Sub CreateJobList(ByRef sAction As String)

        gaJobList = Nothing
        gVCPCState.lngNumberOfJobCommands = 0

        Call AddCommand("POWERUP", "R", "POWERUP")
        Call VCIDDATA()

        ' Case sAction always matches itself, so any action other than lcDelAll falls into the
        ' second branch.
        Select Case sAction
            Case lcDelAll
                ' The send value is written to the entry at the current counter, which relies on
                ' AddCommand leaving the counter on the command it just added: 0 for MWSSTOP, 1
                ' for MWSSTART.
                Call AddCommand("MWSSTOP", "W", "JOBWORK")
                gaJobList(gVCPCState.lngNumberOfJobCommands).sSendValue = "0"
                Call AddCommand("MWSSTART", "W", "JOBWORK")
                gaJobList(gVCPCState.lngNumberOfJobCommands).sSendValue = "1"
                ' All three groups are deleted and then all three are read back.
                Call AddCommand("DELZST", "W", "JOBWORK")
                Call AddCommand("DELNELOG", "W", "JOBWORK")
                Call AddCommand("DELELOG", "W", "JOBWORK")
                Call AddeLogCommands()
                Call AddneLogCommands()
                Call AddZSTCommands()
            Case sAction
                Call AddCommand(sAction, "W", "JOBWORK")
                ' Only the group of the visible tab is re-read; a tab index other than 0 to 2
                ' queues no reads after the write.
                Select Case Tab1.SelectedIndex
                    Case 0
                        Call AddeLogCommands()
                    Case 1
                        Call AddneLogCommands()
                    Case 2
                        Call AddZSTCommands()
                End Select
        End Select

        ' Power-down is queued last, after the reads, in both branches.
        Call VCPowerDown()
    End Sub

End Class
