' Keeps a list of measuring places in an INI file as numbered sections MeasurePlace_1,
' MeasurePlace_2 and so on, each holding a name, altitude, latitude in degrees and minutes, and
' local gravity values. On load the sections are read in order and the place stored under
' User/City is selected. Changing the selection writes the shown fields back to the previous
' place's section before loading the new one, with OldCityIndex tracking which place is on screen.
' OK validates the fields, computes gravity from latitude and altitude, and saves to the selected
' section or to a new last one. Delete shifts the later sections down by one and removes the last.
Option Strict Off
Option Explicit On
Friend Class frmMeasurePlace
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Zero-based combo index of the place whose values the text boxes hold; its section number is
	''' this plus one. -1 means no place is shown, so the next selection change writes nothing back.
	''' </summary>
	Private OldCityIndex As Short
	
	
	Private Sub cboCityNames_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCityNames.SelectedIndexChanged
		Dim Section As String
		Dim IniFileName As String
		
		IniFileName = GetVCIniFile
		
		' Edits to the shown place are saved when switching away, even without OK; Name and
		' GOrtCalc are not written here.
		If OldCityIndex > -1 Then
			Section = "MeasurePlace_" & CStr(OldCityIndex + 1)
			WritePrivateProfileString(Section, "HOrt", txtCityAltitude.Text, IniFileName)
			WritePrivateProfileString(Section, "gradOrt", txtCityLatitudeGrad.Text, IniFileName)
			WritePrivateProfileString(Section, "minOrt", txtCityLatitudeMin.Text, IniFileName)
			WritePrivateProfileString(Section, "GOrt", txtGOrt.Text, IniFileName)
		End If
		
		If cboCityNames.SelectedIndex > -1 Then
			Section = "MeasurePlace_" & CStr(cboCityNames.SelectedIndex + 1)
			txtCityAltitude.Text = ReadPrivateProfileString(IniFileName, Section, "HOrt", "", True)
			txtCityLatitudeGrad.Text = ReadPrivateProfileString(IniFileName, Section, "gradOrt", "", True)
			txtCityLatitudeMin.Text = ReadPrivateProfileString(IniFileName, Section, "minOrt", "", True)
			txtGOrt.Text = ReadPrivateProfileString(IniFileName, Section, "GOrt", "", True)
			OldCityIndex = cboCityNames.SelectedIndex
		End If
		
	End Sub
	
	Private Sub cboCityNames_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboCityNames.KeyPress
		' Any key typed into the name enables OK; the character passes through unchanged and a
		' zero code is swallowed.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		cmdOK.Enabled = True
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
	Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
		Dim Section As String
		Dim OldSection As String
		Dim i As Short
		Dim Buffer As String
		Dim IniFileName As String
		
		' Without a selection there is nothing to delete.
		If cboCityNames.SelectedIndex < 0 Then Exit Sub
		
		IniFileName = GetVCIniFile
		
		' Closes the gap by copying each later section one slot down. With 4 places and index 1
		' selected, i runs 1..2: section 3 goes to 2 and 4 goes to 3, then section 4 is deleted
		' below. If the last place is selected the loop does not run.
		For i = cboCityNames.SelectedIndex To cboCityNames.Items.Count - 2
			Section = "MeasurePlace_" & CStr(i + 1)
			OldSection = "MeasurePlace_" & CStr(i + 2)
			Buffer = ReadPrivateProfileString(IniFileName, OldSection, "Name", "", True)
			WritePrivateProfileString(Section, "Name", Buffer, IniFileName)
			Buffer = ReadPrivateProfileString(IniFileName, OldSection, "HOrt", "", True)
			WritePrivateProfileString(Section, "HOrt", Buffer, IniFileName)
			Buffer = ReadPrivateProfileString(IniFileName, OldSection, "gradOrt", "", True)
			WritePrivateProfileString(Section, "gradOrt", Buffer, IniFileName)
			Buffer = ReadPrivateProfileString(IniFileName, OldSection, "minOrt", "", True)
			WritePrivateProfileString(Section, "minOrt", Buffer, IniFileName)
			Buffer = ReadPrivateProfileString(IniFileName, OldSection, "GOrt", "", True)
			WritePrivateProfileString(Section, "GOrt", Buffer, IniFileName)
		Next 
		
		Section = "MeasurePlace_" & CStr(cboCityNames.Items.Count)
		DeletePrivateProfileSection(Section, 0, 0, IniFileName)
		' Reset before the removal and reselection fire SelectedIndexChanged, so the deleted
		' place's text box values are not written over the shifted section.
		OldCityIndex = -1
		cboCityNames.Items.RemoveAt(cboCityNames.SelectedIndex)
		' Selects the new last place, or -1 when the list is now empty.
		cboCityNames.SelectedIndex = cboCityNames.Items.Count - 1
		OldCityIndex = cboCityNames.SelectedIndex
		
	End Sub
	
	Private Sub cmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew.Click
		' Clearing the selection fires SelectedIndexChanged while OldCityIndex is still set, so
		' the current place is saved first; only then is the index reset and the fields cleared
		' for a new name.
		cboCityNames.SelectedIndex = -1
		OldCityIndex = -1
		cboCityNames.Focus()
		txtCityAltitude.Text = ""
		txtCityLatitudeGrad.Text = ""
		txtCityLatitudeMin.Text = ""
		txtGOrt.Text = ""
		cmdOK.Enabled = False
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim NewIndex As Short
		If cboCityNames.Text = "" Then
			MsgBox(FLanguageUtils.GetItem(3757, "Bitte geben Sie einen Namen an!", ""))
			Exit Sub
		End If
		
        ' Validation must come first, because LocalGravity converts the text without error
        ' handling.
        If Checkentries = True Then
            txtCalcg.Text = CStr(LocalGravity)

            ' A typed name with no selection is appended, and its section number is the new item
            ' count: with 3 places it becomes MeasurePlace_4. Otherwise the selected index plus
            ' one is used.
            If cboCityNames.SelectedIndex = -1 Then
                cboCityNames.Items.Add(cboCityNames.Text)
                NewIndex = cboCityNames.Items.Count
            Else
                NewIndex = cboCityNames.SelectedIndex + 1
            End If

            Dim IniFileName As String
            IniFileName = GetVCIniFile()

            WritePrivateProfileString("MeasurePlace_" & CStr(NewIndex), "Name", cboCityNames.Text, IniFileName)
            ' Also stores the name as the current city, which Load uses to preselect it.
            WritePrivateProfileString("User", "City", cboCityNames.Text, IniFileName)
            WritePrivateProfileString("MeasurePlace_" & CStr(NewIndex), "HOrt", txtCityAltitude.Text, IniFileName)
            WritePrivateProfileString("MeasurePlace_" & CStr(NewIndex), "gradOrt", txtCityLatitudeGrad.Text, IniFileName)
            WritePrivateProfileString("MeasurePlace_" & CStr(NewIndex), "minOrt", txtCityLatitudeMin.Text, IniFileName)
            WritePrivateProfileString("MeasurePlace_" & CStr(NewIndex), "GOrt", txtGOrt.Text, IniFileName)
            WritePrivateProfileString("MeasurePlace_" & CStr(NewIndex), "GOrtCalc", txtCalcg.Text, IniFileName)

            ' Selecting the appended item fires SelectedIndexChanged, which reloads the fields
            ' from the section just written.
            If cboCityNames.SelectedIndex = -1 Then
                cboCityNames.SelectedIndex = NewIndex - 1
            End If

            cmdOK.Enabled = False
        End If
        
    End Sub
	
	Private Sub frmMeasurePlace_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim ActCity As String
        ActCity = ReadPrivateProfileString(GetVCIniFile, "User", "City", "", True)
        ' Set before filling, so selections made while filling do not write the empty fields into
        ' the INI.
        OldCityIndex = -1
        FillCityNames(ActCity)
        ' If the stored city is not found the last place is selected, or none when the list is
        ' empty.
        If cboCityNames.SelectedIndex = -1 Then cboCityNames.SelectedIndex = cboCityNames.Items.Count - 1
    End Sub
	
	Private Sub FillCityNames(ByRef actName As String)
		Dim StationName As String
		Dim i As Short
		Dim IniFileName As String
		
		i = 1
		cboCityNames.Items.Clear()
		IniFileName = GetVCIniFile
		
		StationName = ReadPrivateProfileString(IniFileName, "MeasurePlace_" & CStr(i), "Name", "", True)
		' Reading stops at the first section with an empty name, so the sections must be numbered
		' without gaps from 1, which is why Delete compacts them.
		While (StationName > "")
			cboCityNames.Items.Add(StationName)
			If actName = StationName Then
				' Selecting here fires SelectedIndexChanged and loads that place's fields.
				cboCityNames.SelectedIndex = i - 1
			End If
			i = i + 1
			StationName = ReadPrivateProfileString(IniFileName, "MeasurePlace_" & CStr(i), "Name", "", True)
		End While 
		
	End Sub
	
	Function Checkentries() As Boolean
		Dim HOrt As Double
		Dim GradOrt As Double
		Dim MinOrt As Double
		
        ' Each failed CDbl, including one on empty text, sets Err and carries on, so any bad value
        ' among the three leads to the message and False. txtGOrt is not checked.
        On Error Resume Next
        HOrt = CDbl(txtCityAltitude.Text)
        GradOrt = CDbl(txtCityLatitudeGrad.Text)
        MinOrt = CDbl(txtCityLatitudeMin.Text)
        If Err.Number > 0 Then
            MsgBox(FLanguageUtils.GetItem(4363, "Bitte geben Sie korrekte Werte für Höhe und Breite ein", ""))
            Checkentries = False
            Exit Function
        End If

        Checkentries = True
    End Function

    Function LocalGravity() As Double

        'berechnet und liefert die Beschleunigung ausgehend 
        'von der Lage am Äquatorm, der geogr. Breite und der
        'Höhe über Normalnull

        'Werte im Bereich 9,78 m/s^2 .. 9,83 m/s^2

        Dim HOrt As Double
        Dim fLat As Double
        Dim fLatRad As Double

        HOrt = CDbl(txtCityAltitude.Text)
        ' Minutes are turned into decimal degrees: 52 and 30 give 52.5.
        fLat = CDbl(txtCityLatitudeGrad.Text) + CDbl(txtCityLatitudeMin.Text) / 60
        fLatRad = 3.14159265358979 * fLat / 180.0#
        ' A series in sin²(lat) and sin²(2·lat), less 3.085e-6 m/s² per metre of altitude. At
        ' 45°0' and altitude 0: sin² = 0.5 and sin²(90°) = 1, giving 9.780318·(1 + 0.0026512 −
        ' 0.0000058) ≈ 9.80619. At 100 m this drops to about 9.80588.
        LocalGravity = 9.780318 * (1.0# + 0.0053024 * System.Math.Pow(System.Math.Sin(fLatRad), 2.0#) - 5.8E-06 * System.Math.Pow(System.Math.Sin(2.0# * fLatRad), 2.0#)) - 3.085E-06 * HOrt

    End Function

    Private Sub txtCityAltitude_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCityAltitude.TextChanged
        cmdOK.Enabled = True

    End Sub

    Private Sub txtCityName_Change()
        cmdOK.Enabled = True
    End Sub
	
	Private Sub txtCityLatitudeGrad_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCityLatitudeGrad.TextChanged
		cmdOK.Enabled = True
	End Sub
	
	Private Sub txtCityLatitudeMin_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCityLatitudeMin.TextChanged
		cmdOK.Enabled = True
	End Sub
	
	
	Private Sub txtGOrt_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGOrt.TextChanged
		cmdOK.Enabled = True
	End Sub
	
	''' <summary>
	''' Sets up the form's display and then applies the localized captions.
	''' </summary>
	Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = Windows.Forms.FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        UpdateLanguage()
    End Sub

	''' <summary>
	''' Each caption is looked up by a numeric text id, with the German text used as the fallback.
	''' </summary>
	Public Sub UpdateLanguage()
        cmdDelete.Text = FLanguageUtils.GetItem(1821, "&Löschen", "")
        cmdNew.Text = FLanguageUtils.GetItem(4154, "&Neu", "")
        Frame1.Text = FLanguageUtils.GetItem(4527, "Angaben zum Messort", "")
        Label5.Text = FLanguageUtils.GetItem(4528, "Berechnete Fallbeschl.", "") & ":"
        lblGOrt.Text = FLanguageUtils.GetItem(4529, "Örtl. Fallbeschleunigung", "") & ":"
        lblCityName.Text = FLanguageUtils.GetItem(264, "Name", "") & ":"
        lblCityLatitude.Text = FLanguageUtils.GetItem(4319, "Geogr. Breite", "") & ":"
        lblCityAltitude.Text = FLanguageUtils.GetItem(4320, "Geogr. Höhe", "") & ":"
        Label3.Text = FLanguageUtils.GetItem(4342, "über NN", "")
        cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        ' The OK caption is the same in every language and is not looked up.
        cmdOK.Text = "&OK"
        Me.Text = FLanguageUtils.GetItem(1560, "Messort", "")
    End Sub

End Class
