' Reads one value from a reference instrument over a serial port and applies an optional
' correction table. Read shows a wait message and calls buildCOMVC, which configures and opens the
' port from INI files. It then calls ReadTel to request a telegram, with retries, and reads
' pressure or temperature depending on Normal. The wait message and the port are closed in a
' Finally block. Results are left in Result, PSoll, TSoll, deviceID and success.
Imports System.IO

Public Class clsVCNormal
	''' <summary>
	''' Selects the instrument. Read handles 1, 2 and 3, and buildCOMVC looks up the INI key
	''' "Normal&lt;n&gt;" with it.
	''' </summary>
	Public Normal As Short
	''' <summary>
	''' A value of 0 makes buildCOMVC take the port number from the device file's "Interface" key.
	''' </summary>
	Public ComPort As Short
	''' <summary>
	''' When empty, buildCOMVC builds the settings from the device file instead.
	''' </summary>
	Public ComSettings As String
	Public Result As Single
	Public PSoll As Single
	Public TSoll As Single
	Public deviceID As String
	Public success As Boolean = True
	Private Bereiche() As TRange
	Private KorrTab As Boolean
	Private ComError As Boolean
	Private Const MaxTries As Short = 2
	Private sDevice As String
	Dim Komm As _CBaseKomm
	Dim IECKomm As CIECKomm

	''' <summary>
	''' Komm and IECKomm point to the same object. IECKomm sets the IEC-specific flags, and Komm is
	''' used for Read and Item.
	''' </summary>
	Public Sub New()
		IECKomm = New CIECKomm
		Komm = IECKomm
	End Sub

	'---------------------------------------------------------------
	'Ereignis empfängt IEC-Daten vom Normal
	'---------------------------------------------------------------
	Private Sub ComVCNormal_OnComm(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim sTmpIn As String = ""

		' Data arriving on the port is handed unchanged to _HandleVCNormal, when one is set.
		If ComVCNormal.DataCount > 0 Then
			sTmpIn = ComVCNormal.ReadData()
			If Not IsNothing(_HandleVCNormal) Then
				_HandleVCNormal.Invoke(sTmpIn)
			End If
		End If
	End Sub

	'---------------------------------------------------------------
	' Initialisieren und Öffnen der COM-Schnittstelle für VC-Normale
	'---------------------------------------------------------------
	Private Sub buildCOMVC()
		Dim MyComSetting As String = ""
		Dim sTmp As String
		Dim sDeviceFile As String

		' For example, Normal = 2 reads the key "Normal2" from section "Zuordnung", and that name
		' selects the file DataDir\<name>.ini. Without that file, no port is configured or opened.
		sDevice = ReadPrivateProfileString(GetVCIniFile, "Zuordnung", "Normal" & Normal, "", True)
		sDeviceFile = DataDir & "\" & sDevice & ".ini"
		If File.Exists(sDeviceFile) Then
			ComVCNormal = New MySerialCom
			If ComSettings = "" Then
				' Builds "Baud,Parity,DataBits,StopBits", with the defaults giving "4800,e,7,1".
				sTmp = ReadPrivateProfileString(sDeviceFile, "General", "Baud", "4800", True)
				sTmp = sTmp & "," & ReadPrivateProfileString(sDeviceFile, "General", "Parity", "e", True)
				sTmp = sTmp & "," & ReadPrivateProfileString(sDeviceFile, "General", "DataBits", "7", True)
				sTmp = sTmp & "," & ReadPrivateProfileString(sDeviceFile, "General", "StopBits", "1", True)
				ComVCNormal.SetSettings(sTmp)
			Else
				ComVCNormal.SetSettings(ComSettings)
			End If
			KorrTab = (ReadPrivateProfileString(sDeviceFile, "General", "KorrTab", "0", True) = "1")
			If KorrTab Then
				' FillRange fills MyComSetting and Bereiche. A checksum mismatch against the
				' "Check" key only shows a message, and the correction table is still used.
				FillRange(MyComSetting, sDevice, Bereiche)
				sTmp = ReadPrivateProfileString(sDeviceFile, "General", "Check", "", True)
				If sTmp <> GeneriereBCC2(MyComSetting) Then
					Call MsgBox(FLanguageUtils.GetItem(3897, "Prüfsumme falsch", ""))
				End If
			End If
			ComVCNormal.RtsEnable = True
			ComVCNormal.FSerialCOM.ParityReplace = 63
			' The handler is attached to the port object that was just created.
			AddHandler ComVCNormal.FSerialCOM.DataReceived, AddressOf ComVCNormal_OnComm
			If Me.ComPort = 0 Then
				sTmp = ReadPrivateProfileString(sDeviceFile, "General", "Interface", "", True)
				' Keeps the text from the fourth character on. For example, "COM12" gives 12. The
				' value needs at least a three-character prefix, or Mid gets a negative length.
				Me.ComPort = CShort(Mid(sTmp, 4, Len(sTmp) - 3))
			End If
			ComVCNormal.OpenPort(ComPort)
		End If
	End Sub

	'---------------------------------------------------------------
	' Lesen der Telegr.-Identifikation
	'---------------------------------------------------------------
	Private Sub ReadTel()
		Dim iAbbruch As Short

		IECKomm.NoMessage = False
		IECKomm.NoShow = True
		IECKomm.ReadNormal = True

		Do
			' One attempt per pass. The loop stops on a valid reply, after MaxTries attempts, or
			' when the read is cancelled.
			Komm.Read("05")
			If (Not Komm.Cancel) And Komm.BCC Then
				deviceID = CStr(Komm.Item("FACTORYNUMBER"))
				ComError = False
			Else
				ComError = True
			End If
			iAbbruch = iAbbruch + 1
		Loop Until (Not ComError) Or (iAbbruch = MaxTries) Or (Komm.Cancel)
	End Sub
	'---------------------------------------------------------------
	' Liest Temperatur und Luftdruck vom Normal
	'---------------------------------------------------------------
	Private Sub Command2_Click()
		Dim dummy2, dummy3 As Single
		Dim sTmp As String

		sTmp = CStr(Komm.Item("TEMPERATURE"))
		Dim MyDoub As Single
		MyDoub = CSng(ConvertDecimalSeparator(sTmp))
		success = True
		korrValue(MyDoub, 3, TSoll)
		sTmp = CStr(Komm.Item("PRESSURE"))
		MyDoub = CSng(ConvertDecimalSeparator(sTmp))
		korrValue(MyDoub, 2, Me.Result, dummy2, dummy3)
		Me.PSoll = Me.Result
	End Sub
	'---------------------------------------------------------------
	' Liest Temperatur vom Normal
	'---------------------------------------------------------------
	Private Sub Command3_Click()
		Dim sTmp As String

		sTmp = CStr(Komm.Item("TEMPERATURE"))
		Dim MyDoub As Single
		MyDoub = CSng(ConvertDecimalSeparator(sTmp))
		success = True
		korrValue(MyDoub, 3, Me.Result)
		Me.TSoll = Me.Result
	End Sub

	Public Sub Read()
		Dim frmMeld As New frmMeld

		frmMeld.showButton = False
		frmMeld.MyText = FLanguageUtils.GetItem(3967,
		 "Werte der Normale werden eingelesen - Bitte warten!", "")
		frmMeld.Show()
		Try
			Call buildCOMVC()  ' COM-Port-Konfig.
			Call ReadTel()  ' Telegrammidentifikation lesen
			If Not ComError Then
				' Case 1 only shows a message and leaves success as it was. Values other than 1 to
				' 3 read nothing.
				Select Case Normal
					Case 1
						Call MsgBox("Luftdruck kann von diesem Normal nicht geliefert werden.")
					Case 2
						Call Command2_Click() ' Luftdruck lesen
					Case 3
						Call Command3_Click() ' Temperatur lesen
				End Select
			Else
				success = False
			End If
		Finally
			frmMeld.Hide()
			frmMeld.Close()
			ComVCNormal.ClosePort()
		End Try
	End Sub

	Private Function getNormal() As String
		Dim sTmp As String = ""

		sTmp = CStr(Komm.Item("FACTORYNUMBER"))
		Return sTmp
	End Function

	''' <summary>
	''' Without a correction table, the value passes through unchanged. If Min or Max is non-zero,
	''' the code searches Bereiche from index 1 for a range with matching Von, Bis and Normal. The
	''' loop exits one step past the match, hence i - 1. A match is passed to CorrectValue in slot 1
	''' of a two-element array. With no match, the user decides whether the raw value is used. If
	''' both Min and Max are zero, the whole Bereiche table goes to CorrectValue.
	''' </summary>
	Private Sub korrValue(ByRef MyVal As Single,
		 ByRef Normal As Short,
		 ByRef Result As Single,
		Optional ByRef Min As Single = 0.0,
		Optional ByRef Max As Single = 0.0)

		Dim Bereich(1) As TRange

		If KorrTab Then
			If (Min <> 0.0) Or (Max <> 0.0) Then
				Dim i As Short = 1
				Dim bFound As Boolean

				Do
					bFound = ((Bereiche(i).Von = Min) And (Bereiche(i).Bis = Max) And (Bereiche(i).Normal = Normal))
					' FillRange füllt die Werte für Temperatur und Luftdruck. Gefunden wird hier der Bereich...
					i = i + 1
				Loop Until bFound Or i > UBound(Bereiche)
				If bFound Then
					Bereich(1) = Bereiche(i - 1)
					success = (CorrectValue(MyVal, Bereich, Normal, Result))
				Else
					success = (MsgBox(FLanguageUtils.GetItem(8270,
						 "Keine Korrekturtabelle mit passendem Wertebereich gefunden!", "") & Chr(13) &
						FLanguageUtils.GetItem(4293,
						  "Wert trotzdem verwenden?", ""), MsgBoxStyle.YesNo) = MsgBoxResult.Yes)
					If success Then
						Result = MyVal
					End If
				End If
			Else
				success = CorrectValue(MyVal, Bereiche, Normal, Result)
			End If
		Else
			Result = MyVal
		End If
	End Sub
End Class
