Option Strict Off
Option Explicit On
Friend Class frmMWSSave
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Type letter placed after the measuring-point name in the saved file name, e.g.
    ''' "&lt;place&gt;S.&lt;check&gt;" or "&lt;place&gt;S!.&lt;check&gt;".
    ''' </summary>
    Const FileTypeChar As String = "S"
    ''' <summary>
    ''' Serial framing appended to the baud rate in the "baud,parity,data,stop" form: even parity, 7
    ''' data bits, 1 stop bit.
    ''' </summary>
    Const Protokoll As String = "E,7,1"
    ''' <summary>
    ''' Resend limit checked in Timer1_Tick. Tries is not reset when data arrives, so it counts
    ''' every resend of one read.
    ''' </summary>
    Const MaxTries As Short = 10
    ''' <summary>
    ''' Set once the baud change from the identification reply has been applied. The "/FTL" text
    ''' stays in sReceiveBuf, so without this flag every later chunk would switch again.
    ''' </summary>
    Dim Baudswitched As Boolean
    Dim Tries As Short
    Dim MyCaption As String
    Dim FileName As String
    Dim SendString As String
    ''' <summary>
    ''' Timer interval in milliseconds. cmdOK_Click sets it to 1000, and it rises to 5000 once the
    ''' identification reply has arrived.
    ''' </summary>
    Dim WaitInterval As Short
    ''' <summary>
    ''' End date and start date as ddMMyy, end first. It is empty when the period is not restricted.
    ''' </summary>
    Dim RequestInterval As String
    ''' <summary>
    ''' Number inserted into the request string. Load reads it from the ini file with "99" as the
    ''' default.
    ''' </summary>
    Dim TelNr As String
    ''' <summary>
    ''' Everything received since the last read started. It is cleared in cmdOK_Click.
    ''' </summary>
    Dim sReceiveBuf As String
    Private Sub frmMWSSave_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        MyCaption = Me.Text
        chkDate.CheckState = System.Windows.Forms.CheckState.Checked
        FillForm()
        ' Read after FillForm, so nothing in FillForm may depend on TelNr.
        TelNr = ReadPrivateProfileString(GetVCIniFile, "MWS", "TelNumber", "99", True)
    End Sub

    Private Sub dtpVon_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtpVon.ValueChanged
        Call chkDate_CheckStateChanged(chkDate, New System.EventArgs())
    End Sub

    Private Sub dtpBis_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtpBis.ValueChanged
        Call chkDate_CheckStateChanged(chkDate, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' Keeps RequestInterval in step with the check box and pickers. cmdOK_Click rebuilds it before
    ''' sending, so the value from cmdOK_Click is the one in the request.
    ''' </summary>
    Private Sub chkDate_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDate.CheckStateChanged

        If chkDate.CheckState = System.Windows.Forms.CheckState.Checked Then
            RequestInterval = dtpBis.Value.ToString("DDMMYY") + dtpVon.Value.ToString("DDMMYY")
        Else
            RequestInterval = ""
        End If

    End Sub
    ''' <summary>
    ''' The first click during a running read stops the timer and the port and leaves the form open.
    ''' A click while no timer runs closes the form.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        MymdiVC.FCOMVC.Tag = ""
        gVCPCState.bCancel = True
        If Timer1.Enabled Then
            cmdOK.Enabled = True
            Timer1.Stop()
            Timer1.Enabled = False
            ' The modem connection stays open on abort. Other connections are closed.
            If Not gVCPCState.sCommunication = "Modem" Then
                MymdiVC.ClosePort()
            End If
        Else
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Called with each received chunk. The work is marshalled onto the form's thread with
    ''' BeginInvoke, so the outer Catch only sees errors from posting the call, not from processing
    ''' it.
    ''' </summary>
    Public Sub Receive(ByVal S As String)
        Dim LastBCC As String
        Dim NewBaudStr As String
        Dim BaudStr As String = ""
        Try
            Me.BeginInvoke(New MethodInvoker(Sub()
                                                 ' Any data stops the resend timer. It is restarted
                                                 ' below with WaitInterval only while the block is
                                                 ' still incomplete.
                                                 Timer1.Stop()
                                                 Timer1.Enabled = False
                                                 sReceiveBuf = sReceiveBuf & S
                                                 ' Shows the tail of the buffer from two characters
                                                 ' past its first vbCr, skipping the CR and the LF
                                                 ' after it.
                                                 txtSave.Text = Mid(DotRight(sReceiveBuf, 1000), InStr(DotRight(sReceiveBuf, 1000), vbCr) + 2)
                                                 If InStr(sReceiveBuf, "/FTL") > 0 And InStr(sReceiveBuf, vbCrLf) > 0 Then
                                                     WaitInterval = 5000
                                                     If Not gVCPCState.VCCode.fIECfix And Not Baudswitched Then
                                                         '******************* Ab hier ist der Umwerter auf HF-Baudrate umgeschaltet ***************
                                                         NewBaudStr = Mid(sReceiveBuf, InStr(sReceiveBuf, "/FTL") + 4, 1)
                                                         Select Case NewBaudStr
                                                             Case "B"
                                                                 BaudStr = "1200"
                                                             Case "C"
                                                                 BaudStr = "2400"
                                                             Case "D"
                                                                 BaudStr = "4800"
                                                         End Select
                                                         MymdiVC.FCOMVC.SetSettings(BaudStr & "," & Protokoll)
                                                         Baudswitched = True
                                                     End If
                                                 End If
                                                 ' ETX ends the block. The buffer is checked once the
                                                 ' ETX and the BCC character after it have both arrived.
                                                 If InStr(sReceiveBuf, Chr(3)) > 0 AndAlso Len(sReceiveBuf) > InStr(sReceiveBuf, Chr(3)) Then
                                                     txtSave.SelectionStart = Len(txtSave.Rtf)
                                                     MymdiVC.ClosePort()
                                                     ' LastBCC is the single character after ETX. S2 runs
                                                     ' from the buffer start up to and including ETX, and
                                                     ' its generated BCC is compared with LastBCC.
                                                     LastBCC = Mid(sReceiveBuf, InStr(sReceiveBuf, Chr(3)) + 1, 1)
                                                     Dim S2 As String
                                                     S2 = Mid(sReceiveBuf, 1, InStr(sReceiveBuf, Chr(3)))
                                                     S = GeneriereBCC(S2)
                                                     If LastBCC = S Then
                                                         ' Matching BCC: plain file name and a green
                                                         ' indicator. On a mismatch the name gets "!" after
                                                         ' the type letter and the indicator turns red, but
                                                         ' the data is still saved.
                                                         MakeFilename((""))
                                                         Shape1.FillColor = Color.Lime
                                                     Else
                                                         MakeFilename(("!"))
                                                         Shape1.FillColor = Color.Red
                                                     End If
                                                     Try
                                                         ' Jetzt wird die Datei auf Platte gesichert
                                                         FileOpen(1, SaveDir & "\" & FileName, OpenMode.Output)
                                                         Try
                                                             PrintLine(1, (sReceiveBuf))
                                                         Finally
                                                             FileClose(1)
                                                         End Try

                                                         MsgBox(FLanguageUtils.GetItem(6999, "Datei gespeichert unter: ", "") & SaveDir & "\" & FileName)
                                                         cmdOK.Enabled = True
                                                     Catch ex As Exception
                                                         MsgBox(Err.Description)
                                                     Finally
                                                         ' Detaches Receive, which cmdOK_Click attached,
                                                         ' whether the save worked or not.
                                                         _HandleMethod = Nothing
                                                     End Try
                                                 Else
                                                     ' Block not complete yet: the countdown restarts, so
                                                     ' a stall longer than WaitInterval leads to a
                                                     ' resend.
                                                     ResetComTimer(WaitInterval)
                                                 End If
                                             End Sub))
        Catch ex As Exception
            Debug.Print("VCModul-Warnung: " & ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' The extension is built from today's date string, read by position as day at 1–2 and month at
    ''' 4–5. It starts with the last character of the date. A month or day of 10 and above becomes
    ''' Chr(55 + value), so 10 gives "A", 12 gives "C" and 25 gives "P". Below 10, the second digit
    ''' is taken.
    ''' </summary>
    Private Sub MakeFilename(ByRef sBadCheck As Object)
        Dim Datum As String
        Dim CheckChar As String
        Dim nTag As Short
        Dim Monat As Short
        Datum = CStr(Today)
        CheckChar = Mid(Datum, Len(Datum), 1)
        ' Achtung: Ein bißchen mystisches Casting hier:
        nTag = CShort(Mid(Datum, 1, 2))
        Monat = CShort(Mid(Datum, 4, 2))
        If Monat < 10 Then
            CheckChar = CheckChar & Mid(Datum, 5, 1)
        Else
            CheckChar = CheckChar & Chr(55 + Monat)
        End If
        If nTag < 10 Then
            CheckChar = CheckChar & Mid(Datum, 2, 1)
        Else
            CheckChar = CheckChar & Chr(55 + nTag)
        End If
        FileName = lblMeasurePlace.Text & FileTypeChar + sBadCheck + "." + CheckChar
    End Sub

    ''' <summary>
    ''' Validates the period, builds the request and opens the connection. The send happens only
    ''' when the dates are valid and Connect succeeds.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim BaudrateStr As String
        Dim bOK As Boolean
        bOK = True
        If chkDate.CheckState = System.Windows.Forms.CheckState.Checked Then
            If dtpBis.Value >= dtpVon.Value Then
                RequestInterval = dtpBis.Value.ToString("ddMMyy") + dtpVon.Value.ToString("ddMMyy")
            Else
                MsgBox(FLanguageUtils.GetItem(7668, "Enddatum muss größer sein als das Startdatum!", ""))
                bOK = False
            End If
        Else
            RequestInterval = ""
        End If
        ' True for any non-empty password, which is then sent after "P". Example without a
        ' password and with TelNr "99": "/?99" + end ddMMyy + start ddMMyy + "!" + CRLF.
        If txtIECPassWord.Text > "" Then
            SendString = "/?P" + txtIECPassWord.Text + TelNr + RequestInterval + "!" + vbCrLf
        Else
            SendString = "/?" + TelNr + RequestInterval + "!" + vbCrLf
        End If

        If gVCPCState.VCCode.fIECfix Then
            ' Fixed mode uses the configured rate at once. The list is indexed one above
            ' iIndexBaudrate. Otherwise the read starts at 300 baud and switches on the "/FTL"
            ' reply in Receive.
            BaudrateStr = ComSettings.sBaudrate(gVCPCState.iIndexBaudrate + 1)
        Else
            BaudrateStr = "300"
        End If
        If bOK Then
            cmdOK.Enabled = False
            ' Resets all per-read state, so a repeated read does not reuse the old buffer, retry
            ' count or baud-switch flag.
            sReceiveBuf = ""
            txtSave.Text = ""
            Tries = 0
            Baudswitched = False
            WaitInterval = 1000
            Shape1.FillColor = System.Drawing.SystemColors.ScrollBar
            ' Tag marks this form as the current user of the port. cmdCancel_Click clears it.
            MymdiVC.FCOMVC.Tag = "MWSSave"
            If MymdiVC.Connect(BaudrateStr, Protokoll) Then
                _HandleMethod = AddressOf Me.Receive
                Call Send()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the global job list from scratch in a fixed order: power-up, identification data,
    ''' baud rate, IEC password, then power-down.
    ''' </summary>
    Public Sub CreateJobList()
        ' Die neue Joblist aufbauen dazu zuerst die alte löschen
        gaJobList = Nothing
        gVCPCState.lngNumberOfJobCommands = 0
        AddCommand("POWERUP", "R", "POWERUP")
        VCIDDATA()
        AddCommand("BAUDRATE", "R", "JOBWORK")
        AddCommand("IECPASSWORD", "R", "JOBWORK")

        VCPowerDown()
    End Sub
    Public Sub FillForm()
        Dim i As Short
        ' The job list is walked from index 1. Only read jobs fill the measuring-point and
        ' baud-rate labels.
        For i = 1 To UBound(gaJobList) Step 1
            If gaJobList(i).sRW = "R" Then
                Select Case gaJobList(i).sFunction
                    Case "MEASUREPLACE"
                        lblMeasurePlace.Text = VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType)
                    Case "BAUDRATE"
                        lblBaudrate.Text = ComSettings.sBaudrate(gVCPCState.iIndexBaudrate + 1)
                End Select
            End If
        Next i
        Text = MyCaption & " " & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & gVCPCState.FactoryNumber
        If gVCPCState.VCCode.fIECfix Then
            lblIECModus.Text = FLanguageUtils.GetItem(1083, "Fix", "")
        Else
            lblIECModus.Text = FLanguageUtils.GetItem(1085, "Variabel", "")
        End If
        dtpBis.Value = Today
        ' Default period runs from the first of the current month to today.
        dtpVon.Value = New Date(dtpBis.Value.Year, dtpBis.Value.Month, 1)
    End Sub

    ''' <summary>
    ''' Routes the request to the modem form for TCP and to the serial port otherwise. It then
    ''' starts the timer, whose tick resends if no data arrives.
    ''' </summary>
    Sub Send()
        If gVCPCState.sCommunication = "TCP" Then
            frmModemControl.Send(SendString)
        Else
            MymdiVC.FCOMVC.WriteData(SendString)
        End If
        ResetComTimer(WaitInterval)
    End Sub

    ''' <summary>
    ''' Stopping before setting the interval restarts the countdown from zero instead of continuing
    ''' the old one.
    ''' </summary>
    Private Sub ResetComTimer(Optional ByRef Interval As Short = 1000)
        Timer1.Stop()
        Timer1.Enabled = False
        Timer1.Interval = Interval
        Timer1.Start()
        Timer1.Enabled = True
    End Sub
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        ' Each tick without data resends and counts one try. After the initial send, up to
        ' MaxTries resends happen, and the next tick closes the port and reports no answer.
        If Tries >= MaxTries Then
            Timer1.Stop()
            Timer1.Enabled = False
            MymdiVC.ClosePort()
            MsgBox(FLanguageUtils.GetItem(4873, "Keine Antwort vom Umwerter! Überprüfen Sie bitte die Kommunikationseinstellungen und das Passwort.", ""))
            cmdOK.Enabled = True

        Else
            Call Send()
            Tries = Tries + 1
        End If
    End Sub
    Private Sub txtsave_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSave.TextChanged
        Dim EndPos As Short
        Dim StartPos As Short
        EndPos = InStrRev(txtSave.Rtf, vbCrLf)
        StartPos = InStrRev(Mid(txtSave.Rtf, 1, EndPos), vbCrLf)
    End Sub
    Private Sub InitControls()
        ' Double buffering takes the value returned by the shared form helper.
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        UpdateLanguage()
    End Sub
    Sub UpdateLanguage()
        Frame1.Text = FLanguageUtils.GetItem(3220, "Einstellungen", "")
        lblIEC.Text = FLanguageUtils.GetItem(1128, "IEC-Modus:", "")
        Label3.Text = FLanguageUtils.GetItem(970, "Messstelle:", "")
        lblBaud.Text = FLanguageUtils.GetItem(1129, "Baudrate", "") & ":"
        ' The leading "&" makes the first letter of the localized text the access key.
        cmdOK.Text = "&" & FLanguageUtils.GetItem(1331, "Lesen", "")
        cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        chkDate.Text = FLanguageUtils.GetItem(6259, "Zeitraum einschränken", "")
        lblVon.Text = FLanguageUtils.GetItem(3908, "Von:", "")
        lblBis.Text = FLanguageUtils.GetItem(3909, "Bis:", "")
        Label1.Text = FLanguageUtils.GetItem(2005, "Passwort für Abfrage:", "")
        Label2.Text = "BCC:"
        Text = FLanguageUtils.GetItem(2591, "MWS-Daten lesen", "")
    End Sub
End Class
