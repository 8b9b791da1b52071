''' <summary>
''' Prepares a device for the measured-value memory (MWS) test. It builds a global job list of read
''' and write commands, fills fixed values into the writes and hands the list to the frmSend dialog
''' for transfer. Afterwards, if the calibration-switch right is set and communication succeeded,
''' the answers from the read commands are stored in the MWSTemp table, one row per factory number.
''' The job list gaJobList and its counter in gVCPCState are shared state, so CreateJobList must run
''' before FillSendValues, and SaveValues reads the answers left in that same list. The DatenDB
''' object is created with the form and closed when the form closes.
''' </summary>
Friend Class frmMWSStart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When set, the form closes as soon as it is activated; Load resets it to False.
    ''' </summary>
    Dim Cancel As Boolean
    Public sFunction As String
    Public sHeading As String
    Dim DatenDB As New clsData
    Public lblRAMTestResult() As Label


    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        CreateJobList()
        Call FillSendValues()

        ' The dialog works through the prepared job list; the default instance is then released,
        ' so the next use gets a fresh one.
        frmSend.ShowDialog()
        frmSend = Nothing

        ' The right is checked only after the transfer, so without it the commands have already
        ' been sent but nothing is saved.
        If Not gVCPCState.Rights.fEichschalter Then
            MsgBox(FLanguageUtils.GetItem(2026, "Der Eichschalter muss für diese Funktion geöffnet sein!", ""))
            Exit Sub
        End If

        ' Answers are stored only when the communication flag reports success.
        If (VCCommOK) Then
            Call SaveValues()
        End If
    End Sub

    Private Sub frmMWSStart_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Text = Me.Text & " " & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & gVCPCState.FactoryNumber
        Cancel = False
    End Sub

    Private Sub frmMWSStart_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        If Cancel Then
            Me.Close()
        End If
    End Sub

    Private Sub CreateJobList()

        'Die lokale Jobliste initialisieren und auf 0 setzen
        gaJobList = Nothing
        ' Both the array and the command counter are reset, so the list built below starts empty.
        gVCPCState.lngNumberOfJobCommands = 0

        'Einschalten und Passworte übertragen
        Call AddCommand("POWERUP", "R", "POWERUP")
        Call VCIDDATA()

        'Tageswechsel holen
        Call AddCommand("DAYCHANGE", "R", "JOBWORK")
        'Impulswertigkeit holen
        Call AddCommand("IMPULSIONVALUEVB", "R", "JOBWORK")
        'Messperioden holen
        Call AddCommand("MP1", "R", "JOBWORK")
        ' These reads come before the writes further down the list, so the answers SaveValues
        ' stores are the device values from before the preset.
        Call AddCommand("MP2", "R", "JOBWORK")
        'Zeitzone aktiv holen
        Call AddCommand("TIMEZONEACTIVE", "R", "JOBWORK")

        'Werte setzen
        'Uhrzeit setzen
        Call AddCommand("PUTDATETIME", "W", "JOBWORK")
        'Tageswechsel auf 6 Uhr
        Call AddCommand("DAYCHANGE", "W", "JOBWORK")
        'Impulswertigkeit 1.0 m3/I
        Call AddCommand("IMPULSIONVALUEVB", "W", "JOBWORK")
        'Messperioden 1 auf 60 st
        Call AddCommand("MP1", "W", "JOBWORK")
        'Messperioden 2 auf 60 st
        Call AddCommand("MP2", "W", "JOBWORK")
        'Messwertspeicher voreinstellen
        Call AddCommand("MWSPRESET", "W", "JOBWORK")

        'Das Kommando ausschalten anhängen
        Call VCPowerDown()

    End Sub

    Private Sub FillSendValues()

        'Eingabewerte vorsetzen
        Dim lJobIndex As Short
        Dim nMax As Short

        ' Entries run from 1 to the upper bound; element 0 is not visited.
        nMax = UBound(gaJobList, 1)

        For lJobIndex = 1 To nMax
            'Sendewerte ausfüllen, falls Daten zu senden sind
            If gaJobList(lJobIndex).sRW = "W" Then
                If gaJobList(lJobIndex).sFunction = "PUTDATETIME" Then
                    ' Only entries marked W are filled. A write whose function has no branch here,
                    ' such as MWSPRESET, keeps whatever send value it already had.
                    gaJobList(lJobIndex).sSendValue = "01.08.1996 04:58:00"
                ElseIf gaJobList(lJobIndex).sFunction = "DAYCHANGE" Then
                    gaJobList(lJobIndex).sSendValue = "6"
                ElseIf gaJobList(lJobIndex).sFunction = "IMPULSIONVALUEVB" Then
                    gaJobList(lJobIndex).sSendValue = "9"
                ElseIf gaJobList(lJobIndex).sFunction = "MP1" Then
                    gaJobList(lJobIndex).sSendValue = "4"
                ElseIf gaJobList(lJobIndex).sFunction = "MP2" Then
                    gaJobList(lJobIndex).sSendValue = "4"
                End If
            End If
        Next lJobIndex
    End Sub

    'Die Werte aus der Joblist auslesen und abspeichern
    Public Sub SaveValues()

        'Die Werte aus dem VC auslesen und in die Datenbank ablegen


        Dim lJobIndex As Short
        ' The MWSTemp recordset stays open for the whole loop, and every field is written into the
        ' single record started in the FACTORYNUMBER case.
        Dim rst As DAO.Recordset = DatenDB.gdbData.OpenRecordset("MWSTemp")
        Dim sFabrikNummer As String
        Dim nMax As Short

        nMax = UBound(gaJobList, 1)

        For lJobIndex = 1 To nMax
            If gaJobList(lJobIndex).sRW = "R" Then
                ' Only the FACTORYNUMBER case starts AddNew or Edit. The other functions write
                ' into that pending record, so a factory-number read must come before them in the
                ' list.
                Select Case gaJobList(lJobIndex).sFunction
                    Case "FACTORYNUMBER"
                        sFabrikNummer = VCGetValue(gaJobList(lJobIndex).sRealAnswer, _
                                                                        gaJobList(lJobIndex).sDataType)

                        rst.Index = "PrimaryKey"
                        ' A seek on the primary key looks for an existing row for this device; if
                        ' none is found a new row is started, so each factory number keeps one row
                        ' that is overwritten on each run.
                        rst.Seek("=", sFabrikNummer)

                        If rst.NoMatch Then
                            rst.AddNew()
                        Else
                            rst.Edit()
                        End If

                        ' Stamps the record with the PC time of saving in the C_DTFormat_PCTime
                        ' format.
                        rst.Fields("PCTIME").Value = Now.ToString(C_DTFormat_PCTime)
                        rst.Fields(gaJobList(lJobIndex).sFunction).Value = _
                         VCGetValue(gaJobList(lJobIndex).sRealAnswer, gaJobList(lJobIndex).sDataType)
                    Case "DAYCHANGE", "IMPULSIONVALUEVB", "MP1", "MP2", "TIMEZONEACTIVE"
                        rst.Fields(gaJobList(lJobIndex).sFunction).Value = _
                            VCGetValue(gaJobList(lJobIndex).sRealAnswer, gaJobList(lJobIndex).sDataType)
                End Select
            End If

        Next lJobIndex

        ' A single Update commits the record once all fields are set.
        rst.Update()
        rst.Close()

    End Sub

    ''' <summary>
    ''' Closes the database opened by the DatenDB field when the form was created.
    ''' </summary>
    Private Sub frmMWSStart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'Datenbankverbindung wieder schließen
        DatenDB.CloseDB()
    End Sub

    Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)

        'set startup position: center of screen
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen

        Me.MaximizeBox = False

        'Die Labels 0-4 in ein Array eintragen
        ReDim Me.lblRAMTestResult(4)
        ' ReDim with upper bound 4 gives five slots, 0 to 4, one per designer label.
        Me.lblRAMTestResult(0) = _lblRAMTestResult_0
        Me.lblRAMTestResult(1) = _lblRAMTestResult_1
        Me.lblRAMTestResult(2) = _lblRAMTestResult_2
        Me.lblRAMTestResult(3) = _lblRAMTestResult_3
        Me.lblRAMTestResult(4) = _lblRAMTestResult_4

        Call UpdateLanguage()
    End Sub

    Public Sub UpdateLanguage()
        cmdCancel.Text = (FLanguageUtils.GetItem(7956, "&Schließen", ""))
        cmdOK.Text = (FLanguageUtils.GetItem(2593, "&Übertragen", ""))
        ' Each text is fetched from the language table by number, with the German text as
        ' fallback; the leading dash makes the labels read as a list of effects.
        Me._lblRAMTestResult_4.Text = "- " + FLanguageUtils.GetItem(2054, "Der Tageswechsel wird auf 6.00 Uhr eingestellt", "")
        Me._lblRAMTestResult_3.Text = "- " + (FLanguageUtils.GetItem(2055, "Beide Messperioden werden auf 60 Minuten eingestellt", ""))
        Me._lblRAMTestResult_2.Text = "- " + (FLanguageUtils.GetItem(2056, "Die Eingangsimpulswertigkeit beträgt:  1,000 m3 / Impuls", ""))
        Me._lblRAMTestResult_1.Text = "- " + (FLanguageUtils.GetItem(2057, "Der Messwertspeicher wird vorbesetzt", ""))
        Me.lblCaption.Text = (FLanguageUtils.GetItem(2058, "Das Starten der MWS-Eichung hat folgende Auswirkungen:", ""))
        Me._lblRAMTestResult_0.Text = "- " + (FLanguageUtils.GetItem(2059, "Die Uhr des VC wird auf den 1. August 1996 eingestellt", ""))
        Me.Text = (FLanguageUtils.GetItem(2050, "MWS-Prüfung vorbereiten", ""))
    End Sub

End Class
