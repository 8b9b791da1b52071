' Loads a batch configuration file's "Parameter" section into a three-column list of block number,
' meaning and value, where the user can edit or delete rows before transferring them. Transfer
' happens in two passes through frmSend: first a short check job that reads firmware and rights,
' then, if no row is write-locked or the user confirms anyway, a job list with one converted write
' command per row. Both job builders reset the shared gaJobList and command counter before adding
' entries. The last folder a file was opened from is remembered in the VC ini file under
' Directories/Batch.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Friend Class frmBatch
	Inherits System.Windows.Forms.Form
	
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
	End Sub
	
	
	Private Sub cmdFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFile.Click
		Dim sLog As String = ""
		Dim iPos As Short
		
		Dim sIniFile As String
		
		iPos = - 1
		Dim lngPointer As Object
		' The start folder is the remembered batch folder if it still exists, otherwise the data
		' directory.
		sIniFile = basMain.GetVCIniFile()
		lngPointer = basSystem.ReadPrivateProfileString(sIniFile, "Directories", "Batch", "", True)
		If lngPointer = "" Or Not (System.IO.Directory.Exists(CStr(lngPointer))) Then
			DialogOpen.InitialDirectory = basMain.DataDir
		Else
			DialogOpen.InitialDirectory = CStr(lngPointer)
		End If
        DialogOpen.Filter = FLanguageUtils.GetItem(6047, "VC-Batch-Konfiguration |" & "*.VCB", "")
		DialogOpen.ShowReadOnly = False
		' A cancelled dialog clears FileName, so the block below is skipped and nothing is loaded
		' or saved.
		If DialogOpen.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then DialogOpen.FileName = ""
		
		' sLog keeps the folder including its trailing backslash, e.g. "C:\Data\job.VCB" gives
		' "C:\Data\".
		iPos = CShort(InStrRev(DialogOpen.FileName, "\")) 'search last backslash
		If iPos > 0 Then sLog = DialogOpen.FileName.Substring(0, iPos)
		If Not DialogOpen.FileName = "" Then
			txtFile.Text = DialogOpen.FileName
			ReadParams()
			cmdSave.Enabled = True
			' The ini file is only rewritten when the chosen folder differs from the stored one.
			If Not sLog = lngPointer Then Kernel32.WritePrivateProfileString("Directories", "Batch", sLog, sIniFile)
		End If
	End Sub
	
	''' <summary>
	''' Reads the whole Parameter section into a 1024-byte unmanaged buffer and splits it into list
	''' rows.
	''' </summary>
	Private Sub ReadParams()
        Dim sProfStrings As IntPtr 'Return string pointer
        Dim lReturnSize As Long 'Size of returned string
        Dim sTemp As String
        Dim sParams As String

        sTemp = New String(vbNullChar, 1024)
        sProfStrings = System.Runtime.InteropServices.Marshal.StringToHGlobalAnsi(sTemp)
        sTemp = New String(" "c, 1000)

        ' The section comes back as null-separated key=value entries; lReturnSize is the number of
        ' characters copied.
        lReturnSize = Kernel32.GetPrivateProfileSection("Parameter", sProfStrings, 1024, txtFile.Text)

        ' The appended Chr(0) ensures the last entry has a terminator for the InStr search below.
        sParams = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(sProfStrings, CInt(lReturnSize)) & Chr(0)
        System.Runtime.InteropServices.Marshal.FreeHGlobal(sProfStrings)
        lvSelParams.Items.Clear()
        ' Each pass consumes one entry up to its null; the loop ends once no "=" is left.
        Do While InStr(sParams, "=") > 0
            Dim sNr As String
            Dim sValue As String
            ' The block number is the three characters just before "=", so an entry "P005=12"
            ' yields "005" and value "12".
            sNr = Mid(sParams, InStr(sParams, "=") - 3, 3)
            Dim iLenData As Short
            iLenData = CShort(InStr(sParams, Chr(0)) - InStr(sParams, "=") - 1)
            sValue = Mid(sParams, InStr(sParams, "=") + 1, iLenData)
            sParams = Mid(sParams, InStr(sParams, Chr(0)) + 1)

            lvSelParams.Items.Add("")
            lvSelParams.Items(lvSelParams.Items.Count - 1).Text = sNr

            ' New items have only their main column, so the meaning and value subitems are
            ' inserted when missing.
            If lvSelParams.Items(lvSelParams.Items.Count - 1).SubItems.Count > 1 Then
                lvSelParams.Items(lvSelParams.Items.Count - 1).SubItems(1).Text = GetMeaning(sNr)
            Else
                lvSelParams.Items(lvSelParams.Items.Count - 1).SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing,
                                                                            GetMeaning(sNr)))
            End If
            If lvSelParams.Items(lvSelParams.Items.Count - 1).SubItems.Count > 2 Then
                lvSelParams.Items(lvSelParams.Items.Count - 1).SubItems(2).Text = sValue
            Else
                lvSelParams.Items(lvSelParams.Items.Count - 1).SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, sValue))
            End If
        Loop

    End Sub
	
	''' <summary>
	''' Builds the write job: power up, ID data, one command per list row, then power down.
	''' </summary>
	Private Sub CreateJobList(ByRef Direction As String)
		Dim iCnt As Short
		Dim sBlockNr As String
		Dim sFunction As String
        Dim sDataType As String

        ' Clearing the list and counter prevents commands from an earlier run being sent again.
        gaJobList = Nothing
        gVCPCState.lngNumberOfJobCommands = 0


        AddCommand("POWERUP", "R", "POWERUP")
        'call to burn the ID if not allready done
        VCIDDATA()




		For iCnt = 0 To CShort(lvSelParams.Items.Count - 1)
			
            sBlockNr = lvSelParams.Items(CInt(iCnt)).Text

            sFunction = GetFunction(sBlockNr)
            ' The value assignments below rely on AddCommand putting the new command at the end of
            ' gaJobList.
            AddCommand(sFunction, "W", "JOBWORK")
            Select Case GetFunction(sBlockNr)
                Case "CLOCKTRIM"
                    ' Clock trim is sent inverted around 210, e.g. a shown value of 10 is sent as
                    ' 200.
                    gaJobList(UBound(gaJobList)).sSendValue = CStr(210 - CShort(lvSelParams.Items(iCnt).SubItems(2).Text))
                Case "DAYLIGHTOFFSET"
                    'IS-> VC 
                    gaJobList(UBound(gaJobList)).sSendValue = CStr((CShort(lvSelParams.Items(iCnt).SubItems(2).Text) + 14))
                Case "TMIN", "TMAX"
                    gaJobList(UBound(gaJobList)).sSendValue = CStr(TempUtils.GetKelvin(lvSelParams.Items(iCnt).SubItems(2).Text))
                Case Else
                    sDataType = GetDataType(GetFunction(sBlockNr))
                    ' A value of "1" for a date field means "use today" instead of a literal date.
                    If sDataType = "DATETIME" Then
                        'muss unter CE bearbeitet werden 
                        If lvSelParams.Items(iCnt).SubItems(2).Text = "1" Then
                            ' The flag marks that the device time must be synchronised;
                            ' cmdSave_Click clears it after the transfer.
                            gfSyncTime = True 'for different dates of programming and today key synchronisation 
                            gaJobList(UBound(gaJobList)).sSendValue = CStr(Today)
                            Exit Select
                        Else
                            gaJobList(UBound(gaJobList)).sSendValue = CStr(lvSelParams.Items(iCnt).SubItems(2).Text)
                        End If
                    ElseIf sDataType = "DATE" And lvSelParams.Items(iCnt).SubItems(2).Text = "1" Then
                        gaJobList(UBound(gaJobList)).sSendValue = CStr(Today)
                    Else
                        ' Blocks 20 to 29 are scaled by 1000, e.g. block "021" with "1.5" is sent
                        ' as "1500".
                        If CShort(sBlockNr) >= 20 And CShort(sBlockNr) < 30 Then 'all fictive parameters new calculated 
                            gaJobList(UBound(gaJobList)).sSendValue = CStr(CDbl((lvSelParams.Items(iCnt).SubItems(2).Text)) * 1000)
                        Else
                            gaJobList(UBound(gaJobList)).sSendValue = CStr(lvSelParams.Items(iCnt).SubItems(2).Text)
                        End If
                    End If

            End Select
        Next iCnt

        VCPowerDown()

    End Sub
	''' <summary>
	''' Builds a read-only job that fetches firmware and rights, so they can be checked before
	''' writing.
	''' </summary>
	Private Sub CreateCheckList(ByRef Direction As String)
        'end of Enter-ID soll VC im Batch Fehler ausgeben, wenn Login invalid ist
        gaJobList = Nothing
        gVCPCState.lngNumberOfJobCommands = 0

        AddCommand("POWERUP", "R", "POWERUP")
        AddCommand("FIRMWARE", "R", "IDDATA")
        AddCommand("RIGHTS", "R", "IDDATA")

        VCPowerDown()
		
	End Sub
	
	
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        Dim iYesNo As Short
		Dim iCnt As Short
        Dim Berechtigung As Boolean = False

        ' frmSend runs the job modally; setting it to Nothing makes the next use start with a
        ' fresh default instance.
        Call CreateCheckList("W")
        frmSend.ShowDialog()
        frmSend = Nothing

        For iCnt = 0 To CShort(lvSelParams.Items.Count - 1)
            ' Block numbers are normalised to three digits ("7" becomes "007"); one write-locked
            ' row is enough to trigger the prompt.
            Berechtigung = Berechtigung Or WriteLocked(GetFunction(CDbl(lvSelParams.Items(iCnt).Text).ToString("000")))
        Next

		If Berechtigung Then
            iYesNo = MsgBox(FLanguageUtils.GetItem(5018, "Ihre Berechtigungen sind nicht ausreichend! Trotzdem übertragen?", ""), MsgBoxStyle.YesNo)
            ' Answering Yes clears the flag, so the transfer proceeds despite the missing rights.
            Berechtigung = Not (iYesNo = vbYes)
        End If
        If Not Berechtigung Then
            Call CreateJobList("W")
            frmSend.ShowDialog()
            frmSend = Nothing
        End If
        gfSyncTime = False
    End Sub

    Private Sub frmBatch_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Stores the index of the last entry in the firmware table as the current firmware index.
        gVCPCState.iIndexFirmware = CShort(UBound(gcVCPC.DB.Firmware))
    End Sub

    Private Sub cmdChange_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdChange.Click
        ' Without a focused row there is nothing to edit.
        If lvSelParams.FocusedItem Is Nothing Then Exit Sub
        frmParamEnter.sBlockNr = lvSelParams.Items(lvSelParams.FocusedItem.Index).Text
        frmParamEnter.value = lvSelParams.Items(lvSelParams.FocusedItem.Index).SubItems(2).Text
        frmParamEnter.ShowDialog()

        ' A Buttonpressed of 1 means the user accepted the edited value; any other value leaves
        ' the row unchanged.
        If frmParamEnter.Buttonpressed = 1 Then
            If lvSelParams.Items(lvSelParams.FocusedItem.Index).SubItems.Count > 2 Then
                lvSelParams.Items(lvSelParams.FocusedItem.Index).SubItems(2).Text = frmParamEnter.value
            Else
                lvSelParams.Items(lvSelParams.FocusedItem.Index).SubItems.Insert(2, New ListViewItem.ListViewSubItem(
                                                                          Nothing, frmParamEnter.value))
            End If

            cmdSave.Enabled = True

        End If

        frmParamEnter.Close()
    End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        ' Errors are suppressed so that a missing focused row makes the removal a no-op.
        On Error Resume Next
        lvSelParams.Items.RemoveAt(lvSelParams.FocusedItem.Index)
        ' Re-evaluates the button states after the focused row has gone.
        Call lvSelParams_Click(lvSelParams, New System.EventArgs())
    End Sub

    Private Sub lvSelParams_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvSelParams.Click
        ' Change and Delete are only usable while a row has focus.
        cmdChange.Enabled = lvSelParams.FocusedItem IsNot Nothing
        cmdDelete.Enabled = lvSelParams.FocusedItem IsNot Nothing
    End Sub

    ''' <summary>
    ''' Applies the shared form setup, centres the form, blocks maximising and loads the localised
    ''' captions.
    ''' </summary>
    Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MaximizeBox = False

        UpdateLanguage()
    End Sub

    Public Sub UpdateLanguage()
        ' Each caption is looked up by its text ID with a German default; a leading "&" adds the
        ' keyboard accelerator.
        cmdChange.Text = "&" + FLanguageUtils.GetItem(3882, "Ändern", "")
        cmdDelete.Text = FLanguageUtils.GetItem(1821, "&Löschen", "")
        cmdFile.Text = "&" + FLanguageUtils.GetItem(5025, "Datei wählen", "")
        cmdSave.Text = FLanguageUtils.GetItem(2593, "&Übertragen", "")

        _lvSelParams_ColumnHeader_1.Text = FLanguageUtils.GetItem(5028, "Block-Nr", "")
        _lvSelParams_ColumnHeader_2.Text = FLanguageUtils.GetItem(5029, "Parameter-Beschreibung", "")
        _lvSelParams_ColumnHeader_3.Text = FLanguageUtils.GetItem(1329, "Wert", "")
        cmdCancel.Text = FLanguageUtils.GetItem(7956, "&Schließen", "")

        Me.Text = FLanguageUtils.GetItem(5019, "Batch übertragen", "")

    End Sub

End Class
