' Shows three device logs, one per tab (index 0, 1 and 2), and lets the user read, acknowledge,
' delete and save them. Acknowledge and delete build a job list, show the modal send form and
' refill the form only when VCCommOK is set afterwards. Reading opens a new frmIECCom with a
' telegram number chosen by tab and the shared RequestInterval, which the date controls keep
' current. The result sets Readstates, the tab's indicator colour and ReceiveBuf. Saving is
' enabled only after a read that was not cancelled, and it uses Readstates to mark failed reads in
' the file name.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmLogs
	Inherits System.Windows.Forms.Form
	
	Private WithEvents _shpBCC_2 As Microsoft.VisualBasic.PowerPacks.OvalShape
	Private WithEvents _shpBCC_1 As Microsoft.VisualBasic.PowerPacks.OvalShape
	Private WithEvents _shpBCC_0 As Microsoft.VisualBasic.PowerPacks.OvalShape
	Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
	
	
	''' <summary>
	''' Returns screen coordinates for CTRL: ClientToScreen turns the zeroed point into the form's
	''' client origin, then the control's offset and its grandparent's offset are added. With origin
	''' (100,50), Left 10 and grandparent Left 5, X is 115. CTRL must have a parent and a
	''' grandparent.
	''' </summary>
	Private Sub GetPositionOf(ByRef F As System.Windows.Forms.Form, ByRef CTRL As System.Windows.Forms.Control, ByRef X As Integer, ByRef Y As Integer)
		Dim pa As POINTAPI
		
		ClientToScreen(F.Handle.ToInt32, pa)
		
		X = pa.X + CTRL.Left + CTRL.Parent.Parent.Left
		Y = pa.Y + CTRL.Top + CTRL.Parent.Parent.Top
	End Sub
	
	
	
	Private Sub cmdDelAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelAll.Click
		' Nothing is queued or sent unless the user answers Yes to the warning.
		If MsgBox(FLanguageUtils.GetItem(2, "Alle Logbücher und das Zählerstandsarchiv werden unwiderruflich gelöscht!", "") & vbCrLf & vbCrLf & FLanguageUtils.GetItem(3, "Sind Sie wirklich sicher?", ""), MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, "Achtung!") = vbYes Then
            CreateJobList(lcDelAll)
            MymdiVC.MySendForm.ShowDialog()
            If VCCommOK Then
                FillForm()
            End If
        End If
	End Sub
	
	Private Sub frmLogs_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Cancel = False
		CenterToScreen()
		
		MyCaption = Me.Text
		
		' The start date goes back one month and then snaps to day 1, so the 15th of a month gives
		' the 1st of the previous month. Each assignment also fires the date ValueChanged
		' handlers.
		dtpBis.Value = Today
		dtpVon.Value = Today.AddMonths(-1)
		dtpVon.Value = New Date(dtpVon.Value.Year, dtpVon.Value.Month, 1)
		
		' The interval is twelve characters: the end date first, then the start date, each as
		' ddMMyy.
		RequestInterval = dtpBis.Value.ToString("ddMMyy") & dtpVon.Value.ToString("ddMMyy")
		chkDate.CheckState = System.Windows.Forms.CheckState.Checked
		
		CreateJobListReadAll()
        MymdiVC.MySendForm.ShowDialog()
		If VCCommOK Then
			FillForm()
		Else
			Cancel = True
		End If
		
		
        ' Acknowledging is enabled or disabled by the ACKELOG write lock alone.
        cmdAck.Enabled = Not WriteLocked("ACKELOG")
		
		Tab1.SelectedIndex = 0
	End Sub
	
	Private Sub cmdAck_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAck.Click
		' Tab 0 acknowledges with ACKELOG, and any other tab, including tab 2, uses ACKNELOG.
		If Tab1.SelectedIndex = 0 Then
			CreateJobList("ACKELOG")
		Else
			CreateJobList("ACKNELOG")
		End If
        MymdiVC.MySendForm.ShowDialog()
		If VCCommOK Then
			FillForm()
		End If
	End Sub
	
	Private Sub cmdDel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDel.Click
		' An index outside 0 to 2 adds no job, but the send form is still shown.
		Select Case Tab1.SelectedIndex
			Case 0
				CreateJobList("DELELOG")
			Case 1
				CreateJobList("DELNELOG")
			Case 2
				CreateJobList("DELZST")
		End Select
        MymdiVC.MySendForm.ShowDialog()
		If VCCommOK Then
			FillForm()
		End If
	End Sub
	
	
    Private Sub cmdReadLog_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReadLog.Click

        ' A new dialog is made for each read and disposed at the end. It gets the password, a
        ' telegram number by tab, and the interval, which is empty when the date filter is off.
        Dim frmIECCom As New frmIECCom
        frmIECCom.IECPassWord = Me.txtIECPassWord.Text
        Select Case Tab1.SelectedIndex
            Case 0
                frmIECCom.TelNr = "28"
            Case 1
                frmIECCom.TelNr = "27"
            Case 2
                frmIECCom.TelNr = "29"
        End Select

        frmIECCom.RequestInterval = RequestInterval

        ' Old rows are cleared before the dialog, so a cancelled read leaves this tab's list
        ' empty.
        lvLog(Tab1.SelectedIndex).Items.Clear()
        lvLog(Tab1.SelectedIndex).Refresh()

        frmIECCom.ShowDialog()

        ' Cancelling disables saving. Otherwise the BCC result is kept per tab for the save prefix
        ' and is shown as lime or red on the tab's shape.
        If frmIECCom.Cancel Then
            cmdSave.Enabled = False
        Else
            If frmIECCom.BCCOK Then
                Readstates(Tab1.SelectedIndex) = True
                CType(shpBCC(Tab1.SelectedIndex), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.Color.Lime
            Else
                Readstates(Tab1.SelectedIndex) = False
                CType(shpBCC(Tab1.SelectedIndex), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.Color.Red
            End If

            ' ReceiveBuf must be copied from the dialog before ComFinish runs.
            ReceiveBuf = frmIECCom.ReceiveBuf
            ComFinish()

            cmdSave.Enabled = True
        End If
        frmIECCom.Close()
        frmIECCom.Dispose()

    End Sub
	
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		Dim prefix As String
		Dim suffix As String
		Dim s As String
		Dim targetFile As String
		prefix = ""
		suffix = ""
		s = ""
		targetFile = ""
		
		' A failed BCC check puts "!" at the front of the file name, and E, N or Z marks the tab.
		If Not Readstates(Tab1.SelectedIndex) Then
			prefix = "!"
		End If
		Select Case Tab1.SelectedIndex
			Case 0
				suffix = "E"
			Case 1
				suffix = "N"
			Case 2
				suffix = "Z"
		End Select
		targetFile = MakeSaveFilename(gVCPCState.FactoryNumber, suffix, prefix)
		' Only CSV output gets the .CSV extension. Raw telegram output has none.
		If optShowType(0).Checked Then
			targetFile = targetFile & ".CSV"
		End If
		
		Try 
            ' If the file already exists, the save dialog asks before overwriting. Cancelling
            ' empties targetFile, and then nothing is written.
            If FileExists(SaveDir & "\" & targetFile) Then
                DialogSave.Title = FLanguageUtils.GetItem(6050, "Existierende Datei überschreiben?", "")
                DialogSave.InitialDirectory = SaveDir
                DialogSave.FileName = targetFile
                DialogSave.OverwritePrompt = True
                If DialogSave.ShowDialog = Windows.Forms.DialogResult.OK Then
                    targetFile = DialogSave.FileName
                Else
                    targetFile = ""
                End If
            Else
                targetFile = SaveDir & "\" & targetFile
            End If


            If targetFile > "" Then
                FileOpen(1, targetFile, OpenMode.Output)
                'filling csv-file
                If optShowType(0).Checked Then
                    FillCSVString(s)
                    PrintLine(1, s)
                Else
                    ' The raw text is written from "/FTL" onwards. If it is missing, InStr gives 0
                    ' and the whole text is kept. With "xx/FTL…", i is 3 and "xx" is dropped.
                    Dim i As Integer = InStr(txtOrigTel(Tab1.SelectedIndex).Text, "/FTL")
                    If i = 0 Then i = 1
                    PrintLine(1, Mid(txtOrigTel(Tab1.SelectedIndex).Text, i))
                End If
                MsgBox(FLanguageUtils.GetItem(6999, "Datei gespeichert unter: ", "") & targetFile)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' File number 1 is closed here even when no file was opened.
            FileClose(1)
        End Try

    End Sub
	
	''' <summary>
	''' Appends one comma-separated line per list item to s. With 6 columns and 2 hidden, a row
	''' holds the item text, then sub-items 1 to 3 each followed by a comma, then sub-item 4
	''' ending the line.
	''' </summary>
	Private Sub FillCSVString(ByRef s As String)
        ' The result is appended to whatever s already holds.
        Dim LogIndex As Integer
        Dim Columnindex As Short
        Dim NotDisplayedCols As Short = 2
        ' For VC3 devices five trailing columns are left out, so with 8 columns the loop takes
        ' sub-items 1 and 2 and the row ends with sub-item 3.
        If Kennziffer = VC3Kennziffer Then
            NotDisplayedCols = 5
        Else
            NotDisplayedCols = 2
        End If

        For LogIndex = 0 To lvLog(Tab1.SelectedIndex).Items.Count - 1
            s = s & lvLog(Tab1.SelectedIndex).Items(LogIndex).Text & ","
            For Columnindex = 1 To lvLog(Tab1.SelectedIndex).Columns.Count - NotDisplayedCols - 1
                s = s & lvLog(Tab1.SelectedIndex).Items(LogIndex).SubItems(Columnindex).Text & ","
            Next
            s = s & lvLog(Tab1.SelectedIndex).Items(LogIndex).SubItems(lvLog(Tab1.SelectedIndex).Columns.Count - NotDisplayedCols).Text & vbCrLf
        Next LogIndex
    End Sub
	
	Private Sub dtpVon_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtpVon.ValueChanged
        ' Changing either date rebuilds RequestInterval through the checkbox handler.
        chkDate_CheckStateChanged(chkDate, New System.EventArgs())

	End Sub
	
	
	
	Private Sub dtpBis_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtpBis.ValueChanged

        chkDate_CheckStateChanged(chkDate, New System.EventArgs())
	End Sub
	
	
	Private Sub chkDate_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDate.CheckStateChanged
		
		' Unchecking the box clears the interval, so the next read sends no date range.
		If chkDate.CheckState = System.Windows.Forms.CheckState.Checked Then
			RequestInterval = dtpBis.Value.ToString("ddMMyy") & dtpVon.Value.ToString("ddMMyy")
		Else
			RequestInterval = ""
		End If
		
	End Sub
	
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
End Class
