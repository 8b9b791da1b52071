Imports System.Windows.Forms

''' <summary>
''' Records stored and read back through clsADOData/clsData (ADO and DAO stand-ins) on a Daten.mdb made
''' from the shipped schema.
''' </summary>
Public Class DataJobTests

    ''' <summary>
    ''' A readout stored as frmAllData.WriteData stores it (ADO: NewRecord, FindRec, PutValue, Meldungen
    ''' rows) is found again by basUser.FillSendData (DAO Seek on index UID), which fills the send values
    ''' for restoring it, and by SeekRecSet for its messages.
    ''' </summary>
    <Fact>
    Public Sub Readout_StoredThroughAdo_IsReadBackForRestore()
        ' Each test starts from a data folder of its own, so the records found later are only the
        ' ones written here.
        TestData.NewDataDir()
        Using guard As New DialogGuard()
            basMain.MymdiVC = New mdivc()
            basConstants.gCInit()
            basMain.ADODatenDB = New clsADOData("")
            Dim db As clsADOData = basMain.ADODatenDB
            Try
                Dim sUIDs As New List(Of String)
                For Each sFNr As String In {"11111111", "22222222"}
                    ' NewRecord returns the new UID but leaves grsData open, so it is closed
                    ' before FindRec positions grsData on that row; the PutValue calls then write
                    ' into that row.
                    db.sUID = db.NewRecord("Auslesungen")
                    db.grsData.Close()
                    ' guard.ToString() as the failure text shows any dialog the code raised on the
                    ' way.
                    Assert.True(db.FindRec("Auslesungen", db.sUID, , True), guard.ToString())
                    Assert.True(db.PutValue("PCTIME", Format(Now, basConstants.C_DTFormat_PCTime)), guard.ToString())
                    Assert.True(db.PutValue("FACTORYNUMBER", CObj(sFNr)), guard.ToString())
                    Assert.True(db.PutValue("CUSTOMERCODE", "K" & sFNr), guard.ToString())
                    Assert.True(db.PutValue("HON", CDbl(sFNr.Substring(0, 1)) + 0.25), guard.ToString())
                    ' The UID is read back from the stored row and kept per readout for the
                    ' restore loop below.
                    sUIDs.Add(db.grsData.Fields("UID").Value.ToString())
                    db.grsData.Close()

                    ' Two message rows per readout go into Meldungen through a plain recordset,
                    ' both keyed by the readout's UID; Mid from position 3 turns "xx3" into "3"
                    ' and "xx12" into "12".
                    Dim myRS As New ADODB.Recordset
                    myRS.Open("Meldungen", db.gdbdata, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
                    For Each sCode As String In {"xx3", "xx12"}
                        myRS.AddNew()
                        myRS.Fields("UID").Value = db.sUID
                        myRS.Fields("Code").Value = Mid(sCode, 3)
                        myRS.Update()
                    Next
                    myRS.Close()
                Next
                ' After the loop sUID still holds the second readout, and it equals the UID field
                ' read back, so NewRecord's value and the stored key agree.
                Assert.Equal(sUIDs(1), db.sUID)

                For i As Integer = 0 To 1
                    Dim sFNr As String = {"11111111", "22222222"}(i)
                    Erase basConstants.gaJobList
                    basConstants.gVCPCState.lngNumberOfJobCommands = 0
                    basCommProt.AddCommand("FACTORYNUMBER", "W", "JOBWORK")
                    basCommProt.AddCommand("CUSTOMERCODE", "W", "JOBWORK")
                    basCommProt.AddCommand("HON", "W", "JOBWORK")
                    basCommProt.VCPowerDown()
                    ' FillSendData finds the readout through this UID.
                    basAktDaten.AktAuslesung.UID = sUIDs(i)

                    basUser.FillSendData()

                    Assert.Equal(sFNr, basConstants.gaJobList(1).sSendValue)
                    Assert.Equal("K" & sFNr, basConstants.gaJobList(2).sSendValue)
                    Assert.Equal(CStr(CDbl(sFNr.Substring(0, 1)) + 0.25), basConstants.gaJobList(3).sSendValue)
                    Assert.Null(basConstants.gaJobList(4).sSendValue)

                    Dim rsMeld As New ADODB.Recordset
                    ' SeekRecSet fills rsMeld with the Meldungen rows of that UID. Their order is
                    ' not checked: the codes are sorted first, and "12" sorts before "3" as text.
                    Assert.True(db.SeekRecSet("Meldungen", sUIDs(i), rsMeld, Nothing, True))
                    Dim codes As New List(Of String)
                    While Not rsMeld.EOF
                        codes.Add(CStr(rsMeld.Fields("Code").Value))
                        rsMeld.MoveNext()
                    End While
                    rsMeld.Close()
                    Assert.Equal({"12", "3"}, codes.OrderBy(Function(c) c).ToArray())
                Next
            Finally
                db.CloseThis()
                basMain.MymdiVC.Dispose()
                basMain.MymdiVC = Nothing
            End Try
            Assert.Empty(guard.Shown)
        End Using
    End Sub

    ''' <summary>
    ''' A test measurement with its points written through clsData (DAO AddNew/Seek) is exported by
    ''' basDatabase.ExportItem into a new export file (SELECT INTO and INSERT ... SELECT * on
    ''' [file].[table], Seek/NoMatch on PrimaryKey); only that measurement and its points arrive.
    ''' </summary>
    <Fact>
    Public Sub Measurement_WrittenThroughDao_IsExportedWithItsPoints()
        ' The export file lies in the fresh data folder, so ExportItem starts from no file.
        Dim sDir As String = TestData.NewDataDir()
        Dim sExport As String = Path.Combine(sDir, "Export.mdb")
        Using guard As New DialogGuard()
            basMain.MymdiVC = New mdivc()
            basConstants.gCInit()
            Dim mgr As New frmManager()     ' ExportItem reads its anonym box
            Try
                Dim d As New clsData()
                Assert.True(d.isOpen, guard.ToString())
                Dim sUID As String = d.NewRecord("Messungen")
                d.GeraeteNr = "87654321"
                d.NewMeasrPoint(sUID)
                Dim iFirst As Integer = d.iID
                d.NewMeasrPoint(sUID)
                Dim iSecond As Integer = d.iID
                Dim sOther As String = d.NewRecord("Messungen")
                d.GeraeteNr = "11111111"
                d.NewMeasrPoint(sOther)
                ' clsData is closed before basDatabase opens the data database itself.
                d.CloseDB()
                Assert.NotEqual(sUID, sOther)
                Assert.NotEqual(iFirst, iSecond)

                Dim sMessage As String = ""
                Try
                    Assert.True(basDatabase.OpenDatenDB(), guard.ToString())
                    Assert.True(basDatabase.OpenExportDB(sExport), guard.ToString())
                    Assert.True(basDatabase.ExportItem(sUID, True, Nothing, sMessage), sMessage & " " & guard.ToString())
                Finally
                    ' Closed in Finally, so Export.mdb is released even after a failed assertion,
                    ' before clsADOData opens it below.
                    basDatabase.CloseImExportDB()
                End Try

                Dim exp As New clsADOData(sExport)
                Try
                    Assert.True(exp.FindRec("Messungen", sUID))
                    Assert.Equal("87654321", CStr(exp.grsData.Fields("FACTORYNUMBER").Value))
                    Assert.False(exp.FindRec("Messungen", sOther))
                    ' FindRec with Nothing leaves grsData on every Messpunkte row of that UID; the
                    ' IDs must be exactly the two points of this measurement, read in ascending
                    ' order.
                    Assert.True(exp.FindRec("Messpunkte", sUID, Nothing))
                    Dim ids As New List(Of Integer)
                    While Not exp.grsData.EOF
                        ids.Add(CInt(exp.grsData.Fields("ID").Value))
                        exp.grsData.MoveNext()
                    End While
                    Assert.Equal({iFirst, iSecond}.OrderBy(Function(x) x), ids)
                Finally
                    exp.CloseThis()
                End Try
            Finally
                mgr.Dispose()
                basMain.MymdiVC.Dispose()
                basMain.MymdiVC = Nothing
            End Try
            ' No dialog may come up during the whole export.
            Assert.Empty(guard.Shown)
        End Using
    End Sub

End Class
