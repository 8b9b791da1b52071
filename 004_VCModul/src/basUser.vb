' Writes a stored device readout back to a connected device, either as a plain restore or, when
' Cloning is set, as a clone that also resets the target. RestoreReadOut opens the manager form
' for picking a readout. WriteAllData then asks for confirmation, rebuilds the shared job list
' gaJobList with CreateJobList, fills each job's send value from the matching database record in
' FillSendData, and sends the list through the send form. In cloning mode a successful send is
' followed by a second list from CreateFinishJobList, a full read-back, then getValues and
' SetHistory. The last two must run in that order because the history row uses the board number
' that getValues stores in BoardNumber.
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports ADODB

Module basUser

    ''' <summary>
    ''' Selects cloning mode, which changes the help context, the confirmation text, whether
    ''' BOARDNUMBER is written, the FTLPW setting and the finishing steps; WriteAllData clears it
    ''' only after a clone whose sends succeeded or were accepted by the user.
    ''' </summary>
    Public Cloning As Boolean
    ''' <summary>
    ''' Module-owned send form, used only for the finishing list; the main data list goes through
    ''' MymdiVC.MySendForm instead.
    ''' </summary>
    Private MySendForm As frmSend = New frmSend
    ''' <summary>
    ''' Board number read back by getValues and written into the history note by SetHistory; it
    ''' keeps its previous value if no BOARDNUMBER job is found.
    ''' </summary>
    Private BoardNumber As String
    ''' <summary>
    ''' Opens the manager form in readout-selection mode, with selection shown but disabled and
    ''' delete and export hidden. The form is shown modelessly, so this returns at once.
    ''' </summary>
    Public Sub RestoreReadOut()
        Dim FrmRestore As New frmManager
        FrmRestore.Auslesungen = True
        FrmRestore.cmdSelect.Visible = True
        FrmRestore.cmdSelect.Enabled = False
        FrmRestore.cmdManagerDelete.Visible = False
        FrmRestore.cmdExport.Visible = False
        ' Help context depends on the Cloning flag, so set Cloning before calling this.
        If Cloning Then
            HelpContextID = 250
        Else
            HelpContextID = 200
        End If

        FrmRestore.Show()
    End Sub

    ''' <summary>
    ''' Returns VCCommOK from the first send, or False if the user cancels the confirmation;
    ''' AktAuslesung must already point to the readout to be written.
    ''' </summary>
    Public Function WriteAllData() As Boolean
        Dim s As String
        Dim MsgboxResult As MsgBoxResult

        If Cloning Then
            s = FLanguageUtils.GetItem(7861, "Achtung!", "") & " " & vbCr & FLanguageUtils.GetItem(7862, "Wenn Sie fortfahren, werden sämtliche Parameter ", "") & FLanguageUtils.GetItem(7863, "des ausgewählten Datensatzes von Fabriknummer: ", "") & AktAuslesung.FactoryNumber & vbCr & FLanguageUtils.GetItem(7864, "einschließlich aller Herstellerangaben (außer der Platinennummer) ", "") & FLanguageUtils.GetItem(7865, "auf das Zielgerät übertragen!", "") & vbCr & vbCr
            s = s & FLanguageUtils.GetItem(7866, "Anschließend werden automatisch weitere Funktionen ausgelöst:", "") & vbCr & "  - " & FLanguageUtils.GetItem(7867, "Die Uhr wird gestellt", "") & vbCr & "  - " & FLanguageUtils.GetItem(7868, "Lastprofil und ZST-Archiv werden gelöscht", "") & vbCr & "  - " & FLanguageUtils.GetItem(7869, "neLog und eLog werden gelöscht", "") & vbCr & "  - " & FLanguageUtils.GetItem(7870, "Die Eichebene wird geschlossen", "") & vbCr & vbCr & FLanguageUtils.GetItem(7871, "Zur Funktion muss der Eichschalter gesetzt sein!", "")
        Else

            s = FLanguageUtils.GetItem(370, "Übertragen der Daten: ", "") & vbCr &
            FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & AktAuslesung.FactoryNumber & vbCr &
            FLanguageUtils.GetItem(372, "Kundennummer: ", "") & AktAuslesung.CustomerCode & vbCr &
            FLanguageUtils.GetItem(373, "Messstelle: ", "") & AktAuslesung.MeasurePlace & vbCr &
            FLanguageUtils.GetItem(374, "vom: ", "") & AktAuslesung.DateTime & vbCr &
            FLanguageUtils.GetItem(375, "Achtung alle Daten werden überschrieben", "")
        End If

        ' DefaultButton2 makes Cancel the default, so pressing Enter does not overwrite the
        ' device.
        MsgboxResult = MsgBox(s, vbOKCancel + MsgBoxStyle.DefaultButton2)
        If MsgboxResult = vbOK Then

            gCoReset()
            If Cloning Then
                ' FTLPW is set only for the cloning send and is cleared again right after the
                ' dialog closes.
                FTLPW = "FTL1"

            End If

            ' Set before the send and reset at the end of every confirmed run, whatever the
            ' outcome.
            MymdiVC.MySendForm.EichschalterNotwendig = True
            ' CreateJobList must run before FillSendData, because FillSendData only fills jobs
            ' already on the list.
            CreateJobList()
            FillSendData()
            MymdiVC.MySendForm.ShowDialog()
            FTLPW = ""
            ' The result is taken before the retry prompt, so a user who chooses to continue below
            ' still gets False returned while cloning proceeds.
            WriteAllData = VCCommOK
            ' Only users with the Eichschalter right may override a failed send; for others a
            ' failure ends the run and Cloning stays set.
            If Not VCCommOK And gVCPCState.Rights.fEichschalter Then
                s = FLanguageUtils.GetItem(7896, "Bei der Übertragung der Daten sind Fehler aufgetreten!", "") & " " & vbCr &
                    FLanguageUtils.GetItem(7897, "Bitte überprüfen Sie die betroffenen Parameter", "") & " " &
                    FLanguageUtils.GetItem(7898, "(Datei: VCErrlog.txt)", "") & vbCr &
                    FLanguageUtils.GetItem(7899, "Wollen Sie den Klonvorgang fortsetzen?", "")
                MsgboxResult = MsgBox(s, vbYesNo + vbDefaultButton2)
                If MsgboxResult = vbYes Then VCCommOK = True
            End If

            ' Finishing runs only in cloning mode and only when the send succeeded or the user
            ' accepted the errors.
            If VCCommOK And Cloning Then

                gfSyncTime = True
                CreateFinishJobList()
                ' gfSyncTime is True only while this finishing list is being sent.
                MySendForm.ShowDialog()
                gfSyncTime = False
                Kernel32.Sleep(3000)
                MymdiVC.MySendForm.EichschalterNotwendig = False
                Using Fa = New frmAllData
                    Fa.Work()
                    If Cloning Then
                        ' getValues must run before SetHistory so that BoardNumber is current when
                        ' the history note is built.
                        getValues()
                        SetHistory()
                        ' Resetting here means the next WriteAllData call is a plain restore
                        ' unless Cloning is set again.
                        Cloning = False
                    End If
                    MsgBox(Fa.Message)
                End Using

            End If
            MymdiVC.MySendForm.EichschalterNotwendig = False
        End If
    End Function

    ''' <summary>
    ''' Rebuilds gaJobList from scratch, starting with a POWERUP read and the ID data. Next come the
    ''' parameter writes, with MEASUREPLACE tagged IDDATA rather than JOBWORK. It ends with two
    ''' reads and a power-down.
    ''' </summary>
    Private Sub CreateJobList()

        ' Clearing the array and the counter together keeps AddCommand's numbering consistent with
        ' the new list.
        Erase gaJobList
        gVCPCState.lngNumberOfJobCommands = 0

        AddCommand("POWERUP", "R", "POWERUP")
        VCIDDATA()

        AddCommand("VC2CODE", "W", "JOBWORK")
        AddCommand("DAYCHANGE", "W", "JOBWORK")
        AddCommand("VB", "W", "JOBWORK")
        AddCommand("VN", "W", "JOBWORK")
        AddCommand("VREF", "W", "JOBWORK")
        AddCommand("VBST", "W", "JOBWORK")
        AddCommand("VNST", "W", "JOBWORK")
        AddCommand("FACTORYNUMBER", "W", "JOBWORK")
        AddCommand("CUSTOMERCODE", "W", "JOBWORK")
        AddCommand("MEASUREPLACE", "W", "IDDATA")
        AddCommand("TSENSID", "W", "JOBWORK")
        AddCommand("PSENSID", "W", "JOBWORK")
        ' When cloning, the target keeps its own board number, matching the confirmation text.
        If Not Cloning Then AddCommand("BOARDNUMBER", "W", "JOBWORK")
        AddCommand("HON", "W", "JOBWORK")
        AddCommand("RHON", "W", "JOBWORK")
        AddCommand("H2", "W", "JOBWORK")
        AddCommand("CO2", "W", "JOBWORK")
        AddCommand("PNORM", "W", "JOBWORK")
        AddCommand("TNORM", "W", "JOBWORK")
        AddCommand("PSENSB00", "W", "JOBWORK")
        AddCommand("PSENSB01", "W", "JOBWORK")
        AddCommand("PSENSB02", "W", "JOBWORK")
        AddCommand("PSENSB03", "W", "JOBWORK")
        AddCommand("PSENSB10", "W", "JOBWORK")
        AddCommand("PSENSB11", "W", "JOBWORK")
        AddCommand("PSENSB12", "W", "JOBWORK")
        AddCommand("PSENSB13", "W", "JOBWORK")
        AddCommand("PSENSB20", "W", "JOBWORK")
        AddCommand("PSENSB21", "W", "JOBWORK")
        AddCommand("PSENSB22", "W", "JOBWORK")
        AddCommand("PSENSB23", "W", "JOBWORK")
        AddCommand("PSENSB30", "W", "JOBWORK")
        AddCommand("PSENSB31", "W", "JOBWORK")
        AddCommand("PSENSB32", "W", "JOBWORK")
        AddCommand("PSENSB33", "W", "JOBWORK")
        AddCommand("PSENSY0", "W", "JOBWORK")
        AddCommand("PSENSY1", "W", "JOBWORK")
        AddCommand("PSENSY2", "W", "JOBWORK")
        AddCommand("PSENSY3", "W", "JOBWORK")
        AddCommand("PSENSZ0", "W", "JOBWORK")
        AddCommand("PSENSZ1", "W", "JOBWORK")
        AddCommand("PSENSZ2", "W", "JOBWORK")
        AddCommand("PSENSZ3", "W", "JOBWORK")
        AddCommand("TSENSORADJUST", "W", "JOBWORK")
        AddCommand("BATTERYSELFDISCHARGE", "W", "JOBWORK")
        AddCommand("STANDBYCURRENT", "W", "JOBWORK")
        AddCommand("KERNELCURRENT", "W", "JOBWORK")
        AddCommand("KDEFAULTVALUE", "W", "JOBWORK")
        AddCommand("BAUDRATE", "W", "JOBWORK")
        AddCommand("PERRORBREPLACE", "W", "JOBWORK")
        AddCommand("TERRORBREPLACE", "W", "JOBWORK")
        AddCommand("FACTORYYEAR", "W", "JOBWORK")
        AddCommand("BATTERYINSERTDATE", "W", "JOBWORK")
        AddCommand("BATTERYINITIALCAPACITY", "W", "JOBWORK")
        AddCommand("KERNELTIMERUNNING", "W", "JOBWORK")
        AddCommand("THRESHOLDVBALARM", "W", "JOBWORK")
        AddCommand("IMPULSIONVALUEVB", "W", "JOBWORK")
        AddCommand("IMPULSIONVALUEVREF", "W", "JOBWORK")
        AddCommand("IMPULSIONVALUEPORT2", "W", "JOBWORK")
        AddCommand("IMPULSIONVALUEPORT1", "W", "JOBWORK")
        AddCommand("IMPULSIONFUNCTIONPORT3", "W", "JOBWORK")
        AddCommand("PMIN", "W", "JOBWORK")
        AddCommand("PMAX", "W", "JOBWORK")
        AddCommand("PRANGE", "W", "JOBWORK")
        AddCommand("TMIN", "W", "JOBWORK")
        AddCommand("TMAX", "W", "JOBWORK")
        AddCommand("TRANGE", "W", "JOBWORK")
        AddCommand("MP1", "W", "JOBWORK")
        AddCommand("MP2", "W", "JOBWORK")
        AddCommand("DISTURBATIONSTATE", "W", "JOBWORK")
        AddCommand("INPUTTYPEVB", "W", "JOBWORK")
        AddCommand("DEVICETYPE", "W", "JOBWORK")
        AddCommand("INPUTTYPEVREF", "W", "JOBWORK")
        AddCommand("IMPULSIONFUNCTIONPORT1", "W", "JOBWORK")
        AddCommand("IMPULSIONFUNCTIONPORT2", "W", "JOBWORK")
        AddCommand("IMPULSIONFUNCTIONPORT4", "W", "JOBWORK")
        AddCommand("IMPULSIONVALUEPORT3", "W", "JOBWORK")
        AddCommand("IMPULSIONVALUEPORT4", "W", "JOBWORK")
        AddCommand("IMPULSIONDISTANCEPORT1", "W", "JOBWORK")
        AddCommand("IMPULSIONDISTANCEPORT2", "W", "JOBWORK")
        AddCommand("IMPULSIONDISTANCEPORT3", "W", "JOBWORK")
        AddCommand("IMPULSIONDISTANCEPORT4", "W", "JOBWORK")
        AddCommand("LEADINGZEROS", "W", "JOBWORK")
        AddCommand("CLOCKTRIM", "W", "JOBWORK")
        AddCommand("VVOSCALENUMBER", "W", "JOBWORK")
        AddCommand("VVOCUSTOMERNUMBER", "W", "JOBWORK")
        AddCommand("TIMEZONEDATE1", "W", "JOBWORK")
        AddCommand("TIMEZONEDATE2", "W", "JOBWORK")
        AddCommand("TIMEZONEACTIVE", "W", "JOBWORK")
        AddCommand("VBENCTIMEOUT", "W", "JOBWORK")
        AddCommand("VREFENCTIMEOUT", "W", "JOBWORK")
        AddCommand("ENCODERACCESSRATE", "W", "JOBWORK")
        AddCommand("IMPULSIONONTIMEPORT1", "W", "JOBWORK")
        AddCommand("IMPULSIONONTIMEPORT2", "W", "JOBWORK")
        AddCommand("IMPULSIONONTIMEPORT3", "W", "JOBWORK")
        AddCommand("IMPULSIONONTIMEPORT4", "W", "JOBWORK")
        AddCommand("IMPULSIONOFFTIMEPORT1", "W", "JOBWORK")
        AddCommand("IMPULSIONOFFTIMEPORT2", "W", "JOBWORK")
        AddCommand("IMPULSIONOFFTIMEPORT3", "W", "JOBWORK")
        AddCommand("IMPULSIONOFFTIMEPORT4", "W", "JOBWORK")
        AddCommand("QMAXVB", "W", "JOBWORK")
        AddCommand("QMAXVREF", "W", "JOBWORK")
        AddCommand("VBDEBOUNCETIME", "W", "JOBWORK")
        AddCommand("VREFDEBOUNCETIME", "W", "JOBWORK")
        AddCommand("CLBAUDRATE", "W", "JOBWORK")
        AddCommand("TTLBAUDRATE", "W", "JOBWORK")
        AddCommand("CRCOFFSET", "W", "JOBWORK")
        AddCommand("ENERGY", "W", "JOBWORK")
        AddCommand("ENERGYST", "W", "JOBWORK")
        AddCommand("TGAIN", "W", "JOBWORK")
        AddCommand("BATTCARE", "W", "JOBWORK")
        AddCommand("ENCDIGITS", "W", "JOBWORK")
        AddCommand("ALARMMASK", "W", "JOBWORK")
        AddCommand("IECDEVICEID", "W", "JOBWORK")
        AddCommand("DEVICETYPE", "W", "JOBWORK")
        AddCommand("ENCODERONTIME", "W", "JOBWORK")
        AddCommand("VC3KEY2", "W", "JOBWORK")


        ' These two entries read from the device rather than write, so FillSendData's values for
        ' them are not what is transferred.
        AddCommand("VOLTAGESUPPLY", "R", "JOBWORK")
        AddCommand("DAYLIGHTOFFSET", "R", "JOBWORK")

        VCPowerDown()

    End Sub

    ''' <summary>
    ''' Looks up the current readout by UID in the Auslesungen table. For each job it copies the
    ''' column whose name equals the job's sFunction into sSendValue. If no record matches, no send
    ''' values are changed.
    ''' </summary>
    Public Sub FillSendData()

        Dim db2 As New clsData
        Dim rs As DAO.Recordset
        Dim i As Short

        rs = db2.gdbData.OpenRecordset("Auslesungen")
        rs.Index = "UID"
        rs.Seek("=", AktAuslesung.UID)

        With rs
            If Not .NoMatch Then
                ' Jobs are numbered from 1, matching the index used with lngNumberOfJobCommands
                ' after AddCommand.
                For i = 1 To UBound(gaJobList)
                    Try
                        ' A job with no matching column, or whose value cannot be assigned, raises
                        ' an exception that is swallowed, so that job keeps its earlier send
                        ' value.
                        gaJobList(i).sSendValue = .Fields(gaJobList(i).sFunction).Value
                    Catch ex As Exception
                    End Try
                Next
            End If
        End With
        rs.Close()


    End Sub

    ''' <summary>
    ''' Builds the finishing list that sets the clock, restarts the MWS, clears the archives and
    ''' logs, closes the calibration level, reads rights and soft-boots the device.
    ''' </summary>
    Private Sub CreateFinishJobList()

        Erase gaJobList
        gVCPCState.lngNumberOfJobCommands = 0

        AddCommand("POWERUP", "R", "POWERUP")
        VCIDDATA()

        AddCommand("PUTDATETIME", "W", "JOBWORK")
        AddCommand("MWSSTOP", "W", "JOBWORK")
        ' The counter indexes the entry just added, so this overrides the send value of MWSSTOP
        ' (and the line below does the same for MWSSTART).
        gaJobList(gVCPCState.lngNumberOfJobCommands).sSendValue = "0"
        AddCommand("MWSSTART", "W", "JOBWORK")
        gaJobList(gVCPCState.lngNumberOfJobCommands).sSendValue = "1"

        AddCommand("DELZST", "W", "JOBWORK")
        AddCommand("DELNELOG", "W", "JOBWORK")
        AddCommand("DELELOG", "W", "JOBWORK")
        AddCommand("CLOSELEGMET", "W", "JOBWORK")
        AddCommand("RIGHTS", "R", "JOBWORK")

        Kernel32.Sleep(3000)

        AddCommand("SOFTBOOT", "W", "JOBWORK")

        VCPowerDown()

    End Sub

    ''' <summary>
    ''' Adds a production-history row for the current factory number. It copies the pressure-sensor
    ''' and battery-set numbers from the first row of the existing history, sorted by Zeit
    ''' descending, and records the new board number in the note.
    ''' </summary>
    Private Function SetHistory() As Boolean
        Dim ADORes As Recordset = New Recordset
        Dim PressGNr As String = ""
        Dim BatteryNr As String = ""
        Dim ADOCommand As ADODB.Command = New ADODB.Command

        ADOCommand.ActiveConnection = ADODatenDB.gdbdata
        ADOCommand.CommandText = "Select * FROM Fertigungsdaten WHERE FACTORYNUMBER = ? ORDER BY Zeit DESC"
        ADOCommand.CommandType = ADODB.CommandTypeEnum.adCmdText
        ' Appending an empty string turns a Nothing factory number into "" before it is bound as
        ' the query parameter.
        ADOCommand.Parameters.Append(ADOCommand.CreateParameter("FACTORYNUMBER", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, AktAuslesung.FactoryNumber & ""))

        ' Opened as a dynamic, pessimistically locked recordset so the same recordset can take the
        ' new row with AddNew.
        ADORes.Open(ADOCommand, , CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockPessimistic)
        ' With no earlier history, both copied numbers stay empty strings.
        If Not ADORes.EOF Then
            PressGNr = ADORes.Fields("PsensGNr").Value.ToString()
            BatteryNr = ADORes.Fields("BatteriesatzNr").Value.ToString()
        End If


        ADORes.AddNew()
        ADORes.Fields("FACTORYNUMBER").Value = AktAuslesung.FactoryNumber
        ' Zeit is stored as formatted text, for example 05.03.2024  14:07 with two spaces between
        ' date and time.
        ADORes.Fields("Zeit").Value = Now.ToString("dd.MM.yyyy  HH:mm")
        ADORes.Fields("PSensGNr").Value = PressGNr
        ADORes.Fields("BatteriesatzNr").Value = BatteryNr
        ADORes.Fields("Anmerkung").Value = FLanguageUtils.GetItem(7881, "Platinentausch vorgenommen Neue Nr", "") & ": " & BoardNumber
        ADORes.Fields("CUSTOMERCODE").Value = AktAuslesung.CustomerCode
        ADORes.Fields("MEASUREPLACE").Value = AktAuslesung.MeasurePlace
        ADORes.Update()
    End Function

    ''' <summary>
    ''' Scans the current gaJobList for a BOARDNUMBER entry and converts its raw answer with its
    ''' data type into BoardNumber. In WriteAllData this runs after frmAllData.Work, so it sees
    ''' whatever list exists at that point.
    ''' </summary>
    Private Sub getValues()
        Dim i As Int16
        For i = 1 To UBound(gaJobList)
            Dim sFunction As String = gaJobList(i).sFunction
            Select Case sFunction
                Case "BOARDNUMBER"
                    BoardNumber = VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType)
            End Select
        Next
    End Sub

End Module
