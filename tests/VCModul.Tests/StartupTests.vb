Imports System.Windows.Forms

''' <summary>
''' Main's start-up path, the language switch of the main window and the program's ini access, each on a
''' fresh data folder.
''' </summary>
Public Class StartupTests

    ''' <summary>
    ''' gCInit, CheckLizenz without a key, InitFirmwareDB on the shipped FirmwareDB, New clsData and
    ''' New clsADOData(""), in Main's order.
    ''' </summary>
    <Fact>
    Public Sub StartUp_OnFreshDataFolder_LoadsFirmwareDbAndOpensDataDb()
        Dim sDir As String = TestData.NewDataDir()
        Dim sFw As String = Path.Combine(sDir, "FirmwareDB.mdb")

        Using guard As New DialogGuard()
            ' an ini of the old port numbering: its port COM2 becomes the second port of the list
            Dim sIni As String = basMain.GetVCIniFile()
            Kernel32.WritePrivateProfileString("CommunicationVC2Modul", "Interface1", "COM1", sIni)
            Kernel32.WritePrivateProfileString("CommunicationVC2Modul", "Devices", "/dev/null;/dev/zero", sIni)
            Kernel32.WritePrivateProfileString("CommunicationVC2Modul", "Interface", "Interface2", sIni)

            ' Main's order: the main window first (gCInit's port list reads its serial port)
            basMain.MymdiVC = New mdivc()
            basConstants.gCInit()
            Assert.Equal("MELDLISTE", basConstants.gcVCPC.DBTable.sMeldlist)
            Assert.Equal("Interface2", basSystem.ReadPrivateProfileString(sIni, "CommunicationVC2Modul", "Interface", "", False))

            ' no key in the ini: base mode, and nothing passes the check
            basConstants.FTLLizenz = "x"
            Assert.False(basMain.CheckLizenz())
            Assert.Equal(basMain.BaseVersion(), basConstants.FTLLizenz)

            Assert.True(basDatabase.InitFirmwareDB(), guard.ToString())

            ' the three Userdefined properties
            Dim props = TestData.Query(sFw, "SELECT Name, Value FROM MSysProperties WHERE Document = 'Userdefined'").
                ToDictionary(Function(r) CStr(r(0)), Function(r) CStr(r(1)))
            Assert.Equal(props("DokumentNummer"), basConstants.FirmwareDBVersion)
            Assert.Equal(props("Vollendungsdatum"), basConstants.FirmwareDate)
            Assert.Equal(props("Firmware"), basConstants.DBFirmwareVersion)

            ' every FIRMnnn table with all of its rows
            Dim firmTables = TestData.Query(sFw, "SELECT name FROM sqlite_master WHERE type = 'table' AND upper(name) LIKE 'FIRM___' ORDER BY name").
                Select(Function(r) CStr(r(0))).ToList()
            Assert.NotEmpty(firmTables)
            Assert.Equal(firmTables.Count, basConstants.gcVCPC.DB.iNumberOfFirmwares)
            For Each sTable As String In firmTables
                Dim fw = basConstants.gcVCPC.DB.Firmware.Single(Function(f) f.sVersion = sTable.Substring(4, 3))
                Dim rows = TestData.Query(sFw, "SELECT sFunction, sBlocNr, sState, fFTL, fANDED, fReadableNotLimited, lTimeoutMs4800, sDataType FROM " & sTable)
                Assert.Equal(rows.Count, fw.Row.Length)
                For Each r In rows
                    Dim row = fw.Row.Single(Function(x) x.sFunction = CStr(r(0)))
                    Assert.Equal(CStr(r(1)), row.sBlocNr)
                    Assert.Equal(CStr(r(2)), row.sState)
                    Assert.Equal(CLng(r(3)) <> 0, row.fFTL)
                    Assert.Equal(CLng(r(4)) <> 0, row.fANDED)
                    Assert.Equal(CLng(r(5)) <> 0, row.fReadableNotLimited)
                    Assert.Equal(CInt(r(6)), row.lTimeoutMs4800)
                    Assert.Equal(If(TryCast(r(7), String), ""), If(row.sDataType, ""))
                Next
            Next

            ' message list: row position = message number, short/long text per language 1..3
            Dim meld = TestData.Query(sFw, "SELECT * FROM Meldliste ORDER BY MsgID")
            Assert.Equal(3, basConstants.gcVCPC.DB.NumberOfLanguages.iMeldlist)
            Assert.Equal({"DEUTSCH", "FRANCAIS", "ENGLISH"}, basConstants.gcVCPC.DB.Language.sMeldlist)
            Assert.Equal(meld.Count, basConstants.gcVCPC.DB.Meldlist.Length)
            For i As Integer = 0 To meld.Count - 1
                Assert.Equal(CInt(meld(i)(0)), CInt(basConstants.gcVCPC.DB.Meldlist(i).iMsgID))
                For iLng As Integer = 1 To 3
                    Assert.Equal(CStr(meld(i)(iLng * 2 - 1)), basConstants.gcVCPC.DB.Meldlist(i).sMsgShort(iLng))
                    Assert.Equal(CStr(meld(i)(iLng * 2)), basConstants.gcVCPC.DB.Meldlist(i).sMsgLong(iLng))
                Next
            Next

            ' block states with their texts
            Dim bloc = TestData.Query(sFw, "SELECT * FROM Blocstate")
            Assert.Equal({"DEUTSCH", "FRANCAIS", "ENGLISH"}, basConstants.gcVCPC.DB.Language.sBlocstate)
            Assert.Equal(bloc.Count, basConstants.gcVCPC.DB.BlocState.Length)
            For Each r In bloc
                Dim bs = basConstants.gcVCPC.DB.BlocState.Single(Function(b) b.sBlocNr = CStr(r(0)))
                Assert.Equal({CStr(r(1)), CStr(r(2)), CStr(r(3))}, bs.sLanguage)
            Next

            ' ZST notifications in key order
            Dim zst = TestData.Query(sFw, "SELECT ID, Meaning FROM ZSTNotification ORDER BY ID")
            Assert.Equal(zst.Count, basConstants.ZSTNotification.Length)
            For i As Integer = 0 To zst.Count - 1
                Assert.Equal(CInt(zst(i)(0)), basConstants.ZSTNotification(i).ID)
                Assert.Equal(If(TryCast(zst(i)(1), String), ""), If(basConstants.ZSTNotification(i).sMeaning, ""))
            Next

            ' Daten.mdb opens and its UpdateDB finds the shipped schema current
            Dim data As New clsData()
            Try
                Assert.True(data.isOpen, guard.ToString())
                Assert.Equal("8.0.0", data.DatabaseVersion)
            Finally
                data.CloseDB()
            End Try
            ' the backup made before the update is removed again when the update ran without error
            Assert.Empty(Directory.GetFiles(Path.Combine(sDir, "Backup")))

            basMain.ADODatenDB = New clsADOData("")
            Try
                Assert.Equal(CInt(ADODB.ObjectStateEnum.adStateOpen), CInt(basMain.ADODatenDB.gdbdata.State))
                Assert.Same(basMain.ADODatenDB.gdbdata, basMain.ADODatenDB.grsData.ActiveConnection)
                Assert.False(basMain.ADODatenDB.FindRec("Auslesungen", "0000000000000000"))
            Finally
                basMain.ADODatenDB.CloseThis()
            End Try

            basMain.MymdiVC.Dispose()
            basMain.MymdiVC = Nothing
            Assert.Empty(guard.Shown)
        End Using
    End Sub

    ''' <summary>
    ''' ChangeLng puts the main window's menus and licence status into French and English from the shipped
    ''' language file, stores the choice in the ini, and German comes back.
    ''' </summary>
    <Fact>
    Public Sub ChangeLng_SwitchesMainWindowMenusAndBack()
        Dim sDir As String = TestData.NewDataDir()
        Using guard As New DialogGuard()
            basMain.MymdiVC = New mdivc()
            basConstants.gCInit()
            basMain.CheckLizenz()
            Try
                Dim w As mdivc = basMain.MymdiVC

                basMain.ChangeLng(2)
                Assert.Equal("&Fichier", w.mnuFile.Text)
                Assert.Equal("&Quitter", w.mnuFileEnd.Text)
                Assert.Equal("&Exporter", w.mnuFileExport.Text)
                Assert.Equal("Base", basConstants.FTLLizenz)
                Assert.Equal("Licence : Base", w.StatusBar1.Items(9).Text)
                Assert.Equal("2", basSystem.ReadPrivateProfileString(basMain.GetVCIniFile(), "Einstellungen", "Sprache", "", False))
                Assert.True(w.Visible)

                basMain.ChangeLng(3)
                Assert.Equal("&File", w.mnuFile.Text)
                Assert.Equal("E&xit", w.mnuFileEnd.Text)
                Assert.Equal("Basic", basConstants.FTLLizenz)
                Using u As New frmUser()
                    Assert.Equal("User input", u.Text)
                    Assert.Equal("&Cancel", u.cmd_Cancel.Text)
                End Using

                basMain.ChangeLng(1)
                Assert.Equal("&Datei", w.mnuFile.Text)
                Assert.Equal("&Beenden", w.mnuFileEnd.Text)
                Assert.Equal("Lizenz: Basis", w.StatusBar1.Items(9).Text)
                Assert.Equal("1", basSystem.ReadPrivateProfileString(basMain.GetVCIniFile(), "Einstellungen", "Sprache", "", False))
            Finally
                basMain.ChangeLng(1)
                basMain.MymdiVC.Close()
                basMain.MymdiVC.Dispose()
                basMain.MymdiVC = Nothing
            End Try
            Assert.Empty(guard.Shown)
        End Using
    End Sub

    ''' <summary>
    ''' ReadPrivateProfileString gives the default for a missing key and writes it back only with
    ''' bDoWriteDefault; a stored value wins over the default.
    ''' </summary>
    <Fact>
    Public Sub ReadPrivateProfileString_WritesMissingDefaultOnlyWhenAsked()
        TestData.NewDataDir()
        Dim sIni As String = basMain.GetVCIniFile()

        Assert.Equal("False", basSystem.ReadPrivateProfileString(sIni, "Einstellungen", "DEBUGMODUS", "False", False))
        Assert.False(File.Exists(sIni))

        Assert.Equal("False", basSystem.ReadPrivateProfileString(sIni, "Einstellungen", "DEBUGMODUS", "False", True))
        Dim lines As String() = File.ReadAllLines(sIni).Select(Function(s) s.Trim()).ToArray()
        Assert.Equal("DEBUGMODUS=False", lines(Array.IndexOf(lines, "[Einstellungen]") + 1))

        Assert.Equal("False", basSystem.ReadPrivateProfileString(sIni, "Einstellungen", "DEBUGMODUS", "True", True))
    End Sub

End Class
