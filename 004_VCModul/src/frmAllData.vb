' Builds a list of read commands, shows the shared send dialog modally and, when VCCommOK reports
' success afterwards, decodes each job's raw answer into the tagged controls and into a new
' "Auslesungen" record with one "Meldungen" row per message code. Loading the form triggers the
' whole run through Work. The shared job list gaJobList is the only link between the steps:
' CreateJobList fills it, the send dialog runs in between, and FillForm and WriteData read
' sRealAnswer, sDataType and fStatus from it. The caller reads the outcome from OK and Message,
' and NoShow lets it suppress the PDF report.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class frmAllData
#Region "Member Variables"

    ''' <summary>
    ''' When True, Work skips ShowData, so no report opens even after a successful save.
    ''' </summary>
    Public NoShow As Boolean
    ''' <summary>
    ''' Outcome flag for the caller. Work sets it True just before WriteData, and it is cleared if
    ''' the send step fails or WriteData's Catch runs.
    ''' </summary>
    Public OK As Boolean
    ''' <summary>
    ''' German status text that is set together with OK and matches its value.
    ''' </summary>
    Public Message As String
    ''' <summary>
    ''' Created with the form. WriteData copies the new record's identifying fields and key into it.
    ''' </summary>
    Private frmDoc As frmDocument = New frmDocument


#End Region

    ''' <summary>
    ''' Only closes the form. OK and Message keep whatever Work set while the form loaded.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Work runs inside Load, so the send dialog and the storing finish before this form is first
    ''' painted.
    ''' </summary>
    Private Sub frmAllData_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Work()
    End Sub

    ''' <summary>
    ''' The order matters. The job list is built first, then the send dialog runs modally, and only
    ''' then is VCCommOK read. FillForm and WriteData both decode from the same sRealAnswer values.
    ''' WriteData shows its own errors in a message box and clears OK when storing fails.
    ''' </summary>
    Public Sub Work()

        CreateJobList()
        MymdiVC.MySendForm.ShowDialog()
        If VCCommOK Then
            FillForm()
            ' OK is set before WriteData so that only WriteData's Catch can turn it back to False.
            ' ShowData therefore opens the report only when storing raised no exception.
            OK = True
            Message = "Datensicherung erfolgreich"
            WriteData()
            If OK And Not NoShow Then ShowData()
        Else
            OK = False
            Message = "Fehler bei der Datensicherung"
        End If
    End Sub

    Private Sub WriteData()

        Dim MeldCodes As TMeldCodes
        Dim myRS As New ADODB.Recordset
        Dim sTimeValue As String
        Dim sValue As String
        ' CurrentBias is divided by 60 below, so a bias of -120 is stored as -2.
        Dim TimeZoneInfo As New TimeZoneInfo()
        Dim iMeldIndex, iJobIndex As Short

        Try
            sTimeValue = VB.Format(Now, C_DTFormat_PCTime)
            ' NewRecord creates the row and returns its UID. ShowData later reads that UID from
            ' ADODatenDB.sUID. FindRec then locates the row by the same UID, and the PutValue
            ' calls and the field reads after the loop all go through grsData.
            ADODatenDB.sUID = ADODatenDB.NewRecord("Auslesungen")
            ADODatenDB.grsData.Close()
            ADODatenDB.FindRec("Auslesungen", ADODatenDB.sUID, , True)
            ADODatenDB.PutValue("PCTIME", sTimeValue)

            ADODatenDB.PutValue("PCTIMEZONE", TimeZoneInfo.CurrentBias / 60)

            ' The job list is used one-based: index 0 is never visited.
            For iJobIndex = 1 To UBound(gaJobList)
                If gaJobList(iJobIndex).sFunction = "MELDLIST" Then
                    ' Only writes to the debug output and has no effect on what is stored.
                    Debug.Print(gaJobList(iJobIndex).sFunction)

                End If
                ' Jobs with an empty data type or a False fStatus are skipped, so their columns
                ' stay unset in the new row.
                If gaJobList(iJobIndex).sDataType <> "" And gaJobList(iJobIndex).fStatus Then
                    If gaJobList(iJobIndex).sDataType = "MELDLIST" Then
                        'Liste aller Meldungen anlegen
                        MeldCodes = GetMeldListCodes(gaJobList(iJobIndex).sRealAnswer)

                        If MeldCodes.Counter > 0 Then
                            ' Meldungen is opened with the ADO values 2 and 2, a dynamic cursor
                            ' with pessimistic locking, so AddNew and Update can append rows. The
                            ' table is only opened when at least one code was decoded.
                            Call myRS.Open("Meldungen", ADODatenDB.gDBData, 2, 2)
                            With MeldCodes
                                For iMeldIndex = 1 To .Counter
                                    ' Empty entries in the decoded code list produce no row.
                                    If .Codes(iMeldIndex) > "" Then


                                        myRS.AddNew()
                                        myRS.Fields("UID").Value = ADODatenDB.sUID
                                        ' The first two characters of each code are dropped, so
                                        ' "AB0815" is stored as "0815". Every row carries the UID
                                        ' of the new record.
                                        myRS.Fields("Code").Value = VB.Mid(.Codes(iMeldIndex), 3)
                                        myRS.Update()
                                    End If
                                Next
                            End With
                            myRS.Close()
                        End If
                    Else ' Meldeliste
                        ' VCGetValue is the same decoder FillForm uses, so the stored value
                        ' matches the one shown in the form.
                        sValue = VCGetValue(gaJobList(iJobIndex).sRealAnswer, gaJobList(iJobIndex).sDataType)
                        ' A False result from PutValue means the field could not be written to the
                        ' record. Only DAYCHANGE has a fallback.
                        If Not ADODatenDB.PutValue(gaJobList(iJobIndex).sFunction, sValue) Then
                            If gaJobList(iJobIndex).sFunction = "DAYCHANGE" Then
                                'Datum steht nicht in der Datenbank
                                Dim Tag As Short
                                ' Takes three characters starting at position 4, so "abc045" gives
                                ' 45. Text that is not numeric, or a value above the Short range,
                                ' throws and lands in the Catch below.
                                Tag = CInt(VB.Mid(sValue, 4, 3))
                                ADODatenDB.WriteValue("Auslesungen", gaJobList(iJobIndex).sFunction, Tag)
                            Else
                                ' Any other failing field only produces a message box. The loop
                                ' continues and OK stays True.
                                Call MsgBox(Err.Description & FLanguageUtils.GetItem(627, " beim Schreiben von Feld: ") & gaJobList(iJobIndex).sFunction)
                            End If
                        End If
                    End If

                End If
            Next

            ' UNBEDINGT NÖTIG FÜR REPORTS !!!!!!!!!!!!
            AktAuslesung.UID = ADODatenDB.grsData.Fields("UID").Value.ToString
            ' These values are read back from grsData after all writes, so they reflect what the
            ' record actually holds.
            AktAuslesung.FactoryNumber = ADODatenDB.grsData.Fields("FACTORYNUMBER").Value.ToString
            AktAuslesung.CustomerCode = ADODatenDB.grsData.Fields("CUSTOMERCODE").Value.ToString
            AktAuslesung.MeasurePlace = ADODatenDB.grsData.Fields("MEASUREPLACE").Value.ToString
            AktAuslesung.DateTime = ADODatenDB.grsData.Fields("PCTIME").Value.ToString
            ' The AktPruefung identifying fields are emptied whenever a new reading record becomes
            ' current.
            AktPruefung.FactoryNumber = ""
            AktPruefung.CustomerCode = ""
            AktPruefung.MeasurePlace = ""
            '----------------------------------------------------------------------------------------

            frmDoc.FactoryNumber = ADODatenDB.grsData.Fields("FACTORYNUMBER").Value.ToString
            ' frmDoc receives the same factory number, PCTIME, customer code and measure place as
            ' AktAuslesung, plus the record key.
            frmDoc.MeasureDate = ADODatenDB.grsData.Fields("PCTIME").Value.ToString

            frmDoc.DocumentType = "Auslesung"
            ' The type name and the single-letter code are both set here for every reading
            ' document.
            frmDoc.DocumentChar = "A"
            frmDoc.CustomerCode = ADODatenDB.grsData.Fields("CUSTOMERCODE").Value.ToString
            frmDoc.MeasurePlace = ADODatenDB.grsData.Fields("MEASUREPLACE").Value.ToString
            frmDoc.key = ADODatenDB.sUID

            ' Stores the factory number and UID of the latest saved reading in the "Auslesung"
            ' section of the VC ini file, so they remain available after the program closes.
            Kernel32.WritePrivateProfileString("Auslesung", "FactoryNumber", AktAuslesung.FactoryNumber, GetVCIniFile)
            Kernel32.WritePrivateProfileString("Auslesung", "UID", AktAuslesung.UID, GetVCIniFile)
        Catch ex As Exception
            ' Any exception in the block ends the save. The message is shown and the result flags
            ' are set to failure, so Work skips the report.
            MsgBox(ex.Message)
            OK = False
            Message = "Fehler bei der Datensicherung"

        Finally
            ' grsData is closed on both success and failure.
            ADODatenDB.grsData.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Every control returned by FindAllControls is compared by its Tag against each job's
    ''' sFunction. With Option Strict Off, the Object Tag is compared directly to the string.
    ''' Controls whose Tag matches no job keep their text. If several jobs share a function name,
    ''' the last matching job sets the text.
    ''' </summary>
    Public Sub FillForm()
        Dim i As Short
        Dim kolControls As List(Of System.Windows.Forms.Control) = New List(Of System.Windows.Forms.Control)
        MyHelper.FindAllControls(kolControls, Me)

        For Each ctrl As System.Windows.Forms.Control In kolControls
            'Falls Kontrolle Ziel ist: Wert Lesen und eintragen
            For i = 1 To UBound(gaJobList)
                If ctrl.Tag = gaJobList(i).sFunction Then
                    ctrl.Text = VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType)
                End If
            Next
        Next
    End Sub

    Private Sub CreateJobList()
        ' Erase and the counter reset remove the jobs of any earlier run before new ones are
        ' added.
        Erase gaJobList
        gVCPCState.lngNumberOfJobCommands = 0

        ' The order of the calls below is the order of the jobs in gaJobList. POWERUP comes first,
        ' then the VCIDDATA block, then the reads.
        AddCommand("POWERUP", "R", "POWERUP")

        ' Datenblock lesen
        VCIDDATA()

        AddCommand("FACTORYYEAR", "R", "JOBWORK")
        AddCommand("BOARDNUMBER", "R", "JOBWORK")
        AddCommand("CLOCKTRIM", "R", "JOBWORK")
        AddCommand("PRANGE", "R", "JOBWORK")
        AddCommand("PMIN", "R", "JOBWORK")
        AddCommand("PMAX", "R", "JOBWORK")

        ' WriteData has a separate fallback for storing DAYCHANGE when the normal field write
        ' fails.
        AddCommand("DAYCHANGE", "R", "JOBWORK")
        AddCommand("TRANGE", "R", "JOBWORK")

        AddCommand("HON", "R", "JOBWORK")
        AddCommand("RHON", "R", "JOBWORK")
        AddCommand("H2", "R", "JOBWORK")

        AddCommand("CO2", "R", "JOBWORK")

        AddCommand("PNORM", "R", "JOBWORK")
        AddCommand("PERRORBREPLACE", "R", "JOBWORK")
        AddCommand("TNORM", "R", "JOBWORK")
        AddCommand("TERRORBREPLACE", "R", "JOBWORK")

        AddCommand("KDEFAULTVALUE", "R", "JOBWORK")
        AddCommand("KVALUE", "R", "JOBWORK")

        AddCommand("BAUDRATE", "R", "JOBWORK")
        AddCommand("IECPWACTIVE", "R", "JOBWORK")
        AddCommand("MP1", "R", "JOBWORK")
        AddCommand("MP2", "R", "JOBWORK")
        AddCommand("LEADINGZEROS", "R", "JOBWORK")
        AddCommand("ROMCHECK", "R", "JOBWORK")

        AddCommand("VB", "R", "JOBWORK")
        AddCommand("VN", "R", "JOBWORK")
        AddCommand("VREF", "R", "JOBWORK")
        AddCommand("VBST", "R", "JOBWORK")
        AddCommand("VNST", "R", "JOBWORK")
        AddCommand("BATTERYCHANGEDATEFORECAST", "R", "JOBWORK")
        AddCommand("TEMPERATURE", "R", "JOBWORK")
        AddCommand("PRESSURE", "R", "JOBWORK")
        AddCommand("ZVALUE", "R", "JOBWORK")
        AddCommand("BATTERYRESTCAPACITY", "R", "JOBWORK")

        AddCommand("DISTURBATIONSTATE", "R", "JOBWORK")
        AddCommand("DATELASTPARAM", "R", "JOBWORK")

        AddCommand("IMPULSIONVALUEVB", "R", "JOBWORK")
        AddCommand("IMPULSIONVALUEVREF", "R", "JOBWORK")
        AddCommand("IMPULSIONVALUEPORT1", "R", "JOBWORK")
        AddCommand("IMPULSIONVALUEPORT2", "R", "JOBWORK")
        AddCommand("IMPULSIONFUNCTIONPORT3", "R", "JOBWORK")
        AddCommand("IMPULSIONFUNCTIONPORT1", "R", "JOBWORK")
        AddCommand("IMPULSIONFUNCTIONPORT2", "R", "JOBWORK")
        AddCommand("IMPULSIONFUNCTIONPORT4", "R", "JOBWORK")
        AddCommand("IMPULSIONVALUEPORT3", "R", "JOBWORK")
        AddCommand("IMPULSIONVALUEPORT4", "R", "JOBWORK")
        AddCommand("IMPULSIONDISTANCEPORT1", "R", "JOBWORK")
        AddCommand("IMPULSIONDISTANCEPORT2", "R", "JOBWORK")
        AddCommand("IMPULSIONDISTANCEPORT3", "R", "JOBWORK")
        AddCommand("IMPULSIONDISTANCEPORT4", "R", "JOBWORK")

        AddCommand("PSENSB00", "R", "JOBWORK")
        AddCommand("PSENSB01", "R", "JOBWORK")
        AddCommand("PSENSB02", "R", "JOBWORK")
        AddCommand("PSENSB03", "R", "JOBWORK")
        AddCommand("PSENSB10", "R", "JOBWORK")
        AddCommand("PSENSB11", "R", "JOBWORK")
        AddCommand("PSENSB12", "R", "JOBWORK")
        AddCommand("PSENSB13", "R", "JOBWORK")
        AddCommand("PSENSB20", "R", "JOBWORK")
        AddCommand("PSENSB21", "R", "JOBWORK")
        AddCommand("PSENSB22", "R", "JOBWORK")
        AddCommand("PSENSB23", "R", "JOBWORK")
        AddCommand("PSENSB30", "R", "JOBWORK")
        AddCommand("PSENSB31", "R", "JOBWORK")
        AddCommand("PSENSB32", "R", "JOBWORK")
        AddCommand("PSENSB33", "R", "JOBWORK")

        AddCommand("PSENSY0", "R", "JOBWORK")
        AddCommand("PSENSY1", "R", "JOBWORK")
        AddCommand("PSENSY2", "R", "JOBWORK")
        AddCommand("PSENSY3", "R", "JOBWORK")

        AddCommand("PSENSZ0", "R", "JOBWORK")
        AddCommand("PSENSZ1", "R", "JOBWORK")
        AddCommand("PSENSZ2", "R", "JOBWORK")
        AddCommand("PSENSZ3", "R", "JOBWORK")
        AddCommand("TSENSORADJUST", "R", "JOBWORK")

        AddCommand("BATTERYINSERTDATE", "R", "JOBWORK")
        AddCommand("BATTERYINITIALCAPACITY", "R", "JOBWORK")
        AddCommand("BATTERYSELFDISCHARGE", "R", "JOBWORK")
        AddCommand("STANDBYCURRENT", "R", "JOBWORK")
        AddCommand("KERNELCURRENT", "R", "JOBWORK")
        AddCommand("KERNELTIMERUNNING", "R", "JOBWORK")
        AddCommand("TSENSID", "R", "JOBWORK")
        AddCommand("PSENSID", "R", "JOBWORK")
        AddCommand("THRESHOLDVBALARM", "R", "JOBWORK")

        ' Its answer is turned into individual Meldungen rows by WriteData when its data type is
        ' MELDLIST.
        AddCommand("MELDLIST", "R", "JOBWORK")

        AddCommand("MELDSTATISTIC", "R", "JOBWORK")

        AddCommand("VVOSCALENUMBER", "R", "JOBWORK")
        AddCommand("VVOCUSTOMERNUMBER", "R", "JOBWORK")
        AddCommand("TIMEZONEDATE1", "R", "JOBWORK")
        AddCommand("TIMEZONEDATE2", "R", "JOBWORK")
        AddCommand("TIMEZONEACTIVE", "R", "JOBWORK")
        AddCommand("ACTIVETIMEZONE", "R", "JOBWORK")
        AddCommand("INPUTTYPEVB", "R", "JOBWORK")
        AddCommand("INPUTTYPEVREF", "R", "JOBWORK")
        AddCommand("VBORG", "R", "JOBWORK")
        AddCommand("VREFORG", "R", "JOBWORK")
        AddCommand("VBENCTIMEOUT", "R", "JOBWORK")
        AddCommand("VREFENCTIMEOUT", "R", "JOBWORK")

        'Impulse
        AddCommand("ENCODERACCESSRATE", "R", "JOBWORK")
        AddCommand("IMPULSIONONTIMEPORT1", "R", "JOBWORK")
        AddCommand("IMPULSIONONTIMEPORT2", "R", "JOBWORK")
        AddCommand("IMPULSIONONTIMEPORT3", "R", "JOBWORK")
        AddCommand("IMPULSIONONTIMEPORT4", "R", "JOBWORK")
        AddCommand("IMPULSIONOFFTIMEPORT1", "R", "JOBWORK")
        AddCommand("IMPULSIONOFFTIMEPORT2", "R", "JOBWORK")
        AddCommand("IMPULSIONOFFTIMEPORT3", "R", "JOBWORK")
        AddCommand("IMPULSIONOFFTIMEPORT4", "R", "JOBWORK")

        'Einbaulog 
        AddCommand("ORDNRNELOGNEW", "R", "JOBWORK")
        AddCommand("ORDNRNELOGOLD", "R", "JOBWORK")
        AddCommand("TIMENELOGNEW", "R", "JOBWORK")
        AddCommand("TIMENELOGOLD", "R", "JOBWORK")
        AddCommand("NELOGSIZE", "R", "JOBWORK")
        AddCommand("NELOGACKNOWLEDGED", "R", "JOBWORK")
        AddCommand("NELOGNOTACK", "R", "JOBWORK")

        'Ereignislog 
        AddCommand("ORDNRELOGNEW", "R", "JOBWORK")
        AddCommand("ORDNRELOGOLD", "R", "JOBWORK")
        AddCommand("TIMEELOGNEW", "R", "JOBWORK")
        AddCommand("TIMEELOGOLD", "R", "JOBWORK")
        AddCommand("ELOGSIZE", "R", "JOBWORK")
        AddCommand("ELOGACKNOWLEDGED", "R", "JOBWORK")
        AddCommand("ELOGNOTACK", "R", "JOBWORK")

        'Zeitstempel-Log
        AddCommand("ORDNRZSTNEW", "R", "JOBWORK")
        AddCommand("ORDNRZSTOLD", "R", "JOBWORK")
        AddCommand("TIMEZSTNEW", "R", "JOBWORK")
        AddCommand("TIMEZSTOLD", "R", "JOBWORK")
        AddCommand("ZSTSIZE", "R", "JOBWORK")

        AddCommand("QMAXVB", "R", "JOBWORK")
        AddCommand("QMAXVREF", "R", "JOBWORK")

        'Entprellzeiten
        AddCommand("VBDEBOUNCETIME", "R", "JOBWORK")
        AddCommand("VREFDEBOUNCETIME", "R", "JOBWORK")

        AddCommand("CLBAUDRATE", "R", "JOBWORK")
        AddCommand("TTLBAUDRATE", "R", "JOBWORK")
        AddCommand("HEATINGVALUE", "R", "JOBWORK")
        AddCommand("RIGHTS", "R", "JOBWORK")
        AddCommand("CRCOFFSET", "R", "JOBWORK")
        AddCommand("ENERGY", "R", "JOBWORK")
        AddCommand("ENERGYST", "R", "JOBWORK")
        AddCommand("TMIN", "R", "JOBWORK")
        AddCommand("TMAX", "R", "JOBWORK")
        AddCommand("TGAIN", "R", "JOBWORK")
        AddCommand("BATTCARE", "R", "JOBWORK")
        AddCommand("ENCDIGITS", "R", "JOBWORK")
        AddCommand("ALARMMASK", "R", "JOBWORK")
        AddCommand("IECDEVICEID", "R", "JOBWORK")
        AddCommand("VOLTAGESUPPLY", "R", "JOBWORK")
        AddCommand("DAYLIGHTOFFSET", "R", "JOBWORK")
        AddCommand("ENCODERONTIME", "R", "JOBWORK")
        AddCommand("VC3KEY2", "R", "JOBWORK")
        AddCommand("DEVICETYPE", "R", "JOBWORK")
        AddCommand("GETDATE", "R", "JOBWORK")
        AddCommand("GETTIME", "R", "JOBWORK")

        ' VCPowerDown is called only after every read has been added.
        VCPowerDown()
    End Sub

    Private Sub ShowData()
        ' Depends on ADODatenDB.sUID still holding the UID assigned in WriteData.
        PDFReport.Auslesung(ADODatenDB.sUID)
    End Sub
#Region "Multilanguage"
    ' Alle konstanten in der Form setzen @Constants
    Private Sub InitControls()
        ' The form's DoubleBuffered setting is taken from the value that InitThisForm returns.
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.MaximizeBox = False
        UpdateLanguage()
    End Sub


    ' Alle Texte in entsprechende Sprache übersetzen @Language
    Public Sub UpdateLanguage()
        ' The OK caption is fixed. The other texts are looked up by number, with the German text
        ' as the default, and the ampersand marks the keyboard shortcut letter.
        Me.cmdDateTimeOK.Text = "&OK"
        Me.cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen")
        Me.Text = FLanguageUtils.GetItem(632, "VC2-Daten")
    End Sub

#End Region '#Region "Multilanguage"
End Class
