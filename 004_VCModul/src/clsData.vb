' Gives the rest of the program one object for reading and writing a Jet database of measurements
' (Messungen), their points (Messpunkte) and readouts (Auslesungen), all through DAO. The
' constructor calls OpenDB. OpenDB finds the file, compacts it, opens it, backs it up and then
' migrates the schema: UpdateDB steps through version gates chosen by DatabaseVersion, and
' UpdateDBNET adds the gas composition columns. After that, most properties are thin wrappers over
' ReadValue and WriteValue, which act on whatever row the fields sUID and iID select. All
' navigation methods share the single recordset grsData, so a call that reopens or moves it
' changes what the next property read returns. sUID must therefore be set first, directly or by
' NewRecord, OpenMeasr or NewMeasrPoint, and iID as well for point properties.
Option Strict Off
Option Explicit On
Friend Class clsData

	''' <summary>
	''' Full path of the database file. It stays empty until OpenDB fills it from the INI file, or
	''' until a caller assigns FDBFileName.
	''' </summary>
	Dim _sDBName As String
	''' <summary>
	''' The workspace, database and table objects are shared by every method. AppendField always
	''' targets gtdData, so callers must point gtdData at a table before appending fields. grsData
	''' is the one recordset that the read, write, seek and delete methods reopen and move.
	''' </summary>
	Public gwrkData As DAO.Workspace
	Public gdbData As DAO.Database
	Public gtdData As DAO.TableDef
	Public grsData As DAO.Recordset

	''' <summary>
	''' Key of the current measurement or readout row. ReadValue and WriteValue use it to find their
	''' row, and MakeUID, OpenMeasr and NewMeasrPoint overwrite it as a side effect.
	''' </summary>
	Public sUID As String 'im Klassenkopf
	''' <summary>
	''' ID of the current measurement point. In ReadValue, 0 means that any point belonging to sUID
	''' will do.
	''' </summary>
	Public iID As Integer
	''' <summary>
	''' isOpen and Cancel are set once by the constructor. Cancel is True only when opening failed
	''' and the user chose Cancel in the message box.
	''' </summary>
	Public isOpen As Boolean
	Public Cancel As Boolean

	''' <summary>
	''' Scratch holder shared by the formatting getters. It lets them test the raw value for DBNull
	''' before converting it.
	''' </summary>
	Dim oTmp As Object


	''' <summary>
	''' Builds a 16-character hex key from sixteen draws of Int(Rnd() * 16), each in 0..15, so every
	''' character is one of 0-9 or A-F. It also stores the key in sUID, and NewRecord relies on that
	''' when it seeks the new row. Uniqueness is not guaranteed, which is why NewRecord handles
	''' duplicate-key errors.
	''' </summary>
	Private Function MakeUID() As String
		Dim i As Short

		sUID = ""
		' The main window's timer stays enabled while the digits are drawn, and DoEvents after
		' each digit lets queued UI messages run during the loop.
		MymdiVC.Timer1.Enabled = True
		For i = 0 To 15
			sUID = sUID & Hex(Int(Rnd() * 16))
			System.Windows.Forms.Application.DoEvents()
		Next i
		MymdiVC.Timer1.Enabled = False
		MakeUID = sUID

	End Function

	''' <summary>
	''' Opens the database during construction. On failure it shows the localized error text after
	''' the file name with OK and Cancel buttons, and sets Cancel only when the user picks Cancel.
	''' Callers are expected to check isOpen and Cancel afterwards.
	''' </summary>
	Private Sub Class_Initialize_Renamed()
		If Not OpenDB() Then
			isOpen = False
			Cancel = MsgBox(_sDBName & vbCrLf & FLanguageUtils.GetItem(377, "Datenbank konnte nicht geöffnet werden!", ""), MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel
		Else
			isOpen = True
		End If

	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	''' <summary>
	''' Resolves the file name, opens the database and brings its schema up to date. It returns True
	''' only when Err is still 0 after every step, the final Databases.Refresh included.
	''' </summary>
	Private Function OpenDB() As Boolean
		' With no name set, the path is read from the INI file (section Database, key Data),
		' defaulting to Daten.mdb in DataDir.
		If CStr(_sDBName) = "" Then
			_sDBName = ReadPrivateProfileString(GetVCIniFile(), "Database", "Data", IO.Path.Combine(DataDir, "Daten.mdb"), True)
		End If
		' A name with no drive colon, no UNC double backslash and no root counts as relative and
		' is placed under DataDir. For example, Test.mdb becomes DataDir\Test.mdb, while
		' C:\x\Test.mdb is kept as it is.
		If InStr(_sDBName, ":") = 0 And InStr(_sDBName, "\\") = 0 And Not IO.Path.IsPathRooted(_sDBName) Then
			_sDBName = IO.Path.Combine(DataDir, _sDBName)
		End If

		'UPGRADE_WARNING: Dokumentation für 1047DA4C-50A3-46BA-A3C2-4214D117B77A beachten.
		On Error Resume Next
		' Under Resume Next, each step below runs even if an earlier one failed, and the outcome
		' is judged once from Err. The workspace is created only when none exists; CloseDB clears
		' it, so reopening builds a new one.
		If gwrkData Is Nothing Then
			gwrkData = DAODBEngine_definst.CreateWorkspace("Workspace", "Admin", "", DAO.WorkspaceTypeEnum.dbUseJet)
		End If
		' The file is compacted only when no database object is open, then opened exclusive-free
		' (not exclusive) and read-write with the connect-string password.
		If gdbData Is Nothing Then
			CompactDB(_sDBName)
			gdbData = gwrkData.OpenDatabase(_sDBName, False, False, ";PWD=<DATABASE_PASSWORD>")
		Else
			LogPrint("OpenDB - Marke 2: gdbdata war nicht nothing", False)
		End If

		' A backup copy is made in DataDir\Backup before UpdateDB and UpdateDBNET change the
		' schema. It is deleted only if Err is still 0 after both, so a failed migration leaves
		' the copy behind. If opening failed, no migration runs and the error text is shown with
		' the file name.
		If Err.Number = 0 Then
			Dim sBakFile As String
			sBakFile = FileUtils.BackupFile(_sDBName, IO.Path.Combine(DataDir, "Backup"), True)
			'--- Auf die ältere Version anpassen
			UpdateDB()
			'--- Auf neueste Version anpassen
			UpdateDBNET()

			If Err.Number = 0 Then
				Kill(sBakFile)
			End If
		Else
			MsgBox("Datenbank: " & _sDBName & vbCrLf & Err.Description)
		End If

		' Runs whether or not opening worked. If the workspace could not be created, this call
		' only sets Err, which then makes the result False.
		gwrkData.Databases.Refresh()

		OpenDB = (Err.Number = 0)

	End Function

	''' <summary>
	''' Closes the recordset, the database and the workspace, children before parent, and sets each
	''' to Nothing. OpenDB builds these objects only when they are Nothing, so the cleared
	''' references are what allow a later reopen. Errors are ignored, so the method can be called
	''' when nothing is open.
	''' </summary>
	Public Sub CloseDB()

		'UPGRADE_WARNING: Dokumentation für 1047DA4C-50A3-46BA-A3C2-4214D117B77A beachten.
		On Error Resume Next
        If grsData IsNot Nothing Then
            grsData.Close()
        End If
        grsData = Nothing
        If gdbData IsNot Nothing Then
            gdbData.Close()
        End If
        gdbData = Nothing
		If Not gwrkData Is Nothing Then gwrkData.Close()
		gwrkData = Nothing

	End Sub

	''' <summary>
	''' Changing the file name closes everything and reopens at the new path, which includes the
	''' compact, backup and migration steps of OpenDB. The Boolean that OpenDB returns is not kept,
	''' and isOpen keeps its value from construction.
	''' </summary>
	Public Property FDBFileName() As String
		Get
			FDBFileName = _sDBName
		End Get
		Set(ByVal Value As String)
			Call CloseDB()
			_sDBName = Value
			Call OpenDB()
		End Set
	End Property


	Public ReadOnly Property DBSoftwareVersion() As String
		Get
			DBSoftwareVersion = "10.0.0"
		End Get
	End Property

	''' <summary>
	''' Works out the schema level by probing for marker columns from newest to oldest; the first
	''' column found decides. For example, a file that has Messungen.NORMALID but not
	''' Messungen.Remark reports 6.0.2. Reading a missing column raises an error, which Resume Next
	''' turns into a nonzero Err. For the last three probes only error 3265 moves on to the next
	''' probe; any other error shows a message and leaves the result empty. When even PMIN is absent
	''' the result is n/a.
	''' </summary>
	Public ReadOnly Property DatabaseVersion() As String
		Get
			Dim tmpStrVer As String
			Dim name As String
			'UPGRADE_WARNING: Dokumentation für 1047DA4C-50A3-46BA-A3C2-4214D117B77A beachten.
			On Error Resume Next
			tmpStrVer = ""
			name = gdbData.TableDefs("Messungen").Fields("Remark").Name
			If Err.Number = 0 Then
				' UpdateDB compares these results as strings. The ordering holds only while every
				' version part is a single digit: a part such as 10 would sort below 2.
				tmpStrVer = "8.0.0"
			Else
				Err.Clear()
				name = gdbData.TableDefs("Messungen").Fields("NORMALID").Name
				If Err.Number = 0 Then
					tmpStrVer = "6.0.2"
				Else
					Err.Clear()
					name = gdbData.TableDefs("Auslesungen").Fields("VC3KEY2").Name
					If Err.Number = 0 Then
						tmpStrVer = "6.0.1"
					Else
						Err.Clear()
						name = gdbData.TableDefs("Auslesungen").Fields("CRCOFFSET").Name
						If Err.Number = 0 Then
							tmpStrVer = "6.0.0"
						Else
							Err.Clear()
							name = gdbData.TableDefs("Auslesungen").Fields("DAYLIGHTOFFSET").Name
							If Err.Number = 0 Then
								tmpStrVer = "5.1.0"
							Else
								Err.Clear()
								name = gdbData.TableDefs("Messungen").Fields("INPUTTYPEVREF").Name
								If Err.Number = 0 Then
									tmpStrVer = "5.0.0"
								Else
									Err.Clear()
									name = gdbData.TableDefs("Auslesungen").Fields("IECPWACTIVE").Name
									If Err.Number = 0 Then
										tmpStrVer = "4.0.0"
									Else
										Err.Clear()
										name = gdbData.TableDefs("Messpunkte").Fields("BRIDGEOUTPUTVOLTAGE").Name
										If Err.Number = 0 Then
											tmpStrVer = "3.1.0"
										ElseIf Err.Number = 3265 Then
											Err.Clear()
											name = gdbData.TableDefs("Messpunkte").Fields("Exclude").Name
											If Err.Number = 0 Then
												tmpStrVer = "2.0.0"
											ElseIf Err.Number = 3265 Then
												Err.Clear()
												name = gdbData.TableDefs("Messungen").Fields("PMIN").Name
												If Err.Number = 0 Then
													tmpStrVer = "1.2.0"
												Else
													tmpStrVer = "n/a"
												End If
											Else
												MsgBox(Err.Description & FLanguageUtils.GetItem(3164, " in der Prozedur Databaseversion!", ""))
											End If
										Else
											MsgBox(Err.Description & FLanguageUtils.GetItem(3164, " in der Prozedur Databaseversion!", ""))
										End If
									End If
								End If
							End If
						End If
					End If
				End If
			End If
			DatabaseVersion = tmpStrVer
		End Get
	End Property
	''' <summary>
	''' ReadValue always returns text, so the value is converted implicitly to Date on read. Writes
	''' go into Messungen.PCTIME of the row selected by sUID.
	''' </summary>
	Public Property Zeit() As Date
		Get
			Zeit = ReadValue("Messungen", "PCTIME")
		End Get
		Set(ByVal Value As Date)
			WriteValue("Messungen", "PCTIME", Value)
		End Set
	End Property
	''' <summary>
	''' Like the other plain properties that follow, the getter returns the text from ReadValue, or
	''' Nothing when no row for sUID can be reached. The setter goes through WriteValue, which
	''' changes nothing when that row cannot be found.
	''' </summary>
	Public Property Art() As Object
		Get
			Art = ReadValue("Messungen", "Art")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "Art", Value)
		End Set
	End Property
	Public Property GeraeteNr() As Object
		Get
			GeraeteNr = ReadValue("Messungen", "FACTORYNUMBER")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "FACTORYNUMBER", Value)
		End Set
	End Property
	Public Property Messstelle() As Object
		Get
			Messstelle = ReadValue("Messungen", "MEASUREPLACE")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "MEASUREPLACE", Value)
		End Set
	End Property
	Public Property Kundennr() As Object
		Get
			Kundennr = ReadValue("Messungen", "CUSTOMERCODE")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "CUSTOMERCODE", Value)
		End Set
	End Property
	Public Property Baujahr() As Object
		Get
			Baujahr = ReadValue("Messungen", "FACTORYYEAR")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "FACTORYYEAR", Value)
		End Set
	End Property
	Public Property Firmware() As Object
		Get
			Firmware = ReadValue("Messungen", "FIRMWARE")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "FIRMWARE", Value)
		End Set
	End Property
	''' <summary>
	''' A missing or empty stored value is reported as -1, which becomes the string -1 because the
	''' property is typed as String.
	''' </summary>
	Public Property ImpWert() As String
		Get
			ImpWert = ReadValue("Messungen", "IMPULSIONVALUEVB")
			If String.IsNullOrEmpty(ImpWert) Then
				ImpWert = -1
			End If
		End Get
		Set(ByVal Value As String)
			WriteValue("Messungen", "IMPULSIONVALUEVB", Value)
		End Set
	End Property
    ''' <summary>
    ''' Reads the stored IMPULSIONVALUEVB and uses that value plus one as the index into the
    ''' counter-type table. A stored 2 selects element 3, and a stored -1 selects element 0. A
    ''' non-numeric value or an index outside the table gives -1 instead. The setter writes the
    ''' ZaehlerGr column, which this getter does not read.
    ''' </summary>
    Public Property ZaehlerGr() As String
        Get
            On Error Resume Next
            Dim cTyp() As String = gcVCPC.aCounterTyp
            ZaehlerGr = cTyp(CInt(CDbl(ReadValue("Messungen", "IMPULSIONVALUEVB")) + 1))
            If Err.Number > 0 Then
                ZaehlerGr = -1
            End If
            ' Restores normal error raising, so errors after this point reach the caller.
            On Error GoTo 0
        End Get
        Set(value As String)
            WriteValue("Messungen", "ZaehlerGr", value)
        End Set
    End Property
    Public Property PSensID() As String
		Get
			PSensID = ReadValue("Messungen", "PSensID")
		End Get
		Set(ByVal Value As String)
			WriteValue("Messungen", "PSensID", Value)
		End Set
	End Property
	''' <summary>
	''' The maximum is element 1 of the aPRange entry selected by PRANGE. When PRANGE is missing,
	''' not numeric or outside the table, the stored PMAX is returned instead.
	''' </summary>
	Public Property PSensMax() As Object
		Get
			'UPGRADE_WARNING: Dokumentation für 1047DA4C-50A3-46BA-A3C2-4214D117B77A beachten.
			On Error Resume Next
			PSensMax = CStr(gcVCPC.aPRange(CShort(ReadValue("Messungen", "PRANGE")))(1))
			If Err.Number > 0 Then
				PSensMax = ReadValue("Messungen", "PMAX")
			End If
		End Get
		Set(ByVal Value As Object)
			' The setter writes a PSensMax column, which the getter never reads.
			WriteValue("Messungen", "PSensMax", Value)
		End Set
	End Property
	''' <summary>
	''' Same rule as PSensMax, with element 0 and the stored PMIN.
	''' </summary>
	Public Property PSensMin() As Object
		Get
			'UPGRADE_WARNING: Dokumentation für 1047DA4C-50A3-46BA-A3C2-4214D117B77A beachten.
			On Error Resume Next
			PSensMin = CStr(gcVCPC.aPRange(CShort(ReadValue("Messungen", "PRANGE")))(0))
			If Err.Number > 0 Then
				PSensMin = ReadValue("Messungen", "PMIN")
			End If
		End Get
		Set(ByVal Value As Object)
			' The setter writes a PSensMin column, which the getter never reads.
			WriteValue("Messungen", "PSensMin", Value)
		End Set
	End Property
	Public Property TSensID() As String
		Get
			TSensID = ReadValue("Messungen", "TSensID")
		End Get
		Set(ByVal Value As String)
			WriteValue("Messungen", "TSensID", Value)
		End Set
	End Property
	''' <summary>
	''' A TRANGE index beyond the upper bound of the temperature-range table falls back to the
	''' stored TMAX, converted from kelvin to degrees Celsius: a stored 323.15 reads as 50.
	''' Otherwise element 1 of the table entry is returned as text. There is no error handler here,
	''' so a missing or non-numeric TRANGE raises an error to the caller.
	''' </summary>
	Public Property tMAX() As Object
		Get
			'UPGRADE_WARNING: Dokumentation für 1047DA4C-50A3-46BA-A3C2-4214D117B77A beachten.
			If CShort(ReadValue("Messungen", "TRANGE")) > UBound(gcVCPC.aTRange) Then
				tMAX = CDbl(ReadValue("Messungen", "TMAX")) - 273.15
			Else
				tMAX = CStr(gcVCPC.aTRange(CShort(ReadValue("Messungen", "TRANGE")))(1))
			End If
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "TMax", Value)
		End Set
	End Property
	''' <summary>
	''' Same rule as tMAX, using element 0 of the table entry and the stored TMIN, also converted
	''' from kelvin by subtracting 273.15.
	''' </summary>
	Public Property tMIN() As Object
		Get
			'UPGRADE_WARNING: Dokumentation für 1047DA4C-50A3-46BA-A3C2-4214D117B77A beachten.
			If CShort(ReadValue("Messungen", "TRANGE")) > UBound(gcVCPC.aTRange) Then
				tMIN = CDbl(ReadValue("Messungen", "TMIN")) - 273.15
			Else
				tMIN = CStr(gcVCPC.aTRange(CShort(ReadValue("Messungen", "TRANGE")))(0))
			End If
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "TMin", Value)
		End Set
	End Property
	Public Property TLuft() As Object
		Get
			TLuft = ReadValue("Messungen", "TLuft")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "TLuft", Value)
		End Set
	End Property
	Public Property VbStart() As Object
		Get
			VbStart = ReadValue("Messungen", "VbStart")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "VbStart", Value)
		End Set
	End Property
	Public Property VbStop() As Object
		Get
			VbStop = ReadValue("Messungen", "VbStop")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "VbStop", Value)
		End Set
	End Property
	''' <summary>
	''' The difference is computed on every read rather than taken from storage: VbStart 100 and
	''' VbStop 112.5 give 12.5. The setter writes a VbDiff column that this getter ignores. An empty
	''' start or stop value makes CDbl raise an error to the caller.
	''' </summary>
	Public Property VbDiff() As Object
		Get
			VbDiff = CDbl(ReadValue("Messungen", "VbStop")) - CDbl(ReadValue("Messungen", "VbStart"))
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "VbDiff", Value)
		End Set
	End Property
	Public Property VnStart() As Object
		Get
			VnStart = ReadValue("Messungen", "VnStart")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "VnStart", Value)
		End Set
	End Property
	Public Property VnStop() As Object
		Get
			VnStop = ReadValue("Messungen", "VnStop")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "VnStop", Value)
		End Set
	End Property
	''' <summary>
	''' Computed as VnStop minus VnStart in the same way as VbDiff; the written VnDiff column is not
	''' read back.
	''' </summary>
	Public Property VnDiff() As Object
		Get
			VnDiff = CDbl(ReadValue("Messungen", "VnStop")) - CDbl(ReadValue("Messungen", "VnStart"))
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "VnDiff", Value)
		End Set
	End Property
    Public Property VnSollDiff() As Object
        Get
            VnSollDiff = ReadValue("Messungen", "VnSollDiff")
        End Get
        Set(ByVal Value As Object)
            WriteValue("Messungen", "VnSollDiff", Value)
        End Set
    End Property
    Public Property VNErr() As Object
        Get
            VNErr = ReadValue("Messungen", "VnErr")
        End Get
        Set(ByVal Value As Object)
            WriteValue("Messungen", "VnErr", Value)
        End Set
    End Property
	Public Property VkStart() As Object
		Get
			VkStart = ReadValue("Messungen", "VkStart")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "VkStart", Value)
		End Set
	End Property
	Public Property VkStop() As Object
		Get
			VkStop = ReadValue("Messungen", "VkStop")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "VkStop", Value)
		End Set
	End Property
	''' <summary>
	''' Unlike VbDiff and VnDiff, this difference is read from its stored column and not computed.
	''' </summary>
	Public Property VkDiff() As Object
		Get
			VkDiff = ReadValue("Messungen", "VkDiff")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "VkDiff", Value)
		End Set
	End Property
	Public Property TSollAvg() As Object
		Get
			TSollAvg = ReadValue("Messungen", "TSollAvg")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "TSollAvg", Value)
		End Set
	End Property
	Public Property PSollAvg() As Object
		Get
			PSollAvg = ReadValue("Messungen", "PSollAvg")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "PSollAvg", Value)
		End Set
	End Property
	Public Property KSollAvg() As Object
		Get
			KSollAvg = ReadValue("Messungen", "KSollAvg")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "KSollAvg", Value)
		End Set
	End Property
	Public Property ZSollAvg() As Object
		Get
			ZSollAvg = ReadValue("Messungen", "ZSollAvg")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "ZSollAvg", Value)
		End Set
	End Property
	Public Property TIstAvg() As Object
		Get
			TIstAvg = ReadValue("Messungen", "TIstAvg")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "TIstAvg", Value)
		End Set
	End Property
	Public Property PIstAvg() As Object
		Get
			PIstAvg = ReadValue("Messungen", "PIstAvg")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "PIstAvg", Value)
		End Set
	End Property
	Public Property KIstAvg() As Object
		Get
			KIstAvg = ReadValue("Messungen", "KIstAvg")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "KIstAvg", Value)
		End Set
	End Property
	Public Property ZIstAvg() As Object
		Get
			ZIstAvg = ReadValue("Messungen", "ZIstAvg")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "ZIstAvg", Value)
		End Set
	End Property
	Public Property TErrAvg() As Object
		Get
			TErrAvg = ReadValue("Messungen", "TErrAvg")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "TErrAvg", Value)
		End Set
	End Property
	Public Property PErrAvg() As Object
		Get
			PErrAvg = ReadValue("Messungen", "PErrAvg")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "PErrAvg", Value)
		End Set
	End Property
	Public Property KErrAvg() As Object
		Get
			KErrAvg = ReadValue("Messungen", "KErrAvg")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "KErrAvg", Value)
		End Set
	End Property
	Public Property ZErrAvg() As Object
		Get
			ZErrAvg = ReadValue("Messungen", "ZErrAvg")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "ZErrAvg", Value)
		End Set
	End Property
	Public Property Gerg() As Object
		Get
			Gerg = ReadValue("Messungen", "Gerg")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "Gerg", Value)
		End Set
	End Property
	Public Property Hon() As Object
		Get
			Hon = ReadValue("Messungen", "Hon")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "Hon", Value)
		End Set
	End Property
	Public Property Rhon() As Object
		Get
			Rhon = ReadValue("Messungen", "rhon")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "rhon", Value)
		End Set
	End Property
	Public Property CO2() As Object
		Get
			CO2 = ReadValue("Messungen", "CO2")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "CO2", Value)
		End Set
	End Property
	Public Property H2() As Object
		Get
			H2 = ReadValue("Messungen", "H2")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "H2", Value)
		End Set
	End Property
	Public Property Ort() As Object
		Get
			Ort = ReadValue("Messungen", "Ort")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "Ort", Value)
		End Set
	End Property
	Public Property Pruefer() As Object
		Get
			Pruefer = ReadValue("Messungen", "PRUEFER")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "PRUEFER", Value)
		End Set
	End Property
	Public Property EStart() As Object
		Get
			EStart = ReadValue("Messungen", "ESTART")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "ESTART", Value)
		End Set
	End Property
	Public Property EStop() As Object
		Get
			EStop = ReadValue("Messungen", "ESTOP")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "ESTOP", Value)
		End Set
	End Property
	''' <summary>
	''' Read-only difference between the stored energy stop and start values, computed on each read
	''' in the same way as VbDiff.
	''' </summary>
	Public ReadOnly Property EDiff() As Object
		Get
			EDiff = CDbl(ReadValue("Messungen", "ESTOP")) - CDbl(ReadValue("Messungen", "ESTART"))
		End Get

	End Property
	Public Property InputTypeVRef() As Object
		Get
			InputTypeVRef = ReadValue("Messungen", "INPUTTYPEVREF")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messungen", "INPUTTYPEVREF", Value)
		End Set
	End Property
	''' <summary>
	''' ReadValue returns text, so a null field arrives here as Nothing rather than DBNull, and CStr
	''' then yields an empty string. Either way, an absent remark ends up as an empty string.
	''' </summary>
	Public Property Remark() As String
		Get
			oTmp = ReadValue("Messungen", "Remark")
			If IsDbNull(oTmp) Then
				Remark = ""
			Else
				Remark = CStr(oTmp)
			End If
		End Get
		Set(ByVal Value As String)
			WriteValue("Messungen", "Remark", Value)
		End Set
	End Property
	''' <summary>
	''' Properties from here on use the Messpunkte table. ReadValue and WriteValue then also use iID
	''' to choose the point row within the measurement sUID.
	''' </summary>
	Public Property HEATINGVALUE() As Object
		Get
			HEATINGVALUE = ReadValue("Messpunkte", "HEATINGVALUE")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messpunkte", "HEATINGVALUE", Value)
		End Set
	End Property
	''' <summary>
	''' Seconds are dropped by the yyyy-MM-dd HH:mm format. The setter passes the text through to
	''' the date column unchanged.
	''' </summary>
	Public Property PCTime() As String
		Get
			oTmp = ReadValue("Messpunkte", "PCTIME")
			If IsDbNull(oTmp) Then
				PCTime = ""
			Else
				PCTime = CDate(oTmp).ToString("yyyy-MM-dd HH:mm")
			End If
		End Get
		Set(ByVal Value As String)
			WriteValue("Messpunkte", "PCTIME", Value)
		End Set
	End Property
	''' <summary>
	''' Formats the stored value with two decimals, so 15 reads as 15.00. Unlike its neighbours,
	''' this getter makes no null check before converting.
	''' </summary>
	Public Property TSoll() As String
		Get
			TSoll = CSng(ReadValue("Messpunkte", "TSoll")).ToString("F2")
		End Get
		Set(ByVal Value As String)
			WriteValue("Messpunkte", "TSoll", Value)
		End Set
	End Property
	Public Property PLuft() As Object
		Get
			PLuft = ReadValue("Messpunkte", "PLuft")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messpunkte", "PLuft", Value)
		End Set
	End Property
	Public Property PUeber() As Object
		Get
			PUeber = ReadValue("Messpunkte", "PUeber")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messpunkte", "PUeber", Value)
		End Set
	End Property
	''' <summary>
	''' Both DBNull and an empty string give an empty result; any other value is shown with three
	''' decimals, so 1.01325 reads as 1.013.
	''' </summary>
	Public Property PSoll() As String
		Get
			oTmp = ReadValue("Messpunkte", "PSoll")
			If IsDbNull(oTmp) OrElse String.IsNullOrEmpty(CStr(oTmp)) Then
				PSoll = ""
			Else
				PSoll = CSng(oTmp).ToString("F3")
			End If
		End Get
		Set(ByVal Value As String)
			WriteValue("Messpunkte", "PSoll", Value)
		End Set
	End Property
	Public Property KSoll() As String
		Get
			oTmp = ReadValue("Messpunkte", "KSoll")
			If IsDbNull(oTmp) Then
				KSoll = ""
			Else
				KSoll = CSng(oTmp).ToString("F3")
			End If
		End Get
		Set(ByVal Value As String)
			WriteValue("Messpunkte", "KSoll", Value)
		End Set
	End Property
	''' <summary>
	''' Typed as Object but fills in the same way as the String getters around it: empty text for
	''' null, otherwise three decimals.
	''' </summary>
	Public Property ZSoll() As Object
		Get
			oTmp = ReadValue("Messpunkte", "ZSoll")
			If IsDbNull(oTmp) Then
				ZSoll = ""
			Else
				ZSoll = CSng(oTmp).ToString("F3")
			End If
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messpunkte", "ZSoll", Value)
		End Set
	End Property
	''' <summary>
	''' The measured values TEMPERATURE, PRESSURE, KVALUE and ZVALUE are shown with three decimals,
	''' and empty text is returned for null.
	''' </summary>
	Public Property TEMPERATURE() As String
		Get
			oTmp = ReadValue("Messpunkte", "TEMPERATURE")
			If IsDbNull(oTmp) Then
				TEMPERATURE = ""
			Else
				TEMPERATURE = CSng(oTmp).ToString("F3")
			End If
		End Get
		Set(ByVal Value As String)
			WriteValue("Messpunkte", "TEMPERATURE", Value)
		End Set
	End Property
	Public Property PRESSURE() As String
		Get
			oTmp = ReadValue("Messpunkte", "PRESSURE")
			If IsDbNull(oTmp) Then
				PRESSURE = ""
			Else
				PRESSURE = CSng(oTmp).ToString("F3")
			End If
		End Get
		Set(ByVal Value As String)
			WriteValue("Messpunkte", "PRESSURE", Value)
		End Set
	End Property
	Public Property KVALUE() As String
		Get
			oTmp = ReadValue("Messpunkte", "KVALUE")
			If IsDbNull(oTmp) Then
				KVALUE = ""
			Else
				KVALUE = CSng(oTmp).ToString("F3")
			End If
		End Get
		Set(ByVal Value As String)
			WriteValue("Messpunkte", "KVALUE", Value)
		End Set
	End Property
	Public Property ZVALUE() As String
		Get
			oTmp = ReadValue("Messpunkte", "ZVALUE")
			If IsDbNull(oTmp) Then
				ZVALUE = ""
			Else
				ZVALUE = CSng(oTmp).ToString("F3")
			End If
		End Get
		Set(ByVal Value As String)
			WriteValue("Messpunkte", "ZVALUE", Value)
		End Set
	End Property
	''' <summary>
	''' The error columns TErr, PErr, KErr and ZErr are shown with two decimals. putAvg computes and
	''' stores these percentages.
	''' </summary>
	Public Property TErr() As String
		Get
			oTmp = ReadValue("Messpunkte", "TErr")
			If IsDbNull(oTmp) Then
				TErr = ""
			Else
				TErr = CSng(oTmp).ToString("F2")
			End If
		End Get
		Set(ByVal Value As String)
			WriteValue("Messpunkte", "TErr", Value)
		End Set
	End Property
	Public Property PErr() As String
		Get
			oTmp = ReadValue("Messpunkte", "PErr")
			If IsDbNull(oTmp) Then
				PErr = ""
			Else
				PErr = CSng(oTmp).ToString("F2")
			End If
		End Get
		Set(ByVal Value As String)
			WriteValue("Messpunkte", "PErr", Value)
		End Set
	End Property
	Public Property KErr() As String
		Get
			oTmp = ReadValue("Messpunkte", "KErr")
			If IsDbNull(oTmp) Then
				KErr = ""
			Else
				KErr = CSng(oTmp).ToString("F2")
			End If
		End Get
		Set(ByVal Value As String)
			WriteValue("Messpunkte", "KErr", Value)
		End Set
	End Property
	Public Property ZErr() As String
		Get
			oTmp = ReadValue("Messpunkte", "ZErr")
			If IsDbNull(oTmp) Then
				ZErr = ""
			Else
				ZErr = CSng(oTmp).ToString("F2")
			End If
		End Get
		Set(ByVal Value As String)
			WriteValue("Messpunkte", "ZErr", Value)
		End Set
	End Property
	Public Property TVerw() As Object
		Get
			TVerw = ReadValue("Messpunkte", "TVerw")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messpunkte", "TVerw", Value)
		End Set
	End Property
	Public Property PVerw() As Object
		Get
			PVerw = ReadValue("Messpunkte", "PVerw")
		End Get
		Set(ByVal Value As Object)
			WriteValue("Messpunkte", "PVerw", Value)
		End Set
	End Property

	''' <summary>
	''' Creates a column on the table held in gtdData, appends it, then attaches a Description
	''' property holding FDesc. A length of 0 means the type's default size. For text and memo
	''' columns, empty strings are allowed exactly when the column is not required. A default value
	''' is set only when sDefault is non-empty. Errors, such as an existing column name, go to the
	''' caller; UpdateDB swallows them under Resume Next. The new field is returned.
	''' </summary>
	Public Function AppendField(ByRef Fieldname As String, ByRef FType As DAO.DataTypeEnum, ByRef FDesc As String, Optional ByRef Required As Boolean = False, Optional ByRef Flen As Short = 0, Optional ByRef sDefault As String = "") As Object
		Dim FLD As DAO.Field
		Dim Prop As DAO.Property
		If Flen = 0 Then
			FLD = gtdData.CreateField(Fieldname, FType)
		Else
			FLD = gtdData.CreateField(Fieldname, FType, Flen)
		End If
		FLD.Required = Required
		If FType = DAO.DataTypeEnum.dbText Or FType = DAO.DataTypeEnum.dbMemo Then
			FLD.AllowZeroLength = Not Required
		Else
		End If
		If Not String.IsNullOrEmpty(sDefault) Then
			FLD.DefaultValue = sDefault
		End If
		gtdData.Fields.Append(FLD)
		' The Description property is created and appended only after the field has joined the
		' table.
		Prop = FLD.CreateProperty("Description", DAO.DataTypeEnum.dbText, FDesc)
		FLD.Properties.Append(Prop)

		AppendField = FLD
	End Function
    ''' <summary>
    ''' Brings an older file up to the current schema one version step at a time. Each gate calls
    ''' DatabaseVersion again, which probes the live schema, so once a block adds its marker column
    ''' the next gate sees the newer version. For example, a file at 4.0.0 skips the first three
    ''' blocks; the 5.0.0 block adds Messungen.INPUTTYPEVREF, so the file now reports 5.0.0; the
    ''' next block adds DAYLIGHTOFFSET; and so on up to Remark. Every block must therefore add the
    ''' marker column that DatabaseVersion probes for, or the chain stalls.
    ''' </summary>
    Public Sub UpdateDB()
        'Databaseversion == "2.0.0",
        ' die restlichen Versionen werden in einem eigenen Module aktualisiert!
        Dim FSO As New Scripting.FileSystemObject
        Dim iTbl As Short
        Dim sFLD As String
        Dim Flen As Short
        Dim req As Boolean
        Dim dft As String
        Dim FTyp As DAO.DataTypeEnum
        Dim FDesc As String
        'UPGRADE_WARNING: Dokumentation für 1047DA4C-50A3-46BA-A3C2-4214D117B77A beachten.
        On Error Resume Next
        ' n/a is tested separately because n sorts after every digit, so n/a < 2.0.0 is False as a
        ' string comparison. An empty version string, on the other hand, sorts below 2.0.0 and
        ' enters this block.
        If DatabaseVersion < "2.0.0" OrElse DatabaseVersion = "n/a" Then
            gtdData = gdbData.TableDefs("Messungen")
            ' If the table does not exist, the lookup sets Err and its fields are skipped.
            ' Err.Clear before the next table stops that error from blocking the following check.
            If Err.Number = 0 Then
                sFLD = "PMIN"
                FTyp = DAO.DataTypeEnum.dbDouble
                FDesc = FLanguageUtils.GetItem(396, "Minimaldruck - ab V 1.2.0 auto generated", "")
                req = False
                Flen = 0
                dft = ""
                AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
                ' From here on the column name alternates between sFLD and dft. Whichever variable
                ' is not used for the name is emptied and passed as the default-value argument, so
                ' no column gets a default unless that variable is given a value.
                dft = "PMAX"
                FTyp = DAO.DataTypeEnum.dbDouble
                FDesc = FLanguageUtils.GetItem(397, "Maximaldruck - ab V 1.2.0 auto generated", "")
                req = False
                Flen = 0
                sFLD = ""
                AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            End If
            Err.Clear()
            gtdData = gdbData.TableDefs("Auslesungen")
            If Err.Number = 0 Then
                sFLD = "TIMEZONEDATE1"
                FTyp = DAO.DataTypeEnum.dbText
                FDesc = FLanguageUtils.GetItem(398, "Schaltzeitpunkt 1 - ab V 1.2.0 auto generated", "")
                req = False
                Flen = 10
                dft = ""
                AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
                dft = "TIMEZONEDATE2"
                FTyp = DAO.DataTypeEnum.dbText
                FDesc = FLanguageUtils.GetItem(399, "Schaltzeitpunkt 2 - ab V 1.2.0 auto generated", "")
                req = False
                Flen = 10
                sFLD = ""
                AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
                sFLD = "TIMEZONEACTIVE"
                FTyp = DAO.DataTypeEnum.dbInteger
                FDesc = FLanguageUtils.GetItem(400, "Betriebsart Sommerzeit Ein/Aus - ab V 1.2.0 auto generated", "")
                req = False
                Flen = 0
                dft = ""
                AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
                dft = "ACTIVETIMEZONE"
                FTyp = DAO.DataTypeEnum.dbInteger
                FDesc = FLanguageUtils.GetItem(401, "Aktive Zeitzone 0=MEZ; 1=MESZ - ab V 1.2.0 auto generated", "")
                req = False
                Flen = 0
                sFLD = ""
                AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            End If
            Err.Clear()
            gtdData = gdbData.TableDefs("Messpunkte")
            If Err.Number = 0 Then
                sFLD = "Exclude"
                FTyp = DAO.DataTypeEnum.dbBoolean
                FDesc = FLanguageUtils.GetItem(3166, "Exclude-Flag - ab V 2.0.0 auto generated", "")
                req = False
                Flen = 0
                dft = ""
                AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            End If
        End If

        ' The marker for 3.1.0 is Messpunkte.BRIDGEOUTPUTVOLTAGE, the first column added here. The
        ' four sensor-parameter columns go into Auslesungen.
        If DatabaseVersion < "3.1.0" Then
            gtdData = gdbData.TableDefs("Messpunkte")
            dft = "BRIDGEOUTPUTVOLTAGE"
            FTyp = DAO.DataTypeEnum.dbDouble
            FDesc = FLanguageUtils.GetItem(6028, "Brückenausgangsspannung in mV", "")
            req = False
            Flen = 0
            sFLD = ""
            AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            sFLD = "BRIDGERESISTANCE"
            FTyp = DAO.DataTypeEnum.dbDouble
            FDesc = FLanguageUtils.GetItem(6029, "Brückenwiderstand in KOhm", "")
            req = False
            Flen = 0
            dft = ""
            AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            dft = "PT1000RESISTANCE"
            FTyp = DAO.DataTypeEnum.dbDouble
            FDesc = FLanguageUtils.GetItem(6030, "Widerstand des PT1000-Temperatursensors", "")
            req = False
            Flen = 0
            sFLD = ""
            AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            sFLD = "TEMPPSENSOR"
            FTyp = DAO.DataTypeEnum.dbDouble
            FDesc = FLanguageUtils.GetItem(6031, "Temperatur des DRUCKSENSORS in °C", "")
            req = False
            Flen = 0
            dft = ""
            AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            '
            gtdData = gdbData.TableDefs("Auslesungen")
            dft = "PSENSB30"
            FTyp = DAO.DataTypeEnum.dbDouble
            FDesc = FLanguageUtils.GetItem(6032, "Sensorparameter B30", "")
            req = False
            Flen = 0
            sFLD = ""
            AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            sFLD = "PSENSB31"
            FTyp = DAO.DataTypeEnum.dbDouble
            FDesc = FLanguageUtils.GetItem(6033, "Sensorparameter B31", "")
            req = False
            Flen = 0
            dft = ""
            AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            dft = "PSENSB32"
            FTyp = DAO.DataTypeEnum.dbDouble
            FDesc = FLanguageUtils.GetItem(6034, "Sensorparameter B32", "")
            req = False
            Flen = 0
            sFLD = ""
            AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            sFLD = "PSENSB33"
            FTyp = DAO.DataTypeEnum.dbDouble
            FDesc = FLanguageUtils.GetItem(6035, "Sensorparameter B33", "")
            req = False
            Flen = 0
            dft = ""
            AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
        End If

        If DatabaseVersion < "4.0.0" Then
            gtdData = gdbData.TableDefs("Messungen")
            ' The marker for 4.0.0 is Auslesungen.IECPWACTIVE, added below. Text lengths of 150
            ' and 20 are passed explicitly, while a length of 0 takes the type's default size.
            If Err.Number = 0 Then
                dft = "FIRMWARE"
                FTyp = DAO.DataTypeEnum.dbText
                FDesc = FLanguageUtils.GetItem(6965, "Firmwareversion mit Gerätetyp", "")
                req = False
                Flen = 150
                sFLD = ""
                AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            End If

            gtdData = gdbData.TableDefs("Auslesungen")
            sFLD = "IECPWACTIVE"
            FTyp = DAO.DataTypeEnum.dbByte
            FDesc = FLanguageUtils.GetItem(6980, "IEC-Password verwendet", "")
            req = False
            Flen = 0
            dft = ""
            AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            dft = "BAUDRATE"
            FTyp = DAO.DataTypeEnum.dbByte
            FDesc = FLanguageUtils.GetItem(6981, "Baudrate der Schnittstelle", "")
            req = False
            Flen = 0
            sFLD = ""
            AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            sFLD = "INPUTTYPEVB"
            FTyp = DAO.DataTypeEnum.dbByte
            FDesc = FLanguageUtils.GetItem(6394, "Typ des Vb-Eingangs (0=Reed, 1=Namur, 2=Encoder)", "")
            req = False
            Flen = 0
            dft = ""
            AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            dft = "INPUTTYPEVREF"
            FTyp = DAO.DataTypeEnum.dbByte
            FDesc = FLanguageUtils.GetItem(6395, "Typ des Vref-Eingangs (0=Reed, 1=Namur, 2=Encoder, 3=Brennwert)", "")
            req = False
            Flen = 0
            sFLD = ""
            AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            sFLD = "VBORG"
            FTyp = DAO.DataTypeEnum.dbText
            FDesc = FLanguageUtils.GetItem(6396, "Vb Original-Hauptzählwerk (Encoder)", "")
            req = False
            Flen = 0
            dft = ""
            AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            dft = "VREFORG"
            FTyp = DAO.DataTypeEnum.dbText
            FDesc = FLanguageUtils.GetItem(6397, "Vref Original-Hauptzählwerk (Encoder)", "")
            req = False
            Flen = 0
            sFLD = ""
            AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            sFLD = "VBENCTIMEOUT"
            FTyp = DAO.DataTypeEnum.dbInteger
            FDesc = FLanguageUtils.GetItem(6398, "Timeout für Encoder Eingang Vb", "")
            req = False
            Flen = 0
            dft = ""
            AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            dft = "VREFENCTIMEOUT"
            FTyp = DAO.DataTypeEnum.dbInteger
            FDesc = FLanguageUtils.GetItem(6399, "Timeout für Encoder Eingang Vref", "")
            req = False
            Flen = 0
            sFLD = ""
            AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            sFLD = "ENCODERACCESSRATE"
            FTyp = DAO.DataTypeEnum.dbInteger
            FDesc = FLanguageUtils.GetItem(6400, "Leserate der Encoder-Eingänge", "")
            req = False
            Flen = 0
            dft = ""
            AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            dft = "IMPULSIONONTIMEPORT1"
            FTyp = DAO.DataTypeEnum.dbInteger
            FDesc = FLanguageUtils.GetItem(6401, "Aus-Dauer Ausgabe-Pulsport 1", "")
            req = False
            Flen = 0
            sFLD = ""
            AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            sFLD = "IMPULSIONONTIMEPORT2"
            FTyp = DAO.DataTypeEnum.dbInteger
            FDesc = FLanguageUtils.GetItem(6402, "Aus-Dauer Ausgabe-Pulsport 2", "")
            req = False
            Flen = 0
            dft = ""
            AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            dft = "IMPULSIONONTIMEPORT3"
            FTyp = DAO.DataTypeEnum.dbInteger
            FDesc = FLanguageUtils.GetItem(6403, "Aus-Dauer Ausgabe-Pulsport 3", "")
            req = False
            Flen = 0
            sFLD = ""
            AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            sFLD = "IMPULSIONONTIMEPORT4"
            FTyp = DAO.DataTypeEnum.dbInteger
            FDesc = FLanguageUtils.GetItem(6404, "Aus-Dauer Ausgabe-Pulsport 4", "")
            req = False
            Flen = 0
            dft = ""
            AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            dft = "IMPULSIONOFFTIMEPORT1"
            FTyp = DAO.DataTypeEnum.dbInteger
            FDesc = FLanguageUtils.GetItem(6405, "Ein-Dauer Ausgabe-Pulsport 1", "")
            req = False
            Flen = 0
            sFLD = ""
            AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            sFLD = "IMPULSIONOFFTIMEPORT2"
            FTyp = DAO.DataTypeEnum.dbInteger
            FDesc = FLanguageUtils.GetItem(6406, "Ein-Dauer Ausgabe-Pulsport 2", "")
            req = False
            Flen = 0
            dft = ""
            AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            dft = "IMPULSIONOFFTIMEPORT3"
            FTyp = DAO.DataTypeEnum.dbInteger
            FDesc = FLanguageUtils.GetItem(6407, "Ein-Dauer Ausgabe-Pulsport 3", "")
            req = False
            Flen = 0
            sFLD = ""
            AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            sFLD = "IMPULSIONOFFTIMEPORT4"
            FTyp = DAO.DataTypeEnum.dbInteger
            FDesc = FLanguageUtils.GetItem(6408, "Ein-Dauer Ausgabe-Pulsport 4", "")
            req = False
            Flen = 0
            dft = ""
            AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            dft = "ORDNRNELOGNEW"
            FTyp = DAO.DataTypeEnum.dbLong
            FDesc = FLanguageUtils.GetItem(6409, "Neuste neLog Ordnungsnummer", "")
            req = False
            Flen = 0
            sFLD = ""
            AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            sFLD = "ORDNRNELOGOLD"
            FTyp = DAO.DataTypeEnum.dbLong
            FDesc = FLanguageUtils.GetItem(6410, "Älteste neLog Ordnungsnummer", "")
            req = False
            Flen = 0
            dft = ""
            AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            dft = "TIMENELOGNEW"
            FTyp = DAO.DataTypeEnum.dbText
            FDesc = FLanguageUtils.GetItem(6411, "Datum/Zeit des neusten neLog-Eintrags", "")
            req = False
            Flen = 20
            sFLD = ""
            AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            sFLD = "TIMENELOGOLD"
            FTyp = DAO.DataTypeEnum.dbText
            FDesc = FLanguageUtils.GetItem(6412, "Datum/Zeit des ältesten neLog-Eintrags", "")
            req = False
            Flen = 20
            dft = ""
            AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            dft = "NELOGSIZE"
            FTyp = DAO.DataTypeEnum.dbLong
            FDesc = FLanguageUtils.GetItem(6413, "neLog Größe in Sätzen", "")
            req = False
            Flen = 0
            sFLD = ""
            AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            sFLD = "NELOGACKNOWLEDGED"
            FTyp = DAO.DataTypeEnum.dbLong
            FDesc = FLanguageUtils.GetItem(6414, "neLog Sätze quittiert", "")
            req = False
            Flen = 0
            dft = ""
            AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            dft = "NELOGNOTACK"
            FTyp = DAO.DataTypeEnum.dbLong
            FDesc = FLanguageUtils.GetItem(6415, "neLog Sätze unquittiert", "")
            req = False
            Flen = 0
            sFLD = ""
            AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            sFLD = "ORDNRELOGNEW"
            FTyp = DAO.DataTypeEnum.dbLong
            FDesc = FLanguageUtils.GetItem(6416, "Neueste eLog Ordnungsnummer", "")
            req = False
            Flen = 0
            dft = ""
            AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            dft = "ORDNRELOGOLD"
            FTyp = DAO.DataTypeEnum.dbLong
            FDesc = FLanguageUtils.GetItem(6417, "Älteste eLog Ordnungsnummer", "")
            req = False
            Flen = 0
            sFLD = ""
            AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            sFLD = "TIMEELOGNEW"
            FTyp = DAO.DataTypeEnum.dbText
            FDesc = FLanguageUtils.GetItem(6418, "Datum/Zeit des neusten eLog-Eintrags", "")
            req = False
            Flen = 20
            dft = ""
            AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            dft = "TIMEELOGOLD"
            FTyp = DAO.DataTypeEnum.dbText
            FDesc = FLanguageUtils.GetItem(6419, "Datum/Zeit des ältesten eLog-Eintrags", "")
            req = False
            Flen = 20
            sFLD = ""
            AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            sFLD = "ELOGSIZE"
            FTyp = DAO.DataTypeEnum.dbLong
            FDesc = FLanguageUtils.GetItem(6420, "eLog Größe in Sätzen", "")
            req = False
            Flen = 0
            dft = ""
            AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            dft = "ELOGACKNOWLEDGED"
            FTyp = DAO.DataTypeEnum.dbLong
            FDesc = FLanguageUtils.GetItem(6421, "eLog Sätze quittiert", "")
            req = False
            Flen = 0
            sFLD = ""
            AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            sFLD = "ELOGNOTACK"
            FTyp = DAO.DataTypeEnum.dbLong
            FDesc = FLanguageUtils.GetItem(6422, "eLog Sätze unquittiert", "")
            req = False
            Flen = 0
            dft = ""
            AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            dft = "ORDNRZSTNEW"
            FTyp = DAO.DataTypeEnum.dbLong
            FDesc = FLanguageUtils.GetItem(6423, "Neueste Zählerstands-Ordnungsnummer", "")
            req = False
            Flen = 0
            sFLD = ""
            AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            sFLD = "ORDNRZSTOLD"
            FTyp = DAO.DataTypeEnum.dbLong
            FDesc = FLanguageUtils.GetItem(6424, "Älteste Zählerstands-Ordnungsnummer", "")
            req = False
            Flen = 0
            dft = ""
            AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            dft = "TIMEZSTNEW"
            FTyp = DAO.DataTypeEnum.dbText
            FDesc = FLanguageUtils.GetItem(6425, "Datum/Zeit des neusten Zählerstands-Eintrags", "")
            req = False
            Flen = 20
            sFLD = ""
            AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            sFLD = "TIMEZSTOLD"
            FTyp = DAO.DataTypeEnum.dbText
            FDesc = FLanguageUtils.GetItem(6426, "Datum/Zeit des ältesten Zählerstands-Eintrags", "")
            req = False
            Flen = 20
            dft = ""
            AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            dft = "ZSTSIZE"
            FTyp = DAO.DataTypeEnum.dbLong
            FDesc = FLanguageUtils.GetItem(6427, "Zählerstandsarchiv Größe in Sätzen", "")
            req = False
            Flen = 0
            sFLD = ""
            AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            sFLD = "QMAXVB"
            FTyp = DAO.DataTypeEnum.dbLong
            FDesc = FLanguageUtils.GetItem(6428, "Maximaler Durchfluss VB", "")
            req = False
            Flen = 0
            dft = ""
            AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            dft = "QMAXVREF"
            FTyp = DAO.DataTypeEnum.dbLong
            FDesc = FLanguageUtils.GetItem(6429, "Maximaler Durchfluss Vref", "")
            req = False
            Flen = 0
            sFLD = ""
            AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            sFLD = "VBDEBOUNCETIME"
            FTyp = DAO.DataTypeEnum.dbInteger
            FDesc = FLanguageUtils.GetItem(6430, "Entprellzeit Vb-Eingang", "")
            req = False
            Flen = 0
            dft = ""
            AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            dft = "VREFDEBOUNCETIME"
            FTyp = DAO.DataTypeEnum.dbInteger
            FDesc = FLanguageUtils.GetItem(6431, "Entprellzeit Vref-Eingang", "")
            req = False
            Flen = 0
            sFLD = ""
            AppendField(dft, FTyp, FDesc, req, Flen, sFLD)

            '- Fertigungsdaten
            Dim exx As Boolean
            exx = False
            For iTbl = 0 To gdbData.TableDefs.Count - 1
                If gdbData.TableDefs(iTbl).Name = "Fertigungsdaten" Then
                    exx = True
                End If
            Next
            If exx Then
            Else
                sFLD = "Fertigungsdaten"
                AppendTable(sFLD)
                MoveFertigungsdaten()
            End If
        End If

        ' The marker for 5.0.0 is Messungen.INPUTTYPEVREF, the last column this block adds. The
        ' same heating-value and energy columns go into both Auslesungen and Messpunkte.
        If DatabaseVersion < "5.0.0" Then
            gtdData = gdbData.TableDefs("Auslesungen")
            If Err.Number = 0 Then
                sFLD = "HEATINGVALUE"
                FTyp = DAO.DataTypeEnum.dbDouble
                FDesc = FLanguageUtils.GetItem(7245, "Brennwert vom Brennwertgerät - ab 5.0.0", "")
                req = False
                Flen = 0
                dft = ""
                AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
                dft = "ENERGY"
                FTyp = DAO.DataTypeEnum.dbDouble
                FDesc = FLanguageUtils.GetItem(7262, "Energiezähler - ab 5.0.0", "")
                req = False
                Flen = 0
                sFLD = ""
                AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
                sFLD = "ENERGYST"
                FTyp = DAO.DataTypeEnum.dbDouble
                FDesc = FLanguageUtils.GetItem(7264, "Energie Störzähler - ab 5.0.0", "")
                req = False
                Flen = 0
                dft = ""
                AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
                dft = "CLBAUDRATE"
                FTyp = DAO.DataTypeEnum.dbByte
                FDesc = FLanguageUtils.GetItem(7504, "Baudrate der CL-Schnittstelle", "")
                req = False
                Flen = 0
                sFLD = ""
                AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
                sFLD = "TTLBAUDRATE"
                FTyp = DAO.DataTypeEnum.dbByte
                FDesc = FLanguageUtils.GetItem(7505, "Baudrate der TTL-Schnittstelle", "")
                req = False
                Flen = 0
                dft = ""
                AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            End If

            Err.Clear()
            gtdData = gdbData.TableDefs("Messpunkte")
            If Err.Number = 0 Then
                dft = "TNORM"
                FTyp = DAO.DataTypeEnum.dbDouble
                FDesc = FLanguageUtils.GetItem(7241, "TNorm aus Umwerter - ab 5.0.0", "")
                req = False
                Flen = 0
                sFLD = ""
                AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
                sFLD = "PNORM"
                FTyp = DAO.DataTypeEnum.dbDouble
                FDesc = FLanguageUtils.GetItem(7253, "PNorm aus Umwerter - ab 5.0.0", "")
                req = False
                Flen = 0
                dft = ""
                AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
                dft = "HEATINGVALUE"
                FTyp = DAO.DataTypeEnum.dbDouble
                FDesc = FLanguageUtils.GetItem(7245, "Brennwert vom Brennwertgerät - ab 5.0.0", "")
                req = False
                Flen = 0
                sFLD = ""
                AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
                sFLD = "ENERGY"
                FTyp = DAO.DataTypeEnum.dbDouble
                FDesc = FLanguageUtils.GetItem(7262, "Energiezähler - ab 5.0.0", "")
                req = False
                Flen = 0
                dft = ""
                AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
                dft = "ENERGYST"
                FTyp = DAO.DataTypeEnum.dbDouble
                FDesc = FLanguageUtils.GetItem(7264, "Energie Störzähler - ab 5.0.0", "")
                req = False
                Flen = 0
                sFLD = ""
                AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            End If

            Err.Clear()
            gtdData = gdbData.TableDefs("Messungen")
            If Err.Number = 0 Then
                sFLD = "ESTART"
                FTyp = DAO.DataTypeEnum.dbDouble
                FDesc = FLanguageUtils.GetItem(7272, "Startwert des Energiezählers", "")
                req = False
                Flen = 0
                dft = ""
                AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
                dft = "ESTOP"
                FTyp = DAO.DataTypeEnum.dbDouble
                FDesc = FLanguageUtils.GetItem(7274, "Endwert des Energiezählers", "")
                req = False
                Flen = 0
                sFLD = ""
                AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
                sFLD = "INPUTTYPEVREF"
                FTyp = DAO.DataTypeEnum.dbByte
                FDesc = FLanguageUtils.GetItem(6395, "Typ des Vref-Eingangs (0=Reed, 1=Namur, 2=Encoder, 3=Brennwert)", "")
                req = False
                Flen = 0
                dft = ""
                AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            End If
        End If

        ' The marker for 5.1.0 is Auslesungen.DAYLIGHTOFFSET, the last column added to Auslesungen
        ' in this block.
        If DatabaseVersion < "5.1.0" Then '5.1.0
            gtdData = gdbData.TableDefs("Auslesungen")
            If Err.Number = 0 Then
                dft = "TMIN"
                FTyp = DAO.DataTypeEnum.dbDouble
                FDesc = FLanguageUtils.GetItem(7545, "TMin - ab 5.1.0", "")
                req = False
                Flen = 0
                sFLD = ""
                AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
                sFLD = "TMAX"
                FTyp = DAO.DataTypeEnum.dbDouble
                FDesc = FLanguageUtils.GetItem(7546, "TMax - ab 5.1.0", "")
                req = False
                Flen = 0
                dft = ""
                AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
                dft = "TGAIN"
                FTyp = DAO.DataTypeEnum.dbDouble
                FDesc = FLanguageUtils.GetItem(7547, "Steigung T-Kennlinie - ab 5.1.0", "")
                req = False
                Flen = 0
                sFLD = ""
                AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
                sFLD = "BATTCARE"
                FTyp = DAO.DataTypeEnum.dbByte
                FDesc = FLanguageUtils.GetItem(7548, "Batteriepflege - ab 5.1.0", "")
                req = False
                Flen = 0
                dft = ""
                AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
                dft = "ENCDIGITS"
                FTyp = DAO.DataTypeEnum.dbByte
                FDesc = FLanguageUtils.GetItem(7549, "Stellenzahl des Encoders - ab 5.1.0", "")
                req = False
                Flen = 0
                sFLD = ""
                AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
                sFLD = "ALARMMASK"
                FTyp = DAO.DataTypeEnum.dbInteger
                FDesc = FLanguageUtils.GetItem(7550, "Alarmmaske - ab 5.1.0", "")
                req = False
                Flen = 0
                dft = ""
                AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
                dft = "IECDEVICEID"
                FTyp = DAO.DataTypeEnum.dbText
                FDesc = FLanguageUtils.GetItem(7551, "Kompatibilitäts-String - ab 5.1.0", "")
                req = False
                Flen = 0
                sFLD = ""
                AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
                sFLD = "VOLTAGESUPPLY"
                FTyp = DAO.DataTypeEnum.dbText
                FDesc = FLanguageUtils.GetItem(7552, "Versorgungsart/Spannung - ab 5.1.6", "")
                req = False
                Flen = 0
                dft = ""
                AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
                dft = "PCTIMEZONE"
                FTyp = DAO.DataTypeEnum.dbByte
                FDesc = FLanguageUtils.GetItem(7553, "Zeitzone des Auslesegerätes - ab 5.1.6", "")
                req = False
                Flen = 0
                sFLD = ""
                AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
                sFLD = "DAYLIGHTOFFSET"
                FTyp = DAO.DataTypeEnum.dbByte
                FDesc = FLanguageUtils.GetItem(7554, "UTC-Offset der Sommerzeit - ab 5.1.10", "")
                req = False
                Flen = 0
                dft = ""
                AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            End If

            Err.Clear()
            gtdData = gdbData.TableDefs("Messungen")
            If Err.Number = 0 Then
                dft = "TMIN"
                FTyp = DAO.DataTypeEnum.dbDouble
                FDesc = FLanguageUtils.GetItem(7545, "TMin - ab 5.1.0", "")
                req = False
                Flen = 0
                sFLD = ""
                AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
                sFLD = "TMAX"
                FTyp = DAO.DataTypeEnum.dbDouble
                FDesc = FLanguageUtils.GetItem(7546, "TMax - ab 5.1.0", "")
                req = False
                Flen = 0
                dft = ""
                AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            End If
        End If

        ' DEVICETYPE and CRCOFFSET on Auslesungen get the default 0 through the default-value
        ' argument. CRCOFFSET is the marker for 6.0.0.
        If DatabaseVersion < "6.0.0" Then
            gtdData = gdbData.TableDefs("Auslesungen")
            If Err.Number = 0 Then
                dft = "DEVICETYPE"
                FTyp = DAO.DataTypeEnum.dbInteger
                FDesc = FLanguageUtils.GetItem(7738, "Gerätetyp - ab 6.0.0", "")
                req = False
                Flen = 0
                sFLD = "0"
                AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
                sFLD = "CRCOFFSET"
                FTyp = DAO.DataTypeEnum.dbInteger
                FDesc = FLanguageUtils.GetItem(7739, "CRC12-Offset - ab 6.0.0", "")
                req = False
                Flen = 0
                dft = "0"
                AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            End If

            Err.Clear()
            gtdData = gdbData.TableDefs("Messungen")
            If Err.Number = 0 Then
                dft = "DEVICETYPE"
                FTyp = DAO.DataTypeEnum.dbInteger
                FDesc = FLanguageUtils.GetItem(7738, "Gerätetyp - ab 6.0.0", "")
                req = False
                Flen = 0
                sFLD = ""
                AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
            End If

            ' Widens QMAXVB to LONG with Jet SQL. dbFailOnError makes a failure raise, but Resume
            ' Next absorbs it.
            gdbData.Execute("ALTER TABLE Auslesungen ALTER COLUMN QMAXVB LONG", DAO.RecordsetOptionEnum.dbFailOnError)

        End If

        ' The marker for 6.0.1 is Auslesungen.VC3KEY2. The MWSTemp column is added only when that
        ' table exists.
        If DatabaseVersion < "6.0.1" Then

            gtdData = gdbData.TableDefs("MWSTemp")
            If Err.Number = 0 Then
                sFLD = "TIMEZONEACTIVE"
                FTyp = DAO.DataTypeEnum.dbInteger
                FDesc = FLanguageUtils.GetItem(7742, "Time Zone active - 6.0.1", "")
                req = False
                Flen = 0
                dft = ""
                AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            End If

            Err.Clear()
            gtdData = gdbData.TableDefs("Auslesungen")
            If Err.Number = 0 Then
                dft = "ENCODERONTIME"
                FTyp = DAO.DataTypeEnum.dbInteger
                FDesc = FLanguageUtils.GetItem(7719, "Einschaltdauer Encoder", "")
                req = False
                Flen = 0
                sFLD = "0"
                AppendField(dft, FTyp, FDesc, req, Flen, sFLD)
                sFLD = "VC3KEY2"
                FTyp = DAO.DataTypeEnum.dbInteger
                FDesc = FLanguageUtils.GetItem(7883, "Typenschlüssel 2", "")
                req = False
                Flen = 0
                dft = "0"
                AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            End If

        End If

        ' The marker for 6.0.2 is Messungen.NORMALID. ENCODERONTIME, created as an integer column
        ' in the previous block, is widened to LONG here.
        If DatabaseVersion < "6.0.2" Then
            Err.Clear()
            gtdData = gdbData.TableDefs("Messungen")
            If Err.Number = 0 Then
                dft = "NORMALID"
                FTyp = DAO.DataTypeEnum.dbText
                FDesc = FLanguageUtils.GetItem(8008, "ID des automatischen Normals", "")
                req = False
                Flen = 0
                sFLD = ""
                AppendField(dft, FTyp, FDesc, req, Flen, sFLD)

            End If

            gdbData.Execute("ALTER TABLE Auslesungen ALTER COLUMN ENCODERONTIME LONG", DAO.RecordsetOptionEnum.dbFailOnError)

        End If

        ' Remark is also the newest probe in DatabaseVersion, so after this block every gate is
        ' passed and a second run adds nothing.
        If DatabaseVersion < "8.0.0" Then
            Err.Clear()
            gtdData = gdbData.TableDefs("Messungen")
            If Err.Number = 0 Then
                sFLD = "Remark"
                FTyp = DAO.DataTypeEnum.dbText
                FDesc = FLanguageUtils.GetItem(8008, "Bemerkung", "")
                req = False
                Flen = 0
                dft = ""
                AppendField(sFLD, FTyp, FDesc, req, Flen, dft)
            End If
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Adds the K-value method column and the gas-component fraction columns to the table in
    ''' gtdData, so the caller must set gtdData first. The descriptions are fixed German text, not
    ''' localized. The def= numbers appear only in the description text, because the default-value
    ''' argument is always passed empty.
    ''' </summary>
    Private Sub AppendKCalcParams()
        Dim sFLD As String
        Dim FTyp As DAO.DataTypeEnum
        Dim FDesc As String
        Dim req As Boolean
        Dim dft As String
        Dim Flen As Short

        sFLD = "KCALC"
        FTyp = DAO.DataTypeEnum.dbInteger
        FDesc = "Methode zur K-Zahl-Berechnung"
        req = False
        Flen = 0
        dft = ""
        AppendField(sFLD, FTyp, FDesc, req, Flen, dft)

        dft = "METHANE"
        FTyp = DAO.DataTypeEnum.dbDouble
        FDesc = "Anteil Methane in Mol-%, def=86.25"
        req = False
        Flen = 0
        sFLD = ""
        AppendField(dft, FTyp, FDesc, req, Flen, sFLD)

        sFLD = "NITROGEN"
        FTyp = DAO.DataTypeEnum.dbDouble
        FDesc = "Anteil Nitrogen in Mol-%, def=0.93"
        req = False
        Flen = 0
        dft = ""
        AppendField(sFLD, FTyp, FDesc, req, Flen, dft)

        dft = "AGACO2"
        FTyp = DAO.DataTypeEnum.dbDouble
        FDesc = "Anteil CO2 in Mol-%, def=1.91"
        req = False
        Flen = 0
        sFLD = ""
        AppendField(dft, FTyp, FDesc, req, Flen, sFLD)

        sFLD = "ETHANE"
        FTyp = DAO.DataTypeEnum.dbDouble
        FDesc = "Anteil Ethane in Mol-%, def=8.56"
        req = False
        Flen = 0
        dft = ""
        AppendField(sFLD, FTyp, FDesc, req, Flen, dft)

        dft = "PROPANE"
        FTyp = DAO.DataTypeEnum.dbDouble
        FDesc = "Anteil Propane In Mol-%, def=1.89"
        req = False
        Flen = 0
        sFLD = ""
        AppendField(dft, FTyp, FDesc, req, Flen, sFLD)

        sFLD = "WATER"
        FTyp = DAO.DataTypeEnum.dbDouble
        FDesc = "Anteil Water In Mol-%, def=0.0"
        req = False
        Flen = 0
        dft = ""
        AppendField(sFLD, FTyp, FDesc, req, Flen, dft)

        dft = "HYDROGENSULFIDE"
        FTyp = DAO.DataTypeEnum.dbDouble
        FDesc = "Anteil Hydrogensulfide In Mol-%, def=0.0"
        req = False
        Flen = 0
        sFLD = ""
        AppendField(dft, FTyp, FDesc, req, Flen, sFLD)

        sFLD = "HYDROGEN"
        FTyp = DAO.DataTypeEnum.dbDouble
        FDesc = "Anteil Hydrogen In Mol-%, def=0.0"
        req = False
        Flen = 0
        dft = ""
        AppendField(sFLD, FTyp, FDesc, req, Flen, dft)

        dft = "CO"
        FTyp = DAO.DataTypeEnum.dbDouble
        FDesc = "Anteil CO In Mol-%, def=0.0"
        req = False
        Flen = 0
        sFLD = ""
        AppendField(dft, FTyp, FDesc, req, Flen, sFLD)

        sFLD = "OXYGEN"
        FTyp = DAO.DataTypeEnum.dbDouble
        FDesc = "Anteil Oxygen In Mol-%, def=0.0"
        req = False
        Flen = 0
        dft = ""
        AppendField(sFLD, FTyp, FDesc, req, Flen, dft)

        dft = "ISOBUTANE"
        FTyp = DAO.DataTypeEnum.dbDouble
        FDesc = "Anteil iso-Butane In Mol-%, def=0.0"
        req = False
        Flen = 0
        sFLD = ""
        AppendField(dft, FTyp, FDesc, req, Flen, sFLD)

        sFLD = "NBUTANE"
        FTyp = DAO.DataTypeEnum.dbDouble
        FDesc = "Anteil n-Butane In Mol-%, def=0.39"
        req = False
        Flen = 0
        dft = ""
        AppendField(sFLD, FTyp, FDesc, req, Flen, dft)

        dft = "ISOPENTANE"
        FTyp = DAO.DataTypeEnum.dbDouble
        FDesc = "Anteil iso-Pentane In Mol-%, def=0.0"
        req = False
        Flen = 0
        sFLD = ""
        AppendField(dft, FTyp, FDesc, req, Flen, sFLD)

        sFLD = "NPENTANE"
        FTyp = DAO.DataTypeEnum.dbDouble
        FDesc = "Anteil n- Pentane In Mol-%, def=0.05"
        req = False
        Flen = 0
        dft = ""
        AppendField(sFLD, FTyp, FDesc, req, Flen, dft)

        dft = "NHEXANE"
        FTyp = DAO.DataTypeEnum.dbDouble
        FDesc = "Anteil n- Hexane In Mol-%, def=0.02"
        req = False
        Flen = 0
        sFLD = ""
        AppendField(dft, FTyp, FDesc, req, Flen, sFLD)

        sFLD = "NHEPTANE"
        FTyp = DAO.DataTypeEnum.dbDouble
        FDesc = "Anteil n- Heptane In Mol-%, def=0.0"
        req = False
        Flen = 0
        dft = ""
        AppendField(sFLD, FTyp, FDesc, req, Flen, dft)

        dft = "NOKTANE"
        FTyp = DAO.DataTypeEnum.dbDouble
        FDesc = "Anteil n- Oktane In Mol-%, def=0.0"
        req = False
        Flen = 0
        sFLD = ""
        AppendField(dft, FTyp, FDesc, req, Flen, sFLD)

        sFLD = "NNONANE"
        FTyp = DAO.DataTypeEnum.dbDouble
        FDesc = "Anteil n- Nonane In Mol-%, def=0.0"
        req = False
        Flen = 0
        dft = ""
        AppendField(sFLD, FTyp, FDesc, req, Flen, dft)

        dft = "NDECANE"
        FTyp = DAO.DataTypeEnum.dbDouble
        FDesc = "Anteil n-Decane In Mol-%, def=0.0"
        req = False
        Flen = 0
        sFLD = ""
        AppendField(dft, FTyp, FDesc, req, Flen, sFLD)

        sFLD = "HELIUM"
        FTyp = DAO.DataTypeEnum.dbDouble
        FDesc = "Anteil Helium In Mol-%, def=0.0"
        req = False
        Flen = 0
        dft = ""
        AppendField(sFLD, FTyp, FDesc, req, Flen, dft)

        dft = "ARGON"
        FTyp = DAO.DataTypeEnum.dbDouble
        FDesc = "Anteil Argon In Mol-%, def=0.0"
        req = False
        Flen = 0
        sFLD = ""
        AppendField(dft, FTyp, FDesc, req, Flen, sFLD)

    End Sub

    ''' <summary>
    ''' Uses the presence of a KCALC column to decide whether each table needs the gas-parameter
    ''' columns. Reading a missing column throws, and the Catch block adds the columns. Only
    ''' Messungen then has its existing rows filled by SetKCalcMethod. Failures while adding are
    ''' shown in a message box and do not stop the second table from being checked.
    ''' </summary>
    Public Sub UpdateDBNET()
        Dim name As String

        Try
            name = gdbData.TableDefs("Auslesungen").Fields("KCALC").Name

        Catch ex1 As Exception
            Try
                gtdData = gdbData.TableDefs("Auslesungen")
                AppendKCalcParams()
            Catch ex2 As Exception
                MsgBox(ex2.Message)
            End Try

        End Try


        Try
            name = gdbData.TableDefs("Messungen").Fields("KCALC").Name
        Catch ex1 As Exception
            Try
                gtdData = gdbData.TableDefs("Messungen")
                AppendKCalcParams()
                SetKCalcMethod()
            Catch ex2 As Exception
                MsgBox(ex2.Message)
            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Walks every Messungen row and sets KCALC to 1 where GERG is True, and to 0 otherwise. The
    ''' recordset is closed in Finally even when the walk fails part-way. Errors are shown in a
    ''' message box except for one specific HResult.
    ''' </summary>
    Private Sub SetKCalcMethod()
        Dim rs As DAO.Recordset = Nothing
        Try
            rs = gdbData.OpenRecordset("Messungen")
            rs.MoveFirst()
            While Not rs.EOF
                rs.Edit()
                If rs.Fields("GERG").Value = True Then
                    rs.Fields("KCALC").Value = 1
                Else
                    rs.Fields("KCALC").Value = 0
                End If
                rs.Update()
                rs.MoveNext()
            End While
        Catch ex1 As Exception
            If ex1.HResult <> -2146825267 Then
                MsgBox(ex1.Message)
            End If

        Finally
            If Not rs Is Nothing Then
                rs.Close()
            End If
        End Try


    End Sub
    ''' <summary>
    ''' Jet will not append a table definition that has no fields, so a placeholder column is added
    ''' first and removed once the real columns and the index exist. The unique primary index covers
    ''' FACTORYNUMBER and Zeit, both descending, and can only be built after those columns exist.
    ''' Errors are ignored throughout.
    ''' </summary>
    Private Sub AppendTable(ByRef TableName As String)
        Dim Idx As DAO.Index
        Dim fld As DAO.Field
        On Error Resume Next
        ' - Table erstellen
        gtdData = gdbData.CreateTableDef(TableName)
        ' - Schlüsselfeld erstellen
        fld = gtdData.CreateField("dummy", DAO.DataTypeEnum.dbInteger)
        gtdData.Fields.Append(fld)
        gdbData.TableDefs.Append(gtdData)
        Idx = gtdData.CreateIndex("PrimaryKey")
        Idx.Unique = True
        Idx.Primary = True

        ' gtdData now points at the appended table, so AppendField adds these columns to the live
        ' table. The length argument is omitted for the date and memo columns.
        AppendField("FACTORYNUMBER", DAO.DataTypeEnum.dbText, FLanguageUtils.GetItem(1433, "Fabriknummer", ""), True, 20)
        AppendField("Zeit", DAO.DataTypeEnum.dbDate, FLanguageUtils.GetItem(3737, "Zeit", ""), True)
        AppendField("PSensGNr", DAO.DataTypeEnum.dbText, FLanguageUtils.GetItem(3828, "Drucksensor-Gehäuse-Nummer", ""), False, 30)
        AppendField("BatteriesatzNr", DAO.DataTypeEnum.dbText, FLanguageUtils.GetItem(3830, "Batteriesatz-Nummer", ""), False, 30)
        AppendField("Anmerkung", DAO.DataTypeEnum.dbMemo, FLanguageUtils.GetItem(3832, "Anmerkung als freier Text", ""))

        fld = Idx.CreateField("FACTORYNUMBER")
        fld.Attributes = DAO.FieldAttributeEnum.dbDescending
        Idx.Fields.Append(fld)
        fld = Idx.CreateField("Zeit")
        fld.Attributes = DAO.FieldAttributeEnum.dbDescending
        Idx.Fields.Append(fld)
        gtdData.Indexes.Append(Idx)
        gtdData.Fields.Delete("dummy")

    End Sub

    ''' <summary>
    ''' Copies each row of the older Fertigung table into Fertigungsdaten through a parameterized
    ''' INSERT held in a temporary, unnamed query definition. Zeit is set to the current time for
    ''' every copied row, not taken from the source row. If Fertigung cannot be opened, the error is
    ''' cleared and nothing is copied. The function never assigns its result, so it returns False.
    ''' </summary>
    Public Function MoveFertigungsdaten() As Boolean
        Dim RS As DAO.Recordset
        Dim Lu As String
        Dim qdf As DAO.QueryDef

        ' - Import nur, wenn die Fertigung Tabelle existiert.
        On Error Resume Next

        RS = gdbData.OpenRecordset("Fertigung")
        If Err.Number() = 0 Then
            qdf = gdbData.CreateQueryDef("", "PARAMETERS pFactoryNumber Text, pZeit DateTime, pPSensGNr Text, pBatteriesatzNr Text, pAnmerkung Memo; INSERT INTO Fertigungsdaten(Factorynumber, Zeit, PSensGNr, BatteriesatzNr, Anmerkung) Values (pFactoryNumber, pZeit, pPSensGNr, pBatteriesatzNr, pAnmerkung)")
            RS.MoveFirst()
            While Not RS.EOF
                Lu = RS.LastUpdated 'Update des akt Satzes abwarten!
                qdf.Parameters("pFactoryNumber").Value = RS.Fields("FACTORYNUMBER").Value
                qdf.Parameters("pZeit").Value = Now
                qdf.Parameters("pPSensGNr").Value = RS.Fields("PSensGNr").Value
                qdf.Parameters("pBatteriesatzNr").Value = RS.Fields("BatteriesatzNr").Value
                qdf.Parameters("pAnmerkung").Value = RS.Fields("Anmerkung").Value
                qdf.Execute(DAO.RecordsetOptionEnum.dbConsistent)
                RS.MoveNext()
            End While
        Else
            Err.Clear()
        End If


    End Function


	''' <summary>
	''' Reads one column from the current row of the given table. The recordset is reopened only
	''' when it belongs to another table. For Messungen and Auslesungen, a seek on the UID index
	''' runs unless the row already carries sUID. For Messpunkte, a seek on UIDID with sUID and iID
	''' runs unless the row already carries iID. With no match the result is Nothing.
	''' </summary>
	Private Function GetValue(ByRef mstrTable As String, ByRef mstrValue As String) As Object
		'********************************************************************************
		'* Titel:        Liest den gewünschten Wert aus der Datenbank                   *
		'* Beschreibung: Die Datenbank ist geöffnet, es wird der Record                 *
		'*               der gewünschten Tabelle geöffnet und gelesen. Bei den          *
		'*               Messpunkten existiert als Index eine ID.                       *
		'* Status:       Fertig                                                         *
		'********************************************************************************

		'UPGRADE_WARNING: Dokumentation für 1047DA4C-50A3-46BA-A3C2-4214D117B77A beachten.
		On Error Resume Next
		' When grsData is still Nothing, this comparison raises an error. Under Resume Next
		' execution continues inside the If, so the table gets opened on the first call.
		If grsData.Name <> mstrTable Then
			grsData = gdbData.OpenRecordset(mstrTable)
		End If

		Select Case mstrTable
			Case "Messungen", "Auslesungen"
				If grsData.Fields("UID").Value <> sUID Then
					grsData.Index = "UID"
					Call grsData.Seek("=", sUID)
				End If
			Case "Messpunkte"
				If grsData.Fields("ID").Value <> iID Then
					grsData.Index = "UIDID"
					Call grsData.Seek("=", sUID, iID)
				End If
		End Select

		If Not grsData.NoMatch Then
			GetValue = grsData.Fields(mstrValue).Value
		End If

	End Function

	''' <summary>
	''' Returns one field of the current row as text. The recordset is reopened only when it belongs
	''' to another table. A row that already carries sUID, and for points also iID or an iID of 0,
	''' is read without a seek. Otherwise
	''' Messungen seeks by UID and Messpunkte by ID. If the row reached does not belong to sUID,
	''' nothing is returned. Errors, a missing field included, are swallowed and also return
	''' nothing.
	''' </summary>
	Private Function ReadValue(ByRef mstrTable As String, ByRef mstrValue As String) As String
		'********************************************************************************
		'* Titel:        Liest den gewünschten Wert aus der Datenbank                   *
		'* Beschreibung: Die Datenbank ist geöffnet, es wird der Record                 *
		'*               der gewünschten Tabelle geöffnet und gelesen. Bei den          *
		'*               Messpunkten existiert als Index eine ID.                       *
		'* Status:       Fertig                                                         *
		'********************************************************************************
		Dim tmpUID As Object
		'UPGRADE_WARNING: Dokumentation für 1047DA4C-50A3-46BA-A3C2-4214D117B77A beachten.
		On Error Resume Next
		If grsData.Name <> mstrTable Then
			grsData = gdbData.OpenRecordset(mstrTable)
		End If
		tmpUID = grsData.Fields("UID").Value
		' The row is used as it stands when it carries sUID and, for points, also iID, or when iID
		' is 0. For example, with sUID A and iID 5, a current row with UID A and ID 5 is read
		' directly, while a row with UID A and ID 7 triggers a seek by ID 5.
		If tmpUID = sUID AndAlso (mstrTable <> "Messpunkte" OrElse iID = 0 OrElse grsData.Fields("ID").Value = iID) Then
			Select Case mstrTable
				Case "Messungen"
					If grsData.Fields("UID").Value = sUID Then
					End If
				Case "Messpunkte"
					If grsData.Fields("ID").Value = iID Then
					End If
			End Select
		Else
			Select Case mstrTable
				Case "Messungen"
					grsData.Index = "UID"
					Call grsData.Seek("=", sUID)
				Case "Messpunkte"
					' With iID 0, a point seek uses the UID index and lands on the first point of
					' the measurement in index order.
					If iID = 0 Then
						grsData.Index = "UID"
						Call grsData.Seek("=", sUID)
					Else
						grsData.Index = "ID"
						Call grsData.Seek("=", iID)
					End If
			End Select
			' After a failed seek there is no current row, so reading UID raises an error. Under
			' Resume Next the If body still runs, so the function exits and returns Nothing here
			' too.
			If grsData.Fields("UID").Value <> sUID Then
				Exit Function
			End If
		End If
		ReadValue = grsData.Fields(mstrValue).Value

	End Function
	''' <summary>
	''' Seeks key on the PrimaryKey index of the recordset that is already open; mstrTable plays no
	''' part in choosing it. The caller must therefore have grsData open on the right table. The
	''' single field is then written at once with Edit and Update. The result is True only when the
	''' row's UID equals key and no error was raised along the way.
	''' </summary>
	Function PutValue(ByRef mstrTable As String, ByRef Fieldname As String, ByRef value As Object, ByRef key As String) As Boolean
		'********************************************************************************
		'* Titel:        Setzt den gewünschten Wert aus der Datenbank                   *
		'* Beschreibung: Die Datenbank ist geöffnet, es wird der Record                 *
		'*                                                        *
		'* Status:       Fertig                                                         *
		'********************************************************************************

		'UPGRADE_WARNING: Dokumentation für 1047DA4C-50A3-46BA-A3C2-4214D117B77A beachten.
		On Error Resume Next

		grsData.Index = "PrimaryKey"
		Call grsData.Seek("=", key)
		'

		If grsData.Fields("UID").Value = key Then
			grsData.Edit()
			grsData.Fields(Fieldname).Value = value
			Call grsData.Update()

			PutValue = Err.Number = 0

		Else
			PutValue = False
		End If

	End Function


	''' <summary>
	''' Writes one column of the row for sUID (and iID for points), committing immediately through
	''' Edit and Update. If the current row already carries sUID, a point row must also carry iID;
	''' otherwise the method seeks by ID and accepts the result only if it still belongs to sUID.
	''' Any other table is neither sought nor reopened, so a write there lands only when the current
	''' row already carries sUID. If no matching row is reached, the method returns without writing.
	''' </summary>
	Private Sub WriteValue(ByRef mstrTable As String, ByRef mstrValue As String, ByRef value As Object)
		'********************************************************************************
		'* Titel:        Schreibt den gewünschten Wert in die Datenbank                  *
		'* Beschreibung: Die Datenbank ist geöffnet, es wird der Record                 *
		'*               der gewünschten Tabelle geöffnet und beschrieben.              *
		'*               Bei den Messpunkten existiert als Index eine ID.               *
		'* Status:       Fertig                                                         *
		'********************************************************************************

		'UPGRADE_WARNING: Dokumentation für 1047DA4C-50A3-46BA-A3C2-4214D117B77A beachten.
		On Error Resume Next
		' As in GetValue, a grsData that is still Nothing makes this test fail into the Then
		' branch, which opens the table.
		If grsData.Name <> mstrTable Then
			grsData = gdbData.OpenRecordset(mstrTable)
		End If

		Select Case CStr(grsData.Fields("UID").Value)
			Case sUID 'passender Satz gefunden
				Select Case mstrTable
					Case "Messungen"
						If grsData.Fields("UID").Value = sUID Then
						End If
					Case "Messpunkte"
						If grsData.Fields("ID").Value = iID Then
						Else
							grsData.Index = "ID"
							Call grsData.Seek("=", iID)
							If grsData.Fields("UID").Value <> sUID Then
								Exit Sub
							End If
						End If
				End Select

			Case Else
				Select Case mstrTable
					Case "Messungen"
						grsData.Index = "UID"
						Call grsData.Seek("=", sUID)
					Case "Messpunkte"
						grsData.Index = "ID"
						Call grsData.Seek("=", iID)
				End Select
				If grsData.Fields("UID").Value <> sUID Then
					Exit Sub
				End If
		End Select


		grsData.Edit()
		grsData.Fields(mstrValue).Value = value
		Call grsData.Update()

	End Sub

    ''' <summary>
    ''' Adds a row whose UID comes from MakeUID, and loops until Update succeeds. Error 3022, a
    ''' duplicate key, shows a message and retries with a fresh key. Any other error shows its text
    ''' and ends the application. On success the new row is sought by key so that it becomes current
    ''' for ReadValue and WriteValue, and the key is returned; sUID already holds it.
    ''' </summary>
    Function NewRecord(ByRef sTableName As String) As String

        grsData = gdbData.OpenRecordset(sTableName)
        Do
            grsData.AddNew()

            'UPGRADE_WARNING: Dokumentation für 1047DA4C-50A3-46BA-A3C2-4214D117B77A beachten.
            On Error Resume Next
            grsData.Fields("UID").Value = MakeUID()
            Call grsData.Update()
            If Err.Number = 0 Then
                grsData.Index = "PrimaryKey"
                Call grsData.Seek("=", sUID)
                NewRecord = sUID
            ElseIf Err.Number = 3022 Then
                Call MsgBox(FLanguageUtils.GetItem(4389, "Achtung doppelter Schlüssel, Bitte an Administrator Melden", ""))
            Else
                Call MsgBox(Err.Description) : End
            End If
        Loop Until Err.Number = 0

    End Function


    ''' <summary>
    ''' Scans all Messungen rows for the given factory number and kind (Art) whose PCTIME is later
    ''' than sTime, and keeps the latest one. For example, with matching rows at times t1 &lt; t2
    ''' &lt; t3 and sTime between t1 and t2, the row at t3 wins. sUID is set to the winner's key and
    ''' returned. With no match the result is empty but sUID keeps its earlier value. An error
    ''' during the scan ends the function with an unassigned result.
    ''' </summary>
    Function OpenMeasr(ByRef sFabrNr As Object, ByRef sTime As String, Optional ByRef Art As Short = 1) As String
        Dim tmpTime As String
        'UPGRADE_WARNING: Dokumentation für 1047DA4C-50A3-46BA-A3C2-4214D117B77A beachten.
        On Error Resume Next
        tmpTime = ""
        grsData = gdbData.OpenRecordset("Messungen")
        grsData.MoveFirst()
        Do Until grsData.EOF
            'UPGRADE_WARNING: Dokumentation für 1047DA4C-50A3-46BA-A3C2-4214D117B77A beachten.
            If Err.Number > 0 Then
                Exit Function
            ElseIf sFabrNr = grsData.Fields("FACTORYNUMBER").Value And (tmpTime = "" OrElse tmpTime < grsData.Fields("PCTIME").Value) And sTime < grsData.Fields("PCTIME").Value And grsData.Fields("Art").Value = Art Then
                tmpTime = grsData.Fields("PCTIME").Value
                sUID = grsData.Fields("UID").Value
            End If
            grsData.MoveNext()
        Loop
        If tmpTime <> "" Then
            OpenMeasr = sUID
        Else
            OpenMeasr = ""
        End If
    End Function

    ''' <summary>
    ''' Positions on the first row whose first index key is at or after sFabrNr in index1, then
    ''' walks forward while the factory number matches, keeping the UID with the latest PCTime. At
    ''' the first different number, MoveLast followed by MoveNext reaches EOF and ends the loop. The
    ''' result is empty when nothing matches, and sUID is not changed.
    ''' </summary>
    Function GetNewest(ByVal sTblName As String, ByVal sFabrNr As String) As String 'liefert Record newsten Satz mit der gewünschten Fabrnmummer
        Dim tmpTime As String
        tmpTime = ""
        grsData = gdbData.OpenRecordset(sTblName)
        grsData.Index = "index1"
        grsData.Seek(">=", sFabrNr)
        Dim tsUID As String = ""
        If Not grsData.NoMatch Then
            Do Until grsData.EOF
                If grsData.Fields("FACTORYNUMBER").Value = sFabrNr Then
                    If tmpTime = "" OrElse tmpTime < grsData.Fields("PCTime").Value Then
                        tmpTime = grsData.Fields("PCTime").Value
                        tsUID = grsData.Fields("UID").Value
                    End If
                Else
                    grsData.MoveLast()
                End If
                grsData.MoveNext()
            Loop
        End If
        GetNewest = tsUID

    End Function

    ''' <summary>
    ''' Starts a new point row for the measurement UID and makes it current by setting sUID and iID.
    ''' The ID is read from the pending new row before Update, so the counter value is taken at
    ''' AddNew. Errors are ignored.
    ''' </summary>
    Public Sub NewMeasrPoint(ByRef UID As String)
        'UPGRADE_WARNING: Dokumentation für 1047DA4C-50A3-46BA-A3C2-4214D117B77A beachten.
        On Error Resume Next
        grsData = gdbData.OpenRecordset("Messpunkte")
		grsData.AddNew()
		grsData.Fields("UID").Value = UID
		sUID = UID
		iID = grsData.Fields("ID").Value
		Call grsData.Update()

	End Sub

	''' <summary>
	''' Deletes the point with key and ID, then moves the ByRef ID to a neighbouring point of the
	''' same measurement. The nearest earlier point in UIDID order is preferred, otherwise the next
	''' later one; if neither belongs to key, ID becomes 0. For example, with points 3, 5 and 8,
	''' deleting 5 gives 3 and deleting 3 gives 5, while deleting the only point gives 0.
	''' </summary>
	Public Sub DeleteMeasrPoint(ByRef key As String, ByRef ID As Integer)
		'UPGRADE_WARNING: Dokumentation für 1047DA4C-50A3-46BA-A3C2-4214D117B77A beachten.
		On Error Resume Next
		grsData = gdbData.OpenRecordset("Messpunkte")
        grsData.Index = "UIDID"
        Call grsData.Seek("=", key, ID)
        If Not grsData.NoMatch Then
            grsData.Delete()
        End If
        Call grsData.Seek("<=", key, ID)  'findet automatisch den Vorgänger auch, wenn der genaue Satz nicht da ist!
		If grsData.NoMatch Then
            Call grsData.Seek(">=", key, ID)
        Else
            ' A predecessor that belongs to another measurement is not acceptable, so the search
            ' turns forward instead.
            If grsData.Fields("UID").Value <> key Then
                Call grsData.Seek(">=", key, ID)

            End If
        End If

        'Falls der Vorgänger nicht gefunden wird, kann eigentlich nur der erste Satz der Recordsets zutreffen.
        If Not grsData.NoMatch Then
            If grsData.Fields("UID").Value = key Then
                ID = grsData.Fields("ID").Value
            Else
                ID = 0
            End If
        Else
            ID = 0
        End If


    End Sub

	''' <summary>
	''' The parameter shadows the field of the same name, so the field sUID is left unchanged.
	''' Deletes the measurement row, then keeps seeking the UID index and deleting until no point
	''' row for that key remains. Readouts are not touched.
	''' </summary>
	Public Sub DeleteMeasr(ByRef sUID As String)
		'UPGRADE_WARNING: Dokumentation für 1047DA4C-50A3-46BA-A3C2-4214D117B77A beachten.
		On Error Resume Next

		grsData = gdbData.OpenRecordset("Messungen")
		grsData.Index = "UID"
        Call grsData.Seek("=", sUID)
        If grsData.Fields("UID").Value = sUID Then
            grsData.Delete()

        End If


        grsData = gdbData.OpenRecordset("Messpunkte")
        grsData.Index = "UID"
        Call grsData.Seek("=", sUID)
        Do While Not grsData.NoMatch
            grsData.Delete()
            Call grsData.Seek("=", sUID)

        Loop

    End Sub
    ''' <summary>
    ''' Deletes the readout with the given key, showing a message if it is missing. All Meldungen
    ''' rows with the same key are then removed by repeated seek-and-delete, even when the readout
    ''' itself was not found.
    ''' </summary>
    Public Sub DelAuslesung(ByRef sUID As String)
        'UPGRADE_WARNING: Dokumentation für 1047DA4C-50A3-46BA-A3C2-4214D117B77A beachten.
        On Error Resume Next

        grsData = gdbData.OpenRecordset("Auslesungen")
        grsData.Index = "UID"
        Call grsData.Seek("=", sUID)
        If grsData.NoMatch Then
            Call MsgBox(FLanguageUtils.GetItem(550, "Auslesung nicht gefunden", ""))
        Else
            grsData.Delete()

        End If

        grsData = gdbData.OpenRecordset("Meldungen")
        grsData.Index = "UID"
        Call grsData.Seek("=", sUID)
        Do While Not grsData.NoMatch
            grsData.Delete()
            Call grsData.Seek("=", sUID)

        Loop

    End Sub

	''' <summary>
	''' Averages the named column over all points of key. The walk starts at the first index match
	''' and continues in UID index order until the key changes or the end is reached. Null values
	''' are skipped and not counted: the values 1.0, null and 3.0 give 2.0. With no usable value the
	''' result is 0. The counter is a Short, so it holds at most 32767 values.
	''' </summary>
	Function ReadAvg(ByRef value As String, ByRef key As String) As Double
		Dim tmpCount As Short
		Dim tmpSum As Double
		Dim ende As Boolean
		'UPGRADE_WARNING: Dokumentation für 1047DA4C-50A3-46BA-A3C2-4214D117B77A beachten.
		On Error Resume Next
		grsData = gdbData.OpenRecordset("Messpunkte")
		tmpSum = 0
		tmpCount = 0
		grsData.Index = "UID"
		Call grsData.Seek("=", key)
		ende = False
		Do While Not grsData.NoMatch And Not ende
			'UPGRADE_WARNING: Dokumentation für 1047DA4C-50A3-46BA-A3C2-4214D117B77A beachten.
			If Not IsDbNull(grsData.Fields(value).Value) Then
				tmpSum = tmpSum + grsData.Fields(value).Value
				tmpCount = tmpCount + 1
			End If
			grsData.MoveNext()
			ende = grsData.EOF
			If Not ende Then
				ende = grsData.Fields("UID").Value <> key
			End If
		Loop
		If tmpCount > 0 Then
			ReadAvg = tmpSum / tmpCount
		Else
			ReadAvg = 0
		End If


	End Function
	''' <summary>
	''' Stores the given target values on every point of key, together with each point's error in
	''' percent of its target. PErr is (PRESSURE - PSoll) * 100 / PSoll, so 1.02 against 1.00 gives
	''' 2. TErr divides by the absolute temperature instead: a measured 21 against a target of 20
	''' gives 100 / 293.15, about 0.341.
	''' </summary>
	Sub putAvg(ByRef PSoll As Double, ByRef TSoll As Double, ByRef KSoll As Double, ByRef ZSoll As Double, ByRef key As String)
		Dim ende As Boolean
		'TErrAvg soll -T-Soll / T-Soll *100
		'UPGRADE_WARNING: Dokumentation für 1047DA4C-50A3-46BA-A3C2-4214D117B77A beachten.
		On Error Resume Next
		grsData = gdbData.OpenRecordset("Messpunkte")
		grsData.Index = "UID"
		Call grsData.Seek("=", key)
		ende = False
		Do While Not grsData.NoMatch And Not ende
			grsData.Edit()
			grsData.Fields("PSoll").Value = PSoll
			' DirectCast succeeds only when the stored value is a boxed Double. A null measurement
			' makes it fail; Resume Next skips that line, and the error column keeps its previous
			' value.
			grsData.Fields("PErr").Value = (DirectCast(grsData.Fields("PRESSURE").Value, Double) - PSoll) * 100 / PSoll

			grsData.Fields("TSoll").Value = TSoll
			grsData.Fields("TErr").Value = (DirectCast(grsData.Fields("TEMPERATURE").Value, Double) - TSoll) * 100 / (TSoll + 273.15)

			grsData.Fields("KSoll").Value = KSoll
			grsData.Fields("KErr").Value = (DirectCast(grsData.Fields("KVALUE").Value, Double) - KSoll) * 100 / KSoll

			grsData.Fields("ZSoll").Value = ZSoll
			grsData.Fields("ZErr").Value = (DirectCast(grsData.Fields("ZVALUE").Value, Double) - ZSoll) * 100 / ZSoll

			Call grsData.Update()

			grsData.MoveNext()
			ende = grsData.EOF
			If Not ende Then
				ende = grsData.Fields("UID").Value <> key
			End If
		Loop
	End Sub
	''' <summary>
	''' Walks every point in UIDID order and counts those belonging to key. The ByRef Index receives
	''' the 1-based position of the point with ID, or 0 when that point is absent. For example, with
	''' points 3, 5 and 8 and ID 5, the function returns 3 and Index becomes 2.
	''' </summary>
	Function MeasrPointCount(ByRef key As String, ByRef ID As Integer, ByRef Index As Short) As Short
		Dim tmp_Count As Short
		'UPGRADE_WARNING: Dokumentation für 1047DA4C-50A3-46BA-A3C2-4214D117B77A beachten.
		On Error Resume Next
		grsData = gdbData.OpenRecordset("Messpunkte")
		tmp_Count = 0
		Index = 0
		grsData.Index = "UIDID"
		grsData.MoveFirst()
		Do While Not grsData.EOF
			If grsData.Fields("UID").Value = key Then
				tmp_Count = tmp_Count + 1
				If grsData.Fields("ID").Value = ID Then
					Index = tmp_Count
				End If
			End If
			grsData.MoveNext()
		Loop
		MeasrPointCount = tmp_Count

	End Function
	''' <summary>
	''' Reverse of MeasrPointCount: returns the ID at the 1-based position Index among the points of
	''' key, in UIDID order. With points 3, 5 and 8, Index 3 gives 8. A position outside the range
	''' leaves the result at 0. Errors from opening the table are raised, because the error handler
	''' is set only after the open.
	''' </summary>
	Function GetID(ByRef key As String, ByRef Index As Short) As Integer
		Dim tmp_Count As Short
		grsData = gdbData.OpenRecordset("Messpunkte")
		tmp_Count = 0
		grsData.Index = "UIDID"
		'UPGRADE_WARNING: Dokumentation für 1047DA4C-50A3-46BA-A3C2-4214D117B77A beachten.
		On Error Resume Next
		grsData.MoveFirst()
		Do While Not grsData.EOF
			If grsData.Fields("UID").Value = key Then
				tmp_Count = tmp_Count + 1
				If Index = tmp_Count Then
					GetID = grsData.Fields("ID").Value
				End If
			End If
			grsData.MoveNext()
		Loop


	End Function
	''' <summary>
	''' Opens a fresh recordset into the caller's variable, leaving grsData untouched. When ID is
	''' omitted, the row is sought by UID on PrimaryKey; otherwise by UID and ID on UIDID. Returns
	''' whether a row was found.
	''' </summary>
	Function SeekRecSet(ByRef TableName As String, ByRef UID As String, ByRef RecSet As DAO.Recordset, Optional ByRef ID As Object = Nothing) As Boolean
		RecSet = gdbData.OpenRecordset(TableName)
		If IsNothing(ID) Then
			RecSet.Index = "PrimaryKey"
			Call RecSet.Seek("=", UID)
		Else
			RecSet.Index = "UIDID"
			Call RecSet.Seek("=", UID, ID)
		End If
		SeekRecSet = Not RecSet.NoMatch

	End Function
	''' <summary>
	''' Seeks in a recordset the caller already holds. An ID above 0 uses the UIDID index; the
	''' default 0 uses PrimaryKey with UID alone. A recordset that is Nothing gives False.
	''' </summary>
	Function FindRec(ByRef UID As String, ByRef RecSet As DAO.Recordset, Optional ByVal ID As Object = 0) As Boolean
		If Not RecSet Is Nothing Then
			If ID > 0 Then
				RecSet.Index = "UIDID"
				Call RecSet.Seek("=", UID, ID)
			Else
				RecSet.Index = "PrimaryKey"
				Call RecSet.Seek("=", UID)
			End If

			FindRec = Not RecSet.NoMatch
		Else
			FindRec = False
		End If
	End Function
	''' <summary>
	''' Releases the recordset, the database and the workspace through CloseDB.
	''' </summary>
	Private Sub Class_Terminate_Renamed()
		Call CloseDB()
	End Sub

End Class
