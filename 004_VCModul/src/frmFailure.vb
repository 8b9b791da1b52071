' Reads an 8-bit alarm mask and a VB/VR difference threshold from a device, shows them as eight
' check boxes and a numeric field, and writes them back. On load, unless noComm is set, it builds
' a read job list in the shared gaJobList, runs the shared send dialog, and fills the form from
' the answers. If that read fails, the form closes on activation. Check box changes recompute the
' mask into txtResult, and OK copies it and the threshold into a write job list that the same
' dialog sends.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Friend Class frmFailure
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' When True, Load skips the device read, so the controls keep their designer values.
	''' </summary>
	Public noComm As Boolean
	''' <summary>
	''' Set in Load when the read fails; the Activated handler then closes the form.
	''' </summary>
	Dim Cancel As Boolean
	
	Private MyCaption As String
	
	''' <summary>
	''' Upper limit that the Validating handler enforces on udnVBDiff.
	''' </summary>
	Private Const MaxVBDiff As Short = 9999
	Public chkFailMask() As System.Windows.Forms.CheckBox
	
	Private Sub chkFailMask_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
		'##ModelId=380B73CF02F3
		Dim Index As Short = MyHelper.GetIndexOfSender(chkFailMask, eventSender)
		' Alle Flags werden gesetzt => Tempvariable TmpBitFieldVal
		' zurücksetzen, da bei wiederholten CheckStateChanged (RaiseEvent)
		' immer wieder die selben FailWerte addiert werden würden.
		Dim TmpBitFieldVal As Short = 0
		' The mask is rebuilt from zero each time, so checking bits 0 and 4 gives 1 + 16 = 17.
		For BitNo As Short = 0 To 7
			If chkFailMask(BitNo).CheckState = System.Windows.Forms.CheckState.Checked Then
				' Der Wert des Bits wird berechnet und zur schon bestehenden Maske addiert
				TmpBitFieldVal = TmpBitFieldVal + 2 ^ BitNo
			End If
		Next 
		txtResult.Text = CStr(TmpBitFieldVal)
		' OK is enabled if the mask is non-zero and writable, or if the mask is not readable and
		' the threshold is writable.
		cmdOK.Enabled = ((TmpBitFieldVal > 0) And Not WriteLocked("ALARMMASK")) Or (Not ReadAllowed("ALARMMASK") And Not WriteLocked("THRESHOLDVBALARM"))
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		
		Close()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		' A zero mask is rejected, so a write is never built without at least one bit set.
		If CShort(txtResult.Text) = 0 Then
			MsgBox(FLanguageUtils.GetItem(7635, "Mindestens eine Fehlerursache muss gesetzt sein!", ""))
		Else
			' The write job list must exist before FillSendValues can put values into its entries.
			CreateJobList("W")
			FillSendValues()
			MymdiVC.MySendForm.ShowDialog()
		End If
	End Sub
	
	Private Sub frmFailure_Activated(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Activated
		' The form closes here rather than in Load, after the failed read has set Cancel.
		If Cancel = True Then
			Close()
		End If
	End Sub
	
	Private Sub frmFailure_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
		Cancel = False
		MyCaption = Text
		' VCCommOK is checked after the dialog returns to decide whether the answers can be shown.
		If Not noComm Then
			CreateJobList("R")
			MymdiVC.MySendForm.ShowDialog()
			If VCCommOK = True Then
				FillForm()
			Else
				Cancel = True
			End If
		End If
	End Sub
	
	''' <summary>
	''' Clears the shared job list and count, then queues a power-up read, the ID data, both
	''' settings in the given direction, and a power-down. Direction is only read.
	''' </summary>
	Private Sub CreateJobList(ByRef Direction As String)
		gaJobList = Nothing
		gVCPCState.lngNumberOfJobCommands = 0
		AddCommand("POWERUP", "R", "POWERUP")
		VCIDDATA()
		
		AddCommand("ALARMMASK", Direction, "JOBWORK")
		AddCommand("THRESHOLDVBALARM", Direction, "JOBWORK")
		VCPowerDown()
	End Sub
	
	Private Sub FillSendValues()
		' Job entries are read from index 1 up to UBound.
		For ComChipCount As Short = 1 To UBound(gaJobList)
			' If RW = W Then Senden des neuen Wertes
			If gaJobList(ComChipCount).sFunction = "ALARMMASK" And gaJobList(ComChipCount).sRW = "W" Then
				gaJobList(ComChipCount).sSendValue = txtResult.Text
			End If
			If gaJobList(ComChipCount).sFunction = "THRESHOLDVBALARM" And gaJobList(ComChipCount).sRW = "W" Then
				gaJobList(ComChipCount).sSendValue = CStr(udnVBDiff.Value)
			End If
		Next ComChipCount
	End Sub
	
	Sub FillForm()
		Dim Index As Short
		Dim FieldVal As Short
		Dim bAllowed As Boolean = False
		For ComChipCount As Short = 1 To UBound(gaJobList)
			' If RW = R Then Senden des neuen Wertes
			If gaJobList(ComChipCount).sFunction = "ALARMMASK" And gaJobList(ComChipCount).sRW = "R" Then
				bAllowed = Not WriteLocked(gaJobList(ComChipCount).sFunction)
				If ReadAllowed(gaJobList(ComChipCount).sFunction) Then
					FieldVal = VCGetValue(gaJobList(ComChipCount).sRealAnswer, gaJobList(ComChipCount).sDataType)
				Else
					' If the mask is not readable, 127 is used, which checks bits 0 to 6 and
					' leaves bit 7 clear.
					FieldVal = 127
				End If
				For Index = 7 To 0 Step -1
					' Check box Index shows whether bit Index of the mask is set.
					chkFailMask(Index).CheckState = BoolToInt((FieldVal And 2 ^ Index) > 0)
					chkFailMask(Index).Enabled = bAllowed
				Next Index
			End If
			If gaJobList(ComChipCount).sFunction = "THRESHOLDVBALARM" And gaJobList(ComChipCount).sRW = "R" Then
				udnVBDiff.Value = CDbl(VCGetValue(gaJobList(ComChipCount).sRealAnswer, gaJobList(ComChipCount).sDataType))
				udnVBDiff.Enabled = Not WriteLocked(gaJobList(ComChipCount).sFunction)
			End If
		Next ComChipCount
		' FieldVal holds the last mask value that was read. bAllowed stays False if no readable
		' mask entry was found.
		cmdOK.Enabled = (bAllowed And FieldVal > 0) Or (Not bAllowed And Not WriteLocked("THRESHOLDVBALARM"))
		lblm3.Enabled = bAllowed
		lblResult.Enabled = bAllowed
		txtResult.Enabled = bAllowed
		' The caption is rebuilt from MyCaption, saved in Load, so the factory number is not added
		' twice.
		Text = MyCaption & " " & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & gVCPCState.FactoryNumber
	End Sub
	
	Private Sub txtVBDiff_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles udnVBDiff.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim LegalChars As String = "1234567890"
		
		On Error Resume Next
		
		' And binds tighter than Or, so any key that is not a digit or backspace is rejected.
		If Err.Number > 0 And KeyAscii <> System.Windows.Forms.Keys.Back Or InStr(LegalChars & vbBack, Chr(KeyAscii)) = 0 Then
			KeyAscii = 0
			Beep()
		End If
		' A rejected key becomes Chr(0) and is marked handled, so it never reaches the control.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtVBDiff_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles udnVBDiff.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim VBDiff As Short
		On Error Resume Next
		' A value too large for a Short raises an error that On Error Resume Next leaves in
		' Err.Number.
		VBDiff = udnVBDiff.Value
		If Err.Number > 0 Or VBDiff > MaxVBDiff Then
			MsgBox(FLanguageUtils.GetItem(7779, "VB/VR-Differenz ist zu groß (Max 9999)", ""))
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub InitControls()
		DoubleBuffered = MyHelper.InitThisForm(Me, False)
		StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		MaximizeBox = False
		lblResult.Visible = False
		txtResult.Visible = False
		
		' Eight slots, 0 to 7, so each index equals the bit number it controls.
		ReDim chkFailMask(7)
		chkFailMask(0) = _chkFailMask_0
		chkFailMask(1) = _chkFailMask_1
		chkFailMask(2) = _chkFailMask_2
		chkFailMask(3) = _chkFailMask_3
		chkFailMask(4) = _chkFailMask_4
		chkFailMask(5) = _chkFailMask_5
		chkFailMask(6) = _chkFailMask_6
		chkFailMask(7) = _chkFailMask_7
		
		For Each chkFail As CheckBox In chkFailMask
			' One shared handler serves all eight boxes and finds the box's index with
			' GetIndexOfSender.
			AddHandler chkFail.CheckStateChanged, AddressOf chkFailMask_CheckStateChanged
		Next
		
		UpdateLanguage()
		
	End Sub
	
	' Sprache umstellen
	Public Sub UpdateLanguage()
		' Each label starts with the bit number that the box sets.
		_chkFailMask_7.Text = " 7 : " & FLanguageUtils.GetItem(7638, "Externe Spannung fehlt", "")
		_chkFailMask_6.Text = " 6 : " & FLanguageUtils.GetItem(7639, "Hon ausgefallen (nur VCC)", "")
		_chkFailMask_5.Text = " 5 : " & FLanguageUtils.GetItem(7640, "System-Sammelalarm", "")
		_chkFailMask_4.Text = " 4 : " & FLanguageUtils.GetItem(7641, "Bei |Vb - Vref| > :", "")
		_chkFailMask_3.Text = " 3 : " & FLanguageUtils.GetItem(7642, "DSfG-Stopp", "")
		_chkFailMask_2.Text = " 2 : " & FLanguageUtils.GetItem(7643, "Batteriespannung/Restkapazität", "")
		_chkFailMask_1.Text = " 1 : " & FLanguageUtils.GetItem(7644, "Sensordefekt P/T", "")
		_chkFailMask_0.Text = " 0 : " & FLanguageUtils.GetItem(7645, "Bereichsverletzung P/T", "")
		lblResult.Text = FLanguageUtils.GetItem(7646, "Maskenwert", "") & ":"
		lblm3.Text = "m3"
		cmdOK.Text = "&OK"
		cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
		Text = FLanguageUtils.GetItem(7636, "Alarmmaske", "")

	End Sub
	
End Class
