' Defines the customer record and its helpers. KundenTyp holds one entry and can be built empty,
' from a semicolon-separated CSV line or from a fixed-width KundenTypStruct record. It renders
' itself back as a CSV line, a log text line or a ListView row. CSV reading and all three outputs
' share a device-dependent channel mapping (KanNrToStrRev, KanNrToStr), which finds the device
' type through ModKunden.FGerCfg by the Ger name. KundenTypStruct and KundenAltTyp are fixed-width
' record layouts whose strings and array exist only after Initialize. The other classes are small
' helpers for control items, database column definitions and enum descriptions.
Option Explicit On
Imports System.ComponentModel

Public Class KundenTyp
	Private _iId As Integer = -1
	Private _bMark As Boolean = False
	''' <summary>
	''' Defaults to 32, the character code of a space.
	''' </summary>
	Private _iQuit As Byte = Asc(" ")

	Private _sKenn As String = " "
	Private _sName As String = " "
	Private _sTelNr As String = " "
	''' <summary>
	''' Six characters, matching the six-character Pass field of KundenTypStruct.
	''' </summary>
	Private _sPass As String = "000000"
	Private _sGer As String = " "

	Private _iEOS1 As Byte = 0
	Private _iEOS2 As Byte = 0
	Private _iEOS3 As Byte = 0
	Private _iEOS4 As Byte = 0
	Private _iEOS5 As Byte = 0

	Private _iMIni As Short = 1
	Private _iSr As Short = 0
	''' <summary>
	''' Six channel flags, indices 0 to 5. Index 0 is always written as "Z" and listed after
	''' channels 1 to 5.
	''' </summary>
	Private _pKan(5) As Boolean
	''' <summary>
	''' Collects parse errors from the CSV constructor and stays empty when the line parsed cleanly.
	''' </summary>
	Private _sCsvErr As String = ""

	Public Property FId As Integer
		Set(value As Integer)
			_iId = value
		End Set
		Get
			Return _iId
		End Get
	End Property
	Public ReadOnly Property FCsvErr As String
		Get
			Return _sCsvErr
		End Get
	End Property
	Public Property Mark As Boolean
		Set(value As Boolean)
			_bMark = value
		End Set
		Get
			Return _bMark
		End Get
	End Property
	Public Property Quit As Byte
		Set(value As Byte)
			_iQuit = value
		End Set
		Get
			Return _iQuit
		End Get
	End Property
	Public Property Kenn As String
		Set(value As String)
			_sKenn = value
		End Set
		Get
			Return _sKenn
		End Get
	End Property
	Public Property Name As String
		Set(value As String)
			_sName = value
		End Set
		Get
			Return _sName
		End Get
	End Property
	Public Property TelNr As String
		Set(value As String)
			_sTelNr = value
		End Set
		Get
			Return _sTelNr
		End Get
	End Property
	Public Property Pass As String
		Set(value As String)
			_sPass = value
		End Set
		Get
			Return _sPass
		End Get
	End Property
	Public Property Ger As String
		Set(value As String)
			_sGer = value
		End Set
		Get
			Return _sGer
		End Get
	End Property
	Public Property MIni As Short
		Set(value As Short)
			_iMIni = value
		End Set
		Get
			Return _iMIni
		End Get
	End Property
	Public Property Sr As Short
		Set(value As Short)
			_iSr = value
		End Set
		Get
			Return _iSr
		End Get
	End Property
	Public Property EOS1 As Byte
		Set(value As Byte)
			_iEOS1 = value
		End Set
		Get
			Return _iEOS1
		End Get
	End Property
	Public Property EOS2 As Byte
		Set(value As Byte)
			_iEOS2 = value
		End Set
		Get
			Return _iEOS2
		End Get
	End Property
	Public Property EOS3 As Byte
		Set(value As Byte)
			_iEOS3 = value
		End Set
		Get
			Return _iEOS3
		End Get
	End Property
	Public Property EOS4 As Byte
		Set(value As Byte)
			_iEOS4 = value
		End Set
		Get
			Return _iEOS4
		End Get
	End Property
	Public Property EOS5 As Byte
		Set(value As Byte)
			_iEOS5 = value
		End Set
		Get
			Return _iEOS5
		End Get
	End Property
	Public Property Kan As Boolean()
		Set(value As Boolean())
			_pKan = value
		End Set
		Get
			Return _pKan
		End Get
	End Property

	Public Sub New()
	End Sub

	' ZIEL: Kundendaten aus einer CSV-Zeile übernehmen
	' EIN: sCSV = Textzeile mit Semikolon als Trennzeichen
	' AUS: Fehlermeldungen in FCsvErr
	Public Sub New(sCSV As String)
		' Field positions are fixed: 0 Kenn, 1 Name, 2 mark flag, 3 ignored, 4 MIni, 5 TelNr, 6
		' Pass, 7 Sr, 8 Ger, 9 channels. Extra fields, such as the empty one after the trailing
		' semicolon written by ToCsv, match no case and are skipped. Missing trailing fields keep
		' their defaults.
		Dim sFelder() As String = sCSV.Split(";"c)
		' Stays 0 unless field 8 is present. Because fields are processed in order, the device is
		' resolved before field 9 decodes the channels against it.
		Dim GerIdx As Short = 0
		Dim iLast As Short = CShort(sFelder.Length - 1)

		For iFeld As Short = 0 To iLast
			Dim sFeld As String = sFelder(iFeld)
			Dim iZeichen As Short
			Dim sZeichen As String

			Select Case iFeld
				Case 0
					_sKenn = sFeld
				Case 1
					_sName = sFeld
				Case 2
					If sFeld.Length = 1 Then
						' Codes 48 to 56 are the characters '0' to '8'. The entry is marked for
						' any character except '0', even when an error is recorded.
						iZeichen = Asc(sFeld(0))
						If iZeichen < 48 OrElse iZeichen > 56 Then
							_sCsvErr &= "Syntaxfehler im Feld 'Abruf'." & Environment.NewLine
						End If
						_bMark = Not (iZeichen = 48)
					Else
						_sCsvErr &= "Syntaxfehler im Feld 'Abruf'." & Environment.NewLine
					End If
				Case 3
				Case 4
					If sFeld.Length = 1 Then
						iZeichen = Asc(sFeld(0))
						If iZeichen < 48 OrElse iZeichen > 50 Then _sCsvErr = "Syntaxfehler im Feld 'MIni'." & Environment.NewLine
						' Stores the digit value, so "2" gives 2. The accepted range is '0' to
						' '2'.
						_iMIni = iZeichen - 48
					Else
						_sCsvErr &= "Syntaxfehler im Feld 'MIni'." & Environment.NewLine
					End If
				Case 5
					_sTelNr = sFeld
				Case 6
					_sPass = sFeld
				Case 7
					If sFeld.Length = 1 Then
						iZeichen = Asc(sFeld(0))
						' Accepts '0' to '7', and Sr receives the digit value.
						If iZeichen < 48 OrElse Not (iZeichen < 56) Then _sCsvErr = "Syntaxfehler im Feld 'Mux'." & Environment.NewLine
						_iSr = iZeichen - 48
					Else
						_sCsvErr = "Syntaxfehler im Feld 'Mux'." & Environment.NewLine
					End If
				Case 8
					_sGer = sFeld
					GerIdx = ModKunden.FGerCfg.GerNameToIndex(_sGer)
					If GerIdx = -1 Then _sCsvErr = "Angegebenes Gerät '" & _sGer & "' im Feld 'Ger' ist nicht bekannt." & Environment.NewLine
				Case 9
					If sFeld.Length > 8 Then _sCsvErr = "Inhalt im Feld 'Kanal' ist länger als 8 Zeichen." & Environment.NewLine
					For iPos As Short = 0 To CShort(sFeld.Length - 1)
						iZeichen = Asc(sFeld(iPos))
						' Allowed characters are 'Z' (code 90) and '1' to '7'.
						If iZeichen <> 90 AndAlso (iZeichen < 49 OrElse iZeichen > 55) Then _sCsvErr = "Syntaxfehler im Feld 'Kanal'." & Environment.NewLine
						sZeichen = CStr(sFeld(iPos))
						' Each character is decoded separately, so a two-character group such as
						' "34" for a type 1 device sets channel 4 twice. A result of -1, or 6,
						' falls outside _pKan and is dropped by the bounds check below.
						iZeichen = KanNrToStrRev(GerIdx, sZeichen)
						If iZeichen >= 0 AndAlso iZeichen < _pKan.Length Then _pKan(iZeichen) = True
					Next
			End Select
		Next
	End Sub

	Public Sub New(pSource As KundenTypStruct)
		_bMark = pSource.Mark
		_iQuit = pSource.Quit
		_sKenn = pSource.Kenn
		_sName = pSource.Name
		_sTelNr = pSource.TelNr
		_sPass = pSource.Pass
		_sGer = pSource.Ger
		_iEOS1 = pSource.EOS1
		_iEOS2 = pSource.EOS2
		_iEOS3 = pSource.EOS3
		_iEOS4 = pSource.EOS4
		_iEOS5 = pSource.EOS5
		_iMIni = pSource.MIni
		_iSr = pSource.Sr
		' Copies only as many flags as _pKan holds (six). pSource.Kan must already be allocated,
		' as after KundenTypStruct.Initialize.
		Dim iLast As Short = CShort(_pKan.Length - 1)
		For i As Short = 0 To iLast
			_pKan(i) = pSource.Kan(i)
		Next
	End Sub

	Public Sub UpdateListViewItem(lvItem As ListViewItem)
		Dim GerIdx As Short = ModKunden.FGerCfg.GerNameToIndex(_sGer)
		' The device lookup above runs before this Nothing check.
		If lvItem Is Nothing Then Exit Sub

		With lvItem
			.Tag = Me
			If Mark Then
				.Text = "X"
			Else
				.Text = " "
			End If
			' Pads the row to nine sub-items so that indices 1 to 8 below exist, whether the item
			' is new or reused.
			While .SubItems.Count < 9 : .SubItems.Add("") : End While
			.SubItems(1).Text = Kenn
			.SubItems(2).Text = Name
			.SubItems(3).Text = MIni
			.SubItems(4).Text = TelNr
			.SubItems(5).Text = ModKunden.SrAnschlTab(Sr)
			.SubItems(6).Text = Ger
			Dim s As String = ""
			For i As Short = 1 To 5
				If Kan(i) Then
					If s <> "" Then
						s &= ","
					End If
					s &= KanNrToStr(GerIdx, i)
				End If
			Next
			If Kan(0) Then
				If s <> "" Then
					s &= ","
				End If
				s &= KanNrToStr(GerIdx, 0)
			End If
			.SubItems(7).Text = s
			' Shows the id as six digits with leading zeros, e.g. 42 becomes "000042".
			.SubItems(8).Text = FId.ToString("D6")
		End With
	End Sub

	Public Function GetListViewItem(iGerIndex As Short) As ListViewItem
		Dim lvItem As New ListViewItem()

		' The row is filled from this object alone, and the item's Tag points back to it.
		UpdateListViewItem(lvItem)
		Return lvItem
	End Function
	Public Function ToCsv() As String
		Dim s As String
		Dim sKan As String
		Dim GerIdx As Short
		Dim iMark As Short

		' InStr returns the position of the semicolon, so any non-zero result counts as found. The
		' semicolon is the field separator, so it is removed from the object's own properties
		' before writing.
		If InStr(Kenn, ";") Then
			MsgBox("Semikolon in Kennung '" & Kenn & "' muss entfernt werden!", MsgBoxStyle.Exclamation, "Kundenliste im CSV-Format speichern")
			Kenn = Kenn.Replace(";", "")
		End If
		If InStr(Name, ";") Then
			MsgBox("Semikolon in Kundenname '" & Name & "' muss entfernt werden!", MsgBoxStyle.Exclamation, "Kundenliste im CSV-Format speichern")
			Name = Name.Replace(";", "")
		End If
		If InStr(TelNr, ";") Then
			MsgBox("Semikolon in Telefonnummer '" & TelNr & "' muss entfernt werden!", MsgBoxStyle.Exclamation, "Kundenliste im CSV-Format speichern")
			TelNr = TelNr.Replace(";", "")
		End If
		If InStr(Pass, ";") Then
			MsgBox("Semikolon in Geräte-Passwort '" & Pass & "' muss entfernt werden!", MsgBoxStyle.Exclamation, "Kundenliste im CSV-Format speichern")
			Pass = Pass.Replace(";", "") & "?"
		End If

		If Mark Then
			iMark = 1
		Else
			iMark = 0
		End If
		' Produces the same field order the CSV constructor reads, with field 3 left empty.
		' Example: "K1;Test;1;;2;0301234;000000;3;AB;".
		s = String.Format("{0};{1};{2};;{3};{4};{5};{6};{7};",
				RTrim(Kenn), RTrim(Name), iMark, MIni, RTrim(TelNr), Pass, Me.Sr, RTrim(Ger))
		GerIdx = ModKunden.FGerCfg.GerNameToIndex(_sGer)
		sKan = ""
		' Reuses iMark as the loop counter. Channels 1 to 5 are written without separators,
		' followed by "Z" if channel 0 is set.
		For iMark = 1 To 5
			If Kan(iMark) Then
				sKan &= KanNrToStr(GerIdx, iMark)
			End If
		Next
		If Kan(0) Then
			sKan &= KanNrToStr(GerIdx, 0)
		End If
		s &= sKan & ";"

		Return s
	End Function

	' ZIEL: Konvertiert Kundendaten in eine Textzeile zur Anzeige im Log-Fenster.
	' EIN: Aktuelle Objektdaten von Me (This-objekt)
	' AUS: Nichts
	' RET: Ergebnis (Textzeile)
	Public Function ToText() As String
		Dim s As String
		Dim a As Short
		Dim KanAnz As Short
		Dim GerIdx As Short

		If Mark Then
			s = "X "
		Else
			s = "  "
		End If
		s &= Kenn & " " & Name & " " & MIni.ToString() & " " & TelNr & " " & ModKunden.SrAnschlTab(Sr) & " " & Ger & " "
		GerIdx = ModKunden.FGerCfg.GerNameToIndex(_sGer)
		KanAnz = 0
		For a = 1 To 5
			If Kan(a) Then
				KanAnz += 1S
			End If
		Next
		' With more than three of channels 1 to 5 set, the codes are joined without commas.
		' Otherwise they are comma-separated.
		If KanAnz > 3S Then
			For a = 1S To 5S
				If Kan(a) Then
					s &= KanNrToStr(GerIdx, a)
				End If
			Next
			If Kan(0) Then
				s &= KanNrToStr(GerIdx, 0S)
			End If
		Else
			For a = 1S To 5S
				If Kan(a) Then
					s &= KanNrToStr(GerIdx, a) & ","
				End If
			Next a
			If Kan(0) Then
				s &= KanNrToStr(GerIdx, 0S)
			Else
				' Drops the trailing character. With channels 1 and 2 set, "1,2," becomes "1,2".
				' With no channel set, the space after Ger is removed instead.
				s = Left(s, Len(s) - 1)
			End If
		End If

		Return s
	End Function

	' ZIEL: Lieferung der echten Kanalnummer der Vorgabe des Geraetetyps
	' EIN: sKan = Kanalnummer
	' AUS: Nichts
	' RET: Neue Kanalnummer, -1 bei Fehler im Kanal
	Private Function KanNrToStrRev(ByRef GerIdx As Short, ByRef sKan As String) As Short
		Dim s As Short

		' "Z" always maps to channel 0, whatever the device type.
		If sKan = "Z" Then
			Return 0
		End If
		s = Asc(sKan) - Asc("0")
		If GerIdx <> (-1) Then
			' For device type 1, characters '3', '6' and '7' map to channels 4, 5 and 3. This
			' reverses KanNrToStr, where 4 becomes "34", 5 becomes "56" and 3 becomes "7".
			If ModKunden.FGerCfg.EGer(GerIdx).TypNr = 1S Then
				Select Case s
					Case 3
						s = 4
					Case 6
						s = 5
					Case 7
						s = 3
				End Select
			End If
		End If
		' Any other character, such as a space (32 - 48 = -16), gives -1.
		If s < 0 OrElse s > 6 Then
			s = -1
		End If

		Return CShort(s)
	End Function

	' ZIEL: Lieferung der generischen Kanalnummer je nach Gerätetyp
	' EIN: GerIdx = Geräteindex, KanNr = Physikalische Kanalnummer
	' AUS: Nichts
	' RET: Generische Kanalnummer als Text (für Gerätetyp 1: 3->7 4->34 5->56 6->Leerzeichen, 0->Z, Rest: wie Eingang)
	Private Function KanNrToStr(ByRef GerIdx As Short, ByRef KanNr As Short) As String
		Dim sKan As String

		sKan = CStr(KanNr)
		If GerIdx <> (-1S) Then
			If ModKunden.FGerCfg.EGer(GerIdx).TypNr = 1S Then
				Select Case KanNr
					Case 3
						sKan = "7"
					Case 4
						sKan = "34"
					Case 5
						sKan = "56"
					' For type 1, channel 6 becomes a single space, which KanNrToStrRev maps back
					' to -1.
					Case 6 : sKan = " "
				End Select
			End If
		End If

		' Checked after the type mapping, so channel 0 is "Z" for every device.
		If KanNr = 0S Then sKan = "Z"
		Return sKan
	End Function

	' ZIEL: Telefonnummer und Gerät eines Kunden auf Gültigkeit überprüfen
	' EIN: bMeld = Bei Fehler Meldungen zeigen
	' AUS: Nichts
	' RET: True = Kunden OK
	Public Function IsValid(ByRef bMeld As Boolean) As Boolean
		Dim i As Short

		' Treats a number whose first four characters are spaces as missing, as in a blank
		' space-padded fixed-width field.
		If Left(TelNr, 4) = "    " Then
			If bMeld Then MsgBox("Telefonnummer fehlt", MsgBoxStyle.Critical, "Fehler")
			Return False
		End If

		' Returns -1 when the device name is not configured.
		i = ModKunden.FGerCfg.GerNameToIndex(Ger)
		If i = -1 Then
			If bMeld Then MsgBox("Gerät ist unbekannt", MsgBoxStyle.Critical, "Fehler")
			Return False
		End If

		Return True
	End Function
End Class

''' <summary>
''' Fixed-width record layout. The VBFixedString and VBFixedArray sizes set the byte layout used by
''' Visual Basic file record I/O.
''' </summary>
Public Structure KundenTypStruct
	Public Mark As Boolean
	Public Quit As Byte

	<VBFixedString(8)> Public Kenn As String
	Public EOS1 As Byte

	<VBFixedString(25)> Public Name As String
	Public EOS2 As Byte

	Public MIni As Short
	<VBFixedString(20)> Public TelNr As String
	Public EOS3 As Byte

	<VBFixedString(6)> Public Pass As String
	Public EOS4 As Byte

	Public Sr As Short
	<VBFixedString(4)> Public Ger As String
	Public EOS5 As Byte
	''' <summary>
	''' VBFixedArray(6) gives indices 0 to 6, which is seven flags, one more than KundenTypStruct's
	''' six-flag counterpart in KundenTyp.
	''' </summary>
	<VBFixedArray(6)> Public Kan() As Boolean
	''' <summary>
	''' Must be called before the record is read or copied, because the strings and the array are
	''' Nothing until then. The strings are filled with NUL characters to their fixed widths.
	''' </summary>
	Public Sub Initialize()
		ReDim Kan(6)
		Kenn = New String(Chr(0), 8)
		Name = New String(Chr(0), 25)
		TelNr = New String(Chr(0), 20)
		Pass = New String(Chr(0), 6)
		Ger = New String(Chr(0), 4)
	End Sub
End Structure

''' <summary>
''' Same layout as KundenTypStruct except that MIni is absent and Sr is a Byte, so its records are
''' shorter and not interchangeable.
''' </summary>
Friend Structure KundenAltTyp
	Public Mark As Boolean
	Public Quit As Byte

	<VBFixedString(8)> Public Kenn As String
	Public EOS1 As Byte

	<VBFixedString(25)> Public Name As String
	Public EOS2 As Byte

	<VBFixedString(20)> Public TelNr As String
	Public EOS3 As Byte

	<VBFixedString(6)> Public Pass As String
	Public EOS4 As Byte

	Public Sr As Byte
	<VBFixedString(4)> Public Ger As String
	Public EOS5 As Byte
	<VBFixedArray(6)> Public Kan() As Boolean
	Public Sub Initialize()
		ReDim Kan(6)
		Kenn = New String(Chr(0), 8)
		Name = New String(Chr(0), 25)
		TelNr = New String(Chr(0), 20)
		Pass = New String(Chr(0), 6)
		Ger = New String(Chr(0), 4)
	End Sub
End Structure

''' <summary>
''' Pairs display text with an arbitrary object and an integer so that list or combo controls can
''' carry data alongside the shown text.
''' </summary>
Public Class MyControlItem
	Private _sDisplayStr As String = ""
	Private _pData As Object = Nothing
	Private _iData As Integer = 0

	Public Property FDisplayStr As String
		Set(value As String)
			_sDisplayStr = value
		End Set
		Get
			Return _sDisplayStr
		End Get
	End Property
	Public Property FDataObject As Object
		Set(value As Object)
			_pData = value
		End Set
		Get
			Return _pData
		End Get
	End Property
	Public Property FItemData As Integer
		Set(value As Integer)
			_iData = value
		End Set
		Get
			Return _iData
		End Get
	End Property
	Public Sub New(sTxt As String, pData As Object, Optional iItemData As Integer = 0)
		FDisplayStr = sTxt
		FDataObject = pData
		FItemData = iItemData
	End Sub
End Class

Public Class DBColumnDef
	Private _sColName As String = ""
	Private _sColType As String = ""
	Private _bIsRequired As Boolean = False
	Private _bIsPrimaryKey As Boolean = False
	Public Property FColName As String
		Set(value As String)
			_sColName = value
		End Set
		Get
			Return _sColName
		End Get
	End Property
	Public Property FColType As String
		Set(value As String)
			_sColType = value
		End Set
		Get
			Return _sColType
		End Get
	End Property
	Public Property FRequired As Boolean
		Set(value As Boolean)
			_bIsRequired = value
		End Set
		Get
			Return _bIsRequired
		End Get
	End Property
	Public Property FPrimaryKey As Boolean
		Set(value As Boolean)
			_bIsPrimaryKey = value
		End Set
		Get
			Return _bIsPrimaryKey
		End Get
	End Property
	Public Sub New(sName As String, sType As String, Optional bRequired As Boolean = False, Optional bPK As Boolean = False)
		_sColName = sName
		_sColType = sType
		_bIsRequired = bRequired
		_bIsPrimaryKey = bPK
	End Sub
	''' <summary>
	''' Builds a column definition fragment, e.g. ("Id", "INTEGER", True) gives "Id INTEGER NOT
	''' NULL". The primary-key flag is not emitted here, and Trim removes the trailing space.
	''' </summary>
	Public Function GetCreationCmd() As String
		Dim sCmd As String = ""

		If Not String.IsNullOrEmpty(_sColName) Then
			sCmd &= _sColName & " "
		End If
		If Not String.IsNullOrEmpty(_sColType) Then
			sCmd &= _sColType & " "
		End If
		If _bIsRequired Then
			sCmd &= "NOT NULL "
		End If

		Return sCmd.Trim()
	End Function
End Class

Public Class MyEnumDescriptor(Of T)
	Public ReadOnly Property FDescription As String
	Public ReadOnly Property FValue As T
	Public Sub New(value As T)
		Me.FValue = value

		Dim fi As System.Reflection.FieldInfo
		' T must be an enum, because the value's name is looked up as a field of its type. A
		' combined flags value with no single matching field gives Nothing and the next line
		' fails.
		fi = value.GetType().GetField(value.ToString())
		Dim attributes As DescriptionAttribute() = DirectCast(fi.GetCustomAttributes(GetType(DescriptionAttribute), False), DescriptionAttribute())
		' Falls back to the enum name when the field has no DescriptionAttribute.
		FDescription = If(attributes.Length = 0, value.ToString(), attributes(0).Description)
	End Sub
	Public Overrides Function ToString() As String
		Return FDescription
	End Function
End Class

Public Class MyEnumDescriptorCollection(Of T)
	Inherits ObjectModel.Collection(Of MyEnumDescriptor(Of T))
	Public Sub New()
		' Adds one descriptor per enum value, in the order returned by Enum.GetValues, which is
		' sorted by underlying value.
		For Each value As T In [Enum].GetValues(GetType(T))
			Items.Add(New MyEnumDescriptor(Of T)(value))
		Next
	End Sub
End Class
