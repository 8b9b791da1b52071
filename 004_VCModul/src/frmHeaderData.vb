''' <summary>
''' Edits the header data of one reading in the "Auslesungen" table through clsData, either by
''' loading the newest reading of a chosen device into the form or by writing the form into a new
''' record. Controls whose Tag equals a field name, ignoring case, are copied in both directions,
''' while firmware text, K calculation, impulse value and temperature limits get their own handling.
''' Temperature limits are shown in Celsius and stored in Kelvin. The caller reads Buttonpressed
''' after the dialog ends: 1 means OK with the form only hidden, 2 means cancelled and closed.
''' </summary>
Friend Class frmHeaderData
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Stays 0 when the form is closed any way other than through cmdOK or cmdEnd.
	''' </summary>
	Public Buttonpressed As Short


	Private DatenDB As New clsData

	''' <summary>
	''' Set only by cmdSave to the recordset clsData exposes after NewRecord; FillFields works on
	''' its own parameter of the same name.
	''' </summary>
	Dim MRS As DAO.Recordset
	Dim MPRS As DAO.Recordset
	''' <summary>
	''' Record key shared by cmdFetch and cmdSave; each overwrites it with the record it works on.
	''' </summary>
	Dim key As String
	Private Sub frmHeaderData_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim a As Short
		
		' Items 1 to 19 of the array fill list positions 0 to 18, so position 9 chosen below shows
		' array element 10.
		For a = 1 To 19
			cboImpulsionValueVB.Items.Add(ConvertDecimalSeparator(ChannelSettings.sOutputImpulsionValue(a)))
		Next 
		dtpFactoryYear.Value = Today
		cboImpulsionValueVB.SelectedIndex = 9

		' Needs cboKCalc to hold its items already, since UpdateLanguage is what fills that list.
		cboKCalc.SelectedIndex = 0

		txtTNorm.Text = CStr(273.15)
		txtPNorm.Text = CStr(1.01325)
		txtTMin.Text = "-10"
		txtTMax.Text = "60"
		txtPMin.Text = "0"
		txtPMax.Text = "6"
		
		
		
	End Sub
	Private Sub cmdEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEnd.Click
		Buttonpressed = 2
		Me.Close()
	End Sub
	Private Sub cmdFetch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFetch.Click
		Dim fDevSel As New frmDevSelect
		Dim fRes As Boolean
		Dim strDevice As String
		Dim rs As DAO.Recordset = Nothing

		Me.Cursor = Cursors.WaitCursor
		fDevSel.Top = Top + cmdFetch.Top
		fDevSel.Left = Left + cmdFetch.Left
		' The picker opens at the Fetch button, and its selection is read only after it closes.
		fDevSel.ShowDialog()

		strDevice = fDevSel.selectedDevice
		fDevSel.Dispose()

		' An empty selection means the picker was left without a device, so nothing is loaded.
		If strDevice <> "" Then
			key = DatenDB.GetNewest("Auslesungen", strDevice)
			fRes = True
		Else
			fRes = False
		End If

		If fRes Then
			' Fields are filled only when the key is found; otherwise the form keeps its current
			' values.
			fRes = DatenDB.SeekRecSet("Auslesungen", key, rs, Nothing)
			If fRes Then
				FillFields(rs)
			End If
		End If

		Me.Cursor = Cursors.Default
	End Sub

	Private Sub FillFields(ByRef MRS As DAO.Recordset)
		Dim fieldList As New List(Of Control)
		Call MyHelper.FindAllControls(fieldList, Me)

		' Each control is compared with every field, so a control with no Tag or an unmatched Tag
		' stays as it is, and so do null fields.
		For Each ctrl As Control In fieldList
			For Each fld As DAO.Field In MRS.Fields
				If UCase(fld.Name) = UCase(ctrl.Tag) Then
					If Not IsDBNull(fld.Value) Then
						If ctrl Is dtpFactoryYear Then
							' Must match the format cmdSave writes; any other stored text makes
							' ParseExact throw a FormatException.
							Dim d As Date = Date.ParseExact(fld.Value.ToString(), C_DTFormat_FactoryYear, System.Globalization.CultureInfo.InvariantCulture)
							dtpFactoryYear.Value = d
						Else
							ctrl.Text = CStr(fld.Value)
						End If
					End If
				End If
			Next
		Next

		Dim fw As String
		Dim s() As String
		' Split into parts when saved by cmdSave, for example "T1|2.0|X|note|" gives five parts,
		' the last one empty.
		fw = MRS.Fields("FIRMWARE").Value.ToString
		s = fw.Split("|"c)
		' Values with three or more "|" parts are split. Otherwise fixed columns are read: type
		' 1-5, version 6-12, maker 54-69 (53 characters precede it) and the comment from 70.
		If s.Length > 2 Then
			cboTyp.Text = s(0)
		Else
			cboTyp.Text = Mid(fw, 1, 5)
		End If


		If Not IsDBNull(MRS.Fields("KCALC").Value) Then
			Dim n As Integer = 0
			' Every item is checked without stopping, so the last item whose ItemData equals the
			' stored code (0, 1, 4 or 8) is selected.
			For Each item As ComboItem In cboKCalc.Items
				If item.ItemData = MRS.Fields("KCALC").Value Then
					cboKCalc.SelectedIndex = n
				End If
				n += 1
			Next
		End If

		' The stored index replaces the type selection made from the firmware text above.
		If MRS.Fields("DEVICETYPE").Value >= 0 Then
			cboTyp.SelectedIndex = MRS.Fields("DEVICETYPE").Value
		Else
			cboTyp.SelectedIndex = -1
		End If

		If s.Length > 2 Then
			txtVersion.Text = s(1)
		Else
			txtVersion.Text = Mid(fw, 6, 7)
		End If

		If s.Length > 2 Then
			txtHerst.Text = s(2)
		Else
			If InStr(1, fw, " FTL") > 0 Then
				txtHerst.Text = "Fabrikam Messtechnik "
			Else
				txtHerst.Text = Mid(fw, 54, 16)
			End If
		End If

		If s.Length > 3 Then
			txtComment.Text = s(3)
		Else
			txtComment.Text = Mid(fw, 70)
		End If

		Dim code As TVCCode = GetVCCode(CStr(MRS.Fields("VC2CODE").Value))

		' Restores the list position that cmdSave stored, not a value from the array.
		cboImpulsionValueVB.SelectedIndex = CShort(MRS.Fields("IMPULSIONVALUEVB").Value)

		' Converts the Kelvin limits copied in by Tag to Celsius, for example 263.15 becomes -10;
		' cmdSave adds the 273.15 back.
		If (txtTMin.Text <> "") Then
			txtTMin.Text = CStr(CDbl(txtTMin.Text) - 273.15)
			txtTMax.Text = CStr(CDbl(txtTMax.Text) - 273.15)
		End If
	End Sub

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		' TNorm must be numeric and not zero; the same message covers both cases.
		If IsNumeric(ConvertDecimalSeparator(txtTNorm.Text)) Then
			If CSng(ConvertDecimalSeparator(txtTNorm.Text)) = 0 Then
				MsgBox("TNorm darf nicht 0 oder leer sein!")
			Else
				Buttonpressed = 1
				' Hidden, not closed, so the caller can still read the fields and Buttonpressed.
				Me.Hide()
				For Each f As Form In Application.OpenForms : f.Enabled = True : Next ' Mono enables the windows ShowDialog disabled only on Close
			End If
		Else
			MsgBox("TNorm darf nicht 0 oder leer sein!")
		End If
	End Sub

	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		Dim ctrlList As List(Of Control)

		' Every save creates a new record; the fetched record is never changed.
		key = DatenDB.NewRecord("Auslesungen")
		MRS = DatenDB.grsData

		MRS.Edit()
		MRS.Fields("PCTIME").Value = Format(Now, C_DTFormat_PCTime)
		MRS.Fields("PCTIMEZONE").Value = New TimeZoneInfo().CurrentBias / 60.0
		MRS.Fields("FACTORYNUMBER").Value = txtFactoryNumber.Text

		' The line that follows replaces this string with the "|" separated form, which FillFields
		' splits again.
		Dim strFirmware As String = Strings.Left(cboTyp.Text & New String(CChar(" "), 5), 5)
		MRS.Fields("DEVICETYPE").Value = cboTyp.SelectedIndex
		strFirmware = strFirmware & Mid(txtVersion.Text & New String(CChar(" "), 7), 1, 7)
		strFirmware = strFirmware & New String(CChar(" "), 42)
		strFirmware = strFirmware & Mid(txtHerst.Text & New String(CChar(" "), 16), 1, 16)
		strFirmware = strFirmware & Mid(txtComment.Text & New String(CChar(" "), 30), 1, 30)
		strFirmware = String.Format("{0}|{1}|{2}|{3}|", cboTyp.Text, txtVersion.Text, txtHerst.Text, txtComment.Text)
		MRS.Fields("FIRMWARE").Value = strFirmware
		MRS.Fields("FACTORYYEAR").Value = dtpFactoryYear.Value.ToString(C_DTFormat_FactoryYear, System.Globalization.CultureInfo.InvariantCulture)

		MRS.Fields("IMPULSIONVALUEVB").Value = cboImpulsionValueVB.SelectedIndex
		MRS.Fields("TRANGE").Value = 5
		MRS.Fields("PRANGE").Value = 8

		If IsNumeric(txtKValue.Text) Then
			MRS.Fields("KVALUE").Value = CDbl(txtKValue.Text)
		End If
		' Stores the code of the item, not its position, for example AGA8 at position 2 stores 4.
		MRS.Fields("KCALC").Value = cboKCalc.Items(cboKCalc.SelectedIndex).itemdata

		ctrlList = New List(Of Control)
		Call MyHelper.FindAllControls(ctrlList, Me)

		' Runs after the explicit writes above, so a field whose name matches a control Tag takes
		' the control text instead; a Double field needs numeric text, or CDbl throws.
		For Each ctrl As Control In ctrlList
			For Each fld As DAO.Field In MRS.Fields
				If UCase(fld.Name) = UCase(ctrl.Tag) Then
					If fld.Type = DAO.DataTypeEnum.dbDouble Then
						fld.Value = CDbl(ctrl.Text)
					Else
						If ctrl Is dtpFactoryYear Then
							fld.Value = dtpFactoryYear.Value.ToString(C_DTFormat_FactoryYear, System.Globalization.CultureInfo.InvariantCulture)
						Else
							fld.Value = CStr(ctrl.Text)
						End If
					End If
				End If
			Next
		Next
		' Must follow the Tag loop, which has just copied the Celsius entries; 60 becomes 333.15.
		MRS.Fields("TMIN").Value = MRS.Fields("TMIN").Value + 273.15
		MRS.Fields("TMAX").Value = MRS.Fields("TMAX").Value + 273.15

		Dim code As New TVCCode
		MRS.Fields("VC2CODE").Value = SetVCCode(code)
		MRS.Fields("VN").Value = "0"
		MRS.Fields("VB").Value = "0"
		MRS.Fields("VREF").Value = "0"
		MRS.Fields("VNST").Value = "0"
		MRS.Fields("VBST").Value = "0"
		MRS.Fields("MELDSTATISTIC").Value = "000 "
		' Without Update the changes started by Edit are not written to the record.
		MRS.Update()
	End Sub
	Private Sub cboKCalc_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboKCalc.SelectedIndexChanged
		' Position 0 (fixed value) shows the K factor, 1 (GERG-88) shows the four gas values, 2
		' (AGA8) shows the AGA8 panel and widens the form, and 3 (TRG15) shows none of them.
		lblKFaktor.Visible = (cboKCalc.SelectedIndex = 0)
		txtKValue.Visible = (cboKCalc.SelectedIndex = 0)
		lblHON.Visible = (cboKCalc.SelectedIndex = 1)
		txtHON.Visible = (cboKCalc.SelectedIndex = 1)
		lblRhon.Visible = (cboKCalc.SelectedIndex = 1)
		txtRhon.Visible = (cboKCalc.SelectedIndex = 1)
		lblCO2.Visible = (cboKCalc.SelectedIndex = 1)
		txtCO2.Visible = (cboKCalc.SelectedIndex = 1)
		lblH2.Visible = (cboKCalc.SelectedIndex = 1)
		txtH2.Visible = (cboKCalc.SelectedIndex = 1)
		pnlAGA8.Visible = (cboKCalc.SelectedIndex = 2)
		If pnlAGA8.Visible Then
			Me.Width = 1330
		Else
			Me.Width = 820
		End If
	End Sub

	Private Sub txtCO2_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCO2.Validating
		' Starts from the incoming Cancel, so an earlier cancel is kept; a valid entry is
		' rewritten with the converted separator so later CDbl and CSng calls can read it.
		Dim Cancel As Boolean = eventArgs.Cancel
		If IsNumeric(ConvertDecimalSeparator(txtCO2.Text)) Then
			txtCO2.Text = ConvertDecimalSeparator(txtCO2.Text)
		Else
			Cancel = True
			Beep()
		End If
		eventArgs.Cancel = Cancel
	End Sub

	Private Sub txtH2_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtH2.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If IsNumeric(ConvertDecimalSeparator(txtH2.Text)) Then
			txtH2.Text = ConvertDecimalSeparator(txtH2.Text)
		Else
			Cancel = True
			Beep()
		End If
		eventArgs.Cancel = Cancel
	End Sub

	Private Sub txtHON_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHON.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If IsNumeric(ConvertDecimalSeparator(txtHON.Text)) Then
			txtHON.Text = ConvertDecimalSeparator(txtHON.Text)
			' The converted value must lie between 1 and 20, both included; otherwise focus stays
			' in the box.
			If CSng(txtHON.Text) < 1 Or CSng(txtHON.Text) > 20 Then
				MsgBox("Bitte Wert zwischen 1 und 20 eintragen!")
				Cancel = True
			End If
		Else
			Cancel = True
			Beep()
		End If
		eventArgs.Cancel = Cancel
	End Sub

	Private Sub txtPMin_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPMin.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If IsNumeric(ConvertDecimalSeparator(txtPMin.Text)) Then
			txtPMin.Text = ConvertDecimalSeparator(txtPMin.Text)
		Else
			Cancel = True
			Beep()
		End If
		eventArgs.Cancel = Cancel
	End Sub

	Private Sub txtPNorm_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPNorm.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If IsNumeric(ConvertDecimalSeparator(txtPNorm.Text)) Then
			txtPNorm.Text = ConvertDecimalSeparator(txtPNorm.Text)
		Else
			Cancel = True
			Beep()
		End If
		eventArgs.Cancel = Cancel
	End Sub

	Private Sub txtTMax_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTMax.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If IsNumeric(ConvertDecimalSeparator(txtTMax.Text)) Then
			txtTMax.Text = ConvertDecimalSeparator(txtTMax.Text)
		Else
			Cancel = True
			Beep()
		End If
		eventArgs.Cancel = Cancel
	End Sub

	Private Sub txtTMin_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTMin.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If IsNumeric(ConvertDecimalSeparator(txtTMin.Text)) Then
			txtTMin.Text = ConvertDecimalSeparator(txtTMin.Text)
		Else
			Cancel = True
			Beep()
		End If
		eventArgs.Cancel = Cancel
	End Sub

	Private Sub txtTNorm_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTNorm.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If IsNumeric(ConvertDecimalSeparator(txtTNorm.Text)) Then
			txtTNorm.Text = ConvertDecimalSeparator(txtTNorm.Text)
		Else
			Cancel = True
			Beep()
		End If
		eventArgs.Cancel = Cancel
	End Sub

	Private Sub txtRhon_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtRhon.Validating
		Dim blnCancel As Boolean = e.Cancel
		' Passing the Text property ByRef copies the converted text back into the box when
		' validNum returns.
		validNum(txtRhon.Text, blnCancel)
		e.Cancel = blnCancel
	End Sub

	''' <summary>
	''' Unlike the handlers above, this resets Cancel to False for a valid entry.
	''' </summary>
	Private Sub validNum(ByRef s As String, ByRef Cancel As Boolean)
		If IsNumeric(ConvertDecimalSeparator(s)) Then
			s = ConvertDecimalSeparator(s)
			Cancel = False
		Else
			Beep()
			Cancel = True
		End If
	End Sub
	Private Sub InitControls()
		DoubleBuffered = MyHelper.InitThisForm(Me, False)
		StartPosition = FormStartPosition.CenterScreen
		MaximizeBox = False
		UpdateLanguage()
	End Sub
	Public Sub UpdateLanguage()
		Me.cmdSave.Text = "&" & FLanguageUtils.GetItem(1966, "Speichern", "")
		Me.cmdOK.Text = "&OK"
		Me.cmdEnd.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
		Me.cntTestContext.Text = FLanguageUtils.GetItem(1423, "Rahmenbedingungen", "") & " "
		Me.cmdFetch.Text = FLanguageUtils.GetItem(1906, "Wählen", "")
		Me.lblComment.Text = FLanguageUtils.GetItem(1738, "Kommentar:", "")
		Me.lblHerst.Text = FLanguageUtils.GetItem(1744, "Hersteller", "") & ":"
		Me.Label2.Text = FLanguageUtils.GetItem(601, "Firmware:", "")
		Me.Label3.Text = FLanguageUtils.GetItem(980, "Baudatum:", "")
		Me.lblTyp.Text = "Typ:"
		Me.lblTestFactoryNumber.Text = FLanguageUtils.GetItem(1433, "Fabriknummer", "") & ":"
		Me.frmOptional.Text = FLanguageUtils.GetItem(5344, "Optionale Daten ", "")
		Me.Frame2.Text = FLanguageUtils.GetItem(1476, "K-Berechnung", "")
		Me.lblKFaktor.Text = FLanguageUtils.GetItem(1454, "K-Faktor", "") & ":"
		Me.lblHON.Text = FLanguageUtils.GetItem(1474, "Brennwert (Ho,n)", "") & ":"
		Me.lblRhon.Text = FLanguageUtils.GetItem(1472, "Normdichte (rho, n)", "") & ":"
		Me.lblCO2.Text = FLanguageUtils.GetItem(1462, "Kohlendioxyd (CO2)", "") & ":"
		Me.lblH2.Text = FLanguageUtils.GetItem(1456, "Wasserstoff (H2)", "") & ":"
		Me.lblTNorm.Text = FLanguageUtils.GetItem(7219, "TNorm", "") & ":"
		Me.lblPNorm.Text = FLanguageUtils.GetItem(7221, "PNorm", "") & ":"
		Me.lblimpvalueVB.Text = FLanguageUtils.GetItem(4359, "Impulswert VB:", "")
		Me.lblTID.Text = FLanguageUtils.GetItem(2447, "T&emp.-Sensor-ID:", "")
		Me.lblPID.Text = FLanguageUtils.GetItem(2449, "&Drucksensor-ID:", "")
		Me.lblTLimit.Text = "Te&mp. - Bereich:"
		Me.lblPUnit.Text = "bar abs."
		Me.lblPLimits.Text = "Dr&uckbereich:"
		Me.lblTestCustomerNumber.Text = FLanguageUtils.GetItem(968, "Kundennummer:", "")
		Me.lblTestMessurePlace.Text = FLanguageUtils.GetItem(970, "Messstelle:", "")

		'-- K-Berechnung

		Me.cboKCalc.Items.Clear()
		cboKCalc.Items.Add(New ComboItem(FLanguageUtils.GetItem(3470, "Festwert", ""), 0S))
		cboKCalc.Items.Add(New ComboItem("GERG-88", 1S))
		cboKCalc.Items.Add(New ComboItem("AGA8", 4S))
		cboKCalc.Items.Add(New ComboItem("TRG15", 8S))
		' Binds the shown text and the value to the ComboItem properties of the same names.
		cboKCalc.DisplayMember = "DisplayString"
		cboKCalc.ValueMember = "ItemData"
	End Sub

	Private Class ComboItem
		Property DisplayString As String
		Property ItemData As Short
		Sub New(DisplayString As String, Optional ItemData As Short = 0)
			Me.DisplayString = DisplayString
			Me.ItemData = ItemData
		End Sub
	End Class

	Private Sub txtFactoryNumber_TextChanged(sender As Object, e As EventArgs) Handles txtFactoryNumber.TextChanged
		' Saving is possible only while a factory number is entered.
		cmdSave.Enabled = (txtFactoryNumber.Text > "")

	End Sub

End Class
