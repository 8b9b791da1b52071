Imports System.IO
Imports System.Threading
Imports VCModul.basPrfConst
Imports VCModul.Kernel32
Imports VCModul.FileUtils
Imports VCModul.RegistryUtils
Imports VCModul.PathUtils
Imports VCModul.MyHelper

Module basMain

    ''' <summary>
    ''' Main form of the application; it is created in Main before the language, menu and status bar
    ''' calls that reach into it, and Main hands it to Application.Run.
    ''' </summary>
    Public MymdiVC As mdivc
    Public _HandleVCNormal As basVCTCP.Receive
    ''' <summary>
    ''' Declared WithEvents so that Handles clauses elsewhere can bind to the port's events.
    ''' </summary>
    Public WithEvents ComVCNormal As MySerialCom
    ''' <summary>
    ''' Main sets this after the data database check succeeds, and RunImportDB replaces it with a
    ''' connection to the file the user chose.
    ''' </summary>
    Public ADODatenDB As clsADOData
    ''' <summary>
    ''' Set in Main from the INI key Einstellungen/DEBUGMODUS or the command-line word DEBUGMODUS;
    ''' LogPrint writes to the log only when this or its Severe argument is set.
    ''' </summary>
    Public DebugModus As Boolean
    Private Logofile As String
    ''' <summary>
    ''' Base directory for the INI file, the Sensor folder and the databases. It stays empty until
    ''' Main assigns it, so any path built from it before then is relative.
    ''' </summary>
    Public DataDir As String = ""

    ''' <summary>
    ''' FTLLizenz stores one of these localized names rather than a code, and setMenuRight and
    ''' SetStatusBar compare it against the names in the current language; ChangeLng therefore
    ''' recomputes FTLLizenz after switching language.
    ''' </summary>
    Public Function BaseVersion() As String
        BaseVersion = FLanguageUtils.GetItem(4945, "Basis", "")
    End Function

    Public Function FullVersion() As String
        FullVersion = FLanguageUtils.GetItem(4946, "Voll", "")
    End Function

    Public Function LabVersion() As String
        LabVersion = FLanguageUtils.GetItem(3172, "Prüfstelle", "")
    End Function

    ''' <summary>
    ''' Built from DataDir on every call, so it is only meaningful after Main has set DataDir.
    ''' </summary>
    Public Function GetVCIniFile() As String
        GetVCIniFile = Path.Combine(DataDir, "VCModul.INI")
    End Function

    ''' <summary>
    ''' Installed in Main for AppDomain.UnhandledException; the cast assumes ExceptionObject is an
    ''' Exception. The handler only logs the exception and shows its message.
    ''' </summary>
    Public Sub MyHandler(ByVal sender As Object, ByVal args As UnhandledExceptionEventArgs)
        Dim ex As Exception = CType(args.ExceptionObject, Exception)
        MyLogging.WriteExceptionLog(ex)
        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Receives UI-thread exceptions because Main sets UnhandledExceptionMode.CatchException; after
    ''' the message the message loop keeps running.
    ''' </summary>
    Public Sub MyThreadHandler(sender As Object, args As ThreadExceptionEventArgs)
        Dim ex As Exception = args.Exception
        MyLogging.WriteExceptionLog(ex)
        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Builds the Windows VirtualStore mirror of an install folder by dropping the first three
    ''' characters (the drive root). For example, C:\Program Files (x86)\VCModul maps to
    ''' &lt;UserProfile&gt;\Appdata\local\VirtualStore\Program Files (x86)\VCModul. It returns an
    ''' empty string when that folder does not exist, and callers test for that.
    ''' </summary>
    Private Function GetVirtualPath(sInstallDir As String) As String
        Dim sVirtualPath As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) + _
                                    "\Appdata\local\VirtualStore\" + Mid(sInstallDir, 4)
        If Directory.Exists(sVirtualPath) Then Return sVirtualPath
        Return ""
    End Function

    ''' <summary>
    ''' Case-insensitive substring test against the Program Files (x86) folder. Under that folder,
    ''' files the program wrote were redirected into VirtualStore, which is why the migration code
    ''' looks there.
    ''' </summary>
    Private Function InstalledInX86(sInstallDir As String) As Boolean
        Return sInstallDir.ToLower().Contains(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86).ToLower())
    End Function

    ''' <summary>
    ''' Copies the top-level INI files from the old install folder into DataDir. A second copy from
    ''' the VirtualStore mirror follows for x86 installs, because the INI files written at run time
    ''' were stored there.
    ''' </summary>
    Private Sub AbgleichINIFiles(sInstallDir As String)
        CopyFiles(sInstallDir, DataDir, "*.ini", SearchOption.TopDirectoryOnly, "Zulassung.ini", True)
        If InstalledInX86(sInstallDir) Then
            CopyFiles(GetVirtualPath(sInstallDir), DataDir, "*.ini", SearchOption.TopDirectoryOnly, "Zulassung.ini", True)
        End If
    End Sub

    ''' <summary>
    ''' Pass 1 takes Sensor files from the install folder. Pass 2 takes them from the VirtualStore
    ''' mirror, only for x86 installs whose mirror exists; otherwise sDataDir stays empty and the
    ''' pass is skipped.
    ''' </summary>
    Private Sub AbgleichSensorFiles(sInstallDir As String, sIniFile As String)
        For i As Short = 1 To 2
            Dim sDataDir As String = ""
            If i = 1 Then
                sDataDir = sInstallDir
            Else
                If InstalledInX86(sInstallDir) Then
                    sDataDir = GetVirtualPath(sInstallDir)
                End If
            End If
            If Not String.IsNullOrEmpty(sDataDir) Then
                Dim sDataSensorDir As String = Path.Combine(sDataDir, "Sensor")
                Dim sMyDataDir As String = Path.Combine(DataDir, "Sensor")
                Dim iCountFiles As Integer = CopyFiles(sDataSensorDir, sMyDataDir, "*.*",
                                                       SearchOption.TopDirectoryOnly, "", True)
                ' The INI key Directories/Sensor is redirected to DataDir\Sensor whenever files
                ' were copied, and always for x86 installs, even when a pass copied nothing.
                If InstalledInX86(sInstallDir) Or iCountFiles > 0 Then
                    WritePrivateProfileString("Directories", "Sensor", sMyDataDir, sIniFile)
                End If
            End If

        Next
    End Sub

    ''' <summary>
    ''' Moves the measurement database into DataDir according to the old INI value Database/Data.
    ''' The value can be empty (stop), a full path that is kept in use, the bare name Daten.mdb, or
    ''' a path under Program Files (x86). Any other value is only logged.
    ''' </summary>
    Private Sub AbgleichDatenDB(sInstallDir As String, sIniFile As String)
        ' For x86 installs the old files live in VirtualStore. If that mirror is missing,
        ' GetVirtualPath returns an empty string and the install folder is used instead.
        Dim sOldDataDir As Object = If(InstalledInX86(sInstallDir), GetVirtualPath(sInstallDir), sInstallDir)
        If String.IsNullOrEmpty(sOldDataDir) Then
            sOldDataDir = sInstallDir
        End If
        Dim sMyDataDB As Object = Path.Combine(DataDir, "Daten.mdb")
        ' Backs up the DataDir copy of Daten.mdb into DataDir\Backup before any of the branches
        ' below replace or delete it.
        BackupFile(sMyDataDB, Path.Combine(DataDir, "Backup"), True)
        Dim sOldDBFile As String = ReadPrivateProfileString(sIniFile, "Database", "Data", "", True)
        If String.IsNullOrEmpty(sOldDBFile) Then
            Exit Sub
        End If

        ' A custom database path outside Program Files (x86) that still exists is kept as it is.
        ' The local Daten.mdb is deleted so that only one database is in use. A delete failure is
        ' only logged.
        If Not InstalledInX86(sInstallDir) AndAlso sOldDBFile <> "Daten.mdb" AndAlso File.Exists(sOldDBFile) Then
            MyLogging.WriteLog(String.Format("Vorhandene Datenbank '{0}' wird weiter genutzt", sOldDBFile), "INFO")
            Try
                File.Delete(sMyDataDB)
            Catch Ex As Exception
                MyLogging.WriteExceptionLog(Ex)
            End Try
        Else
            ' Bare name: copy Daten.mdb from the old data folder. The original is deleted only
            ' when BackupFile returned a non-empty path, so the source is never removed without a
            ' backup.
            If sOldDBFile = "Daten.mdb" Then
                If CopyFiles(sOldDataDir, DataDir, "Daten.mdb", SearchOption.TopDirectoryOnly, "", True) > 0 Then
                    Try
                        Dim sPath As String = BackupFile(Path.Combine(sOldDataDir, "Daten.mdb"), "", True)
                        If Not String.IsNullOrEmpty(sPath) Then
                            File.Delete(Path.Combine(sOldDataDir, "Daten.mdb"))
                        End If
                    Catch Ex As Exception
                        MyLogging.WriteExceptionLog(Ex)
                    End Try
                End If
                ' The INI entry is rewritten to the absolute DataDir path even when nothing was
                ' copied.
                WritePrivateProfileString("Database", "Data", Path.Combine(DataDir, "Daten.mdb"), sIniFile)

            ElseIf InStr(sOldDBFile, Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)) > 0 Then
                ' The old path points into Program Files (x86), so the real file sits in the
                ' VirtualStore mirror of its folder. Only the file name is kept, and the database
                ' moves into DataDir under the same name.
                Dim sVirtualPath As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) + _
                    "\Appdata\local\VirtualStore\" + Mid(Path.GetDirectoryName(sOldDBFile), 4)
                If CopyFiles(sVirtualPath, DataDir, Path.GetFileName(sOldDBFile), SearchOption.TopDirectoryOnly, "", True) > 0 Then
                    Try
                        Dim sPath As String = BackupFile(sOldDBFile, "", True)
                        If Not String.IsNullOrEmpty(sPath) Then
                            File.Delete(sOldDBFile)
                        End If
                    Catch Ex As Exception
                        MyLogging.WriteExceptionLog(Ex)
                    End Try
                End If
                ' As in the bare-name branch, the INI points at DataDir whether or not the copy
                ' succeeded.
                WritePrivateProfileString("Database", "Data", Path.Combine(DataDir, Path.GetFileName(sOldDBFile)), sIniFile)
            Else
                MyLogging.WriteLog(String.Format("Keine Datenbank '{0}' kopiert", sOldDBFile), "INFO")
            End If
        End If
    End Sub

    ''' <summary>
    ''' One-time migration from an earlier installation. It runs only while the Version key is
    ''' missing from the DataDir INI; Main writes that key after a successful start, so later starts
    ''' skip the migration.
    ''' </summary>
    Private Sub DatenabgleichPrevInstallation()
        ' The default value of the App Paths key holds the full path of the registered executable.
        ' When the key is absent or empty, there is no previous installation to migrate.
        Dim sInstallDir As Object = GetRegValue(Microsoft.Win32.Registry.LocalMachine, "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\VCModul.exe", "")
        If String.IsNullOrEmpty(sInstallDir) Then
            Exit Sub
        End If
        Dim sBaseDir As String = Path.GetDirectoryName(sInstallDir.ToString)
        If Directory.Exists(sBaseDir) Then
            Dim sOldIniFile As String = Path.Combine(sBaseDir, "VCModul.INI")
            Dim sMyIniFile As String = Path.Combine(DataDir, "VCModul.INI")
            Dim sOldVersion As String = ReadPrivateProfileString(sMyIniFile, "VCModul", "Version", "", False)
            ' An empty Version in the DataDir INI marks the first start with this data location.
            ' Only then are INI files, Sensor files, the firmware path and the database taken
            ' over.
            If sOldVersion = "" Then
                MyLogging.WriteLog(String.Format("Start Datenablgeich von '{0}'", sBaseDir.ToString), "INFO")
                If InstalledInX86(sBaseDir) Then
                    MyLogging.WriteLog(String.Format("Virtueller Pfad: '{0}'", GetVirtualPath(sBaseDir)), "INFO")
                End If
                AbgleichINIFiles(sBaseDir)
                AbgleichSensorFiles(sBaseDir, sMyIniFile)
                ' The firmware database path is set before AbgleichDatenDB, independently of where
                ' the old INI pointed.
                WritePrivateProfileString("Database", "Firmware", Path.Combine(DataDir, "FirmwareDB.mdb"), sMyIniFile)
                AbgleichDatenDB(sBaseDir, sMyIniFile)
                ' Leaving here prevents the older migration block below from running a second time
                ' on the same data.
                Exit Sub
            End If
        End If

        ' Cuts the executable name off the registry value, for example X:\Prog\VCModul.exe becomes
        ' X:\Prog. The value must contain \VCModul.exe.
        Dim sRegBaseDir As String = Mid(sInstallDir, 1, InStr(sInstallDir, "\VCModul.exe") - 1)
        Debug.Print(sRegBaseDir.ToString)

        Dim objFSO As Scripting.FileSystemObject = New Scripting.FileSystemObject

        Dim sIniPfad As String = Path.Combine(DataDir, "VCModul.INI")
        Dim sVerData As String = ReadPrivateProfileString(sIniPfad, "VCModul", "Version", "", False)

        ' This block runs only when the registered folder no longer exists and no Version is
        ' recorded, because the other two cases have already returned or leave sVerData non-empty.
        If sVerData = "" Then
            '***************************************************************************************************
            '*** Datensicherung **********************************************************************************
            '***************************************************************************************************

            If InStr(sRegBaseDir, Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)) = 0 Then
                ' Files are moved, not copied. A failure on one file is ignored so that the
                ' remaining files are still processed.
                Try
                    For Each sFile As String In My.Computer.FileSystem.GetFiles(sRegBaseDir,
                                                                 FileIO.SearchOption.SearchTopLevelOnly, "*.ini")
                        Try
                            objFSO.MoveFile(sFile, DataDir & "\" & My.Computer.FileSystem.GetName(sFile))
                        Catch Ex As Exception
                        End Try
                    Next
                Catch ex As Exception
                End Try

                WritePrivateProfileString("Database", "Firmware", DataDir & "\FirmwareDB.mdb",
                                          sIniPfad)

                ' A bare Daten.mdb entry is made absolute, pointing at the old install folder
                ' rather than at DataDir.
                Dim sIOData = ReadPrivateProfileString(sIniPfad, "Database", "Data", "", True)
                If sIOData = "Daten.mdb" Then
                    WritePrivateProfileString("Database", "Data", sRegBaseDir & "\Daten.mdb",
                                              sIniPfad)
                End If
                Try
                    For Each sFile As String In My.Computer.FileSystem.GetFiles(sRegBaseDir & "\Sensor",
                                                                 FileIO.SearchOption.SearchTopLevelOnly, "*.*")
                        Try
                            objFSO.MoveFile(sFile, DataDir & "\Sensor\" & My.Computer.FileSystem.GetName(sFile))
                        Catch ex As Exception
                        End Try

                    Next
                Catch ex As Exception
                End Try
            Else
                '***** Datensicherung bei Programm unter Programme(x86) und Vista

                Dim sIniFileName = sRegBaseDir & "\VCModul.INI"
                ' An empty Database/Data in the old INI means its real settings live in
                ' VirtualStore, so the INI files, the firmware path and the Sensor files are taken
                ' from there.
                Dim sIOData = ReadPrivateProfileString(sIniFileName, "Database", "Data", "", False)
                If sIOData = "" Then
                    Dim sVirtualStorePath = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) + _
                            "\Appdata\local\VirtualStore\" + Mid(sRegBaseDir, 4)

                    Try
                        For Each sFile As String In My.Computer.FileSystem.GetFiles(
                               sVirtualStorePath, FileIO.SearchOption.SearchTopLevelOnly, "*.ini")

                            objFSO.MoveFile(sFile, DataDir & "\" & My.Computer.FileSystem.GetName(sFile))

                        Next

                        WritePrivateProfileString("Database", "Firmware", DataDir & "\FirmwareDB.mdb",
                                            sIniPfad)

                        For Each sFile As String In _
                          My.Computer.FileSystem.GetFiles(sVirtualStorePath & "\Sensor",
                                                          FileIO.SearchOption.SearchTopLevelOnly, "*.*")

                            objFSO.MoveFile(sFile, DataDir & "\Sensor\" & My.Computer.FileSystem.GetName(sFile))

                        Next
                    Catch ex As Exception
                    End Try

                    ' The entry is read again because the moved INI files may have replaced the
                    ' DataDir INI.
                    sIOData = ReadPrivateProfileString(sIniPfad, "Database", "Data", "", True)

                    Try
                        ' An existing Daten.mdb is removed first, because File.Move does not
                        ' overwrite an existing target.
                        If File.Exists(DataDir & "\Daten.mdb") Then
                            File.Delete(DataDir & "\Daten.mdb")
                        End If

                        If sIOData = "Daten.mdb" Then
                            File.Move(sVirtualStorePath & "\" & "Daten.mdb",
                                      DataDir & "\Daten.mdb")
                        ElseIf InStr(sIOData, Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)) > 0 Then
                            ' The path is rebased onto its VirtualStore mirror, then the file is
                            ' moved to DataDir and the INI is pointed at the new location.
                            sIOData = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) + _
                                    "\Appdata\local\VirtualStore\" + Mid(sIOData, 4)

                            objFSO.MoveFile(sIOData, DataDir & "\" & _
                              My.Computer.FileSystem.GetName(sIOData))

                            WritePrivateProfileString("Database", "Data", DataDir & "\" & _
                                My.Computer.FileSystem.GetName(sIOData), sIniPfad)
                        End If
                    Catch ex As Exception
                        ' A failure while moving the database is reported and ends the
                        ' application, so the program does not start with half-migrated data.
                        MsgBox("Fehler bei der Datenübernahme: " & ex.Message)
                        End
                    End Try

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Startup order matters: exception handlers, DataDir, migration, main form, licence, language,
    ''' then the user or connection dialog, directory checks, database check and the version marker.
    ''' Each loop below repeats until its setting is valid or the user cancels, and cancel ends the
    ''' program.
    ''' </summary>
    <STAThread()> Public Sub Main()

        Dim currentDomain As AppDomain = AppDomain.CurrentDomain
        AddHandler currentDomain.UnhandledException, AddressOf MyHandler
        ' This has to run before any form is created, which is why it precedes New mdivc.
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException)
        AddHandler Application.ThreadException, AddressOf MyThreadHandler


        ' DataDir must be set before the migration and before any GetVCIniFile call, because both
        ' build their paths on it.
        DataDir = GetProgramDataDir()
        DatenabgleichPrevInstallation()

        MymdiVC = New mdivc

        Dim StartInfo As String()
        StartInfo = Environment.GetCommandLineArgs()
        Dim myStartInfo As New List(Of String)
        myStartInfo.AddRange(StartInfo)

        Dim sIniFile As String = GetVCIniFile()
        ' The lowered INI value is looked up inside the literal "true", so "True" in any case
        ' enables debug mode. The default "False" does not.
        DebugModus = InStr("true", LCase(ReadPrivateProfileString(sIniFile, "Einstellungen",
                             "DEBUGMODUS", "False", True))) > 0

        DebugModus = DebugModus Or myStartInfo.Contains("DEBUGMODUS")
        ' CheckLizenz has to run before ChangeLng, because ChangeLng rebuilds FTLLizenz from the
        ' LizCode that CheckLizenz sets.
        gCInit()
        CheckLizenz()
        ChangeLng(CInt(ReadPrivateProfileString(sIniFile, "Einstellungen", "Sprache", "1", True)))
        MymdiVC.MySendForm.UpdateLanguage()

        MymdiVC.UpdateLanguage()

        ' Remote-connect start: the code reads the command-line arguments at fixed positions.
        ' Index 2 is the target, index 3 the mux and index 4 the mux channel, regardless of where
        ' CONNECT itself appears.
        If myStartInfo.Contains("CONNECT") Then

            User = ReadPrivateProfileString(sIniFile, "USER", "Name", "unknown", True)

            City = ReadPrivateProfileString(sIniFile, "USER", "City", "Rheinau", True)

            If myStartInfo.Count > 2 Then
                Dim mdlg As New frmModemControl()
                ' A target that contains a colon is split at the first colon into LastIP and
                ' LastPort and selects IP mode. Without a colon, the whole argument is taken as a
                ' phone number.
                If InStr(myStartInfo(2), ":") > 0 Then
                    LastIP = Mid(myStartInfo(2), 1, InStr(myStartInfo(2), ":") - 1)
                    LastPort = Mid(myStartInfo(2), InStr(myStartInfo(2), ":") + 1)
                    mdlg.IPMode = True
                Else
                    LastPhoneNumber = myStartInfo(2)
                    mdlg.IPMode = False
                End If
                If myStartInfo.Count > 3 Then
                    LastMux = myStartInfo(3)
                End If

                If myStartInfo.Count > 4 Then
                    ' The channel argument must be numeric for CShort to convert it.
                    LastMuxChannel = CShort(myStartInfo(4))
                End If
                ' The modem form is shown without a modal dialog and told to connect at once;
                ' startup then continues with the checks below.
                mdlg.Show()
                mdlg.Connect()

            Else
                MsgBox(FLanguageUtils.GetItem(270, "Verbindungs-Einstellungen fehlerhaft", ""))
            End If
        Else
            ' Without CONNECT, the user dialog is shown modally before the directory checks.
            frmUser.ShowDialog()
        End If
        ' The firmware database must open; until it does, the directory dialog is shown again,
        ' with no way out other than fixing the path.
        While Not InitFirmwareDB()
            frmDirectories.ShowDialog()
        End While

        Dim sProDir As String = ReadPrivateProfileString(sIniFile, "Directories", "Sensor", "Sensor", True)
        ' checkDir takes its argument ByRef, so sProDir, ProtDir and SaveDir come back absolute,
        ' without a trailing backslash, and created if missing.
        While Not checkDir(sProDir)
            If MsgBox(FLanguageUtils.GetItem(358, "Sensorverzeichnis ungültig", ""), MsgBoxStyle.OkCancel) _
                 = MsgBoxResult.Cancel Then
                End
            Else
                frmDirectories.ShowDialog()
            End If
            ' After the dialog, the Sensor key is read again with an empty default. An empty value
            ' resolves to DataDir itself.
            sProDir = ReadPrivateProfileString(sIniFile, "Directories", "Sensor", "", True)
        End While

        ProtDir = ReadPrivateProfileString(sIniFile, "Directories", "Protokoll", "Protokoll", True)
        While Not checkDir(ProtDir)
            If MsgBox(FLanguageUtils.GetItem(362, FLanguageUtils.GetItem(362, "Kein gültiges Protokollverzeichnis!", ""), ""),
                 MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                End
            Else
                frmDirectories.ShowDialog()
            End If
            ProtDir = ReadPrivateProfileString(sIniFile, "Directories", "Protokoll", "", True)
        End While

        SaveDir = ReadPrivateProfileString(sIniFile, "Directories", "MWSSave", "MWSSave", True)
        While Not checkDir(SaveDir)
            If MsgBox(FLanguageUtils.GetItem(4671, "Kein gültiges Verzeichnis für Datenrettung!", ""), MsgBoxStyle.OkCancel) _
                                                = MsgBoxResult.Cancel Then
                End
            Else
                frmDirectories.ShowDialog()
            End If
            SaveDir = ReadPrivateProfileString(sIniFile, "Directories", "MWSSave", "MWSSave", True)
        End While

        Dim obj As Object
        ' Seeds the VB random generator with the value from TheSeeder.
        Randomize(TheSeeder)

        Dim MyClsData As clsData
        ' Opens the data database only as a check. Cancel ends the program; otherwise the
        ' directory dialog is shown and the open is tried again.
        Do
            MyClsData = New clsData
            If Not MyClsData.isOpen Then
                If MyClsData.Cancel Then
                    End
                Else
                    frmDirectories.ShowDialog()
                End If
            End If
        Loop Until MyClsData.isOpen
        ' The check connection is closed before the shared ADODatenDB connection is created.
        MyClsData.CloseDB()
        ADODatenDB = New clsADOData("")
        AktAuslesung.FactoryNumber = ReadPrivateProfileString(sIniFile, "Auslesung", "FactoryNumber", "", True)
        AktAuslesung.UID = ReadPrivateProfileString(sIniFile, "Auslesung", "UID", "", True)
        ' The version is stored as Major.Minor.Build.Revision. Writing it marks this DataDir as
        ' initialised, so DatenabgleichPrevInstallation skips the migration on later starts.
        obj = My.Application.Info.Version.Major.ToString("#0") & "." & My.Application.Info.Version.Minor.ToString("#0") & "." & _
          My.Application.Info.Version.Build.ToString("#0") & "." & My.Application.Info.Version.Revision.ToString("#0")
        WritePrivateProfileString("VCModul", "Version", obj, sIniFile)

        SetStatusBar()

        Dim Meldung As String = "Gestartet"
        LogPrint(Meldung)

        Call SearchBeamexMC6Devices(False)

        ' Starts the message loop with the main form; Main returns when that form closes.
        Application.Run(MymdiVC)
    End Sub


    ''' <summary>
    ''' Returns the Number-th field (1-based) of s. Delimiter defaults to a comma. For example,
    ''' StrToken("a,b,c,", 2) drops "a," once and returns "b". The requested field must be followed
    ''' by a delimiter, so a string whose last field is needed has to end with one.
    ''' </summary>
    Public Function StrToken(ByVal s As String, ByRef Number As Short, Optional ByRef Delimiter As Object = Nothing) As String


        If (IsNothing(Delimiter)) Then
            Delimiter = ","
        End If

        Dim i As Short
        For i = 1 To Number - 1
            s = Mid(s, InStr(s, CStr(Delimiter)) + 1)
        Next i
        s = Mid(s, 1, InStr(s, CStr(Delimiter)) - 1)
        StrToken = s
    End Function

    ''' <summary>
    ''' Maps the licence code to a localized licence name. A 1 in character 1 selects the full
    ''' version and a 1 in character 3 the lab version; the later check wins, so "101" gives the lab
    ''' version. Shorter or empty codes give the base version, because Mid then returns an empty
    ''' string.
    ''' </summary>
    Private Function LicenceType(ByRef sType As String) As String
        LicenceType = BaseVersion()
        On Error Resume Next
        If Mid(sType, 1, 1) = "1" Then
            LicenceType = FullVersion()
        End If
        If Mid(sType, 3, 1) = "1" Then
            LicenceType = LabVersion()
        End If
    End Function

    ''' <summary>
    ''' "99.99.9999" means no expiry. Any other value is converted with CDate under the current
    ''' culture and compared with today; a past date shows the expiry message.
    ''' </summary>
    Private Function CheckLicenceDate(ByRef sDate As String) As Boolean
        If sDate = "99.99.9999" Then
            CheckLicenceDate = True
        ElseIf Today > CDate(sDate) Then
            CheckLicenceDate = False
            MsgBox(FLanguageUtils.GetItem(314, "Die Nutzungszeit ist abgelaufen...", ""))
        Else
            CheckLicenceDate = True
        End If
    End Function

    ''' <summary>
    ''' Characters 2 and 3 of licence field 5 hold a major version number. A licence is rejected
    ''' when that number is below the running major version, for example 7 against 8.
    ''' </summary>
    Private Function CheckLicenceVersion(sLiz As String) As Boolean
        sLiz = StrToken(sLiz, 5)
        If CShort(Mid(sLiz, 2, 2)) < My.Application.Info.Version.Major Then
            Dim sIniFile As String = GetVCIniFile()
            ' The warning can be suppressed permanently. If the user chooses that in frmMeld,
            ' LizNoShow=TRUE is stored, but the function still returns False.
            If UCase(ReadPrivateProfileString(sIniFile, "VCModul",
                 "LizNoShow", "", False)) <> "TRUE" Then
                frmMeld.MyText = FLanguageUtils.GetItem(4288, "Ihre Lizenz gilt nicht für diese Programmversion!", "")
                frmMeld.chkChange.Visible = False
                frmMeld.showButton = True
                frmMeld.ShowDialog()
                If frmMeld.bChange Then
                    WritePrivateProfileString("VCModul", "LizNoShow", "TRUE", sIniFile)
                End If
            End If
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Validates the licence string, either the argument or the INI key VCModul/SN, and sets the
    ''' globals LizenzEnde, LizNehmer, LizCode and FTLLizenz. It returns True only when the
    ''' checksum, the expiry date and the version all pass. Every failing path falls back to the
    ''' base version name.
    ''' </summary>
    Public Function CheckLizenz(Optional ByVal mLizenzKodiert As String = "") As Boolean
        Dim zaehler As Short, help As String
        Dim lizenz As String = ""

        If (mLizenzKodiert = "") Then
            Dim sIniFile As String = GetVCIniFile()
            mLizenzKodiert = ReadPrivateProfileString(sIniFile, "VCModul", "SN", "", True)
        End If


        CheckLizenz = False

        If Len(mLizenzKodiert) > 1 Then

            ' Each character is shifted back by its 1-based position modulo 5 before any field is
            ' read.
            For zaehler = 1 To Len(mLizenzKodiert)
                lizenz &= Chr(Asc(Mid(mLizenzKodiert, zaehler, 1)) - (zaehler Mod 5))
            Next


            LizenzEnde = "n/a"

            help = Left(lizenz, Len(lizenz) - 1)
            ' The last decoded character is a checksum; GeneriereBCC over all the preceding
            ' characters must reproduce it.
            If GeneriereBCC(help) = DotRight(lizenz, 1) Then

                LizenzEnde = StrToken(lizenz, 6)
                ' And, not AndAlso: the version check and its dialog run even when the date has
                ' already failed.
                If CheckLicenceDate(LizenzEnde) And CheckLicenceVersion(lizenz) Then
                    LizNehmer = StrToken(lizenz, 2)
                    LizCode = StrToken(lizenz, 7)
                    ' Fields 2 and 7 are taken only from a fully valid licence. FTLLizenz becomes
                    ' the localized name for the code.
                    FTLLizenz = LicenceType(LizCode)
                    CheckLizenz = True
                Else
                    FTLLizenz = BaseVersion()
                End If
            Else
                MsgBox(FLanguageUtils.GetItem("FILEINVALID", "Die Datei ist ungültig!", ""), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                FTLLizenz = BaseVersion()
            End If
        Else
            FTLLizenz = BaseVersion()
        End If
    End Function

    ''' <summary>
    ''' XOR checksum. The scan stops at the first Chr(1) or Chr(2) and XORs every character after
    ''' it; when neither occurs, the whole string is used. For example, "AB" gives Chr(&amp;H41 Xor
    ''' &amp;H42) = Chr(3).
    ''' </summary>
    Public Function GeneriereBCC(ByRef mstring As String) As String
        Dim strcnt As Short
        Dim x As Integer, p1 As Integer = 0

        For x = 1 To Len(mstring)
            If Mid(mstring, x, 1) = Chr(1) Or Mid(mstring, x, 1) = Chr(2) Then
                p1 = x : Exit For
            Else
                p1 = 0
            End If
        Next

        For x = p1 + 1 To Len(mstring)
            strcnt = strcnt Xor Asc(Mid(mstring, x, 1))
        Next

        GeneriereBCC = Chr(strcnt)

    End Function

    ''' <summary>
    ''' Fixed retry counts for each phase of the device connection, kept in the shared gcVCPC.Trys
    ''' structure.
    ''' </summary>
    Public Sub gMainFillTryArray()
        gcVCPC.Trys.iFindsettings = 4
        gcVCPC.Trys.iPowerUp = 12        ' VC-front has up to 12 trys to establish a connection to VCX
        gcVCPC.Trys.iIDData = 3
        gcVCPC.Trys.iJobWork = 3
        gcVCPC.Trys.iPowerDown = 3
        gcVCPC.Trys.iBlocError = 1       ' only one try to transmit block to vcx
    End Sub

    '#### Nur verändern wenn WIRKLICH Bedarf ist !!!! (92-11-03) ####################
    Public Function gMainAdjustCounter(ByRef mstrCounter As String, ByRef IntegralPlaces As Short, ByRef DecimalPlaces As Short) As String
        ' Cuts a typed counter back to the allowed format by removing one character. Every test
        ' starts from the original input, so when several apply, the last matching one decides the
        ' result.
        Dim intPositionOfKomma As Integer
        Dim strMyCounter As String

        strMyCounter = mstrCounter
        intPositionOfKomma = InStr(1, mstrCounter, ",")
        ' A non-numeric, non-empty entry has its last character removed, which undoes the last
        ' keystroke.
        If Not IsNumeric(mstrCounter) And mstrCounter <> "" Then
            strMyCounter = Left(mstrCounter, Len(mstrCounter) - 1)
        End If
        ' Too many decimals: "123,456" with DecimalPlaces 2 has 3 characters after the comma at
        ' position 4, so it becomes "123,45".
        If intPositionOfKomma > 0 And (Len(mstrCounter) - intPositionOfKomma) > DecimalPlaces Then
            strMyCounter = Left(mstrCounter, Len(mstrCounter) - 1)
        End If

        ' Integer input longer than allowed loses its last character: "12345" with IntegralPlaces
        ' 4 becomes "1234".
        If Len(mstrCounter) > IntegralPlaces And intPositionOfKomma = 0 Then
            strMyCounter = Left(mstrCounter, Len(mstrCounter) - 1)
        End If
        ' With a comma at or beyond IntegralPlaces+2, the first character is dropped instead:
        ' "12345,6" with IntegralPlaces 4 has its comma at 6 and becomes "2345,6".
        If Len(mstrCounter) > IntegralPlaces And intPositionOfKomma >= (IntegralPlaces + 2) Then
            strMyCounter = Mid(mstrCounter, 2, Len(mstrCounter) - 1)
        End If
        gMainAdjustCounter = strMyCounter
    End Function

    ''' <summary>
    ''' Normalizes a counter reading. The first "." becomes ",", the text is converted with CDbl,
    ''' and the result is formatted with nine integer and three decimal digits.
    ''' </summary>
    Public Function AdjustCounter(ByRef sValue As String) As String
        If InStr(1, sValue, ".") > 0 Then
            Mid(sValue, InStr(1, sValue, "."), 1) = ","
        End If

        Dim dValue As Double
        ' A failing conversion is skipped by On Error Resume Next, which leaves dValue at 0.
        On Error Resume Next
        dValue = CDbl(sValue)

        ' Twelve characters without a comma are treated as thousandths: "000012345678" becomes
        ' 12345.678, formatted as "000012345.678".
        If Len(sValue) = 12 And InStr(sValue, ",") = 0 Then
            dValue = dValue / 1000
        End If

        AdjustCounter = dValue.ToString("000000000.000")
    End Function

    ''' <summary>
    ''' Truncates to at most mintNumOfDigits characters; shorter strings are returned unchanged,
    ''' with no padding.
    ''' </summary>
    Public Function gMainAdjustStringLength(ByRef mstrValue As String, ByRef mintNumOfDigits As Short) As String


        Dim strTmp As String

        strTmp = mstrValue
        If Len(mstrValue) > mintNumOfDigits Then
            strTmp = Left(mstrValue, mintNumOfDigits)
        End If
        gMainAdjustStringLength = strTmp
    End Function


    '#### Nur verändern wenn WIRKLICH Bedarf ist !!!! (92-11-03) ####################
    Public Function FormatCounter(ByRef mstrValue As String, ByRef mintNumOfDigits As Short) As String


        ' Builds a pattern of mintNumOfDigits zeros. A numeric value is formatted with it, so "42"
        ' with 5 digits gives "00042". A non-numeric value returns the zeros themselves, for
        ' example "00000".
        Dim strFormatstring As String = ""
        Dim lngCounter As Short

        For lngCounter = 1 To mintNumOfDigits
            strFormatstring &= "0"
        Next

        If IsNumeric(mstrValue) Then
            Return CDec(mstrValue).ToString(strFormatstring)
        End If
        Return strFormatstring
    End Function

    Public Function gMainFillString(ByVal mstrValue As String, ByRef mintMinChar As Short, ByRef mintMaxChar As Short, ByRef mintSign As Short, ByRef mBoolBack As Boolean) As String
        'mintMinChar -> MinimumCharaters         e.g. gmintPasswordMinChar = 6
        'mintMaxChar -> Maximumcharaters         e.g. gmintPasswordMaxChar = 8
        'mintSign    -> the Sign which is give in e.g. Space
        'mBoolBack   -> False = Sign before; True = Sign after
        If Len(mstrValue) > mintMinChar And Len(mstrValue) < mintMaxChar Then
            gMainFillString = mstrValue
        ElseIf Len(mstrValue) > mintMaxChar Then
            gMainFillString = Left(mstrValue, mintMaxChar)
        Else
            ' The branch above leaves a string unchanged only when its length is strictly between
            ' the bounds; a length equal to mintMinChar or mintMaxChar lands here. Padding repeats
            ' until the minimum is reached, for example "abc" with min 6, sign 32 and front
            ' padding gives "   abc".
            Do While Not (Len(mstrValue) >= mintMinChar)
                If mBoolBack Then
                    mstrValue &= Chr(mintSign)
                Else
                    mstrValue = Chr(mintSign) & mstrValue
                End If
            Loop
            gMainFillString = mstrValue
        End If
    End Function

    Public Function gMainBooleanToInteger(ByRef mboolValue As Boolean) As Short
        If mboolValue Then
            gMainBooleanToInteger = 1
        Else
            gMainBooleanToInteger = 0
        End If
    End Function


    ''' <summary>
    ''' Fills ComSettings.sBaudrate from the INI keys Baud1, Baud2, ..., using this table as the
    ''' defaults for the first nine. The list is 1-based with slot 0 unused, and the loop stops at
    ''' the first key that reads empty.
    ''' </summary>
    Public Sub FillBaudrates()
        Dim mbaudrate As String
        Dim zaehler As Short
        Dim AktBaudrate As String
        Dim sIniFile As String = GetVCIniFile()
        ReDim BasicBaudRates(8)

        BasicBaudRates(0) = "600"
        BasicBaudRates(1) = "1200"
        BasicBaudRates(2) = "2400"
        BasicBaudRates(3) = "4800"
        BasicBaudRates(4) = "9600"
        BasicBaudRates(5) = "19200"
        BasicBaudRates(6) = "28800"
        BasicBaudRates(7) = "38400"
        BasicBaudRates(8) = "57600"

        zaehler = 0

        Do
            zaehler += 1
            ' Past the ninth entry the default is empty, so the list ends unless the INI defines
            ' further BaudN keys.
            If zaehler <= UBound(BasicBaudRates) + 1 Then
                AktBaudrate = CStr(BasicBaudRates(zaehler - 1))
            Else
                AktBaudrate = ""
            End If

            mbaudrate = ReadPrivateProfileString(sIniFile, "CommunicationVC2Modul",
                                      "Baud" & zaehler, AktBaudrate, True)

            If mbaudrate > "" Then
                ReDim Preserve ComSettings.sBaudrate(zaehler)
                ComSettings.sBaudrate(zaehler) = mbaudrate
            End If

        Loop Until mbaudrate <= ""

        ' The selected rate is stored as a key name such as "Baud4". Mid from position 5 yields 4,
        ' which becomes the 0-based index 3.
        mbaudrate = ReadPrivateProfileString(sIniFile, "CommunicationVC2Modul", "Baud", "Baud4", True)
        On Error Resume Next
        zaehler = 0
        zaehler = Val(Mid(mbaudrate, 5))

        ' A number of 0, or beyond the filled list, selects index 0.
        If zaehler > 0 And zaehler <= UBound(ComSettings.sBaudrate) Then
            gVCPCState.iIndexBaudrate = zaehler - 1
        Else
            gVCPCState.iIndexBaudrate = 0

        End If

    End Sub

    ''' <summary>
    ''' Appends the fixed pressure ranges and a localized "free" entry last. The box is not cleared,
    ''' so a second call duplicates the entries.
    ''' </summary>
    Public Sub FillPRange(ByRef CBox As ComboBox)
        CBox.Items.Add("0,75-  1,8")
        CBox.Items.Add("0,9  -  4,5")
        CBox.Items.Add("1,8  -     9")
        CBox.Items.Add("3,6  -   18")
        CBox.Items.Add("9     -   45")
        CBox.Items.Add("18   -   90")

        CBox.Items.Add("0,05- 100")
        CBox.Items.Add("0,85  - 6")

        CBox.Items.Add(FLanguageUtils.GetItem(2439, "frei", ""))
    End Sub

    ''' <summary>
    ''' Renumbers the InterfaceN entries after the set of COM ports may have changed. It works only
    ''' when Interface1 exists; "ERROR" is the missing-key default.
    ''' </summary>
    Public Sub ResetPortsINI()
        Dim zaehler As Short
        Dim VCPort As String
        Dim modemPort As String

        Dim sIniFile As String = GetVCIniFile()

        If ReadPrivateProfileString(sIniFile, "CommunicationVC2Modul", "Interface1", "ERROR", True) <> "ERROR" Then
            For zaehler = 1 To 16
                DeletePrivateProfileString("CommunicationVC2Modul", "Interface" & zaehler, 0, sIniFile)
            Next zaehler

            ' The ports are enumerated again so that the saved selections can be mapped onto the
            ' new numbering.
            GetComportsfromSystem()

            VCPort = ReadPrivateProfileString(sIniFile, "CommunicationVC2Modul", "Interface", "Interface1", True)
            modemPort = ReadPrivateProfileString(sIniFile, "CommunicationVC2Modul", "ModemInterface", "Interface1", True)
            For zaehler = 0 To ComSettings.NrOfComPorts - 1
                ' Characters after "Interface" are compared with characters after "COM". With
                ' ports COM1 and COM3 and a saved "Interface3", COM3 matches at position 1, so the
                ' INI is rewritten to "Interface2".
                If Mid(ComSettings.sInterface(zaehler), 4) = Mid(VCPort, 10) Then WritePrivateProfileString("CommunicationVC2Modul", "Interface", "Interface" & (zaehler + 1), sIniFile)
                If Mid(ComSettings.sInterface(zaehler), 4) = Mid(modemPort, 10) Then WritePrivateProfileString("CommunicationVC2Modul", "ModemInterface", "Interface" & (zaehler + 1), sIniFile)
            Next zaehler
        End If
    End Sub

    ''' <summary>
    ''' Builds ComSettings.sInterface as a compact 0-based list of the present ports, sorted
    ''' numerically by probing COM1 to COM255. Names outside that pattern are ignored.
    ''' </summary>
    Public Sub GetComportsfromSystem()
        Dim zaehler As Short, smModemInterface As Short
        smModemInterface = 0 'reset COM-port count

        Dim MyModen As MySerialCom = MymdiVC.FCOMVC
        Dim ports As New List(Of String)
        For Each port As String In MySerialCom.GetPortNames()
            ports.Add(port)
        Next

        For zaehler = 1 To 255

            If ports.Contains("COM" & zaehler) Then
                smModemInterface += 1   ' only if Com-Port vorhanden
                ReDim Preserve ComSettings.sInterface(smModemInterface - 1)
                ComSettings.sInterface(smModemInterface - 1) = "COM" & zaehler
            End If
            Err.Clear()
        Next zaehler
        MyModen = Nothing

        ' NrOfComPorts is the only count of valid entries; callers index sInterface below it.
        ComSettings.NrOfComPorts = smModemInterface
    End Sub

    ''' <summary>
    ''' Loads the interface, modem port, Bluetooth and manual-mode settings into ComSettings and
    ''' gVCPCState. ResetPortsINI runs first so that the saved InterfaceN numbering matches the
    ''' current ports.
    ''' </summary>
    Public Sub FillCOMPorts()
        Dim zaehler As Short
        Dim varInifile As String

        ResetPortsINI()
        GetComportsfromSystem()

        Dim sIniFile As String = GetVCIniFile()
        varInifile = ReadPrivateProfileString(sIniFile, "CommunicationVC2Modul", "Interface", "Interface1", True)

        ' "Interface3" becomes "3", which is turned into the 0-based index 2 when it lies within
        ' NrOfComPorts; anything else selects 0.
        varInifile = Mid(varInifile, 10, Len(varInifile) - 9)

        If IsNumeric(varInifile) Then
            If CShort(varInifile) > 0 And CShort(varInifile) <= ComSettings.NrOfComPorts Then
                gVCPCState.iIndexInterface = CShort(varInifile) - 1

            Else
                gVCPCState.iIndexInterface = 0
            End If
            If Err.Number <> 0 Then gVCPCState.iIndexInterface = 0
        Else
            gVCPCState.iIndexInterface = 0
        End If

        ' Two-step lookup: Modeminterface names another key in the same section, and that key's
        ' value, defaulting to COM1, is the modem port.
        varInifile = ReadPrivateProfileString(sIniFile, "CommunicationVC2Modul", "Modeminterface", "Interface1", True)

        gVCPCState.sModemInterface = ReadPrivateProfileString(sIniFile, "CommunicationVC2Modul",
                                     varInifile, "COM1", True)


        zaehler = 0
        Do
            zaehler += 1
            ' Reads Bluetooth1 to Bluetooth9 into a 1-based array. Each has a built-in default
            ' made from a fixed prefix, the index and a suffix; an entry that reads empty leaves
            ' its slot unset.
            varInifile = ReadPrivateProfileString(sIniFile, "CommunicationVC2Modul", "Bluetooth" & zaehler,
                                      "þþBLUE08N1" & zaehler & "ÿ", True)
            If varInifile <> "" Then
                ReDim Preserve ComSettings.sBlueIni(zaehler)
                ComSettings.sBlueIni(zaehler) = varInifile
            End If
        Loop While zaehler < 9

        Dim sBool As String = ReadPrivateProfileString(sIniFile, "CommunicationVC2Modul", "Bluetooth", "0", True)
        Dim result As Object = False
        ' Only values Boolean.TryParse accepts are kept. Anything else, such as the default "0" or
        ' "falsch", becomes False and is written back so the INI holds a valid value next time.
        If Not Boolean.TryParse(sBool, result) Then
            If sBool.ToLower() = "falsch" Then
                result = False
            End If
            WritePrivateProfileString("CommunicationVC2Modul", "Bluetooth", result, sIniFile)
        End If
        ComSettings.bBluetooth = result


        ' check for manual protocol mode
        Dim sMan As String = ReadPrivateProfileString(sIniFile, "CommunicationVC2Modul", "Manuell", "0", True)
        Dim result2 As Object = False
        If Not Boolean.TryParse(sMan, result2) Then
            If sMan.ToLower() = "falsch" Then
                result2 = False
            End If
            WritePrivateProfileString("CommunicationVC2Modul", "Manuell", result2, sIniFile)
        End If
        ComSettings.bManuell = result2


        ' Manual mode overrides the communication mode; an unset or False value leaves it
        ' untouched.
        If result2 = True Then gVCPCState.sCommunication = "gcManual"
    End Sub


    ''' <summary>
    ''' Applies licence and rights to a menu item and its submenus, based on its Tag. A 1 in
    ''' character 1 always shows the item, character 3 shows it for the full licence and character 4
    ''' for the lab licence. Tags containing "Eich" are enabled only with the Eichschalter right.
    ''' </summary>
    Private Sub setMenuRight(item As ToolStripMenuItem)
        item.Enabled = InStr(item.Tag, "Eich") = 0 Or (InStr(item.Tag, "Eich") > 0 _
              And gVCPCState.Rights.fEichschalter)
        ' Example: Tag "0010" is visible only when FTLLizenz equals the full-version name in the
        ' current language.
        item.Visible = Mid(item.Tag, 1, 1) = "1" Or (FTLLizenz = FullVersion And Mid(item.Tag, 3, 1) = "1") Or
                         (FTLLizenz = LabVersion And Mid(item.Tag, 4, 1) = "1")
        Try
            ' miStammdaten is always hidden, and its submenus are not visited.
            If item.Name = "miStammdaten" Then
                item.Visible = False
            Else
                For Each subitem As ToolStripItem In item.DropDownItems
                    If TypeOf subitem Is ToolStripMenuItem Then
                        setMenuRight(CType(subitem, ToolStripMenuItem))
                    End If
                    If TypeOf subitem Is ToolStripSeparator Then
                        ' Separators follow the same Tag rule as menu items but have no enabled
                        ' state.
                        subitem.Visible = Mid(subitem.Tag, 1, 1) = "1" Or (FTLLizenz = FullVersion And Mid(subitem.Tag, 3, 1) = "1") Or
                         (FTLLizenz = LabVersion And Mid(subitem.Tag, 4, 1) = "1")
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Walks the top-level items of the main menu; setMenuRight recurses from each one.
    ''' </summary>
    Public Sub SetMenuRights()

        Dim item As ToolStripMenuItem
        For Each item In MymdiVC.MainMenu1.Items
            setMenuRight(item)
        Next
    End Sub


    ''' <summary>
    ''' Fills the main form's status bar. The strip has to hold at least ten items, because indexes
    ''' 0 and 2 to 9 are used. Picture1 marks a right that is granted and Picture2 one that is not.
    ''' </summary>
    Public Sub SetStatusBar()
        ' Guards the interface lookup, which fails when no COM port exists or the index is out of
        ' range.
        On Error Resume Next
        MymdiVC.StatusBar1.Items(0).Text = FLanguageUtils.GetItem(1846, "Datenquelle: ", "") &
                FLanguageUtils.GetItem("gcCommDirect", "VC-Schnittstelle", "") & " (" & ComSettings.sInterface(gVCPCState.iIndexInterface) & ")"
        On Error GoTo 0

        If gVCPCState.Rights.fEichschalter Then
            MymdiVC.StatusBar1.Items(2).Image = MymdiVC.Picture1.Image
        Else
            MymdiVC.StatusBar1.Items(2).Image = MymdiVC.Picture2.Image
        End If

        If gVCPCState.Rights.fFTL Then
            MymdiVC.StatusBar1.Items(3).Image = MymdiVC.Picture1.Image
        Else
            MymdiVC.StatusBar1.Items(3).Image = MymdiVC.Picture2.Image
        End If

        If gVCPCState.Rights.fSupplier Then
            MymdiVC.StatusBar1.Items(4).Image = MymdiVC.Picture1.Image
        Else
            MymdiVC.StatusBar1.Items(4).Image = MymdiVC.Picture2.Image
        End If

        If gVCPCState.Rights.fCustomer Then
            MymdiVC.StatusBar1.Items(5).Image = MymdiVC.Picture1.Image
        Else
            MymdiVC.StatusBar1.Items(5).Image = MymdiVC.Picture2.Image
        End If

        MymdiVC.StatusBar1.Items(6).Image = Nothing

        If gVCPCState.eLogSize > 0 Then
            Dim free As Short

            ' Free log entries are the size minus the used span minus one. Size 1000, new 700 and
            ' old 100 give 299, which shows the Picture3 warning; above 500 shows Picture1, and 0
            ' or less shows Picture2.
            free = gVCPCState.eLogSize - (gVCPCState.eLogNew - gVCPCState.eLogOld) - 1

            If free > 500 Then
                MymdiVC.StatusBar1.Items(6).Image = MymdiVC.Picture1.Image
            Else
                If free > 0 Then
                    MymdiVC.StatusBar1.Items(6).Image = MymdiVC.Picture3.Image
                Else
                    MymdiVC.StatusBar1.Items(6).Image = MymdiVC.Picture2.Image
                End If
            End If
        End If

        ' Items 7 and 8 are hidden for the base licence but never shown again here.
        If FTLLizenz = BaseVersion Then
            MymdiVC.StatusBar1.Items(7).Visible = False
            MymdiVC.StatusBar1.Items(8).Visible = False
        End If

        MymdiVC.StatusBar1.Items(9).Text = FLanguageUtils.GetItem(2582, "Lizenz: ", "") &
             FTLLizenz

    End Sub

    ''' <summary>
    ''' Returns the Sensor directory as an absolute path with a trailing backslash, creating it if
    ''' needed. Relative or empty INI values resolve under DataDir. It returns an empty string after
    ''' showing the error if creation fails.
    ''' </summary>
    Public Function GetSensorDir() As String
        Dim sIniFile As String = GetVCIniFile()
        Dim sData As String = ReadPrivateProfileString(sIniFile, "Directories", "Sensor", "", True)
        ' A path counts as absolute when it contains a drive colon, a double backslash or is
        ' rooted; only other values are prefixed with DataDir.
        If InStr(sData, ":") = 0 And InStr(sData, "\\") = 0 And Not IO.Path.IsPathRooted(sData) Then
            sData = DataDir & "\" & sData
        End If
        If DotRight(sData, 1) <> "\" Then
            sData = sData & "\"
        End If
        Try
            If Directory.Exists(sData) = False Then
                MkDir(sData)
            End If
            GetSensorDir = sData
        Catch ex As Exception
            MsgBox(ex.Message)
            GetSensorDir = ""
        End Try
    End Function

    ''' <summary>
    ''' Sets the global ProtDir from the INI without a trailing backslash and resolves relative
    ''' values against DataDir. The folder is not created here, unlike in checkDir.
    ''' </summary>
    Public Sub SetProtDir()
        Dim objFSO As Scripting.FileSystemObject = New Scripting.FileSystemObject

        Dim sIniFilePath As String = GetVCIniFile()
        ProtDir = ReadPrivateProfileString(sIniFilePath, "Directories", "Protokoll", "Protokoll", True)
        If DotRight(ProtDir, 1) = "\" Then
            ProtDir = Left(ProtDir, Len(ProtDir) - 1)
        End If
        If InStr(ProtDir, ":") = 0 And InStr(ProtDir, "\\") = 0 And Not IO.Path.IsPathRooted(ProtDir) Then
            If DotRight(DataDir, 1) = "\" Then
                ProtDir = DataDir & ProtDir
            Else
                ProtDir = DataDir & "\" & ProtDir
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same resolution as SetProtDir, applied to SaveDir with the INI key MWSSave.
    ''' </summary>
    Sub setSaveDir()
        Dim sIniFilePath As String = GetVCIniFile()
        SaveDir = ReadPrivateProfileString(sIniFilePath, "Directories", "MWSSave", "MWSSave", True)
        If DotRight(SaveDir, 1) = "\" Then
            SaveDir = Left(SaveDir, Len(SaveDir) - 1)
        End If
        If InStr(SaveDir, ":") = 0 And InStr(SaveDir, "\\") = 0 And Not IO.Path.IsPathRooted(SaveDir) Then
            If DotRight(DataDir, 1) = "\" Then
                SaveDir = DataDir & SaveDir
            Else
                SaveDir = DataDir & "\" & SaveDir
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rewrites the caller's variable, because it is ByRef, to an absolute path without a trailing
    ''' backslash. It creates the folder if Dir finds nothing, then returns whether it exists. After
    ''' an exception the message is shown and the result stays False.
    ''' </summary>
    Public Function checkDir(ByRef myDir As String) As Boolean

        If DotRight(myDir, 1) = "\" Then
            myDir = Left(myDir, Len(myDir) - 1)
        End If
        If InStr(myDir, ":") = 0 And InStr(myDir, "\\") = 0 And Not IO.Path.IsPathRooted(myDir) Then
            myDir = DataDir & "\" & myDir
        End If

        Try
            If Dir(myDir, FileAttribute.Directory) = "" Then MkDir(myDir)
            checkDir = (Dir(myDir, FileAttribute.Directory) <> "")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Log output happens only in debug mode or for severe messages.
    ''' </summary>
    Public Sub LogPrint(ByRef Meldung As String, Optional ByVal Severe As Boolean = False)
        Dim sMeldung As String = ""
        Dim zaehler As Short

        ' After a successful write the sub returns at once. If writing throws, the exception is
        ' swallowed.
        If DebugModus Or Severe Then
            Try
                MyLogging.WriteLog(Meldung, "INFO")
                Exit Sub
            Catch ex As Exception

            End Try
        End If

        For zaehler = 1 To Len(Meldung)
            If Asc(Mid(Meldung, zaehler, 1)) < 32 Or Asc(Mid(Meldung, zaehler, 1)) >= 128 Then
                sMeldung &= "<" & Asc(Mid(Meldung, zaehler, 1)) & ">"
            Else
                sMeldung &= Mid(Meldung, zaehler, 1)
            End If
        Next zaehler
    End Sub


    ''' <summary>
    ''' Switches the language for the whole program. It refreshes every open form of a known type,
    ''' stores the choice in the INI and recomputes the localized licence name so the menu and
    ''' status bar comparisons still match. Finally it shows the main form.
    ''' </summary>
    Public Sub ChangeLng(ByRef lng As Short)
        FLanguageUtils.ChangeLng(lng)
        For Each f As Form In GetOpenForms()
            If TypeOf f Is mdivc Then
                CType(f, mdivc).UpdateLanguage()
            ElseIf TypeOf f Is frmAbout Then
                CType(f, frmAbout).UpdateLanguage()
            ElseIf TypeOf f Is frmAktuell Then
                CType(f, frmAktuell).UpdateLanguage()
            ElseIf TypeOf f Is frmAllData Then
                CType(f, frmAllData).UpdateLanguage()
            ElseIf TypeOf f Is frmAVGEnter Then
                CType(f, frmAVGEnter).UpdateLanguage()
            ElseIf TypeOf f Is frmBatch Then
                CType(f, frmBatch).UpdateLanguage()
            ElseIf TypeOf f Is frmBatchDef Then
                CType(f, frmBatchDef).UpdateLanguage()
            ElseIf TypeOf f Is frmBattery Then
                CType(f, frmBattery).UpdateLanguage()
            ElseIf TypeOf f Is frmBeamex Then
                CType(f, frmBeamex).UpdateLanguage()
            ElseIf TypeOf f Is frmChannelSettings Then
                CType(f, frmChannelSettings).UpdateLanguage()
            ElseIf TypeOf f Is frmClockFast Then
                CType(f, frmClockFast).UpdateLanguage()
            ElseIf TypeOf f Is frmConfigCalibration Then
                CType(f, frmConfigCalibration).UpdateLanguage()
            ElseIf TypeOf f Is frmConfigNormal Then
                CType(f, frmConfigNormal).UpdateLanguage()
            ElseIf TypeOf f Is frmCounterReplace Then
                CType(f, frmCounterReplace).UpdateLanguage()
            ElseIf TypeOf f Is frmDateTime Then
                CType(f, frmDateTime).UpdateLanguage()
            ElseIf TypeOf f Is frmDeviceSelect Then
                CType(f, frmDeviceSelect).UpdateLanguage()
            ElseIf TypeOf f Is frmDevSelect Then
                CType(f, frmDevSelect).UpdateLanguage()
            ElseIf TypeOf f Is frmDirectories Then
                CType(f, frmDirectories).UpdateLanguage()
            ElseIf TypeOf f Is frmDocSelect Then
                CType(f, frmDocSelect).UpdateLanguage()
            ElseIf TypeOf f Is frmDocument Then
                CType(f, frmDocument).UpdateLanguage()
            ElseIf TypeOf f Is frmdpi620 Then
                CType(f, frmdpi620).UpdateLanguage()
            ElseIf TypeOf f Is frmEncTel Then
                CType(f, frmEncTel).UpdateLanguage()
            ElseIf TypeOf f Is frmError Then
                CType(f, frmError).UpdateLanguage()
            ElseIf TypeOf f Is frmExpert Then
                CType(f, frmExpert).UpdateLanguage()
            ElseIf TypeOf f Is frmFailure Then
                CType(f, frmFailure).UpdateLanguage()
            ElseIf TypeOf f Is frmFertigung Then
                CType(f, frmFertigung).UpdateLanguage()
            ElseIf TypeOf f Is frmFitShow Then
                CType(f, frmFitShow).UpdateLanguage()
            ElseIf TypeOf f Is frmHeaderData Then
                CType(f, frmHeaderData).UpdateLanguage()
            ElseIf TypeOf f Is frmHelloVC Then
                CType(f, frmHelloVC).UpdateLanguage()
            ElseIf TypeOf f Is frmHonTel Then
                CType(f, frmHonTel).UpdateLanguage()
            ElseIf TypeOf f Is frmIdent Then
                CType(f, frmIdent).UpdateLanguage()
            ElseIf TypeOf f Is frmIECCom Then
                CType(f, frmIECCom).UpdateLanguage()
            ElseIf TypeOf f Is frmIECComExt Then
                CType(f, frmIECComExt).UpdateLanguage()
            ElseIf TypeOf f Is frmImpulsionOutput Then
                CType(f, frmImpulsionOutput).UpdateLanguage()
            ElseIf TypeOf f Is frmInterfaces Then
                CType(f, frmInterfaces).UpdateLanguage()
            ElseIf TypeOf f Is frmJustage Then
                CType(f, frmJustage).UpdateLanguage()
            ElseIf TypeOf f Is frmKCorrecter Then
                CType(f, frmKCorrecter).UpdateLanguage()
            ElseIf TypeOf f Is frmKofferConfig Then
                CType(f, frmKofferConfig).UpdateLanguage()
            ElseIf TypeOf f Is frmKorrEntry Then
                CType(f, frmKorrEntry).UpdateLanguage()
            ElseIf TypeOf f Is FrmKunden Then
                CType(f, FrmKunden).UpdateLanguage()
            ElseIf TypeOf f Is frmLatestValues Then
                CType(f, frmLatestValues).UpdateLanguage()
            ElseIf TypeOf f Is frmLogs Then
                CType(f, frmLogs).UpdateLanguage()
            ElseIf TypeOf f Is frmManager Then
                CType(f, frmManager).UpdateLanguage()
            ElseIf TypeOf f Is frmMeasurePlace Then
                CType(f, frmMeasurePlace).UpdateLanguage()
            ElseIf TypeOf f Is frmMeasurePtSel Then
                CType(f, frmMeasurePtSel).UpdateLanguage()
            ElseIf TypeOf f Is frmMeld Then
                CType(f, frmMeld).UpdateLanguage()
            ElseIf TypeOf f Is frmMeldList Then
                CType(f, frmMeldList).UpdateLanguage()
            ElseIf TypeOf f Is frmModemControl Then
                CType(f, frmModemControl).UpdateLanguage()
            ElseIf TypeOf f Is frmModemSettings Then
                CType(f, frmModemSettings).UpdateLanguage()
            ElseIf TypeOf f Is frmMPEnter Then
                CType(f, frmMPEnter).UpdateLanguage()
            ElseIf TypeOf f Is frmMultiBatch Then
                CType(f, frmMultiBatch).UpdateLanguage()
            ElseIf TypeOf f Is frmMWS Then
                CType(f, frmMWS).UpdateLanguage()
            ElseIf TypeOf f Is frmMWSEnd Then
                CType(f, frmMWSEnd).UpdateLanguage()
            ElseIf TypeOf f Is frmMWSSave Then
                CType(f, frmMWSSave).UpdateLanguage()
            ElseIf TypeOf f Is frmMWSStart Then
                CType(f, frmMWSStart).UpdateLanguage()
            ElseIf TypeOf f Is frmNormale Then
                CType(f, frmNormale).UpdateLanguage()
            ElseIf TypeOf f Is frmParamEnter Then
                CType(f, frmParamEnter).UpdateLanguage()
            ElseIf TypeOf f Is frmPasswordChange Then
                CType(f, frmPasswordChange).UpdateLanguage()
            ElseIf TypeOf f Is frmPasswordLogin Then
                CType(f, frmPasswordLogin).UpdateLanguage()
            ElseIf TypeOf f Is frmPCInterfaces Then
                CType(f, frmPCInterfaces).UpdateLanguage()
            ElseIf TypeOf f Is frmProgress Then
                CType(f, frmProgress).UpdateLanguage()
            ElseIf TypeOf f Is frmPWAendern Then
                CType(f, frmPWAendern).UpdateLanguage()
            ElseIf TypeOf f Is frmPWEingabe Then
                CType(f, frmPWEingabe).UpdateLanguage()
            ElseIf TypeOf f Is frmRAMTest Then
                CType(f, frmRAMTest).UpdateLanguage()
            ElseIf TypeOf f Is frmSend Then
                CType(f, frmSend).UpdateLanguage()
            ElseIf TypeOf f Is frmSerTest Then
                CType(f, frmSerTest).UpdateLanguage()
            ElseIf TypeOf f Is frmSettings Then
                CType(f, frmSettings).UpdateLanguage()
            ElseIf TypeOf f Is frmTransfer Then
                CType(f, frmTransfer).UpdateLanguage()
            ElseIf TypeOf f Is frmStammdaten Then
                CType(f, frmStammdaten).UpdateLanguage()
            ElseIf TypeOf f Is frmUser Then
                CType(f, frmUser).UpdateLanguage()
            ElseIf TypeOf f Is frmVCxNormal Then
                CType(f, frmVCxNormal).UpdateLanguage()
            ElseIf TypeOf f Is frmLoadPMD Then
                CType(f, frmLoadPMD).UpdateLanguage()
            ElseIf TypeOf f Is frmCommLog Then
                CType(f, frmCommLog).UpdateLanguage()
            Else
                ToDoHelper.ShowToDoInfo("UpdateLanguage of Form: " & f.GetType().ToString())
            End If
        Next
        'INI überschreiben
        WritePrivateProfileString("Einstellungen", "Sprache", lng, GetVCIniFile())
        ' LizCode stays as set by CheckLizenz; an empty code yields the base version.
        FTLLizenz = LicenceType(LizCode)
        SetMenuRights()
        MymdiVC.MySendForm.UpdateLanguage()
        MymdiVC.UpdateLanguage()
        SetStatusBar()
        ' Main calls this before Application.Run, so the main form becomes visible here.
        MymdiVC.Show()
    End Sub

    ''' <summary>
    ''' Derives a seed value for Randomize. It first reseeds from the current time-of-day ticks,
    ''' then multiplies random fractions of today's day, month and year and adds a tick-based term.
    ''' </summary>
    Public Function TheSeeder() As Double
        Dim temp As Double
        Dim value As Double
        Dim RetValue As Double
        Dim sHeute As String
        Dim iTag As Short
        Dim iMonat As Short
        Dim iJahr As Single

        Randomize(TimeOfDay.Ticks)

        ' The fixed "dd/MM/yyyy" pattern puts day, month and year at character positions 1, 4 and
        ' 7.
        sHeute = CStr(Today.ToString("dd/MM/yyyy"))
        iTag = Val(Mid(sHeute, 1, 2))
        iMonat = Val(Mid(sHeute, 4, 2))
        iJahr = Val(Mid(sHeute, 7, 4))

        temp = (Int(Rnd() * iTag) + 1) * (Int(Rnd() * iMonat + 1) * (Int(Rnd() * iJahr + 1) + 1))
        value = (Int(Rnd() * temp) + 1) * temp

        RetValue = value + ((Rnd() * TimeOfDay.Ticks) + 1) * Int(Rnd() * iJahr + iMonat)

        TheSeeder = RetValue

    End Function

    ''' <summary>
    ''' Lets the user pick an Access database and opens frmManager in import mode, with that file as
    ''' the source and the INI Database/Data file as the target. The dialog starts in sDirectory
    ''' when given, with sFilename preselected.
    ''' </summary>
    Public Sub RunImportDB(ByVal sDirectory As String, ByVal sFilename As String)
        Dim MyOpenFileDialogArray As New OpenFileDialog
        Dim s As String
        Dim sProtDir As String

        s = FLanguageUtils.GetItem(3768, "Datenbank zum Importieren", "")
        MyOpenFileDialogArray.Title = s
        MyOpenFileDialogArray.Filter = FLanguageUtils.GetItem(848, "Access-Datenbanken |*.mdb", "")

        If Not String.IsNullOrEmpty(sDirectory) Then
            MyOpenFileDialogArray.InitialDirectory = sDirectory
        End If
        MyOpenFileDialogArray.FileName = sFilename

        MyOpenFileDialogArray.CheckFileExists = True
        MyOpenFileDialogArray.CheckPathExists = True
        MyOpenFileDialogArray.ShowReadOnly = False
        sProtDir = ""
        Try
            If MyOpenFileDialogArray.ShowDialog() = Windows.Forms.DialogResult.OK Then
                sProtDir = MyOpenFileDialogArray.FileName
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, s, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        If Not String.IsNullOrEmpty(sProtDir) Then
            ' The shared connection is switched to the import file, so code that uses ADODatenDB
            ' afterwards works on that database.
            ADODatenDB = Nothing
            ADODatenDB = New clsADOData(sProtDir)
            Dim x1 As New frmManager
            ' Database/Data falls back to the bare name Daten.mdb when the INI has no entry.
            x1.ExportDBName = ReadPrivateProfileString(GetVCIniFile(), "Database", "Data", "Daten.mdb", True)
            'Quell Datenbank
            x1.ImportDBName = sProtDir
            x1.cmdExport.Text = "&" & FLanguageUtils.GetItem(3766, "Importieren", "")
            x1.cmdExport.Visible = True
            x1.cmdDateSelect.Visible = True
            x1.lsvDevice.MultiSelect = True
            x1.Text = FLanguageUtils.GetItem(3767, "Import aus:", "") & " " & sProtDir
            x1.Show()
        End If
    End Sub


End Module
