' Runs one batch of parameter writes against every marked customer in the shared customer table
' (`KunTab`) and logs each step to the protocol box. Load reads the customer list and shows the
' marked entries in `lvKu`. The file button reads the [Parameter] section of a .VCB file into
' `lvSelParams`. Start then makes up to three passes over the marked customers: for each one it
' connects through `ModemControlfrm`, may run a full readout, turns the parameter rows into a job
' list for the modal `Sendfrm`, logs the job results and hangs up. The Stop button only sets
' `break`, which the run loops check after each customer and after each pass.
Imports System.Runtime.InteropServices

Friend Class frmMultiBatch
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Set to True in Load when the customer table could not be loaded.
	''' </summary>
	Dim Cancel As Boolean
	''' <summary>
	''' Reset when a run starts, set by Stop, and checked after each customer and each pass to leave
	''' both run loops early.
	''' </summary>
	Dim break As Boolean
	
	''' <summary>
	''' One instance of each form is reused for every customer in a run.
	''' </summary>
	Dim Sendfrm As New frmSend
	Dim ModemControlfrm As New frmModemControl
	
	
    ''' <summary>
    ''' Customer-list directory, read from [Directories] Kundenliste in the VC ini file. The default
    ''' is a Global folder one level above the program-data directory, normalized by GetFullPath.
    ''' Field initializers run before the constructor body, so this path exists before Kulifrm and
    ''' Load use it.
    ''' </summary>
    Dim _sKuLiPath As String = ReadPrivateProfileString(GetVCIniFile(), "Directories", "Kundenliste", IO.Path.GetFullPath(IO.Path.Combine(PathUtils.GetProgramDataDir(), "..\Global")), True)

    ''' <summary>
    ''' The customer-list button builds its own local FrmKunden, so this field is not the dialog
    ''' that button shows.
    ''' </summary>
    Dim Kulifrm As New FrmKunden(_sKuLiPath, "", 1000)

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Initialize controls.
        InitControls()

        ' The MDI parent is set and shown before the child form itself appears.
        MdiParent = MymdiVC
        MymdiVC.Show()
    End Sub


    Private Sub cmdBreak_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBreak.Click
		break = True
	End Sub
	
	Private Sub cmdSaveProt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveProt.Click

		' DialogOpen is only used to carry the chosen name. Both dialogs start in the protocol
		' folder with a "yyyyMMdd-HHmm" time prefix in the offered file name.
		DialogOpen.InitialDirectory = ProtDir
		DialogSave.InitialDirectory = ProtDir
		DialogOpen.Filter = "VCModul-Protokoll |*.LOG"
		DialogSave.Filter = "VCModul-Protokoll |*.LOG"
		DialogOpen.FileName = Now.ToString("yyyyMMdd-HHmm") & "Multibatch.LOG"
		DialogSave.FileName = Now.ToString("yyyyMMdd-HHmm") & "Multibatch.LOG"
		DialogOpen.ShowReadOnly = False
		' From here on, errors from the dialog or the file calls do not throw. Err is tested
		' before writing and again after closing the file.
		On Error Resume Next
		' A cancelled dialog empties the name, so nothing is written.
		If DialogSave.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then DialogSave.FileName = ""
		DialogOpen.FileName = DialogSave.FileName
		If Err.Number = 0 And DialogOpen.FileName <> "" Then
			' File number 1 opened for Output replaces any existing file with the full protocol
			' text.
			FileOpen(1, DialogOpen.FileName, OpenMode.Output)
			PrintLine(1, txtProtokoll.Text)
			FileClose(1)
			If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation)
		End If
	End Sub
    Private Sub frmMultiBatch_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Selects the last entry of the firmware table as the current firmware index.
        gVCPCState.iIndexFirmware = UBound(gcVCPC.DB.Firmware)

        KunIni(_sKuLiPath)
        KunTabCsvLaden(777, _sKuLiPath)
        ' Only a successfully loaded table fills the list and enables the customer-list button.
        If KunTabIstGeladen Then
            FillKu()
            cmdKundenListe.Enabled = True
        Else
            Cancel = True
        End If

    End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
	Private Sub cmdFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFile.Click
		
		DialogOpen.InitialDirectory = DataDir
		DialogSave.InitialDirectory = DataDir
		DialogOpen.Filter = FLanguageUtils.GetItem(6047, "VC-Batch-Konfiguration |*.VCB", "")
        DialogSave.Filter = FLanguageUtils.GetItem(6047, "VC-Batch-Konfiguration |*.VCB", "")
		DialogOpen.ShowReadOnly = False
		If DialogOpen.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then DialogOpen.FileName = ""
		DialogSave.FileName = DialogOpen.FileName
		' A cancelled dialog leaves FileName empty, so the list stays as it is. A chosen file
		' reloads the parameters and enables Start.
		If DialogOpen.FileName <> "" Then
			txtFile.Text = DialogOpen.FileName
			ReadParams()
			cmdRun.Enabled = True
		End If
		
	End Sub
	
    ''' <summary>
    ''' Reads every key=value pair from the [Parameter] section of the chosen .VCB file into
    ''' `lvSelParams` as block number, meaning and value. The last three characters of each key
    ''' before "=" become the block number, so each key needs at least three characters there.
    ''' </summary>
    Private Sub ReadParams()
        Dim NoOfBytesRead As Long
        Dim Buffer As String
        Dim Anz As Short
        Dim sWert As String
        Dim sBlockNr As String

        ' Unmanaged ANSI buffer holding 1024 nulls; 1024 is the size passed to the API, and the
        ' buffer is freed as soon as its text is copied.
        Dim MyPointer As IntPtr = Marshal.StringToHGlobalAnsi(New String(ChrW(0), 1024))

        Buffer = New String(" "c, 1000)

        NoOfBytesRead = Kernel32.GetPrivateProfileSection("Parameter", MyPointer, 1024, txtFile.Text)

        ' GetPrivateProfileSection returns entries separated by nulls, and its count leaves out
        ' the final terminator. Appending one null gives the last entry an end marker the loop can
        ' find.
        Buffer = Marshal.PtrToStringAnsi(MyPointer, NoOfBytesRead) & vbNullChar
        Marshal.FreeHGlobal(MyPointer)

        lvSelParams.Items.Clear()
        ' Example: "P012=5" & null & "A003=7" & null. The first "=" is at 5, so the block is
        ' Mid(2, 3) = "012". The null is at 7, so Anz = 7 - 5 - 1 = 1 and the value is "5". The
        ' buffer then continues with "A003=7". The loop ends when no "=" is left.
        Do While InStr(Buffer, "=") > 0
            sBlockNr = Mid(Buffer, InStr(Buffer, "=") - 3, 3)
            Anz = InStr(Buffer, vbNullChar) - InStr(Buffer, "=") - 1
            sWert = Mid(Buffer, InStr(Buffer, "=") + 1, Anz)
            Buffer = Mid(Buffer, InStr(Buffer, vbNullChar) + 1)

            lvSelParams.Items.Add("")
            lvSelParams.Items(lvSelParams.Items.Count - 1).Text = sBlockNr
            ' A freshly added item has only its main subitem, so the Insert branch adds the
            ' meaning and value columns.
            If lvSelParams.Items(lvSelParams.Items.Count - 1).SubItems.Count > 1 Then
                lvSelParams.Items(lvSelParams.Items.Count - 1).SubItems.Item(1).Text = GetMeaning(sBlockNr)
            Else
                lvSelParams.Items(lvSelParams.Items.Count - 1).SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, GetMeaning(sBlockNr)))
            End If
            If lvSelParams.Items(lvSelParams.Items.Count - 1).SubItems.Count > 2 Then
                lvSelParams.Items(lvSelParams.Items.Count - 1).SubItems.Item(2).Text = sWert
            Else
                lvSelParams.Items(lvSelParams.Items.Count - 1).SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, sWert))
            End If
        Loop

    End Sub
	
	''' <summary>
	''' Lists only marked customers, with name and telephone number or IP address.
	''' </summary>
	Private Sub FillKu()
		
		Dim Kunde As KundenTyp
		lvKu.Items.Clear()
        For Each Kunde In KunTab
			If Kunde.Mark Then
				
				
				lvKu.Items.Add("")
				lvKu.Items(lvKu.Items.Count - 1).Text = Kunde.Name
				If lvKu.Items(lvKu.Items.Count - 1).SubItems.Count > 1 Then
					lvKu.Items(lvKu.Items.Count - 1).SubItems.Item(1).Text = Kunde.TelNr
				Else
					lvKu.Items(lvKu.Items.Count - 1).SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, Kunde.TelNr))
				End If
				
				
			End If
		Next Kunde
		
	End Sub
	
	''' <summary>
	''' Clears the global job list and count, queues three read commands (power-up, firmware,
	''' rights), then powers the device down.
	''' </summary>
	Private Sub CreateCheckList(ByRef Direction As String)
		
		Erase gaJobList
		gVCPCState.lngNumberOfJobCommands = 0
		
		AddCommand("POWERUP", "R", "POWERUP")
		AddCommand("FIRMWARE", "R", "IDDATA")
		AddCommand("RIGHTS", "R", "IDDATA")
		
		VCPowerDown()
		
	End Sub
	
	Private Sub cmdKundenListe_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdKundenListe.Click
		
        ' Double-click marks an entry instead of editing it or closing the dialog. OK reloads the
        ' CSV so the new marks show in `lvKu`; the dialog is disposed in every case.
        Dim Kulifrm As New FrmKunden(_sKuLiPath, "", 1000)
		
		Kulifrm.FMoteKuLi.F_DblClick_MarkItem = True
		Kulifrm.FMoteKuLi.F_DblClick_Edit = False
		Kulifrm.FMoteKuLi.F_DblClick_Close = False
		
		If Kulifrm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            KunTabCsvLaden(777, _sKuLiPath)
			FillKu()
		End If
		Kulifrm.Dispose()
		
	End Sub

	''' <summary>
	''' Appends one line to the protocol and enables saving once any text exists.
	''' </summary>
	Public Sub Protokolliere(ByRef ProtText As String)

		txtProtokoll.AppendText(ProtText + vbCrLf)
		cmdSaveProt.Enabled = True
		
	End Sub
	
	''' <summary>
	''' Localized yes/no text for the rights line in the protocol.
	''' </summary>
	Function booltoStr(ByRef boolVar As Boolean) As String
		If boolVar Then
            booltoStr = FLanguageUtils.GetItem(1162, "Ja", "")
        Else
            booltoStr = FLanguageUtils.GetItem(1163, "Nein", "")
        End If
	End Function

	
	''' <summary>
	''' Shows `frmAllData` in no-show mode and reads its OK flag and message right after Show
	''' returns. The caller passes Connected, so a failed readout skips the transfer.
	''' </summary>
	Private Sub MakeAuslesung(ByRef OK As Boolean)
		
		Dim Auslesefrm As New frmAllData
		Dim Msg As String
		
		Auslesefrm.NoShow = True
		Auslesefrm.Show()
		OK = Auslesefrm.OK
		Msg = Auslesefrm.Message
		Protokolliere(Msg)
		Auslesefrm.Close()
		
	End Sub
	
    ''' <summary>
    ''' Sets the global mux channel from the customer's Sr with mux "KM2". When isIP returns True,
    ''' IP mode is used; otherwise the number is stored as LastPhoneNumber. These globals are set
    ''' before GetSettings and Connect are called, and the connect message goes to the protocol.
    ''' </summary>
    Private Sub MakeConnection(ByRef MyKunde As KundenTyp)
        Dim MyMessage As String

        LastMuxChannel = MyKunde.Sr
        LastMux = "KM2"

        ModemControlfrm.remote = True
        If isIP(MyKunde.TelNr, LastIP, LastPort) Then
            ModemControlfrm.IPMode = True
        Else
            LastPhoneNumber = MyKunde.TelNr
            ModemControlfrm.IPMode = False
        End If

        ModemControlfrm.GetSettings()
        ModemControlfrm.Connect()
        MyMessage = ModemControlfrm.Message
        Protokolliere(MyMessage)

    End Sub
	
	''' <summary>
	''' Logs device type, factory number, firmware and rights, then each job in state JOBWORK. OK is
	''' only ever set to False here, so the caller's value survives when every job passes.
	''' </summary>
	Private Sub Protokolliere_Einzelergebnisse(ByRef OK As Boolean)
		
		Dim i As Short
		Dim myMsg As String
		
		myMsg = FLanguageUtils.GetItem(4233, "Gerätetyp", "") & ": " & devicetypeToString(gVCPCState.VCType) & ", " & FLanguageUtils.GetItem(905, "Fabrik-Nummer: ", "") & gVCPCState.FactoryNumber & ", " & FLanguageUtils.GetItem(601, "Firmware:", "") & " " & (gVCPCState.iFirmware)
		Protokolliere(myMsg)
		With gVCPCState.Rights
            myMsg = FLanguageUtils.GetItem(7903, "Rechte:", "") & " " & FLanguageUtils.GetItem(1312, "Lieferant", "") & ": " & booltoStr(.fSupplier) & ", " & FLanguageUtils.GetItem(1310, "Kunde", "") & ": " & booltoStr(.fCustomer) & ", RMA: " & booltoStr(.fFTL)
			Protokolliere(myMsg)
			
            myMsg = "Übertragene Werte"
			Protokolliere(myMsg)
			
			For i = 1 To CShort(gVCPCState.lngNumberOfJobCommands)
				If gaJobList(i).sState = "JOBWORK" Then
					If gaJobList(i).sErr = "Insufficient Rights" Then
						OK = False
						myMsg = gaJobList(i).sFunction & ": " & gaJobList(i).sErr
						Protokolliere(myMsg)
					ElseIf Strings.Left(gaJobList(i).sRealAnswer, 3) = Strings.Left(gaJobList(i).sSupposedAnswer, 3) Then 
						myMsg = gaJobList(i).sFunction & ": " & gaJobList(i).sSendValue
						Protokolliere(myMsg)
					Else
						OK = False
						myMsg = "!!! " & gaJobList(i).sFunction & ": " & Mid(gaJobList(i).sRealAnswer, 4, mNPosition(gaJobList(i).sRealAnswer) - 4)
						Protokolliere(myMsg)
					End If
				End If
			Next i
			If OK = True Then
				myMsg = "Es sind keine Fehler aufgetreten" & vbNewLine
				Protokolliere(myMsg)
			Else
				myMsg = "Es sind Fehler aufgetreten!" & vbNewLine
				Protokolliere(myMsg)
			End If
		End With
		
	End Sub
	
	Private Sub cmdRun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRun.Click
		
		Dim NumberOfConnectingAttempts As Short
		
        Dim Connected As Boolean

		Dim Message As String
		
		NumberOfConnectingAttempts = 3
		
		break = False
		
		cmdBreak.Enabled = True
		cmdCancel.Enabled = False
		cmdRun.Enabled = False
		
		CustomerPW = DotRight("    " & txtCustomer.Text, 4)
		SupplierPW = DotRight("    " & txtSupplier.Text, 4)
		FTLPW = DotRight("    " & txtFTL.Text, 4)
		
		Message = "Start der Batch Übertragung: " & Now.ToShortDateString()
		Protokolliere(Message)

        ' Each pass walks the whole table and handles every marked entry. A failed connection logs
        ' a retry note, except on the last pass or after Stop.
        For index As Int16 = 1 To NumberOfConnectingAttempts

            For Each Kunde As KundenTyp In KunTab
                If Kunde.Mark Then
                    ' Starts True for each customer. The readout and the result check can clear
                    ' it, and its final value decides whether the row turns green.
                    Connected = True

                    Message = Now.ToShortDateString() & " " & FLanguageUtils.GetItem(970, "Messstelle:", "") & " " & Kunde.Kenn & " - " & Kunde.Name
                    Protokolliere(Message)
                    Message = "Nummer: " & Kunde.TelNr
                    Protokolliere(Message)

                    'First Part: Establishing Connection

                    MakeConnection(Kunde)

                    ' Only a connected customer gets the readout, transfer and hangup.
                    If ModemControlfrm.Connected Then
                        Kunde.Mark = False

                        'Second part: Making AUslesung
                        If chkAuslesung.CheckState = CheckState.Checked Then
                            MakeAuslesung(Connected)
                        End If

                        'Third part: Transmitting
                        If Connected Then

                            ' Builds the job list from the parameter rows and runs the send form
                            ' modally. Cancel is tested before error, so a cancelled run is logged
                            ' as cancelled even if an error flag is also set.
                            CreateBatchJobList(lvSelParams.Items)

                            Sendfrm.NoStop = True
                            Sendfrm.ShowDialog()

                            If gVCPCState.bCancel Then
                                Message = Now.ToShortDateString() & " Kommunikation abgebrochen"
                                Protokolliere(Message)
                            ElseIf gVCPCState.bError Then 
                                Message = Now.ToShortDateString() & " Externes Gerät antwortet nicht"
                                Protokolliere(Message)
                            Else

                                Protokolliere_Einzelergebnisse(Connected)
                                markLvKu(Kunde.Name, Connected)
                                ' The customer CSV is saved after each successful transfer, not
                                ' only at the end.
                                KunCsvSpeichern()

                            End If
                        End If

                        'Forth part: Ending Connection


                        Call ModemControlfrm.cmdHangup_Click(Nothing, New System.EventArgs())

                    Else

                        If index < NumberOfConnectingAttempts And Not break Then
                            Message = "Verbindungsversuch wird wiederholt"
                            Protokolliere(Message)
                        Else
                            Message = "Es konnte keine Verbindung hergestellt werden!"
                            Protokolliere(Message)
                        End If

                    End If
                    ' Runs after every marked customer, connected or not: the modem form is
                    ' closed, then a two-second pause.
                    ModemControlfrm.Close()
                    Kernel32.Sleep(2000)

                End If

                If break Then
                    Exit For
                End If

            Next Kunde

            If break Then
                Exit For
            End If

        Next index

        If break Then
            Message = Now.ToShortDateString() & " Abgebrochen durch Benutzer"
            Protokolliere(Message)
        Else
            Message = Now.ToShortDateString() & " Übertragung abgeschlossen"
            Protokolliere(Message)
        End If

        markKuLi()
        KunCsvSpeichern()

        cmdBreak.Enabled = False
        cmdCancel.Enabled = True
        cmdRun.Enabled = True
		
	End Sub
	
	''' <summary>
	''' Colours name and number green in every row whose name matches, so duplicate names are all
	''' marked. A failed result leaves the colour as it is.
	''' </summary>
	Private Sub markLvKu(ByRef KunName As String, ByRef OK As Boolean)
		
		Dim i As Short
		
		For i = 0 To lvKu.Items.Count - 1
			If lvKu.Items(i).Text = KunName Then
				If OK Then
                    lvKu.Items(i).SubItems.Item(0).ForeColor = Color.Green
                    lvKu.Items(i).SubItems.Item(1).ForeColor = Color.Green
                End If
			End If
		Next 
		
	End Sub
	
	
	Private Sub markKuLi()
		
		Dim i As Short
		
		For i = 1 To lvKu.Items.Count
		Next 
		
	End Sub
	
	
    ''' <summary>
    ''' DoubleBuffered takes the helper's return value; the form is centred and cannot be maximized,
    ''' then captions are set.
    ''' </summary>
    Private Sub InitControls()
        DoubleBuffered = MyHelper.InitThisForm(Me, False)
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False

        UpdateLanguage()
    End Sub

	
    ''' <summary>
    ''' Each caption comes from the language table by numeric id, with the German text as fallback.
    ''' "Stop" and "RMA" stay fixed.
    ''' </summary>
    Public Sub UpdateLanguage()
        Frame4.Text = FLanguageUtils.GetItem(8535, "Datensicherung", "")
        chkAuslesung.Text = FLanguageUtils.GetItem(8538, "Ausführen", "")
        cmdBreak.Text = "Stop"
        Frame3.Text = FLanguageUtils.GetItem(6166, "Protokoll", "")
        cmdSaveProt.Text = FLanguageUtils.GetItem(8044, "S&peichern", "")
        Frame2.Text = FLanguageUtils.GetItem(847, "Kundenliste", "")
        cmdKundenListe.Text = "&" & FLanguageUtils.GetItem(8534, "Einstellen", "")
        _lvKu_ColumnHeader_1.Text = FLanguageUtils.GetItem(1670, "Messstelle", "")
        _lvKu_ColumnHeader_2.Text = FLanguageUtils.GetItem(8533, "Telefon-Nummer/IP-Adresse", "")
        Frame1.Text = FLanguageUtils.GetItem(8537, "Batch-Datei", "")
        cmdFile.Text = FLanguageUtils.GetItem(866, "Suchen", "")
        _lvSelParams_ColumnHeader_1.Text = FLanguageUtils.GetItem(5028, "Block-Nr", "")
        _lvSelParams_ColumnHeader_2.Text = FLanguageUtils.GetItem(5029, "Parameter-Beschreibung", "")
        _lvSelParams_ColumnHeader_3.Text = FLanguageUtils.GetItem(1329, "Wert", "")
        cntPasswordSet.Text = FLanguageUtils.GetItem(8536, "Passwörter", "")
        lblDistributor.Text = "&" & FLanguageUtils.GetItem(1312, "Lieferant", "") & ":"
        blbCustomer.Text = "&" & FLanguageUtils.GetItem(1310, "Kunde", "") & ":"
        lblFTL.Text = "&RMA:"
        cmdRun.Text = FLanguageUtils.GetItem(8539, "&Start", "")
        cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        Me.Text = FLanguageUtils.GetItem(5019, "Batch übertragen", "")
    End Sub
	
    Private Sub Frame2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Frame2.Enter

    End Sub
End Class
