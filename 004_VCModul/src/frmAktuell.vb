' Shows a live overview of one volume corrector's current values, read over the IEC connection,
' and keeps the telegrams read during the session for browsing and saving. On first show it
' registers the item descriptions on a new CIECKomm and does one read. ReadTel is run again by
' Start and by each timer tick. Each successful read is stored in the TelList ring buffer through
' SaveTel and then shown by FillForm. The navigation buttons move TempPointer through the ring and
' replay the stored telegram through IECKomm.FillFields before calling FillForm. Save writes the
' stored telegrams to a text file.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmAktuell
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set to True when a read is cancelled or fails its check. It is reset to False on load and on
    ''' first show.
    ''' </summary>
    Private Cancel As Boolean
    ''' <summary>
    ''' Window caption captured at load and at first show. FillForm puts it in front of the factory
    ''' number, so repeated refreshes do not keep adding to the title.
    ''' </summary>
    Dim MyCaption As String
    ''' <summary>
    ''' Text for each disturbance bit. The index is the bit number, 0 to 11, as looped over in
    ''' FillForm.
    ''' </summary>
    Dim errorText(11) As String
    ''' <summary>
    ''' Ring buffer of raw telegrams with 1-based slots. Slot 0 is never written. The buffer grows
    ''' one slot per read until it reaches MaxBuffer.
    ''' </summary>
    Private TelList() As String
    ''' <summary>
    ''' Slot of the newest stored telegram. It is 0 before the first read.
    ''' </summary>
    Private FillPointer As Short
    ''' <summary>
    ''' Slot of the telegram currently shown. SaveTel moves it to the newest slot, and the
    ''' navigation buttons move it within the ring.
    ''' </summary>
    Private TempPointer As Short
    ''' <summary>
    ''' Ring capacity. UBound(TelList) = MaxBuffer is used throughout as the test for a full,
    ''' wrapped ring.
    ''' </summary>
    Const MaxBuffer As Short = 1000
    ''' <summary>
    ''' Komm and IECKomm hold the same object. Komm is used for generic item access and reads, and
    ''' IECKomm is used for the IEC-specific members.
    ''' </summary>
    Private Komm As VCModul._CBaseKomm
    Private IECKomm As VCModul.CIECKomm

    ''' <summary>
    ''' Makes the setup in FormIsShown run only on the first Shown event.
    ''' </summary>
    Private _bIsFirst As Boolean = True
    ''' <summary>
    ''' Navigation buttons indexed 1 to 4. Index 0 is a placeholder, so the positions match the
    ''' designer buttons _cmdNav_1 to _cmdNav_4.
    ''' </summary>
    Dim cmdNav() As System.Windows.Forms.Button
    Dim optSaveType() As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The seconds label is hidden for the first entry, which cmdStart treats as no timer unless
    ''' its text is numeric.
    ''' </summary>
    Private Sub cboSendRate_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSendRate.SelectedIndexChanged
        If cboSendRate.SelectedIndex = 0 Then
            lblsec.Visible = False
        Else
            lblsec.Visible = True
        End If
    End Sub
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Moves TempPointer through the ring: 1 jumps to the oldest telegram, 2 goes back one, 3 goes
    ''' forward one, and 4 jumps to the newest. The click does nothing before the first telegram is
    ''' stored.
    ''' </summary>
    Private Sub cmdNav_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Short = MyHelper.GetIndexOfSender(cmdNav, eventSender)
        If TelList Is Nothing Then Exit Sub
        Select Case Index
            ' In a full ring the oldest telegram sits just after the newest. For example,
            ' FillPointer 5 gives oldest slot 6, and FillPointer 1000 gives slot 1.
            Case 1
                If UBound(TelList) < MaxBuffer Then
                    TempPointer = 1
                Else
                    TempPointer = (FillPointer Mod MaxBuffer) + 1
                End If
            ' Going back from slot 1 wraps to the highest slot. When the ring is not yet full,
            ' that slot is also the newest.
            Case 2
                If TempPointer = 1 Then
                    TempPointer = UBound(TelList)
                Else
                    TempPointer = TempPointer - 1
                End If
            ' A full ring wraps forward from 1000 to 1. A ring that is not full stops at the
            ' newest slot.
            Case 3
                If UBound(TelList) = MaxBuffer Then
                    TempPointer = (TempPointer Mod MaxBuffer) + 1
                Else
                    If TempPointer < FillPointer Then
                        TempPointer = TempPointer + 1
                    End If
                End If
            Case 4
                TempPointer = FillPointer
        End Select
        ' Loads the stored telegram back into IECKomm, so FillForm shows the values of that record
        ' rather than those of the last read.
        IECKomm.FillFields((TelList(TempPointer)))
        FillForm()
    End Sub
    ''' <summary>
    ''' The file name is built from the factory number, the current time and the measuring place.
    ''' The choice of "-All" decides whether the whole ring or only the shown record is written.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        Dim filename As String
        Dim j As Short
        ' For example, factory number " 123 " and place "A" in All mode give
        ' 123_<yyyy-MM-dd_HHmm>_A-All_U.txt.
        filename = Trim((Komm.Item("FACTORYNUMBER"))) & "_" & Now.ToString("yyyy-MM-dd_HHmm") & "_" & Trim(Komm.Item("MEASUREPLACE"))
        If optSaveType(0).Checked Then
            filename = filename & "-All"
        End If
        filename = filename & "_U.txt"

        ' Errors do not throw here. Err is checked after the open and after the writes, and
        ' FileClose(1) runs either way.
        On Error Resume Next
        ' File number 1 is fixed, so only one save can be open at a time.
        FileOpen(1, SaveDir & "\" & filename, OpenMode.Output)
        If Err.Number = 0 Then
            If optSaveType(0).Checked Then
                ' A full ring first writes the slots after FillPointer, so the oldest comes first.
                If TelList IsNot Nothing AndAlso UBound(TelList) = MaxBuffer Then
                    ' With FillPointer 5 in a full ring, slots 6 to 1000 are written first and
                    ' then 1 to 5, which gives the oldest-to-newest order.
                    For j = FillPointer + 1 To MaxBuffer
                        PrintLine(1, Mid(TelList(j), 1, Len(TelList(j)) - 6))
                    Next j
                End If
                For j = 1 To FillPointer
                    ' The last six characters of each stored telegram are left out. "All" then
                    ' writes slots 1 to FillPointer in slot order.
                    PrintLine(1, Mid(TelList(j), 1, Len(TelList(j)) - 6))
                Next j
            Else
                ' Single mode writes only the telegram currently shown, again without its last six
                ' characters.
                PrintLine(1, Mid(TelList(TempPointer), 1, Len(TelList(TempPointer)) - 6))
            End If
            If Err.Number > 0 Then
                MsgBox(Err.Description)
            Else
                MsgBox(FLanguageUtils.GetItem(6999, "Datei gespeichert unter: ", "") & SaveDir & "\" & filename)
            End If
        Else
            MsgBox(Err.Description)
        End If
        FileClose(1)
    End Sub
    ''' <summary>
    ''' Reads once at once. Polling starts only if the combo text is numeric, in which case the
    ''' selected entry is taken as a number of seconds.
    ''' </summary>
    Private Sub cmdStart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStart.Click
        Dim SendTime As Short
        ReadTel()
        If IsNumeric(cboSendRate.Text) Then
            SendTime = CShort(cboSendRate.Items(cboSendRate.SelectedIndex).ToString)
            SetTimer(SendTime)
            cmdStart.Visible = False
            cmdStop.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Fills errorText by bit number. Entries 6 to 10 are fetched through FLanguageUtils, and the
    ''' rest are fixed strings.
    ''' </summary>
    Private Sub setErrorText()
        errorText(0) = "P<Pmin"
        errorText(1) = "P>Pmax"
        errorText(2) = "P-Sensor"
        errorText(3) = "T<Tmin"
        errorText(4) = "T>TMax"
        errorText(5) = "T-Sensor"
        errorText(6) = FLanguageUtils.GetItem(8019, "Batt.Kap.", "") & " < 5%"
        errorText(7) = FLanguageUtils.GetItem(8020, "Batt.Sp.", "") & " < 5,8V"
        errorText(8) = FLanguageUtils.GetItem(8021, "TW aus Flash", "")
        errorText(9) = FLanguageUtils.GetItem(8022, "TW Fehler Flash", "")
        errorText(10) = FLanguageUtils.GetItem(8023, "TW gelöscht", "")
        errorText(11) = "Cl1"
    End Sub

    ''' <summary>
    ''' Keeps the wait panel hidden and sizes it to cover the whole form, ready for FormIsShown.
    ''' </summary>
    Private Sub FormIsLoading(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        MyCaption = Me.Text
        Cancel = False
        pnlWait.Visible = False
        pnlWait.Dock = DockStyle.Fill
    End Sub
    ''' <summary>
    ''' One-time setup: registers the items to read, reads the first telegram and resets the send
    ''' rate. Errors are logged instead of thrown, and the wait panel is always hidden again in
    ''' Finally.
    ''' </summary>
    Private Sub FormIsShown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Shown
        If Not _bIsFirst Then
            Exit Sub
        End If
        _bIsFirst = False
        pnlWait.Visible = True

        MyCaption = Me.Text
        Cancel = False
        Try
            ' Lets the wait panel paint before the blocking setup and the first read.
            Application.DoEvents()

            Call setErrorText()
            ' Komm must be assigned before ReadTel or FillForm run, because both access items
            ' through Komm.
            IECKomm = New VCModul.CIECKomm
            Komm = IECKomm
            ' Each call registers an item name with its type, address and index on the IECKomm.
            ' FillForm later reads these names through control tags and Komm.Item.
            IECKomm.AddDescription("DISTURBATIONSTATE", "INTEGER", "", 0, "")
            IECKomm.AddDescription("VBST", "FLOAT", "7.10.3", 0, "")
            IECKomm.AddDescription("VNST", "FLOAT", "7.10.4", 0, "")
            IECKomm.AddDescription("VBORG", "FLOAT", "7.10.14", 0, "")
            IECKomm.AddDescription("VREF", "FLOAT", "7.10.9", 0, "")
            IECKomm.AddDescription("VREFORG", "FLOAT", "7.10.15", 0, "")
            IECKomm.AddDescription("ENERGY", "FLOAT", "7.10.10", 0, "")
            IECKomm.AddDescription("ENERGYST", "FLOAT", "7.10.11", 0, "")
            IECKomm.AddDescription("QB", "FLOAT", "7.10.16", 0, "")
            IECKomm.AddDescription("QN", "FLOAT", "7.10.17", 0, "")
            IECKomm.AddDescription("QE", "FLOAT", "7.10.13", 0, "")
            IECKomm.AddDescription("HEATINGVALUE", "FLOAT", "7.10.12", 0, "")
            IECKomm.AddDescription("HONVC", "FLOAT", "7.10.7", 4, "")
            IECKomm.AddDescription("RHONVC", "FLOAT", "7.10.7", 5, "")
            IECKomm.AddDescription("CO2VC", "FLOAT", "7.10.7", 3, "")
            IECKomm.AddDescription("H2VC", "FLOAT", "7.10.7", 2, "")
            IECKomm.AddDescription("VERSION", "STRING", "0.2.", 3, "")
            IECKomm.AddDescription("RIGHTS", "STRING", "0.2.", 4, "")
            IECKomm.AddDescription("ACCOUNTINGINTERVALNR", "STRING", "7.1.", 0, "")
            IECKomm.AddDescription("DAYCHANGE", "STRING", "94.", 0, "")
            IECKomm.AddDescription("VVOSCALENUMBER", "STRING", "0.4.", 0, "")
            IECKomm.AddDescription("VVOCUSTOMERNUMBER", "STRING", "0.5.", 0, "")
            IECKomm.AddDescription("GETDATE", "STRING", "29.", 0, "")
            IECKomm.AddDescription("GETTIME", "STRING", "28.", 0, "")
            IECKomm.AddDescription("TIMEZONEACTIVE", "STRING", "27.", 1, "")
            IECKomm.AddDescription("ACTIVETIMEZONE", "STRING", "27.", 2, "")
            IECKomm.AddDescription("TIMEZONESWITCHDATE1", "STRING", "27.", 3, "")
            IECKomm.AddDescription("TIMEZONESWITCHDIR1", "STRING", "27.", 4, "")
            IECKomm.AddDescription("TIMEZONESWITCHDATE2", "STRING", "27.", 5, "")
            IECKomm.AddDescription("TIMEZONESWITCHDIR2", "STRING", "27.", 6, "")
            IECKomm.AddDescription("TIMEZONESWITCHDATE3", "STRING", "27.", 7, "")
            IECKomm.AddDescription("TIMEZONESWITCHDIR3", "STRING", "27.", 8, "")
            IECKomm.AddDescription("BATTERYRESTCAPACITY", "STRING", "34.", 1, "")
            IECKomm.AddDescription("BATTERYCHANGEDATEFORECAST", "STRING", "34.", 2, "")
            IECKomm.AddDescription("BATTERYINSERTDATE", "STRING", "34.", 3, "")
            IECKomm.AddDescription("DATETIMELASTSCALING", "STRING", "98.", 0, "")
            ' Resets the ring so that the first SaveTel writes slot 1.
            FillPointer = 0
            ReadTel()
            ' Selecting entry 0 also hides the seconds label through
            ' cboSendRate_SelectedIndexChanged.
            cboSendRate.SelectedIndex = 0
        Catch ex As System.Exception
            MyLogging.WriteExceptionLog(ex)
        Finally
            pnlWait.Visible = False
        End Try
    End Sub
    ''' <summary>
    ''' Returns the item named sName as text. Names containing DATE or YEAR are rebuilt as dates,
    ''' and any error gives an empty string.
    ''' </summary>
    Private Function getFormattedField(ByRef sName As String) As String
        Dim sFormat As String
        Dim sText As String

        If sName = "HON" Then
            Debug.Print("Hier")
        End If

        On Error Resume Next
        ' InStr returns a position or 0, so the Or is nonzero when either word appears.
        If (InStr(sName, "DATE") Or InStr(sName, "YEAR")) Then
            'Datum Umformatieren
            If InStr(sName, "TIME") Then
                sFormat = "dd.MM.yyyy HH:mm"
            Else
                sFormat = "dd.MM.yyyy"
            End If
            sText = Komm.Item(Trim(sName))

            ' Fields are taken by position: characters 1–2 as year, 4–5 as month and 7–8 as day. A
            ' value such as "24-03-15" gives year 24, month 3 and day 15.
            Dim sysd = DateSerial(CShort(Mid(sText, 1, 2)), CShort(Mid(sText, 4, 2)), CShort(Mid(sText, 7, 2)))
            getFormattedField = sysd.ToString(sFormat)
        Else
            getFormattedField = Komm.Item(Trim(sName))
        End If
        ' Any failure above, such as a missing item or non-numeric date parts, is turned into an
        ' empty result.
        If Err.Number <> 0 Then getFormattedField = ""
    End Function
    ''' <summary>
    ''' Refreshes every tagged control from Komm and updates the PC clock, record number,
    ''' disturbance status and caption. It expects TelList to hold at least one telegram.
    ''' </summary>
    Public Sub FillForm()
        Dim iState As Integer
        Dim iStateBitWert As Short
        Dim sysRemember As TimeZoneInfo
        sysRemember = New TimeZoneInfo
        ' The PC date, time and time zone are shown next to the device's values for comparison.
        lblDatePC.Text = Date.Now.ToString("dd.MM.yyyy")
        lblTimePC.Text = DateTime.Now.ToString("HH:mm:ss")
        If sysRemember.DaylightSaving Then
            lblPCTimezone.Text = FLanguageUtils.GetItem(791, "MESZ", "")
        Else
            lblPCTimezone.Text = FLanguageUtils.GetItem(792, "MEZ", "")
        End If

        ' Record number as a position in arrival order. In a full ring the newest telegram is
        ' always shown as record 1000.
        If TempPointer = FillPointer Then
            If UBound(TelList) = MaxBuffer Then
                lblRecNr.Text = MaxBuffer
            Else
                lblRecNr.Text = TempPointer
            End If
        Else
            If UBound(TelList) = MaxBuffer Then
                ' For example, FillPointer 5 and TempPointer 6 give (995 + 6) Mod 1000 = 1, which
                ' is the oldest record. TempPointer 4 gives 999.
                lblRecNr.Text = CStr((((MaxBuffer - FillPointer) + TempPointer) Mod MaxBuffer))
            Else
                lblRecNr.Text = TempPointer
            End If
        End If
        ' FindAllControls gathers the form's controls into controlList. The Tag of a control names
        ' the Komm item it displays.
        Dim controlList As New List(Of System.Windows.Forms.Control)
        FindAllControls(controlList, Me)

        For Each oControl As System.Windows.Forms.Control In controlList
            ' Controls with an empty tag are left untouched.
            If oControl.Tag > "" Then
                If oControl.Tag = "BATTERYRESTCAPACITY" Or oControl.Tag = "HONVC" Then
                    Dim kk As CIECKomm
                    kk = CType(Komm, CIECKomm)
                End If
                ' Cleared first, so a branch that writes nothing leaves the control blank.
                oControl.Text = ""
                ' Tags that DotLeft matches with TIMEZONESWITCHDIR1 show the zone being switched
                ' to. An item value of 0 gives MESZ, and anything else gives MEZ.
                If (DotLeft(Trim(oControl.Tag), Len(oControl.Tag) - 1) = DotLeft("TIMEZONESWITCHDIR1", Len("TIMEZONESWITCHDIR1") - 1)) Then

                    If CShort(Komm.Item(Trim(oControl.Tag))) = 0 Then
                        oControl.Text = "-->" & FLanguageUtils.GetItem(791, "MESZ", "")
                    Else
                        oControl.Text = "-->" & FLanguageUtils.GetItem(792, "MEZ", "")
                    End If
                ElseIf Trim(oControl.Tag) = "ACTIVETIMEZONE" Then
                    ' The device zone is written to lblVCTimezone rather than the tagged control.
                    ' Note the mapping here is the reverse of the switch arrows: 0 gives MEZ.
                    If CShort(Komm.Item("ACTIVETIMEZONE")) = 0 Then
                        lblVCTimezone.Text = FLanguageUtils.GetItem(792, "MEZ", "")
                    Else
                        lblVCTimezone.Text = FLanguageUtils.GetItem(791, "MESZ", "")
                    End If
                ElseIf Trim(oControl.Tag) = "DISTURBATIONSTATE" Then
                ElseIf Trim(oControl.Tag) = "GERGSTATUS" Then

                    ' The GERGSTATUS value only changes the caption of the K-number label: 2, 1 or
                    ' any other value.
                    If CShort(Komm.Item("GERGSTATUS")) = 2 Then
                        lblKVal.Text = FLanguageUtils.GetItem(8035, "K-Zahl:", "")
                    ElseIf CShort(Komm.Item("GERGSTATUS")) = 1 Then
                        lblKVal.Text = FLanguageUtils.GetItem(8036, "K-Zahl: [BUILD]", "")
                    Else
                        lblKVal.Text = FLanguageUtils.GetItem(8037, "K-Zahl: [Konst]", "")

                    End If
                Else 'Ausgabe RadioButton ist Spezial
                    ' Radio buttons show the raw item, without date formatting.
                    If TypeOf oControl Is System.Windows.Forms.RadioButton Then
                        oControl.Text = Komm.Item(Trim(oControl.Tag))
                    Else
                        If TypeOf oControl Is System.Windows.Forms.Label Then
                            ' The label only shows whether the item has a value. Any non-empty
                            ' formatted text counts as active.
                            If oControl.Tag = "DAYLIGHTSWITCH" Then
                                If getFormattedField(oControl.Tag) = "" Then
                                    oControl.Text = FLanguageUtils.GetItem(1043, "Nicht aktiv", "")
                                Else
                                    oControl.Text = FLanguageUtils.GetItem(1042, "Aktiv", "")

                                End If
                            Else
                                oControl.Text = getFormattedField(oControl.Tag)
                            End If
                        Else
                            oControl.Text = getFormattedField(oControl.Tag)
                        End If
                    End If
                End If
            End If
            ' Keeps the window responsive while many controls are updated.
            System.Windows.Forms.Application.DoEvents()
        Next
        'Störungsbehandlung
        iState = Val("&H" & Komm.Item("DISTURBATIONSTATE"))

        ' The DISTURBATIONSTATE item is parsed as hexadecimal by the "&H" prefix, so "0A" gives
        ' 10. A value of 0 shows a green indicator with no tooltip.
        If iState = 0 Then
            ToolTip1.SetToolTip(lblStatus, "")
            ShpDisturbationState.FillColor = Color.Lime
        Else
            ToolTip1.SetToolTip(lblStatus, "")
            ' Each of bits 0 to 11 that mclIsBitTrue reports adds its errorText entry to the
            ' status tooltip.
            For iStateBitWert = 0 To 11
                If mclIsBitTrue(iState, iStateBitWert) Then
                    ToolTip1.SetToolTip(lblStatus, ToolTip1.GetToolTip(lblStatus) & errorText(iStateBitWert) & " ; ")
                End If
            Next
            ShpDisturbationState.FillColor = Color.Red
        End If
        ' Numeric labels are reformatted to fixed decimals. CDbl parses with the current culture.
        If String.IsNullOrEmpty(Me.lblKValue.Text) = False Then
            Me.lblKValue.Text = CDbl(lblKValue.Text).ToString("0.0000")
        End If
        If String.IsNullOrEmpty(Me.lblPressure.Text) = False Then
            Me.lblPressure.Text = CDbl(lblPressure.Text).ToString("0.0000")
        End If
        If String.IsNullOrEmpty(Me.lblHoHeat.Text) = False Then
            Me.lblHoHeat.Text = CDbl(lblHoHeat.Text).ToString("0.00")
        End If
        If String.IsNullOrEmpty(Me.lblTemperature.Text) = False Then
            Me.lblTemperature.Text = CDbl(lblTemperature.Text).ToString("0.00")
        End If
        If String.IsNullOrEmpty(Me.lblZZahl.Text) = False Then
            Me.lblZZahl.Text = CDbl(lblZZahl.Text).ToString("0.000")

        End If

        ' The caption is rebuilt from the saved MyCaption each time, so it does not grow on every
        ' refresh.
        Me.Text = (MyCaption & " " & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "")) + Komm.Item("FACTORYNUMBER")

    End Sub
    ''' <summary>
    ''' Performs one read and shows it. The connection indicator is yellow while reading, green on
    ''' success and red on failure. Only reads that pass the check are stored.
    ''' </summary>
    Private Sub ReadTel()
        shpComm.FillColor = Color.Yellow
        IECKomm.NoMessage = True
        IECKomm.NoShow = True
        ' The read blocks until it ends. NoMessage and NoShow are set just before it.
        Komm.Read("05")
        ' A telegram is kept only if the read was not cancelled and BCC is True.
        If Not Komm.Cancel And Komm.BCC = True Then
            SaveTel(IECKomm.OrigTel)
            FillForm()
            shpComm.FillColor = Color.Lime
        Else
            Cancel = True
            shpComm.FillColor = Color.Red
        End If
    End Sub
    ''' <summary>
    ''' Skips a tick while a transaction is still running, so reads do not overlap.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        If Not Komm.transactionActive Then
            ReadTel()
        End If
    End Sub
    ''' <summary>
    ''' Stops polling, sets item 7 of the main window's status bar to Picture2's image and swaps the
    ''' Start and Stop buttons.
    ''' </summary>
    Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
        Timer1.Stop()
        MymdiVC.StatusBar1.Items(7).Image = MymdiVC.Picture2.Image
        cmdStart.Visible = True
        cmdStop.Visible = False
    End Sub
    ''' <summary>
    ''' Converts seconds to milliseconds, so 5 becomes an interval of 5000. Short times the Integer
    ''' 1000 is computed as Integer.
    ''' </summary>
    Private Sub SetTimer(ByRef Interval As Short)
        Timer1.Interval = Interval * 1000
        Timer1.Start()
    End Sub
    ''' <summary>
    ''' Appends a telegram to the ring and makes it the shown record.
    ''' </summary>
    Private Sub SaveTel(ByRef Tel As String)
        ' While the ring is not full it grows by one slot each time. ReDim Preserve keeps the
        ' earlier telegrams.
        If TelList Is Nothing OrElse UBound(TelList) < MaxBuffer Then
            ReDim Preserve TelList(FillPointer + 1)
        End If
        If UBound(TelList) < MaxBuffer Then
            FillPointer = UBound(TelList)
        Else
            ' Once full, the slot wraps: FillPointer 1000 becomes 1, which overwrites the oldest
            ' telegram.
            FillPointer = (FillPointer Mod MaxBuffer) + 1
        End If
        TelList(FillPointer) = Tel
        ' After each read the display jumps to the newest telegram, even if the user was browsing
        ' older ones.
        TempPointer = FillPointer
    End Sub
    ''' <summary>
    ''' Sets up the form window and builds the control arrays that the handlers index into. It then
    ''' applies the translated captions.
    ''' </summary>
    Private Sub InitControls()
        Me.DoubleBuffered = InitThisForm(Me, False)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        ' The fresh Button at index 0 is never placed on the form. It only shifts the designer
        ' buttons to indices 1 to 4.
        cmdNav = New System.Windows.Forms.Button() {New System.Windows.Forms.Button, _cmdNav_1, _cmdNav_2, _cmdNav_3, _cmdNav_4}
        For Each cmd As System.Windows.Forms.Button In cmdNav
            AddHandler cmd.Click, AddressOf cmdNav_Click
        Next
        'Anzahl der Abspeicher-Buttons:
        ReDim optSaveType(1)
        ' Index 0 is the "All" option and index 1 is "Einzeln". cmdSave checks only index 0.
        optSaveType(0) = _optSaveType_0
        optSaveType(1) = _optSaveType_1
        UpdateLanguage()

    End Sub
    ''' <summary>
    ''' Sets each caption through FLanguageUtils.GetItem by numeric id, passing German text
    ''' alongside. Only the "H2:" label is fixed.
    ''' </summary>
    Public Sub UpdateLanguage()
        _optSaveType_0.Text = FLanguageUtils.GetItem(8042, "Alle", "")
        _optSaveType_1.Text = FLanguageUtils.GetItem(8043, "Einzeln", "")
        cmdSave.Text = FLanguageUtils.GetItem(8620, "S&peichern", "")
        Label13.Text = FLanguageUtils.GetItem(8047, "Vref:", "")
        Label3.Text = FLanguageUtils.GetItem(8048, "VrefOrg:", "")
        Label21.Text = FLanguageUtils.GetItem(8615, "Schlüssel:", "")
        Frame7.Text = FLanguageUtils.GetItem(8604, "Identität", "")
        Label41.Text = FLanguageUtils.GetItem(8609, "Zuletzt skaliert:", "")
        Label17.Text = FLanguageUtils.GetItem(8608, "Baudatum:", "")
        Label18.Text = FLanguageUtils.GetItem(8611, "FW-Version:", "")
        Label24.Text = FLanguageUtils.GetItem(8607, "VV-Nummer:", "")
        Label25.Text = FLanguageUtils.GetItem(974, "VV-Tarifnummer:", "")
        lblMesurePlace.Text = FLanguageUtils.GetItem(970, "Messstelle:", "")
        lblCustomerNo.Text = FLanguageUtils.GetItem(8606, "Kundennummer:", "")
        cmdStop.Text = FLanguageUtils.GetItem(7952, "S&top", "")
        cmdStart.Text = "&" & FLanguageUtils.GetItem(2318, "Start", "")
        Frame9.Text = FLanguageUtils.GetItem(644, "Batterie", "")
        Label47.Text = FLanguageUtils.GetItem(696, "Restkapazität:", "")
        Label48.Text = FLanguageUtils.GetItem(698, "Einsetzdatum:", "")
        Label51.Text = FLanguageUtils.GetItem(8619, "Wechseldatum:", "")
        Frame6.Text = FLanguageUtils.GetItem(3737, "Zeit", "")
        Label23.Text = FLanguageUtils.GetItem(8617, "Tageswechsel", "") & ":"
        lblDayLightSwitch.Text = FLanguageUtils.GetItem(1043, "Nicht aktiv", "")
        Label45.Text = FLanguageUtils.GetItem(8616, "Umschaltung MEZ/MESZ:", "")
        Label29.Text = FLanguageUtils.GetItem(8087, "PC:", "")
        Label26.Text = FLanguageUtils.GetItem(8090, "VC:", "")
        frmKCalc.Text = FLanguageUtils.GetItem(8091, "S-GERG", "")
        Label15.Text = FLanguageUtils.GetItem(8097, "Rhon:", "")
        Label20.Text = FLanguageUtils.GetItem(8098, "P-Norm:", "")
        Label19.Text = FLanguageUtils.GetItem(8099, "T-Norm:", "")
        Label16.Text = FLanguageUtils.GetItem(8102, "Ho,n (Ersatz):", "")
        Label14.Text = FLanguageUtils.GetItem(8101, "CO2:", "")
        Label2.Text = "H2:"
        Frame4.Text = FLanguageUtils.GetItem(1539, "Zustandsgrößen", "")
        Label1.Text = FLanguageUtils.GetItem(8100, "Ho,n:", "")
        lblP.Text = FLanguageUtils.GetItem(1558, "Druck:", "")
        lblTemperatur.Text = FLanguageUtils.GetItem(13, "Temperatur:", "")
        lblKVal.Text = FLanguageUtils.GetItem(8035, "K-Zahl:", "")
        lblZNumber.Text = FLanguageUtils.GetItem(1554, "Z-Zahl:", "")
        Frame3.Text = FLanguageUtils.GetItem(8614, "Leistung", "")
        Label11.Text = FLanguageUtils.GetItem(8118, "QN:", "")
        Label12.Text = FLanguageUtils.GetItem(8119, "Qb:", "")
        Label10.Text = FLanguageUtils.GetItem(8120, "QE:", "")
        Frame1.Text = FLanguageUtils.GetItem(1166, "Zählerstände", "")
        Störzählwerk.Text = FLanguageUtils.GetItem(8613, "Stör-Zählwerke", "")
        lblNormalZählwerk.Text = FLanguageUtils.GetItem(8612, "Normal-Zählwerke", "")
        Label9.Text = FLanguageUtils.GetItem(8129, "E:", "")
        lblVb.Text = FLanguageUtils.GetItem(8130, "Vb:", "")
        Label5.Text = FLanguageUtils.GetItem(8131, "VbOrg:", "")
        Label6.Text = FLanguageUtils.GetItem(8132, "VN:", "")
        cmdCancel.Text = FLanguageUtils.GetItem(7956, "&Schließen", "")
        Label75.Text = FLanguageUtils.GetItem(8602, "Lesezyklus:", "")
        Label74.Text = FLanguageUtils.GetItem(8603, "Verbindung:", "")
        lblStatus.Text = FLanguageUtils.GetItem(8601, "Status", "")
        Me.Text = FLanguageUtils.GetItem(8600, "Übersicht", "")
    End Sub

    ''' <summary>
    ''' F1 opens the VC help at the "Dashboard" topic.
    ''' </summary>
    Private Sub frmAktuell_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        MyHelpProvider.ShowVCHelp(Me, "Dashboard")
    End Sub
End Class
