' Loads a Jet firmware database into arrays under gcVCPC and copies measurement records from the
' data database into an export database, all through DAO. InitFirmwareDB opens the firmware file
' and reads its version properties, then walks its tables. Each table's arrays are sized from its
' record count before mDbReadFirmwareDB fills them, using the shared grsFirmware recordset that
' mdbGetLanguage and mdbGetHeader also read. For export, OpenDatenDB and OpenExportDB must run
' first so _dbDaten and _dbExport are set. ExportItem or ExportFertigungsdaten then builds the
' export tables on their first call and copies rows keyed by UID or FactoryNumber.
Imports System.IO
Imports System.Reflection.Emit
Imports VB = Microsoft.VisualBasic


Module basDatabase

#Region "Firmware DB Columns"

    'constants for columns names (firmware db)
    Private Const sFirmwareColNamesFunction As String = "sFunction"
    ''' <summary>
    ''' These strings, with sFunction above, must equal the column names of every firmware version
    ''' table, because GetFieldValueByName matches names with = and gives Nothing for a missing
    ''' column instead of raising an error.
    ''' </summary>
    Private Const sFirmwareColNamesBlocNr As String = "sBlocNr"
    Private Const sFirmwareColNamesState As String = "sState"
    Private Const sFirmwareColNamesfMWS As String = "fMWS"
    Private Const sFirmwareColNamesfEich As String = "fEich"
    Private Const sFirmwareColNamesfFTL As String = "fFTL"
    Private Const sFirmwareColNamesfCustomer As String = "fCustomer"
    Private Const sFirmwareColNamesfSupplier As String = "fSupplier"
    Private Const sFirmwareColNamesfSupplierCustomer As String = "fSupplierCustomer"
    Private Const sFirmwareColNamesfReadableNotLimited As String = "fReadableNotLimited"
    Private Const sFirmwareColNamelTimeoutMs4800 As String = "lTimeoutMs4800"
    Private Const sFirmwareColNamesMeaning As String = "sMeaning"
    Private Const sFirmwareColNamesRemark As String = "sRemark"
    Private Const sFirmwareColNamesDataType As String = "sDataType"
#End Region

#Region "Workspace und DB Konstanten"
    '   constants for password & name workspace
    Friend Const C_Workspace_Name As String = "Workspace"
    ''' <summary>
    ''' Used by both GetLocalWorkspace and mDbOpenFirmwareDB, so the firmware workspace and the
    ''' data/export workspace are created with the same name, user and password.
    ''' </summary>
    Friend Const C_Workspace_User As String = "Admin"
    Friend Const C_Workspace_PW As String = ""
    ''' <summary>
    ''' Appended to the connect argument of OpenDatabase and CreateDatabase: the data value is used
    ''' for both Daten.mdb and Export.mdb, the firmware value only in mDbOpenFirmwareDB.
    ''' </summary>
    Friend Const C_DBConnect_Daten As String = ";PWD=<DataDbPassword>"
    Friend Const C_DBConnect_FW As String = ";PWD=<FirmwareDbPassword>"
    ''' <summary>
    ''' Default file names used when the ini file has no entry; a relative name is later combined
    ''' with DataDir.
    ''' </summary>
    Friend Const C_DBFile_FW As String = "FirmwareDB.mdb"
    Friend Const C_DBFile_Daten As String = "Daten.mdb"
    Friend Const C_DBFile_Export As String = "Export.mdb"
#End Region

    ''' <summary>
    ''' Chooses which module field OpenDB stores the opened database in; None makes OpenDB return
    ''' False before touching the ini file.
    ''' </summary>
    Enum eDBType As Byte
        None = 0
        ExportDB = 1
        DatenDB = 2
    End Enum

    ''' <summary>
    ''' Source (_dbDaten) and target (_dbExport) of every export routine below; they are set only by
    ''' OpenDB and cleared by the close routines.
    ''' </summary>
    Private _dbDaten As DAO.Database
    Private _dbExport As DAO.Database
    ''' <summary>
    ''' Created on first use by GetLocalWorkspace and shared by every OpenDB call; only
    ''' CloseImExportDB closes it and sets it back to Nothing.
    ''' </summary>
    Private _wsLocal As DAO.Workspace = Nothing


#Region "funktionen für die Facharbeit"

    ''' <summary>
    ''' Creates the Jet workspace only while _wsLocal is Nothing, so every caller gets the same
    ''' instance until CloseImExportDB resets it.
    ''' </summary>
    Public Function GetLocalWorkspace() As DAO.Workspace
        If _wsLocal Is Nothing Then
            _wsLocal = UpgradeSupport.DAODBEngine_definst.CreateWorkspace(C_Workspace_Name, C_Workspace_User, C_Workspace_PW, DAO.WorkspaceTypeEnum.dbUseJet)
        End If
        Return _wsLocal
    End Function


    ''' <summary>
    ''' in this procedure the firmware-database is initialysed
    ''' and all constants, variables or other settings are initalysed
    ''' </summary>
    ''' <returns>false... the process was canceled
    ''' true... the process was successful</returns>
    ''' <remarks></remarks>
    Public Function InitFirmwareDB() As Boolean

        ' open firmware database
        If mDbOpenFirmwareDB() = False Then

            'Firmware-Datenbank konnte nicht geöffnet werden
            If MsgBox(FLanguageUtils.GetItem(3105, "Firmware-Datenbank konnte nicht geöffnet werden"), MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                End
            End If

        Else

            ' initalysing all variables
            If mDbInitFirmwareDBVariable() = False Then

                'Initsialsierung der Variablendatenbank konnte nicht erfolgen
                MsgBox(FLanguageUtils.GetItem(254, "Initialsierung der Variablendatenbank konnte nicht erfolgen"))

            Else

                'success
                InitFirmwareDB = True

            End If
        End If

    End Function


    ''' <summary>
    ''' in this function the firmware-database is opened and all
    ''' needed header informations are got
    ''' </summary>
    ''' <returns>true... if database is opened and header-infos got correctly</returns>
    ''' <remarks></remarks>
    Private Function mDbOpenFirmwareDB() As Boolean

        ' mDbOpenFirmwareDB gives its own workspace to gwrkFirmware rather than reusing _wsLocal,
        ' so CloseImExportDB does not close the firmware database.
        Dim DBFilename As String
        Dim lRetValstrVCIniFile As String
        Dim DocDB As DAO.Document    ' Document Database


        'create workspace for access to firmware database
        gwrkFirmware = UpgradeSupport.DAODBEngine_definst.CreateWorkspace(C_Workspace_Name, C_Workspace_User, C_Workspace_PW, DAO.WorkspaceTypeEnum.dbUseJet)

        ' in which directory is database (firmware.mdb)

        lRetValstrVCIniFile = GetVCIniFile()

        ' The path comes from key Firmware in section Database of the VC ini file; C_DBFile_FW is
        ' the fallback when the key is absent.
        DBFilename = ReadPrivateProfileString(lRetValstrVCIniFile _
                                            , "Database" _
                                            , "Firmware" _
                                            , C_DBFile_FW _
                                            , True)

        ' A name with no drive colon, no double backslash and no root counts as relative:
        ' "FirmwareDB.mdb" becomes DataDir & "\FirmwareDB.mdb", while a path such as "C:\x\fw.mdb"
        ' is kept as it is.
        If (InStr(DBFilename, ":") = 0) And (InStr(DBFilename, "\\") = 0) And Not IO.Path.IsPathRooted(DBFilename) Then
            DBFilename = DataDir & "\" & DBFilename
        End If

        ' Opened shared (Exclusive False) and not read-only (ReadOnly False), with the firmware
        ' connect string.
        Try
            ' open database file
            gdbFirmware = gwrkFirmware.OpenDatabase(DBFilename,
                                                    False,    ' Exclusive or shared
                                                    False,
                                                    C_DBConnect_FW)


            ' Set to True before the property reads so that a missing document or property, which
            ' throws, sends control to the Catch and turns the result back to False;
            ' InitFirmwareDB then offers to end the program.
            mDbOpenFirmwareDB = True

            ' get DB-Version
            DocDB = gdbFirmware.Containers.Item("Databases").Documents.Item("Userdefined")

            ' The three version values are read from the Userdefined document of the Databases
            ' container; CStr throws on a Null value, which also makes the open count as failed.
            FirmwareDBVersion = CStr(DocDB.Properties("DokumentNummer").Value)
            FirmwareDate = CStr(DocDB.Properties("Vollendungsdatum").Value)
            DBFirmwareVersion = CStr(DocDB.Properties("Firmware").Value)


        Catch Ex As Exception
            mDbOpenFirmwareDB = False
            MsgBox(Ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' all needed variables for a safe access to the firmware-database 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function mDbInitFirmwareDBVariable() As Boolean

        ' Always returns True; tables whose names match no case are left out and are not treated
        ' as an error.
        Dim tDefFirmware As DAO.TableDef
        Dim iTblNr, iColLop As Short


        '   initalysing of all variables
        gcVCPC.DB.iNumberOfFirmwares = 0

        ' Each table in the firmware database is visited once, and each array is sized from
        ' RecordCount before its reader runs, because the readers loop up to UBound of the array
        ' and not up to EOF.
        For Each tDefFirmware In gdbFirmware.TableDefs


            ' Tables whose names start with MSYS are skipped before the Select Case.
            If (UCase(Left$(tDefFirmware.Name, 4)) = "MSYS") Then
                '   do nothing. we are browsing some internal windows-tables
                '   we dont want
            Else

                ' The table name is uppercased, so the sMeldlist and sBlocstate constants only
                ' match if stored in upper case; sZSTNotification is uppercased in its own Case
                ' line.
                Select Case UCase$(tDefFirmware.Name)

                    Case gcVCPC.DBTable.sMeldlist
                        ' The first column is not a language; each language has a short and a long
                        ' text column, so 7 fields give (7 - 1) / 2 = 3 languages.
                        ReDim gcVCPC.DB.Meldlist(tDefFirmware.RecordCount - 1)
                        gcVCPC.DB.NumberOfLanguages.iMeldlist = (tDefFirmware.Fields.Count - 1) / 2
                        ReDim gcVCPC.DB.Language.sMeldlist(gcVCPC.DB.NumberOfLanguages.iMeldlist - 1)
                        For iTblNr = 0 To tDefFirmware.RecordCount - 1
                            ' Upper bound iMeldlist gives indexes 0 to n; mDbReadFirmwareDB fills
                            ' 1 to n, so index 0 stays empty.
                            ReDim gcVCPC.DB.Meldlist(iTblNr).sMsgLong(gcVCPC.DB.NumberOfLanguages.iMeldlist)
                            ReDim gcVCPC.DB.Meldlist(iTblNr).sMsgShort(gcVCPC.DB.NumberOfLanguages.iMeldlist)
                        Next

                        mDbReadFirmwareDB(tDefFirmware.Name)

                    Case gcVCPC.DBTable.sBlocstate
                        ' Column 0 holds the block number and each further column is one language,
                        ' so 4 fields give 3 languages stored at sLanguage(0) to sLanguage(2).
                        ReDim gcVCPC.DB.BlocState(tDefFirmware.RecordCount - 1)
                        gcVCPC.DB.NumberOfLanguages.iBlocstate = tDefFirmware.Fields.Count - 1
                        ReDim gcVCPC.DB.Language.sBlocstate(gcVCPC.DB.NumberOfLanguages.iBlocstate - 1)
                        For iTblNr = 0 To tDefFirmware.RecordCount - 1
                            ReDim gcVCPC.DB.BlocState(iTblNr).sLanguage(gcVCPC.DB.NumberOfLanguages.iBlocstate - 1)
                        Next

                        mDbReadFirmwareDB(tDefFirmware.Name)

                    Case UCase(gcVCPC.DBTable.sZSTNotification)
                        ' This table is read here instead of in mDbReadFirmwareDB; setting Index
                        ' on the table-type recordset makes MoveFirst and MoveNext follow the
                        ' Primarykey order.
                        grsFirmware = gdbFirmware.OpenRecordset(tDefFirmware.Name)
                        ReDim ZSTNotification(tDefFirmware.RecordCount - 1)
                        grsFirmware.Index = "Primarykey"
                        grsFirmware.MoveFirst()
                        iTblNr = 0
                        Do Until grsFirmware.EOF

                            ' A field that cannot be read leaves that element's ID or sMeaning at
                            ' its default while the loop goes on.
                            On Error Resume Next
                            ZSTNotification(iTblNr).ID = GetFieldValueByName(grsFirmware, "ID")
                            ZSTNotification(iTblNr).sMeaning = GetFieldValueByName(grsFirmware, "Meaning")
                            On Error GoTo 0
                            iTblNr += 1
                            grsFirmware.MoveNext()
                        Loop

                        grsFirmware.Close()
                        grsFirmware = Nothing


                    Case Else

                        ' A firmware version table has a four-character prefix equal to sFirmware,
                        ' compared in upper case, followed by three numeric characters at
                        ' positions 5 to 7.
                        If UCase$(Left(tDefFirmware.Name, 4)) = gcVCPC.DBTable.sFirmware And
                                IsNumeric(Mid(tDefFirmware.Name, 5, 3)) = True Then

                            ' Increase the number of Firmwares
                            gcVCPC.DB.iNumberOfFirmwares += 1
                            ' The count is raised before the array grows and before
                            ' mDbReadFirmwareDB runs, because the reader writes into element
                            ' iNumberOfFirmwares - 1; Preserve keeps the versions already read.
                            ReDim Preserve gcVCPC.DB.Firmware(gcVCPC.DB.iNumberOfFirmwares - 1)

                            ' next dimension for each blocknumber
                            ReDim gcVCPC.DB.Firmware(gcVCPC.DB.iNumberOfFirmwares - 1).Row(tDefFirmware.RecordCount - 1)

                            ' fill each entry
                            mDbReadFirmwareDB(tDefFirmware.Name)

                        End If

                End Select

            End If
        Next tDefFirmware

        ' success
        Return True

    End Function


    ''' <summary>
    ''' in this procedure all will be read in a variable if requested
    ''' </summary>
    ''' <param name="mstrTable">name of the table</param>
    ''' <param name="mvarVersion">variable maybe a version</param>
    ''' <remarks></remarks>
    Private Sub mDbReadFirmwareDB(ByRef mstrTable As String, Optional ByRef mvarVersion As Object = Nothing)

        Dim intLanguage As Int16
        Dim mint As Int16
        ' Every branch reopens the module-level grsFirmware; mdbGetLanguage reads column headers
        ' from it, so it must be opened before the language loop.
        Select Case UCase(mstrTable)
            Case gcVCPC.DBTable.sMeldlist

                grsFirmware = gdbFirmware.OpenRecordset(mstrTable)

                ' read language
                For intLanguage = 0 To gcVCPC.DB.NumberOfLanguages.iMeldlist - 1
                    ' Language i, counting from 0, is named by the headers of columns 2i + 1 and
                    ' 2i + 2, see mdbGetLanguage.
                    gcVCPC.DB.Language.sMeldlist(intLanguage) = mdbGetLanguage(mstrTable, intLanguage)
                Next


                grsFirmware.MoveFirst()
                ' Records are matched to elements by position, and iMsgID is set to that position,
                ' not to any column value.
                For mint = 0 To UBound(gcVCPC.DB.Meldlist)

                    For intLanguage = 1 To gcVCPC.DB.NumberOfLanguages.iMeldlist

                        gcVCPC.DB.Meldlist(mint).iMsgID = mint
                        ' Language 1 reads its short text from field 1 and its long text from
                        ' field 2, language 2 from fields 3 and 4; field 0 is not read.
                        gcVCPC.DB.Meldlist(mint).sMsgShort(intLanguage) = GetFieldValueByIndex(grsFirmware, intLanguage * 2 - 1)
                        gcVCPC.DB.Meldlist(mint).sMsgLong(intLanguage) = GetFieldValueByIndex(grsFirmware, intLanguage * 2)

                    Next

                    grsFirmware.MoveNext()

                Next


            Case gcVCPC.DBTable.sBlocstate

                grsFirmware = gdbFirmware.OpenRecordset(mstrTable)


                ' read language
                For intLanguage = 0 To gcVCPC.DB.NumberOfLanguages.iBlocstate - 1
                    ' For block states, language i is named by the header of column i + 1.
                    gcVCPC.DB.Language.sBlocstate(intLanguage) = mdbGetLanguage(mstrTable, intLanguage)
                Next

                grsFirmware.MoveFirst()

                For mint = 0 To UBound(gcVCPC.DB.BlocState)
                    ' Column 0 goes to sBlocNr, and columns 1 to n go to sLanguage(0) to
                    ' sLanguage(n - 1).
                    gcVCPC.DB.BlocState(mint).sBlocNr = GetFieldValueByIndex(grsFirmware, 0)
                    For intLanguage = 1 To gcVCPC.DB.NumberOfLanguages.iBlocstate
                        gcVCPC.DB.BlocState(mint).sLanguage(intLanguage - 1) = GetFieldValueByIndex(grsFirmware, intLanguage)
                    Next
                    grsFirmware.MoveNext()
                Next


            Case Else
                ' Only names with numeric characters at positions 5 to 7 are read here; those
                ' three characters become sVersion of the element.
                If IsNumeric(Mid(mstrTable, 5, 3)) Then
                    grsFirmware = gdbFirmware.OpenRecordset(mstrTable)

                    ' Points at the element mDbInitFirmwareDBVariable added just before this call,
                    ' so this branch depends on that order.
                    Dim index = gcVCPC.DB.iNumberOfFirmwares - 1
                    gcVCPC.DB.Firmware(index).sVersion = Mid(mstrTable, 5, 3)
                    grsFirmware.MoveFirst()
                    For mint = 0 To UBound(gcVCPC.DB.Firmware(index).Row)
                        gcVCPC.DB.Firmware(index).Row(mint).sFunction = GetFieldValueByName(grsFirmware, sFirmwareColNamesFunction)
                        gcVCPC.DB.Firmware(index).Row(mint).sBlocNr = GetFieldValueByName(grsFirmware, sFirmwareColNamesBlocNr)
                        gcVCPC.DB.Firmware(index).Row(mint).sState = GetFieldValueByName(grsFirmware, sFirmwareColNamesState)
                        gcVCPC.DB.Firmware(index).Row(mint).fMWS = GetFieldValueByName(grsFirmware, sFirmwareColNamesfMWS)
                        gcVCPC.DB.Firmware(index).Row(mint).fEich = GetFieldValueByName(grsFirmware, sFirmwareColNamesfEich)
                        gcVCPC.DB.Firmware(index).Row(mint).fFTL = GetFieldValueByName(grsFirmware, sFirmwareColNamesfFTL)
                        gcVCPC.DB.Firmware(index).Row(mint).fCustomer = GetFieldValueByName(grsFirmware, sFirmwareColNamesfCustomer)
                        gcVCPC.DB.Firmware(index).Row(mint).fSupplier = GetFieldValueByName(grsFirmware, sFirmwareColNamesfSupplier)
                        gcVCPC.DB.Firmware(index).Row(mint).fSupplierCustomer = GetFieldValueByName(grsFirmware, sFirmwareColNamesfSupplierCustomer)
                        gcVCPC.DB.Firmware(index).Row(mint).fReadableNotLimited = GetFieldValueByName(grsFirmware, sFirmwareColNamesfReadableNotLimited)
                        ' Unlike the other columns, fANDED is looked up by a literal name and not
                        ' by one of the constants at the top.
                        gcVCPC.DB.Firmware(index).Row(mint).fANDED = GetFieldValueByName(grsFirmware, "fANDED")
                        gcVCPC.DB.Firmware(index).Row(mint).lTimeoutMs4800 = GetFieldValueByName(grsFirmware, sFirmwareColNamelTimeoutMs4800)

                        gcVCPC.DB.Firmware(index).Row(mint).sMeaning = GetFieldValueByName(grsFirmware, sFirmwareColNamesMeaning)
                        gcVCPC.DB.Firmware(index).Row(mint).sRemark = GetFieldValueByName(grsFirmware, sFirmwareColNamesRemark)
                        gcVCPC.DB.Firmware(index).Row(mint).sDataType = GetFieldValueByName(grsFirmware, sFirmwareColNamesDataType)
                        ' Each column is fetched by name, so column order in the table does not
                        ' matter here, and a missing column yields Nothing.
                        grsFirmware.MoveNext()

                    Next
                End If
        End Select


    End Sub


    ''' <summary>
    ''' Gets a language name from the stripped column headers of grsFirmware: for message lists it
    ''' returns the name only if the short and long columns agree, otherwise an empty string. For
    ''' example mint = 1 compares the headers of columns 3 and 4.
    ''' </summary>
    Private Function mdbGetLanguage(ByVal mstrTable As String, ByRef mint As Int16) As String
        Dim tmpString1 As String
        Dim tmpString2 As String

        Select Case UCase(mstrTable)

            Case gcVCPC.DBTable.sMeldlist

                tmpString1 = mdbGetHeader((mint + 1) * 2 - 1)
                tmpString2 = mdbGetHeader((mint + 1) * 2)
                If tmpString1 = tmpString2 Then
                    mdbGetLanguage = tmpString1
                Else
                    mdbGetLanguage = ""
                End If

            Case gcVCPC.DBTable.sBlocstate
                ' For block states, mint = 0 takes the header of column 1, since column 0 holds
                ' the block number.
                mdbGetLanguage = mdbGetHeader(mint + 1)

            Case Else
                mdbGetLanguage = ""

        End Select


    End Function


    ''' <summary>
    ''' The uppercased field name is searched for the four name prefixes in the order shown, and the
    ''' first one found anywhere in the name wins. DotRight then gets the length left after removing
    ''' that prefix, so a 12-character name with an 8-character prefix passes 4. A name containing
    ''' none of them gives an empty string.
    ''' </summary>
    Private Function mdbGetHeader(ByRef mint As Int16) As String
        Dim tmpString As String

        tmpString = UCase$(grsFirmware.Fields(mint).Name)

        If InStr(1, tmpString, gcVCPC.DB.Fieldname.sMLMsgID) <> 0 Then
            mdbGetHeader = DotRight(tmpString, Len(tmpString) - Len(gcVCPC.DB.Fieldname.sMLMsgID))
        ElseIf InStr(1, tmpString, gcVCPC.DB.Fieldname.sMLMsgLong) <> 0 Then
            mdbGetHeader = DotRight(tmpString, Len(tmpString) - Len(gcVCPC.DB.Fieldname.sMLMsgLong))
        ElseIf InStr(1, tmpString, gcVCPC.DB.Fieldname.sMLMsgShort) <> 0 Then
            mdbGetHeader = DotRight(tmpString, Len(tmpString) - Len(gcVCPC.DB.Fieldname.sMLMsgShort))
        ElseIf InStr(1, tmpString, gcVCPC.DB.Fieldname.sBSMsg) <> 0 Then
            mdbGetHeader = DotRight(tmpString, Len(tmpString) - Len(gcVCPC.DB.Fieldname.sBSMsg))
        Else
            mdbGetHeader = ""
        End If

    End Function

    ''' <summary>
    ''' Copies from TargetDB into SourceDB the query All and the table pairs Messungen/Messpunkte
    ''' and Auslesungen/Meldungen. A lookup that raises an error leaves Err set under Resume Next,
    ''' and that is read as a sign the object is missing.
    ''' </summary>
    Public Function PrepareSource(ByRef SourceDB As DAO.Database, ByRef TargetDB As DAO.Database) As Short
        On Error Resume Next

        Dim mQd As DAO.QueryDef
        Dim MTd As DAO.TableDef

        mQd = SourceDB.QueryDefs("All")
        If Err.Number <> 0 Then
            Err.Clear()
            SourceDB.CreateQueryDef("All", TargetDB.QueryDefs("All").SQL)
            ' Any error other than 3012 from creating the query shows a message; the function goes
            ' on either way.
            If Err.Number > 0 And Err.Number <> 3012 Then
                MsgBox(FLanguageUtils.GetItem(3124, "Unerwarteter Fehler bei CopyQueryDef: "))
            End If
        End If

        ' The tables are copied in pairs: if Messungen is missing, Messpunkte is copied with it,
        ' and the same for Auslesungen and Meldungen.
        MTd = SourceDB.TableDefs("Messungen")
        If Err.Number <> 0 Then
            MTd = TargetDB.TableDefs("Messungen")
            CopyTableDef(MTd, SourceDB, "Messungen")
            MTd = TargetDB.TableDefs("Messpunkte")
            CopyTableDef(MTd, SourceDB, "Messpunkte")
        End If

        MTd = SourceDB.TableDefs("Auslesungen")
        If Err.Number <> 0 Then
            MTd = TargetDB.TableDefs("Auslesungen")
            CopyTableDef(MTd, SourceDB, "Auslesungen")
            MTd = TargetDB.TableDefs("Meldungen")
            CopyTableDef(MTd, SourceDB, "Meldungen")
        End If

    End Function

    ' Die folgende Prozedur erstellt eine Kopie der übergebenen Tabellendefinition mit dem
    ' übergebenen Namen in einer anderen Datenbank. Die Indizes werden ebenfalls kopiert
    ' außer die, die sich auf Fremdkeys beziehen.
    ' Eigenschaften, die bei der Erstellung nicht direkt mit eingestellt werden können,
    ' werden nach dem Anhängen der Tabelle gesetzt.
    Public Function CopyTableDef(ByRef SourceTableDef As DAO.TableDef, ByRef TargetDB As DAO.Database, ByRef TargetName As String) As Short
        ' Builds a new TableDef named TargetName in TargetDB from SourceTableDef. It copies the
        ' table properties, the non-system fields and the indexes that are not foreign keys. After
        ' the table is appended it adds any properties the new objects still lack.
        Dim SourceIndex As DAO.Index
        Dim SourceField As DAO.Field
        Dim SourceProp As DAO.Property
        Dim TargetTableDef As DAO.TableDef
        Dim TargetIndex As DAO.Index
        Dim TargetField As DAO.Field
        Dim TargetProp As DAO.Property
        Dim lpIndex As Short
        Dim lpField As Short
        Dim lpProp As Short
        Dim FromProp As Short
        Dim FRC As Short

        ' The definition only exists in memory until TableDefs.Append further down.
        TargetTableDef = TargetDB.CreateTableDef(TargetName)
        On Error Resume Next

        ' Die Eigenschaften der Tabelle kopieren, den Namen auslassen
        For lpProp = 0 To TargetTableDef.Properties.Count - 1
            If TargetTableDef.Properties(lpProp).Name <> "Name" Then
                TargetTableDef.Properties(lpProp).Value = SourceTableDef.Properties(lpProp).Value
            End If
        Next lpProp
        On Error GoTo 0

        ' Felder der Quelltabelle kopieren, bis auf die Systemfelder
        For lpField = 0 To SourceTableDef.Fields.Count - 1
            SourceField = SourceTableDef.Fields.Item(lpField)
            ' System fields are left out.
            If (SourceField.Attributes And DAO.FieldAttributeEnum.dbSystemField) = 0 Then
                TargetField = TargetTableDef.CreateField()
                On Error Resume Next
                ' Every built-in property of the new field, including its name and type, is taken
                ' from the source field at the same position.
                For lpProp = 0 To TargetField.Properties.Count - 1
                    TargetField.Properties(lpProp).Value = SourceField.Properties(lpProp).Value
                Next lpProp
                On Error GoTo 0
                TargetTableDef.Fields.Append(TargetField)
            End If
        Next lpField

        ' Index in den Tabellen kopieren wenn kein Foreign key
        For lpIndex = 0 To SourceTableDef.Indexes.Count - 1
            SourceIndex = SourceTableDef.Indexes.Item(lpIndex)
            If SourceIndex.Foreign = False Then
                TargetIndex = TargetTableDef.CreateIndex()
                On Error Resume Next
                For lpProp = 0 To TargetIndex.Properties.Count - 1
                    TargetIndex.Properties(lpProp).Value = SourceIndex.Properties(lpProp).Value
                Next lpProp
                On Error GoTo 0
                FRC = SourceIndex.Fields.Count - 1
                For lpField = 0 To FRC
                    ' Each index field is created with the name and type of the table field
                    ' already appended above, so the field loop must run before the index loop.
                    TargetField = TargetTableDef.CreateField(SourceIndex.Fields(lpField).Name, TargetTableDef.Fields(SourceIndex.Fields(lpField).Name).Type)
                    TargetIndex.Fields.Append(TargetField)
                Next lpField
                TargetTableDef.Indexes.Append(TargetIndex)
            End If
        Next lpIndex

        ' The table is saved here; the loops below add properties that only exist on the source,
        ' to the now appended objects.
        TargetDB.TableDefs.Append(TargetTableDef)

        ' Alle ausstehenden Eigenschaften der Tabellen setzen
        FromProp = TargetTableDef.Properties.Count

        ' Positions from the target's current count up to the source's last index are the
        ' properties the new table lacks: with 10 target and 13 source properties, positions 10 to
        ' 12 are created and appended.
        For lpProp = FromProp To SourceTableDef.Properties.Count - 1
            SourceProp = SourceTableDef.Properties(lpProp)
            TargetProp = TargetTableDef.CreateProperty(SourceProp.Name, SourceProp.Type)
            TargetProp.Value = SourceProp.Value
            TargetTableDef.Properties.Append(TargetProp)
        Next lpProp

        ' Alle ausstehenden Eigenschaften der Felder setzen
        For lpField = 0 To TargetTableDef.Fields.Count - 1
            ' Fields are paired by position between source and target.
            SourceField = SourceTableDef.Fields.Item(lpField)
            TargetField = TargetTableDef.Fields.Item(lpField)
            For lpProp = TargetField.Properties.Count To SourceField.Properties.Count - 1
                SourceProp = SourceField.Properties.Item(lpProp)
                TargetProp = TargetField.CreateProperty(SourceProp.Name, SourceProp.Type)
                TargetProp.Value = SourceProp.Value
                TargetField.Properties.Append(TargetProp)
            Next lpProp
        Next lpField


        ' Eigenschaften der Indizes kopieren
        For lpIndex = 0 To TargetTableDef.Indexes.Count - 1
            ' The source index is found by name rather than by position, because skipped foreign
            ' indexes make the positions differ.
            SourceIndex = SourceTableDef.Indexes.Item(TargetTableDef.Indexes.Item(lpIndex).Name)
            If SourceIndex.Foreign = False Then
                TargetIndex = TargetTableDef.Indexes.Item(lpIndex)
                For lpProp = TargetIndex.Properties.Count To SourceIndex.Properties.Count - 1
                    SourceProp = SourceIndex.Properties.Item(lpProp)
                    TargetProp = TargetIndex.CreateProperty(SourceProp.Name, SourceProp.Type)
                    TargetProp.Value = SourceProp.Value
                    TargetIndex.Properties.Append(TargetProp)
                Next lpProp
            End If
        Next lpIndex

        ' The function returns Short, so True is converted to -1.
        Return True
    End Function

#End Region

#Region "DB öffnen und schließen"

    ''' <summary>
    ''' sDBFile is ByRef, so after the call the caller's variable holds the resolved path that
    ''' OpenDB used.
    ''' </summary>
    Public Function OpenDatenDB(Optional ByRef sDBFile As String = Nothing) As Boolean
        Return OpenDB(eDBType.DatenDB, sDBFile)
    End Function


    Public Function OpenExportDB(Optional ByRef sDBFile As String = Nothing) As Boolean
        Return OpenDB(eDBType.ExportDB, sDBFile)
    End Function

    ''' <summary>
    ''' The path comes from sDBFile if given, otherwise from key Data or Export in section Database
    ''' of the ini file, with a default under DataDir. A file that does not exist is created first,
    ''' then the file is opened and stored in _dbDaten or _dbExport.
    ''' </summary>
    Public Function OpenDB(dbType As eDBType, Optional ByRef sDBFile As String = Nothing) As Boolean

        If dbType = eDBType.None Then Return False

        Dim retValue As Boolean = False
        Try
            If String.IsNullOrEmpty(sDBFile) = True Then
                Dim lRetValstrVCIniFile As String
                lRetValstrVCIniFile = GetVCIniFile()
                If dbType = eDBType.DatenDB Then
                    sDBFile = ReadPrivateProfileString(lRetValstrVCIniFile, "Database", "Data", IO.Path.Combine(DataDir, C_DBFile_Daten), True)
                ElseIf dbType = eDBType.ExportDB Then
                    sDBFile = ReadPrivateProfileString(lRetValstrVCIniFile, "Database", "Export", IO.Path.Combine(DataDir, C_DBFile_Export), True)
                End If
            End If
            ' A relative name such as "Export.mdb" is combined with DataDir; a name with a drive,
            ' a double backslash or a root is kept.
            If (InStr(sDBFile, ":") = 0) And (InStr(sDBFile, "\\") = 0) And Not IO.Path.IsPathRooted(sDBFile) Then
                sDBFile = IO.Path.Combine(DataDir, sDBFile)
            End If
            ' Kennwort beim Öffnen eingeben
            Dim db_loc As DAO.Database = Nothing
            If FileExists(sDBFile) = False Then
                If dbType = eDBType.ExportDB Or dbType = eDBType.DatenDB Then
                    ' A new file is created with locale 0x0409, code page 1252 and the data
                    ' connect string, then closed at once so it is opened the normal way below.
                    db_loc = GetLocalWorkspace().CreateDatabase(sDBFile, ";LANGID=0x0409;CP=1252;COUNTRY=0" & C_DBConnect_Daten)
                    retValue = Not (db_loc Is Nothing)
                    If db_loc IsNot Nothing Then db_loc.Close()
                End If
            End If
            ' Opened shared and not read-only through the shared workspace; the result replaces
            ' whatever the module field held.
            db_loc = GetLocalWorkspace().OpenDatabase(sDBFile,
                                                     False,    ' Exclusive or shared
                                                     False,
                                                     C_DBConnect_Daten)
            retValue = Not (db_loc Is Nothing)

            If dbType = eDBType.DatenDB Then _dbDaten = db_loc
            If dbType = eDBType.ExportDB Then _dbExport = db_loc

            ' The message text comes from Err.Description and is shown only when that text is not
            ' empty.
            If retValue = False Then
                If Not String.IsNullOrEmpty(Err.Description) Then
                    MsgBox(Err.Description & " " & FLanguageUtils.GetItem(597, "Datenbank") & ": " & sDBFile)
                End If
            End If
        Catch ex As Exception
            ' Exceptions are logged instead of shown to the user.
            MyLogging.WriteExceptionLog(ex)
        End Try
        Return retValue

    End Function

    ''' <summary>
    ''' No Nothing check here, so this may only be called while the data database is open.
    ''' </summary>
    Private Sub CloseDatenDB()
        _dbDaten.Close()
        _dbDaten = Nothing
    End Sub

    ''' <summary>
    ''' Used by CopyDBStructure and ExportItem to release the export file before it is opened again;
    ''' it needs _dbExport to be set.
    ''' </summary>
    Private Sub CloseExportDB()
        _dbExport.Close()
        _dbExport = Nothing
    End Sub

    ''' <summary>
    ''' Closes both databases and the shared workspace; the next OpenDB call gets a fresh workspace
    ''' from GetLocalWorkspace.
    ''' </summary>
    Public Sub CloseImExportDB()

        ' DB schliessen
        If _dbDaten IsNot Nothing Then _dbDaten.Close()
        _dbDaten = Nothing

        If _dbExport IsNot Nothing Then _dbExport.Close()
        _dbExport = Nothing

        If _wsLocal IsNot Nothing Then _wsLocal.Close()
        _wsLocal = Nothing
        ' Gives the message loop a turn after the files are closed.
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Needs _dbDaten and _dbExport open. Errors are ignored throughout by Resume Next, and only
    ''' the query copy at the end is reported.
    ''' </summary>
    Public Sub CopyDBStructure(formProgress As frmProgress)

        ' Name holds the export file's path, which the SQL below uses as [path].[table] to reach
        ' the export file from _dbDaten.
        Dim sDBName As String = _dbExport.Name

        ' Export.mdb wird mit Tabellenstrukturen von Daten.mdb ausgefüllt

        On Error Resume Next

        Dim tblNames = New String() {"Messungen", "Messpunkte", "Auslesungen", "Meldungen", "MWSTemp", "Fertigungsdaten"}

        ' The loops below use the table list from basConstants.C_TblNames_DataDb.
        tblNames = basConstants.C_TblNames_DataDb

        For Each tblName As String In tblNames
            ' The condition 1=2 matches no row, so each statement creates the table in the export
            ' file with the source columns and no data; indexes and extra properties are added
            ' later by CopyTableProps.
            _dbDaten.Execute("SELECT * INTO [" & sDBName & "].[" & tblName & "] FROM " & tblName & " Where 1=2",
                             If(tblName = "Messpunkte", DAO.RecordsetOptionEnum.dbInconsistent, DAO.RecordsetOptionEnum.dbFailOnError))
        Next

        ' Closed and reopened so that _dbExport sees the tables that were created through
        ' _dbDaten.
        CloseExportDB()
        OpenExportDB(sDBName)

        For Each tblName As String In tblNames
            ' formProgress may be Nothing; the null-conditional call then skips the status update.
            formProgress?.UpdateStatusInfo(FLanguageUtils.GetItem(3669, "Datenbank wird vorbereitet") & ": " & tblName)
            ' If CopyTableProps raises an error, the Resume Next here skips the rest of that table
            ' and goes on with the next one.
            CopyTableProps(_dbDaten, _dbExport, tblName)
        Next

        ' Errors 3012 and 3420 from copying the query All are not reported.
        _dbExport.CreateQueryDef("All", _dbDaten.QueryDefs("All").SQL)
        If Err.Number > 0 And Err.Number <> 3012 And Err.Number <> 3420 Then
            If Not String.IsNullOrEmpty(Err.Description) Then
                MsgBox(FLanguageUtils.GetItem(3124, "Fehler beim Kopieren der DB-Strukturen: ") & ": " & Err.Description)
            End If
        End If
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Copies the record whose UID equals key from Messungen with its Messpunkte or, if not found
    ''' there, from Auslesungen with its Meldungen. Returns True if a row was copied. First is ByRef
    ''' and set to False, so the caller's loop builds the export structure only once.
    ''' </summary>
    Public Function ExportItem(ByRef key As String, ByRef First As Boolean, formProgress As frmProgress, Optional ByRef Message As String = "") As Boolean

        Dim remainingRetrys = 0
        If First Then
            CopyDBStructure(formProgress)

            ' After the structure is copied, the export file is closed, handed to a clsData
            ' instance by name and opened again.
            Dim dbName = _dbExport.Name

            ' Kopieren der DB-Objekte geht schneller, wenn die Datei in ungelocktem Zustand bereits existiert -> Locken vermeiden
            CloseExportDB()
            ' Datei erzeugen
            Dim daten As New clsData With {
                    .FDBFileName = dbName
                }
            daten.CloseDB()
            OpenExportDB(dbName)
        End If

        First = False
        Dim returnValue = False
        ' Single quotes are doubled for the SQL literals, while Seek uses the key unchanged.
        Dim sqlKey As String = Replace(key, "'", "''")

        Dim rs As DAO.Recordset = _dbDaten.OpenRecordset("Messungen")
        ' Seek needs a table-type recordset with Index set, which is why the table is opened by
        ' name.
        rs.Index = "PrimaryKey"
        rs.Seek("=", key)
        If Not rs.NoMatch Then
            Try
                _dbDaten.Execute("INSERT INTO [" & _dbExport.Name & "].[Messungen] SELECT * FROM Messungen Where UID = '" & sqlKey & "'", DAO.RecordsetOptionEnum.dbFailOnError)
                ' returnValue is True only if a Messungen row was actually inserted; the
                ' Messpunkte insert below can also set it.
                If _dbDaten.RecordsAffected > 0 Or Err.Number = 3022 Then
                    returnValue = (_dbDaten.RecordsAffected > 0)
                    ' Any check state other than Unchecked converts to True and blanks the place
                    ' and customer columns of the exported row.
                    If frmManager.chkAnonym.CheckState Then
                        _dbDaten.Execute("UPDATE [" & _dbExport.Name & "].[Messungen] SET MEASUREPLACE = '', CUSTOMERCODE = '' Where UID = '" & sqlKey & "'", DAO.RecordsetOptionEnum.dbFailOnError)
                    End If
                    ' Messpunkte rows are inserted with dbConsistent and not dbFailOnError.
                    _dbDaten.Execute("INSERT INTO [" & _dbExport.Name & "].[Messpunkte] SELECT * FROM Messpunkte Where UID = '" & sqlKey & "'", DAO.RecordsetOptionEnum.dbConsistent)
                    returnValue = returnValue Or (_dbDaten.RecordsAffected > 0)
                End If
            Catch ex As Exception
                ' Exceptions are only passed back in Message; returnValue keeps what it had at
                ' that point.
                Message = ex.Message
            End Try
        Else
            rs.Close()
            rs = _dbDaten.OpenRecordset("Auslesungen")
            rs.Index = "PrimaryKey"
            rs.Seek("=", key)
            If Not rs.NoMatch Then
                Try
                    _dbDaten.Execute("INSERT INTO [" & _dbExport.Name & "].[Auslesungen] SELECT * FROM Auslesungen Where UID = '" & sqlKey & "'", DAO.RecordsetOptionEnum.dbFailOnError)
                    If _dbDaten.RecordsAffected > 0 Then
                        returnValue = True
                        If frmManager.chkAnonym.CheckState Then
                            _dbDaten.Execute(
                                "UPDATE [" & _dbExport.Name & "].[Auslesungen] SET MEASUREPLACE = '', CUSTOMERCODE = '', VVOSCALENUMBER = '', VVOCUSTOMERNUMBER = '' Where UID = '" & sqlKey & "'",
                                DAO.RecordsetOptionEnum.dbFailOnError)
                        End If
                        ' Rows copied to Meldungen do not change the return value.
                        _dbDaten.Execute("INSERT INTO [" & _dbExport.Name & "].[Meldungen] SELECT * FROM Meldungen Where UID = '" & sqlKey & "'", DAO.RecordsetOptionEnum.dbConsistent)
                    End If
                Catch ex As Exception
                    Message = ex.Message
                End Try
            End If
        End If

        ' The recordset is closed in both branches; in the second branch the Messungen recordset
        ' was closed at the switch.
        rs.Close()
        Return returnValue

    End Function

    ' Verschieben einer Tabelle von einer Access DB in eine andere über Datum
    Public Function MoveItems(dbFrom As DAO.Database, dbTo As DAO.Database, ByRef VonDatum As String, ByRef BisDatum As String, ByRef TableName As String) As Boolean

        ' Copies from dbFrom to dbTo the rows of TableName whose PCTIME lies strictly between
        ' VonDatum and BisDatum, plus the Messpunkte rows with the same UIDs. If the target table
        ' is missing, it is first created with CopyTableDef; Resume Next covers the whole
        ' function.
        On Error Resume Next
        Dim strDatumWhere As String
        Dim MTd As DAO.TableDef
        Dim TblName As String
        TblName = dbTo.TableDefs(TableName).Name
        If Err.Number > 0 Then
            MTd = dbFrom.TableDefs(TableName)
            CopyTableDef(MTd, dbTo, TableName)
        End If

        ' Both bounds are exclusive, and their quotes are doubled for the SQL literal.
        strDatumWhere = " WHERE PCTIME > '" & Replace(VonDatum, "'", "''") & "' AND PCTIME < '" & Replace(BisDatum, "'", "''") & "';"
        dbFrom.Execute("INSERT INTO [" & dbTo.Name & "].[" & TableName & "] SELECT * FROM " & TableName & strDatumWhere,
                       DAO.RecordsetOptionEnum.dbConsistent)

        ' The function returns True only if rows were inserted; otherwise it keeps its default
        ' False.
        If dbFrom.RecordsAffected > 0 Or Err.Number = 3022 Then
            ' Ohne Messpunkte macht die DB keinen Sinn - also auch mit kopieren
            MoveItems = dbFrom.RecordsAffected > 0
            On Error Resume Next
            TblName = dbTo.TableDefs("Messpunkte").Name
            If Err.Number > 0 Then
                MTd = dbFrom.TableDefs("Messpunkte")
                CopyTableDef(MTd, dbTo, "Messpunkte")
            End If
            ' The same date condition, without its semicolon, is reused inside the subquery to
            ' pick the matching UIDs.
            dbFrom.Execute("INSERT INTO [" & dbTo.Name & "].[Messpunkte] SELECT * FROM Messpunkte WHERE UID IN (SELECT UID FROM " & TableName & Replace(strDatumWhere, ";", "") & ")", DAO.RecordsetOptionEnum.dbConsistent)
        End If
    End Function

    ''' <summary>
    ''' Completes a table that already exists in TargetDB, as made by CopyDBStructure, by adding the
    ''' source's non-foreign indexes and the table, field and index properties the target lacks.
    ''' Unlike CopyTableDef it also copies the Attributes of each index field. Table lookups are not
    ''' guarded, so a missing table raises an error to the caller.
    ''' </summary>
    Public Function CopyTableProps(ByRef SourceDB As DAO.Database, ByRef TargetDB As DAO.Database, ByRef TargetName As String) As Short


        Dim SourceTblDef As DAO.TableDef
        Dim TargetTblDef As DAO.TableDef
        Dim SourceIndex As DAO.Index
        Dim SourceField As DAO.Field
        Dim SourceProp As DAO.Property
        Dim TargetIndex As DAO.Index
        Dim TargetField As DAO.Field
        Dim TargetProp As DAO.Property
        Dim lpIndex As Short
        Dim lpField As Short
        Dim lpProp As Short
        Dim FromProp As Short
        Dim FRC As Short

        SourceTblDef = SourceDB.TableDefs(TargetName)
        TargetTblDef = TargetDB.TableDefs(TargetName)

        ' Index, Index-Felder und Eigenschaften der Indizes kopieren
        For lpIndex = 0 To SourceTblDef.Indexes.Count - 1
            SourceIndex = SourceTblDef.Indexes.Item(lpIndex)
            If SourceIndex.Foreign = False Then
                TargetIndex = TargetTblDef.CreateIndex
                On Error Resume Next
                For lpProp = 0 To TargetIndex.Properties.Count - 1
                    TargetIndex.Properties(lpProp).Value = SourceIndex.Properties(lpProp).Value
                Next lpProp
                On Error GoTo 0
                FRC = SourceIndex.Fields.Count - 1
                For lpField = 0 To FRC
                    ' The index field takes its type from the target table's field of the same
                    ' name, so that field must exist in the target.
                    TargetField = TargetTblDef.CreateField(SourceIndex.Fields(lpField).Name, TargetTblDef.Fields(SourceIndex.Fields(lpField).Name).Type)
                    TargetField.Attributes = SourceIndex.Fields(lpField).Attributes
                    TargetIndex.Fields.Append(TargetField)
                Next lpField
                TargetTblDef.Indexes.Append(TargetIndex)
            End If
        Next lpIndex

        ' Alle ausstehenden Eigenschaften der Tabellen setzen
        FromProp = TargetTblDef.Properties.Count
        ' As in CopyTableDef, positions from the target's count onward are the table properties
        ' still missing.
        For lpProp = FromProp To SourceTblDef.Properties.Count - 1
            SourceProp = SourceTblDef.Properties.Item(lpProp)
            ' Create a new property of the table and set it's value
            TargetProp = TargetTblDef.CreateProperty(SourceProp.Name, SourceProp.Type)
            TargetProp.Value = SourceProp.Value
            ' Fill the newly created property in the table
            TargetTblDef.Properties.Append(TargetProp)
        Next lpProp

        ' Alle ausstehenden Eigenschaften der Felder setzen
        For lpField = 0 To TargetTblDef.Fields.Count - 1
            SourceField = SourceTblDef.Fields.Item(lpField)
            ' Fields are paired by position; built-in properties that cannot be set are passed
            ' over by Resume Next.
            TargetField = TargetTblDef.Fields(lpField)
            ' Eigenschaften vom Feld aktualisieren
            On Error Resume Next
            For lpProp = 0 To TargetField.Properties.Count - 1
                TargetField.Properties(lpProp).Value = SourceField.Properties(lpProp).Value
            Next lpProp
            On Error GoTo 0
            FromProp = TargetField.Properties.Count
            ' The count is taken after the overwrite loop, and positions from there up to the
            ' source's last index are created and appended.
            For lpProp = FromProp To SourceField.Properties.Count - 1
                SourceProp = SourceField.Properties.Item(lpProp)
                ' Property erzeugen Fehlende Eigenschaften in der Tabelle anlegen
                TargetProp = TargetField.CreateProperty(SourceProp.Name, SourceProp.Type)
                TargetProp.Value = SourceProp.Value
                ' neuerzeugte Eigenschaft fuellen und in Tabelle einsetzen
                TargetField.Properties.Append(TargetProp)
            Next lpProp
            On Error GoTo 0
        Next lpField

        ' Eigenschaften der Indizes kopieren
        For lpIndex = 0 To TargetTblDef.Indexes.Count - 1
            ' The source index is found by name, because positions differ once foreign indexes are
            ' skipped.
            SourceIndex = SourceTblDef.Indexes.Item(TargetTblDef.Indexes.Item(lpIndex).Name)
            If SourceIndex.Foreign = False Then
                TargetIndex = TargetTblDef.Indexes.Item(lpIndex)
                FromProp = TargetIndex.Properties.Count
                For lpProp = FromProp To SourceIndex.Properties.Count - 1
                    SourceProp = SourceIndex.Properties.Item(lpProp)
                    TargetProp = TargetIndex.CreateProperty(SourceProp.Name, SourceProp.Type)
                    TargetProp.Value = SourceProp.Value
                    TargetIndex.Properties.Append(TargetProp)
                Next lpProp
            End If
        Next lpIndex

        Return True
    End Function

    ''' <summary>
    ''' Copies the Fertigungsdaten rows whose FactoryNumber equals key; no related tables are
    ''' copied. First is ByRef and set to False like in ExportItem, but here the export file is not
    ''' closed and reopened. Errors are ignored, and the result depends on RecordsAffected alone.
    ''' </summary>
    Public Function ExportFertigungsdaten(ByRef key As String, ByRef First As Boolean, formProgress As frmProgress) As Boolean

        ' Die Fertigungsdaten werden nicht verlinkt
        If First Then
            ' Datei erzeugen
            CopyDBStructure(formProgress)
        End If

        First = False

        On Error Resume Next
        _dbDaten.Execute("INSERT INTO [" & _dbExport.Name & "].[Fertigungsdaten] SELECT * FROM Fertigungsdaten Where FactoryNumber = '" & Replace(key, "'", "''") & "'", DAO.RecordsetOptionEnum.dbConsistent)
        Return _dbDaten.RecordsAffected > 0

    End Function

    ''' <summary>
    ''' Resolves a relative name against DataDir and hands the full path back through the ByRef
    ''' parameter.
    ''' </summary>
    Public Sub CompactDB(ByRef sDBName As String)

        If (InStr(sDBName, ":") = 0) And (InStr(sDBName, "\\") = 0) And Not IO.Path.IsPathRooted(sDBName) Then
            sDBName = IO.Path.Combine(DataDir, sDBName)
        End If

    End Sub
#End Region

#Region "Auslesen der Datenbank"

    ''' <summary>
    ''' méthod to safe access a value by column-index
    ''' </summary>
    ''' <param name="rec">the handle of dao-record</param>
    ''' <param name="iIndex">index of column</param>
    ''' <returns>value in casted object or nothing</returns>
    ''' <remarks></remarks>
    Public Function GetFieldValueByIndex(ByVal rec As DAO.Recordset, iIndex As Integer) As Object

        ' Returns Nothing when rec is Nothing, when the index is not below the field count, or
        ' when the value is DBNull; with 3 fields, index 3 gives Nothing.
        Dim Result As Object


        If rec Is Nothing Then

            Result = Nothing

        ElseIf rec.Fields.Count > iIndex Then

            Result = rec.Fields(iIndex).Value

            If Result Is (DBNull.Value) Then
                Result = Nothing
            End If

        Else
            Result = Nothing
        End If

        GetFieldValueByIndex = Result
    End Function

    ''' <summary>
    ''' méthod to safe access a value by column-names
    ''' </summary>
    ''' <param name="rec">the handle of dao-record</param>
    ''' <param name="sName">name of the column</param>
    ''' <returns>value in casted object or nothing</returns>
    ''' <remarks></remarks>
    Public Function GetFieldValueByName(ByVal rec As DAO.Recordset, sName As String) As Object

        ' Fields are scanned in order and the first name that matches exactly is used.
        Dim Result As Object
        Dim vResult As Object = Nothing
        Dim fld As DAO.Field

        If rec Is Nothing Then

            Result = Nothing

        ElseIf String.IsNullOrEmpty(sName) Then

            Result = Nothing

        Else
            Try

                For Each fld In rec.Fields
                    If fld.Name = sName Then
                        vResult = fld.Value

                        If vResult Is (DBNull.Value) Then
                            ' DBNull becomes Nothing here, so callers see the same value for a
                            ' null column and a missing column.
                            Return Nothing
                        Else
                            Return vResult
                        End If

                    End If
                Next

                'Feldname nicht gefunden
                Return Nothing

            Catch ex As Exception


            End Try

            ' Reached only after an exception in the loop; it then returns whatever vResult held.
            Result = vResult
        End If

        Return Result
    End Function

    ''' <summary>
    ''' Gibt Wert eines Feldes als Objekt zurück
    ''' </summary>
    ''' <param name="pRS"></param>
    ''' <param name="sName"></param>
    ''' <param name="pDefault"></param>
    ''' <returns></returns>
    Public Function GetFieldValue(pRS As ADODB.Recordset, sName As String, Optional pDefault As Object = Nothing) As Object
        ' ADODB counterpart: pDefault is returned when pRS is Nothing, sName is empty, the value
        ' is Nothing or DBNull, or the field lookup throws.
        Dim rv As Object

        If pRS Is Nothing Or String.IsNullOrEmpty(sName) Then
            Return pDefault
        End If

        Try

            ' An unknown field name makes Fields throw, so the Catch returns pDefault.
            rv = pRS.Fields(sName)?.Value

            If IsNothing(rv) Then
                Return pDefault
            ElseIf rv Is (DBNull.Value) Then
                Return pDefault
            Else
                Return rv
            End If
        Catch ex As Exception
            Return pDefault
        End Try
    End Function


    ''' <summary>
    ''' Gibt Wert eines Feldes als String zurück
    ''' </summary>
    ''' <param name="rec"></param>
    ''' <param name="sName"></param>
    ''' <param name="sDefault"></param>
    ''' <returns></returns>
    Public Function GetFieldValueAsString(rec As ADODB.Recordset, sName As String, sDefault As String) As String
        ' Like GetFieldValue, but it converts a found value with ToString and returns sDefault for
        ' every other case.
        Dim rv As Object

        If rec Is Nothing Or String.IsNullOrEmpty(sName) Then
            Return sDefault
        End If

        Try
            rv = rec.Fields(sName)?.Value
            If IsNothing(rv) Then
                Return sDefault
            ElseIf rv Is (DBNull.Value) Then
                Return sDefault
            ElseIf Not rv Is Nothing Then
                Return rv.ToString
            End If
        Catch ex As Exception
            Return sDefault
        End Try

        Return sDefault
    End Function

#End Region

End Module
