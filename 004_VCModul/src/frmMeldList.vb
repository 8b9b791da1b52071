' Shows a device's message list, message statistics and fault state, and lets the user clear the
' list or the statistics. Each action rebuilds the shared global job list, shows the send dialog
' modally to process it, and then reads the answers back into the controls if VCCommOK is set.
' Writes take their values from controls whose Tag names the command. A failed first read sets
' Cancel, and the form then closes on activation.
Option Strict Off
Option Explicit On
Friend Class frmMeldList
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Set by Load when the first read fails; Activated checks it to close the form.
	''' </summary>
	Dim Cancel As Boolean
	''' <summary>
	''' Caption saved at Load, so FillForm can add the factory number again on each refresh without
	''' repeating it.
	''' </summary>
	Dim MyCaption As String
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
	Private Sub cmdMeldlistDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMeldlistDelete.Click
		Dim sendForm As frmSend
		sendForm = New frmSend
		CreateJobList("MELDLISTDELETE")
		FillSendValues()
		sendForm.ShowDialog()
		' The form is refilled only after a successful exchange, so a failed delete leaves the old
		' values in place.
		If VCCommOK = True Then
			FillForm()
		End If
	End Sub
	
	Private Sub cmdMeldstatisticDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMeldstatisticDelete.Click
		Dim sendForm As frmSend
		sendForm = New frmSend
		CreateJobList("MELDSTATISTICDELETE")
		FillSendValues()
		sendForm.ShowDialog()
		If VCCommOK = True Then
			FillForm()
		End If
	End Sub
	
	Private Sub cmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew.Click
		Dim sendForm As frmSend
		sendForm = New frmSend
		CreateJobList()
		sendForm.ShowDialog()
		If VCCommOK = True Then
			FillForm()
		End If
	End Sub
	
	Private Sub frmMeldList_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		' The form closes on activation rather than inside Load.
		If Cancel = True Then Me.Close()
	End Sub
	
	Private Sub frmMeldList_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
		Dim sendForm As frmSend
		sendForm = New frmSend
		MyCaption = Me.Text
		Cancel = False
		CreateJobList()
		sendForm.ShowDialog()
		If VCCommOK = True Then
			FillForm()
		Else
			Cancel = True
		End If
	End Sub
	
	''' <summary>
	''' The list is erased and rebuilt on each call, so no entries or answers from an earlier
	''' request remain. A write command is queued before the three reads, so the returned list and
	''' statistics already show its effect.
	''' </summary>
	Private Sub CreateJobList(Optional ByRef Command_Renamed As String = "")
		Erase gaJobList
		gVCPCState.lngNumberOfJobCommands = 0
		gVCPCState.Meldlist = Nothing
		If Not IsNothing(Command_Renamed) Then
			AddCommand("POWERUP", "R", "POWERUP")
		End If
		VCIDDATA()
		AddCommand(Command_Renamed, "W", "JOBWORK")
		VCIDDATA()
		AddCommand("DISTURBATIONSTATE", "R", "JOBWORK")
		AddCommand("MELDLIST", "R", "JOBWORK")
		AddCommand("MELDSTATISTIC", "R", "JOBWORK")
		VCPowerDown()
	End Sub
	
	Private Sub FillSendValues()
		Dim i As Short
		Dim j As Short
		Dim SendControls As List(Of Control)
		SendControls = New List(Of Control)
		MyHelper.FindAllControls(SendControls, Me)
		For i = 1 To UBound(gaJobList)
			If (gaJobList(i).sRW = "W") Then
				For Each obj As Control In SendControls
					' The spaces around the function name stop a partial match, so a Tag holding
					' MELDLISTDELETE does not match MELDLIST. If several controls match, the last
					' one found sets the value.
					If InStr(obj.Tag, " " & gaJobList(i).sFunction & " ") > 0 Then
						If TypeOf obj Is System.Windows.Forms.ComboBox Then
							gaJobList(i).sSendValue = CStr(CType(obj, System.Windows.Forms.ComboBox).SelectedIndex)
						ElseIf TypeOf obj Is System.Windows.Forms.TextBox Then 
							If InStr(obj.Tag, "COUNTER") > 0 Then
								' Counter fields are scaled by 1000 before sending; for example,
								' "2.5" becomes "2500".
								gaJobList(i).sSendValue = CStr(CDbl(obj.Text) * 1000)
							Else
								gaJobList(i).sSendValue = obj.Text
							End If
						ElseIf TypeOf obj Is CheckBox Then 
							gaJobList(i).sSendValue = CStr(BoolToInt(CType(obj, CheckBox).Checked))
						Else
							gaJobList(i).sSendValue = obj.Text
						End If
					End If
				Next obj
			End If
		Next i
	End Sub
	
	Sub FillForm()
		Dim i, j As Integer
		Dim y As String
		j = UBound(gaJobList)
		For i = 1 To j
			y = gaJobList(i).sFunction
			Select Case y
				Case "MELDSTATISTIC"
					txtMeldstatistic.Text = GetMeldstatEntries(VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType))
				Case "DISTURBATIONSTATE"
					' Any fault state above zero makes the indicator shape opaque; zero leaves it
					' transparent.
					If CDbl(VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType)) > 0 Then
						ShpDisturbationState.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
					Else
						ShpDisturbationState.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Transparent
					End If
			End Select
		Next i
		' The message list comes from the shared state instead of a job answer.
		txtMeldlist.Text = gVCPCState.sMeldlist
		' The delete buttons are enabled unless their command is write-locked.
		cmdMeldlistDelete.Enabled = Not WriteLocked("MELDLISTDELETE")
		cmdMeldstatisticDelete.Enabled = Not WriteLocked("MELDSTATISTICDELETE")
		Me.Text = MyCaption & " " & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & gVCPCState.FactoryNumber
	End Sub
	
	' Initialisieren der Kontrolle (Größe, Maximieren/EinBlenden, Sprache)
	Private Sub InitControls()
		Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
		Me.StartPosition = FormStartPosition.CenterScreen
		Me.MaximizeBox = False
		UpdateLanguage()
	End Sub
	
	' Setzt die Anzeigetexte dieser Kontrolle neu (Sprachunterstützung)
	Public Sub UpdateLanguage()
		Command1.Text = "Text Kyrillisch"
		'Melde&statistik löschen
		cmdMeldstatisticDelete.Text = FLanguageUtils.GetItem(1523, "Melde&statistik löschen", "")
		'Melde&liste löschen
		cmdMeldlistDelete.Text = FLanguageUtils.GetItem(1525, "Melde&liste löschen", "")
		'Schließen
		cmdCancel.Text = FLanguageUtils.GetItem(7956, "&Schließen", "")
		'Neu lesen
		cmdNew.Text = "&" & FLanguageUtils.GetItem(1390, "Neu lesen", "")
		'Einträge der Meldestatistik VC2
		cntMeldstatistic.Text = FLanguageUtils.GetItem(1533, "Einträge der Meldestatistik VC2 ", "")
		'Einträge der Meldeliste VC2
		cntMeldlist.Text = FLanguageUtils.GetItem(1536, "Einträge der Meldeliste VC2 ", "")
		'Störung aktiv
		lblDisturbationState.Text = FLanguageUtils.GetItem(1587, "Störung aktiv", "")
		' This caption is the one that Load stores in MyCaption as the base for FillForm.
		Me.Text = FLanguageUtils.GetItem(1506, "Aktuelle Werte", "")
	End Sub
End Class
