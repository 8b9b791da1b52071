' Runs the final step of ending a calibration on an attached device. On load it reads the device
' identity by sending a power-up, identification and power-down job list through frmSend. On OK it
' builds a longer job list: it resets counters and registers, writes back the values stored in the
' MWSTemp table for the factory number read at load, deletes logs and powers the device down. Both
' paths fill the shared gaJobList and gVCPCState.lngNumberOfJobCommands through AddCommand and
' then hand control to frmSend.ShowDialog. Load sets Cancel when communication fails or the switch
' right is missing, and Activated then closes the form.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility

Friend Class frmMWSEnd
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Set by Load when the form cannot be used, and read by Activated to close the form once it is
	''' shown.
	''' </summary>
	Private Cancel As Boolean
	''' <summary>
	''' Set by the caller before showing the form; it picks the word that replaces '#' in the first
	''' label and whether the caption gets the winter-time suffix.
	''' </summary>
	Public WZ As Boolean
	
	
    Private DatenDB As New clsData
	
	''' <summary>
	''' Filled in Load from the FACTORYNUMBER answer and used as the Seek key in CreateJobList; it
	''' stays Nothing if no such entry answered.
	''' </summary>
	Private sFactoryNumber As String
    Private MyCaption As String
	
	Public lblRAMTestResult() As System.Windows.Forms.Label
	
	Public lbl1() As System.Windows.Forms.Label
	
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()


    End Sub
	
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim DataFound As Boolean

        CreateJobList(DataFound)


        If Not DataFound Then

            ' Missing stored values do not stop the transfer if the user confirms; the job list
            ' then holds only the resets, deletions and power commands.
            If MsgBox(FLanguageUtils.GetItem(2025, "Keine Originalwerte gefunden - Fortfahren?", ""), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                DataFound = True
            End If
        End If

        If DataFound Then

            ' gfSyncTime is raised only while the send dialog runs and is cleared right after it.
            gfSyncTime = True

            frmSend.ShowDialog()
            frmSend = Nothing

            If Not gVCPCState.Rights.fEichschalter Then
                MsgBox(FLanguageUtils.GetItem(2026, "Der Eichschalter muss für diese Funktion geöffnet sein!", ""))
            Else
            End If

            gfSyncTime = False

        End If

    End Sub

    Private Sub frmMWSEnd_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        If WZ Then
            Me.Text = Me.Text & " " & FLanguageUtils.GetItem(2028, "Winterzeit", "")
            ' Splices the localized word in place of the '#'. For 'ab#cd', InStr returns 3,
            ' Mid(…,1,2) gives 'ab' and Mid(…,4) gives 'cd', so the result is 'ab' + word + 'cd'.
            ' The label text must contain '#', or the length passed to Mid becomes -1.
            Me.lbl1(0).Text = Mid(Me.lbl1(0).Text, 1, (InStr(1, Me.lbl1(0).Text, "#")) - 1) & FLanguageUtils.GetItem(2028, "Winterzeit", "") & Mid(Me.lbl1(0).Text, (InStr(1, Me.lbl1(0).Text, "#")) + 1)
        Else
            Me.lbl1(0).Text = Mid(Me.lbl1(0).Text, 1, (InStr(1, Me.lbl1(0).Text, "#")) - 1) & FLanguageUtils.GetItem(2030, "PC-Zeit", "") & Mid(Me.lbl1(0).Text, (InStr(1, Me.lbl1(0).Text, "#")) + 1)
        End If

        Cancel = False



        MyCaption = Me.Text

        Dim lngC As Short

        ' Empties the shared job list so it holds only the identification commands built here.
        Erase gaJobList
        gVCPCState.lngNumberOfJobCommands = 0

        AddCommand("POWERUP", "R", "POWERUP")

        VCIDDATA()

        VCPowerDown()

        frmSend.ShowDialog()
        frmSend = Nothing

        If VCCommOK Then

            If Not gVCPCState.Rights.fEichschalter Then
                MsgBox(FLanguageUtils.GetItem(2026, "Der Eichschalter muss für diese Funktion geöffnet sein!", ""))
                Cancel = True
            Else

                ' Scans entries from index 1 upward; if several FACTORYNUMBER entries exist, the
                ' last one wins.
                For lngC = 1 To UBound(gaJobList)

                    If gaJobList(lngC).sFunction = "FACTORYNUMBER" Then
                        sFactoryNumber = VCGetValue(gaJobList(lngC).sRealAnswer, gaJobList(lngC).sDataType)
                    End If

                Next lngC

            End If

            ' Runs whenever communication succeeded, whether or not the switch check passed.
            Me.Text = MyCaption & " " & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & gVCPCState.FactoryNumber

        Else
            Cancel = True
        End If

    End Sub

    Private Sub frmMWSEnd_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        If Cancel Then
            BeginInvoke(New MethodInvoker(AddressOf Close)) ' after Show: Mono raises Activated inside Load, a Close there breaks its MDI layout
        End If
    End Sub

    Private Sub CreateJobList(ByRef DataFound As Boolean)


        Dim rs As DAO.Recordset

        ' Opens MWSTemp as a table recordset so Seek can use the PrimaryKey index with the factory
        ' number read at load.
        rs = DatenDB.gdbData.OpenRecordset("MWSTemp")
        rs.Index = "PrimaryKey"
        rs.Seek("=", sFactoryNumber)

        ' Starts a new list so nothing from the load-time identification list remains.
        Erase gaJobList
        gVCPCState.lngNumberOfJobCommands = 0
        AddCommand("POWERUP", "R", "POWERUP")
        VCIDDATA()
        AddCommand("PUTDATETIME", "W", "JOBWORK")
        AddCommand("VB", "W", "JOBWORK")
        ' Each value goes into the entry at index lngNumberOfJobCommands, which relies on
        ' AddCommand leaving that count pointing at the command just added.
        gaJobList(gVCPCState.lngNumberOfJobCommands).sSendValue = "0"
        AddCommand("VN", "W", "JOBWORK")
        gaJobList(gVCPCState.lngNumberOfJobCommands).sSendValue = "0"
        AddCommand("VREF", "W", "JOBWORK")
        gaJobList(gVCPCState.lngNumberOfJobCommands).sSendValue = "0"
        AddCommand("VBST", "W", "JOBWORK")
        gaJobList(gVCPCState.lngNumberOfJobCommands).sSendValue = "0"
        AddCommand("VNST", "W", "JOBWORK")
        gaJobList(gVCPCState.lngNumberOfJobCommands).sSendValue = "0"
        AddCommand("MWSSTOP", "W", "JOBWORK")
        gaJobList(gVCPCState.lngNumberOfJobCommands).sSendValue = "0"
        AddCommand("MWSSTART", "W", "JOBWORK")
        gaJobList(gVCPCState.lngNumberOfJobCommands).sSendValue = "1"


        ' NoMatch after Seek sets the result. Only when a record exists are DAYCHANGE,
        ' IMPULSIONVALUEVB, MP1, MP2 and TIMEZONEACTIVE written back from its fields.
        If rs.NoMatch Then
            DataFound = False
        Else
            DataFound = True

            AddCommand("DAYCHANGE", "W", "JOBWORK")
            gaJobList(gVCPCState.lngNumberOfJobCommands).sSendValue = CStr(rs.Fields("DAYCHANGE").Value)

            AddCommand("IMPULSIONVALUEVB", "W", "JOBWORK")
            gaJobList(gVCPCState.lngNumberOfJobCommands).sSendValue = CStr(rs.Fields("IMPULSIONVALUEVB").Value)
            AddCommand("MP1", "W", "JOBWORK")
            gaJobList(gVCPCState.lngNumberOfJobCommands).sSendValue = CStr(rs.Fields("MP1").Value)
            AddCommand("MP2", "W", "JOBWORK")
            gaJobList(gVCPCState.lngNumberOfJobCommands).sSendValue = CStr(rs.Fields("MP2").Value)
            AddCommand("TIMEZONEACTIVE", "W", "JOBWORK")
            gaJobList(gVCPCState.lngNumberOfJobCommands).sSendValue = CStr(rs.Fields("TIMEZONEACTIVE").Value)
        End If

        ' The deletions and the power-down are added in both cases, after any restored values.
        AddCommand("MELDLISTDELETE", "W", "JOBWORK")
        AddCommand("MELDSTATISTICDELETE", "W", "JOBWORK")
        AddCommand("DELELOG", "W", "JOBWORK")
        AddCommand("DELNELOG", "W", "JOBWORK")
        AddCommand("DELZST", "W", "JOBWORK")
        VCPowerDown()

        rs.Close()

    End Sub

    Private Sub frmMWSEnd_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Releases the database held by DatenDB for the lifetime of the form.
        Me.DatenDB.CloseDB()

    End Sub


    Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False

        ' ReDim with upper bounds 4 and 3 gives five and four elements. Indexes 0 and 1 of
        ' lblRAMTestResult get new labels that are not on the form, and the other indexes map to
        ' the designer labels.
        ReDim lblRAMTestResult(4)
        ReDim lbl1(3)

        Me.lblRAMTestResult(0) = New System.Windows.Forms.Label()
        Me.lblRAMTestResult(1) = New System.Windows.Forms.Label()
        Me.lblRAMTestResult(2) = Me._lblRAMTestResult_2
        Me.lblRAMTestResult(3) = Me._lblRAMTestResult_3
        Me.lblRAMTestResult(4) = Me._lblRAMTestResult_4
        Me.lbl1(0) = Me._lbl1_0
        Me.lbl1(1) = Me._lbl1_1
        Me.lbl1(2) = Me._lbl1_2
        Me.lbl1(3) = Me._lbl1_3

        UpdateLanguage()

    End Sub


    ''' <summary>
    ''' Sets the localized texts. The first label keeps a '#' placeholder that Load replaces, so
    ''' this must run before Load does its substitution.
    ''' </summary>
    Public Sub UpdateLanguage()

        cmdCancel.Text = FLanguageUtils.GetItem(7956, "&Schließen", "")
        Me.cmdOK.Text = FLanguageUtils.GetItem(2593, "&Übertragen", "")
        _lblRAMTestResult_2.Text = "- " & FLanguageUtils.GetItem(2037, "Die Eingangsimpulswertigkeit wird auf den Originalwert gesetzt", "")
        _lblRAMTestResult_3.Text = "- " & FLanguageUtils.GetItem(2038, "Beide Messperioden werden auf die Originalwerte zurückgestellt", "")
        _lblRAMTestResult_4.Text = "- " & FLanguageUtils.GetItem(2039, "Der Tageswechsel wird auf den Originalwert eingestellt", "")
        _lbl1_3.Text = "- " & FLanguageUtils.GetItem(2040, "Die Meldestatistik wird gelöscht", "")
        _lbl1_2.Text = "- " & FLanguageUtils.GetItem(2041, "Die Meldeliste wird gelöscht", "")
        _lbl1_1.Text = "- " & FLanguageUtils.GetItem(2042, "Alle Zählerstände werden auf Null gestellt", "")
        lblCaption.Text = FLanguageUtils.GetItem(2043, "Das Beenden der MWS-Eichung hat folgende Auswirkungen:", "")
        _lbl1_0.Text = "- " & FLanguageUtils.GetItem(2044, "Die Uhr des VC wird mit der # synchronisiert ", "")

        ' Resets the caption, so any suffix added in Load is lost if this runs again later.
        Me.Text = FLanguageUtils.GetItem(2033, "MWS-Eichung beenden", "")
    End Sub


End Class
