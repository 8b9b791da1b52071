' Main MDI window of the program: its menu and status-bar handlers open the feature forms and own
' the serial link to the device. Most device functions follow one sequence: a new form queues its
' commands with CreateJobList, the shared MySendForm runs them in a modal dialog, and the global
' VCCommOK, read after that dialog returns, decides whether the result form opens. Connect and
' ClosePort behave differently depending on gVCPCState.sCommunication. FCOMVC lazily builds the
' serial port and routes its received data to basVCTCP._HandleMethod. The communication log window
' attaches trace callbacks to the TCP client and to the serial port, and removes them again when
' it closes.
Option Strict Off
Option Explicit On
Imports ES_Reporting
Imports System.Text
Imports MirozoServiceExport
Imports ES_DLLBeamex.BeamexHelper
Imports System.Reflection.MethodBase

''' <summary>
''' Parent window for the program's child forms; it keeps the shared send dialog, the serial port
''' object and the telegram and log windows that must survive between menu clicks.
''' </summary>
Friend Class mdivc
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Public so other code can reach the save form; each click on mnuReadMWS replaces it with a
    ''' new instance.
    ''' </summary>
    Public MWSSavefrm As frmMWSSave

    ''' <summary>
    ''' Kept across clicks so that a telegram window whose port is still open is reused rather than
    ''' duplicated; see mnuHonTel_Click.
    ''' </summary>
    Private HonTelfrm As frmHonTel
    ''' <summary>
    ''' Same reuse rule as HonTelfrm, applied by mnuEncTel_Click.
    ''' </summary>
    Private EncTelfrm As frmEncTel
    ''' <summary>
    ''' Created together with this form and shared by every handler that queues device commands;
    ''' ShowDialog on it blocks until the queued job list has run.
    ''' </summary>
    Public MySendForm As New frmSend
    ''' <summary>
    ''' Backing field for FCOMVC; it stays Nothing until the property getter is first read.
    ''' </summary>
    Private _gCOMVC As MySerialCom = Nothing
    ''' <summary>
    ''' Non-Nothing only while a communication log window exists; CommLogClosing resets it so the
    ''' next click builds a fresh window.
    ''' </summary>
    Private _frmCommLog As frmCommLog = Nothing
    ''' <summary>
    ''' Appends major and minor version to the caption; "#0" always prints at least one digit, so
    ''' version 3.7 gives "  Version 3.7". A later UpdateLanguage call replaces the whole caption,
    ''' version suffix included.
    ''' </summary>
    Private Sub mdiVC_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        'Show in heading, if test or exam
        Me.Text = Me.Text & "  Version " & My.Application.Info.Version.Major.ToString("#0") & "." & My.Application.Info.Version.Minor.ToString("#0")
    End Sub
	
	Public Sub mnuCloseLegmet_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuCloseLegmet.Click
		basUsefull.CloseLeg()
	End Sub

    Public Sub mnuFileManager_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuFileManager.Click
        Dim frmloadDir As New frmManager

        ' VB parses this as an assignment of a comparison: the production button is visible only
        ' when FTLLizenz equals the value returned by LabVersion().
        frmloadDir.cmdFertigung.Visible = FTLLizenz = LabVersion()

        frmloadDir.Show()
    End Sub

    Public Sub mnuFileExport_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuFileExport.Click
		
		Dim frmloadDir As New frmManager ' frmLoadDir
		
		HelpContextID = 110
		
		' The file manager is reused as an export dialog: the export button, date selection,
		' multiple selection of devices and the anonymise checkbox are switched on before the form
		' is shown.
		frmloadDir.cmdExport.Text = "&" & FLanguageUtils.GetItem(2566, "Exportieren", "")
		frmloadDir.cmdExport.Visible = True
		frmloadDir.cmdDateSelect.Visible = True
		frmloadDir.lsvDevice.MultiSelect = True
		frmloadDir.chkAnonym.Visible = True
		frmloadDir.Show()
        ' The caption is set after Show, so it overrides whatever caption the manager form sets
        ' for itself while loading.
        frmloadDir.Text = FLanguageUtils.GetItem(2566, "Exportieren", "")
		
	End Sub
	
	
	Public Sub mnuFileImport_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuFileImport.Click
		
		Dim sDBName As String
		' DataDir is the fallback import folder when the configured database name carries no path.
		Dim sImportDir As String = DataDir
        Dim iniFile As String = GetVCIniFile()

        ' Reads the Export entry of the Database section from the program ini file, with
        ' "Export.mdb" as default.
        sDBName = ReadPrivateProfileString(iniFile, "Database", "Export", "Export.mdb", True)

        ' A name with a backslash is treated as a full path: "D:\Transfer\Export.mdb" imports from
        ' "D:\Transfer", while the plain default "Export.mdb" keeps DataDir.
        If sDBName.Contains("\") Then sImportDir = System.IO.Path.GetDirectoryName(sDBName)

        RunImportDB(sImportDir, sDBName)
		
	End Sub
	
	Public Sub mnuFileEnd_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuFileEnd.Click

        Me.Close()
    End Sub

    Public Sub mnuDataSourceReadDataVC_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuDataSourceReadDataVC.Click
		
		Dim frmData As New frmAllData
		
		' The form is not shown here; Work alone drives the read-out, and the form decides itself
		' whether to display anything.
		frmData.Work()
		
	End Sub
	
	Public Sub mnuDataSourceWriteDataVC_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuDataSourceWriteDataVC.Click
		
		' Writing data back uses the same RestoreReadOut routine as cloning; here the Cloning flag
		' is left as it is.
		basUser.RestoreReadOut()

	End Sub

    Private Sub mnuSensorExport_Click(sender As Object, e As EventArgs) Handles mnuSensorExport.Click
        basPMDExport.ExportPMD()
    End Sub

    Public Sub mnuReadMWS_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuReadMWS.Click
		
		' A new save form is created on each click and published in MWSSavefrm before its jobs are
		' queued.
		MWSSavefrm = New frmMWSSave
		
		MWSSavefrm.CreateJobList()
        ' Blocks until the queued transfer ends; only then is VCCommOK read to decide whether the
        ' save form appears.
        MySendForm.ShowDialog()
		If VCCommOK Then MWSSavefrm.Show()
		
	End Sub
	
	Public Sub mnuDataClone_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuDataClone.Click
		
		' Cloning is set before the shared RestoreReadOut call so the routine runs in clone mode;
		' it is not reset in this handler.
		Cloning = True
		
		basUser.RestoreReadOut()
		
	End Sub

    Private Sub ShowStammdaten(ByVal pSender As Object, ByVal pEventArgs As EventArgs) Handles miStammdaten.Click
        ' Passes this window as owner; the menu item is hidden by InitControls, so this handler
        ' only runs where that item is made visible again.
        VCModul.frmStammdaten.ShowThis(Me)
    End Sub
	
	Public Sub mnuAdjustmentsTransfer_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuAdjustmentsTransfer.Click
		VCModul.frmTransfer.Show()
	End Sub
	
	Public Sub mnuModemSettings_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuModemSettings.Click
		VCModul.frmModemSettings.Show()
	End Sub
	
	Public Sub Directories_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Directories.Click
		
		Dim frmDirectories As New frmDirectories
		
		frmDirectories.Show()
	End Sub
	
	Public Sub mnuBenutzer_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuBenutzer.Click
		
		Dim frmUser As New frmUser
		frmUser.chkSuggestUser.Visible = True
		
		frmUser.ShowDialog()
		
	End Sub
	
	Public Sub mnuSetEichung_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuSetEichung.Click
		VCModul.frmConfigCalibration.Show()
	End Sub
	
	Public Sub mnuNormale_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuNormale.Click
        VCModul.frmNormale.Show()
    End Sub

    Public Sub mnuPrfPasswort_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuPrfPasswort.Click
		VCModul.frmPWAendern.Show()
	End Sub
	
    Private Sub mnuPruefKoffer_Click()
        VCModul.frmKofferConfig.Show()
    End Sub

    Public Sub mnuEditNormale_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuEditNormale.Click
        ' The device selection for editing reference standards opens only when CheckPassword
        ' returns True.
        If CheckPassword() Then VCModul.frmDeviceSelect.Show()
    End Sub
	
	Public Sub mnuAdjustmentsVC_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuAdjustmentsVC.Click
		
		Dim frmSettings As New frmSettings
		
		' Queue first, then send, then show: the settings form is displayed only when the transfer
		' reported success through VCCommOK.
		frmSettings.CreateJobList("R")
		MySendForm.ShowDialog()
		If VCCommOK Then frmSettings.Show()
		
		
	End Sub
	
	Public Sub mnuVCFunctionsLatestValues_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuVCFunctionsLatestValues.Click
		
		Dim frmMeasRead As New frmLatestValues
		
		frmMeasRead.CreateJobList("")
		MySendForm.ShowDialog()
		If VCCommOK Then
			VCModul.frmLatestValues.Show()
		End If
		
	End Sub
	
	Public Sub mnuVCFunctionsDateTime_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuVCFunctionsDateTime.Click
		
		Dim frmDateTime As New frmDateTime
		
		' Same queue, send and show sequence as the settings menu, with "R" passed to
		' CreateJobList.
		frmDateTime.CreateJobList("R")
		MySendForm.ShowDialog()
		If VCCommOK Then frmDateTime.Show()
		
	End Sub
	
	Public Sub mnuVCFunctionsBatteryStatus_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuVCFunctionsBatteryStatus.Click
		
		Dim frmBattery As New frmBattery
		
		frmBattery.CreateJobList("R")
		MySendForm.ShowDialog()
		If VCCommOK Then frmBattery.Show()
		
		
	End Sub
	
	Public Sub mnuVCFunctionsMWS_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuVCFunctionsMWS.Click
		
		Dim frmMWSSave As New frmMWS
		
		frmMWSSave.CreateJobList("")
		' The global ExpertCommand is assigned between queueing and sending, so it is already set
		' while the send dialog runs.
		ExpertCommand = "111"
		MySendForm.ShowDialog()
		If VCCommOK Then frmMWSSave.Show()
			
	End Sub
	
	Public Sub mnuVCFunctionsKCorrecter_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuVCFunctionsKCorrecter.Click
		
		Dim frmKCorrecter As New frmKCorrecter
		
		frmKCorrecter.CreateJobList("R")
		MySendForm.ShowDialog()
		If VCCommOK Then frmKCorrecter.Show()
		
	End Sub
	
	Public Sub mnuVCFunctionsImpulsionValues_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuVCFunctionsImpulsionValues.Click
		
		Dim frmKanaeleVC As New frmChannelSettings
		
		' This form's CreateJobList takes a Boolean instead of the string used by most other
		' forms.
		frmKanaeleVC.CreateJobList(False)
		MySendForm.ShowDialog()
		If VCCommOK Then frmKanaeleVC.Show()
		
	End Sub
	
	Public Sub mnuIdent_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuIdent.Click
		
		Dim frmIdent As New frmIdent
		
		frmIdent.Show()
		
	End Sub

    Public Sub mnuMeld_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuMeld.Click

        ' Both result forms are built up front; after the transfer only one of them is shown,
        ' chosen by the device type.
        Dim frmLogs As New frmLogs
        Dim frmMeldList As New frmMeldList

        'Telegrammdaten lesen
        gaJobList = Nothing
        gVCPCState.lngNumberOfJobCommands = CUShort(0)

        ' Queues a POWERUP request and a FIRMWARE read of IDDATA, both with "R"; VCPowerDown is
        ' called after them and before the dialog opens.
        Call AddCommand(CStr("POWERUP"), CStr("R"), CStr("POWERUP"))
        Call AddCommand(CStr("FIRMWARE"), CStr("R"), CStr("IDDATA"))

        Call VCPowerDown()

        MySendForm.ShowDialog()

        If VCCommOK Then
            ' A VCType of -1 opens the message list; any other value opens the log book form.
            If gVCPCState.VCType = -1 Then
                frmMeldList.Show()
            Else
                frmLogs.Show()
            End If

        End If

    End Sub
	
	Public Sub mnuInterfaces_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuInterfaces.Click
		
		Dim frmInterfaces As New frmInterfaces
		
		frmInterfaces.CreateJobList("R")
        MySendForm.ShowDialog()
		If VCCommOK Then frmInterfaces.Show()
		
	End Sub
	
	Public Sub mnuDashboard_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuDashboard.Click
		
		Dim frmAktuell As New frmAktuell
		
		frmAktuell.Show()

    End Sub

	Public Sub mnuPasswordLogin_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuPasswordLogin.Click
		
		Dim frm As New frmPasswordLogin
		
		frm.CreateJobList()
		' The send dialog is reached through basMain.MymdiVC instead of Me, unlike the other
		' handlers.
		basMain.MymdiVC.MySendForm.ShowDialog()
		If VCCommOK Then frm.Show()
	End Sub
	
	Public Sub mnuPasswordChange_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuPasswordChange.Click
		VCModul.frmPasswordChange.Show()
	End Sub
	
	Public Sub mnuTestBetrieb_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuTestBetrieb.Click
		
		Dim SerTest As New frmSerTest
		
		' One test form class serves all three test menus; TestType selects operation test or
		' serial test, and Append decides whether a serial test is extended or started anew.
		SerTest.TestType = "gcBetrTest"
		SerTest.Show()
		
	End Sub
	
	Public Sub mnuTestAppendSerial_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuTestAppendSerial.Click
		
		Dim SerTest As New frmSerTest
		
		SerTest.Append = True
		SerTest.TestType = "gcSerTest"
		SerTest.Show()
		
	End Sub
	
	Public Sub mnuTestNewSerial_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuTestNewSerial.Click
		
		Dim SerTest As New frmSerTest
		
		SerTest.TestType = "gcSerTest"
		SerTest.Append = False
		SerTest.Show()
		
	End Sub
	
	Public Sub mnuTestPrepareMWS_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuTestPrepareMWS.Click
		VCModul.frmMWSStart.Show()
	End Sub

    Public Sub mnuTestMWSEnd_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuTestMWSEnd.Click
		' The default instance of the end form is shared by both end menus; WZ is set before Show
		' so that instance runs in the requested mode.
		VCModul.frmMWSEnd.WZ = False
		VCModul.frmMWSEnd.Show()
	End Sub

    Public Sub mnuTestMWSEndWZ_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuTestMWSEndWZ.Click
		VCModul.frmMWSEnd.WZ = True
		VCModul.frmMWSEnd.Show()
	End Sub
	
	Public Sub mnuClockFast_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuClockFast.Click
		
		Dim frmClockFast As New frmClockFast
		
		frmClockFast.CreateJobList("R")
		MySendForm.ShowDialog()
		If VCCommOK Then frmClockFast.Show()
		
	End Sub
	
	Public Sub mnuTestVCJustage_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuTestVCJustage.Click
		
		Dim frmJustage As New frmJustage
		
        ' The IEC port object is used through its _CBaseKomm base type; ReadKennung fills Kennung,
        ' which then chooses how the adjustment form is initialised.
        Dim pPortObj As _CBaseKomm
        Dim IECPort As New CIECKomm
        pPortObj = IECPort

        pPortObj.ReadKennung()

        frmJustage.Kennung = pPortObj.Kennung

        ' An empty identifier or one of "VC2", "VC3" or "VCC" selects the VC initialisation; any
        ' other identifier is treated as an IEC device.
        If pPortObj.Kennung = "" Or pPortObj.Kennung = "VC2" Or pPortObj.Kennung = "VC3" Or pPortObj.Kennung = "VCC" Then
            frmJustage.InitVC()
        Else
            frmJustage.InitIECDevice()
        End If

        ' Auswahl des Dokuments
        Dim frmDocSel As New frmDocSelect
        ' The factory number comes from the adjustment form's text box, so it is only filled after
        ' InitVC or InitIECDevice has run.
        frmDocSel.FactoryNumber = frmJustage.FactoryNumber.Text
        frmDocSel.ShowDialog()

        ' Anzeige des Formulars
        If frmDocSel.key > "" Then
            frmJustage.key = frmDocSel.key
            frmJustage.Show()
        End If


    End Sub
	
	Public Sub mnuTestRAMTest_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuTestRAMTest.Click
		' RAM test, parameter-memory test and warm start share the default instance of frmRAMTest;
		' heading and sFunction must be set before Show, because the last menu used decides what
		' that instance runs.
		frmRAMTest.sHeading = FLanguageUtils.GetItem(2620, "RAM-Test", "")
		frmRAMTest.sFunction = "RAMTEST"
		frmRAMTest.Show()
	End Sub
	
	Public Sub mnuTestEEPROMTest_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuTestEEPROMTest.Click
        frmRAMTest.sHeading = FLanguageUtils.GetItem(2571, "EEPROM-Test", "")
        frmRAMTest.sFunction = "EEPROMTEST"
		frmRAMTest.Show()
	End Sub
	
	Public Sub mnuCounterReplace_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuCounterReplace.Click
        Dim frmCounterReplace As New frmCounterReplace
        frmCounterReplace.Show()
	End Sub
	
	Public Sub mnuTestWarmstart_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuTestWarmstart.Click
        frmRAMTest.sHeading = FLanguageUtils.GetItem(2572, "Warm-Start", "")
        frmRAMTest.sFunction = "SOFTBOOT"
		frmRAMTest.Show()
	End Sub
	
	Public Sub mnuTestImpulsionOutput_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuTestImpulsionOutput.Click
		VCModul.frmImpulsionOutput.Show()
	End Sub

    Public Sub mnuHonTel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuHonTel.Click
        ' A window is created on first use; an existing one is replaced only when its port is
        ' closed, so a window with an open port keeps running and is brought up again.
        If IsNothing(HonTelfrm) Then
            HonTelfrm = New frmHonTel
        Else
            If HonTelfrm.FComm1.PortIsOpen = False Then
                HonTelfrm = Nothing
                HonTelfrm = New frmHonTel
            End If
        End If
        HonTelfrm.Show()
        ' If the window is not visible after Show, the reference is dropped so that the next click
        ' builds a new instance.
        If HonTelfrm.Visible = False Then HonTelfrm = Nothing
    End Sub

    Public Sub mnuEncTel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuEncTel.Click
        ' Same reuse rule as the calorific telegram window: keep the window while its port is
        ' open, replace it otherwise.
        If IsNothing(EncTelfrm) Then
            EncTelfrm = New frmEncTel
        Else
            If EncTelfrm.FComm1.PortIsOpen = False Then
                EncTelfrm = Nothing
                EncTelfrm = New frmEncTel
            End If
        End If
        EncTelfrm.Show()
        If EncTelfrm.Visible = False Then EncTelfrm = Nothing
    End Sub

    Private Sub mnuLoadPMD_Click(sender As Object, e As EventArgs) Handles mnuLoadPMD.Click
        Dim frmLoadPMD As New frmLoadPMD
        Dim pPortObj As _CBaseKomm
        Dim IECPort As New CIECKomm
        pPortObj = IECPort

        pPortObj.ReadKennung()


        ' The reverse of the adjustment check: for an empty identifier or a VC identifier, loading
        ' sensor parameters is refused with a message, and only IEC devices get the load form.
        If pPortObj.Kennung = "" Or pPortObj.Kennung = "VC2" Or pPortObj.Kennung = "VC3" Or pPortObj.Kennung = "VCC" Then
            MsgBox(FLanguageUtils.GetItem("FuncImpossible", "Diese Funktion ist mit dem angeschlossenen Gerät nicht möglich!", ""))
        Else
            frmLoadPMD.InitIECDevice()
            frmLoadPMD.Show()
        End If
    End Sub

    Public Sub mnuInternet_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuInternet.Click
        ' The Internet menu builds a new control window with IPMode True each time, while the
        ' modem menu below reuses the default instance with IPMode False.
        Dim frm = New frmModemControl
        frm.IPMode = True
        frm.Show()
    End Sub

    Public Sub mnuModem_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuModem.Click
        frmModemControl.IPMode = False
        frmModemControl.Show()
    End Sub

    Public Sub mnuDeutsch_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuDeutsch.Click
		' Language codes passed to ChangeLng follow the menu items: 1 for the German, 2 for the
		' French and 3 for the English entry.
		Call ChangeLng(1)
    End Sub
	
	Public Sub mnuFranz_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuFranz.Click
		Call ChangeLng(2)
	End Sub
	
	Public Sub mnuEnglisch_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuEnglisch.Click
		Call ChangeLng(3)
	End Sub
	
	Public Sub mnuHelpHelp_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuHelpHelp.Click
		
		Call MyHelpProvider.ShowVCHelp(Me, "")
		
	End Sub
	
	Public Sub mnubatch_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuBatch.Click
        frmBatch.Show()
    End Sub

    Public Sub mnubatchdef_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnubatchdef.Click
		VCModul.frmBatchDef.Show()
	End Sub

    Public Sub mnuMultiBatch_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuMultiBatch.Click
        Dim mbatch As frmMultiBatch
        mbatch = New frmMultiBatch
        mbatch.Show()
    End Sub

    Public Sub mnuHallo_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuHallo.Click
        Dim frmHelloVC As New frmHelloVC

        'Zuerst Verbindung aufbauen, wenn nicht erfolgreich, gleich abbrechen
        ' COMMUNICATION CODEArg ===========================================
        Dim IsSuccess As Boolean
        ' Connecting is only tried when at least one COM port is known; with none, IsSuccess stays
        ' False and the greeting dialog never opens.
        If ComSettings.NrOfComPorts > 0 Then
            ' The baud list is indexed from 1, hence the +1: iIndexBaudrate 0 picks sBaudrate(1).
            ' Connect is called through basMain's MymdiVC reference.
            IsSuccess = _
                MymdiVC.Connect(ComSettings.sBaudrate(gVCPCState.iIndexBaudrate + 1), "N,8,1")
        Else
            IsSuccess = False
        End If
        ' ENDE COMMUNICATION CODEArg ======================================

        If IsSuccess Then frmHelloVC.ShowDialog()

    End Sub
	
    Public Sub mnuPCInterfaces_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuPCInterfaces.Click
        Dim fPCInterfaces As New frmPCInterfaces
        fPCInterfaces.Show()
    End Sub

    Public Sub mnuHelpInfoVCPC_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuHelpInfoVCPC.Click
		VCModul.frmAbout.Show()
	End Sub
	
	Public Sub mnuExpert_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuExpert.Click
		VCModul.frmExpert.Show()
	End Sub

    Private Sub mnuValidierung_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuValidierung.Click
        Dim frm As New frmTRG9_Vali
        frm.Show()
    End Sub

    ''' <summary>
    ''' All ten status bar panels share this handler; the device selection dialog opens first for
    ''' every panel, and only panels whose Tag contains "BWTel" or "EncTel" then open a telegram
    ''' window.
    ''' </summary>
    Private Sub StatusBar1_PanelClick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _StatusBar1_Panel1.Click, _StatusBar1_Panel2.Click, _StatusBar1_Panel3.Click, _StatusBar1_Panel4.Click, _StatusBar1_Panel5.Click, _StatusBar1_Panel6.Click, _StatusBar1_Panel7.Click, _StatusBar1_Panel8.Click, _StatusBar1_Panel9.Click, _StatusBar1_Panel10.Click

        Dim Dev As New frmDevSelect
        Dev.ShowDialog()

        Dim sDevice As String
        Dim xp As System.Windows.Forms.ToolStripStatusLabel

        sDevice = Dev.selectedDevice

        ' With Option Strict Off the sender is converted to a status label at run time; InStr
        ' returns 0 when the Tag lacks the text.
        xp = eventSender

        If InStr(xp.Tag, "BWTel") > 0 Then
            ' The default form instances are shown here, not the HonTelfrm and EncTelfrm fields
            ' used by the menus.
            frmHonTel.Show()
        ElseIf InStr(xp.Tag, "EncTel") > 0 Then
            frmEncTel.Show()
        End If

    End Sub

    Private Sub TestVCNormal_Click()
		
		Call VCModul.frmVCxNormal.ShowDialog()
		
	End Sub
	
	Private Sub Timer1_Tick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Timer1.Tick
		
		Dim SekCount As Short
		Dim i As Short
		
		' Rnd is called once per second of the current minute, so the random sequence is advanced
		' by 0 to 59 steps: at second 42 it is advanced by 42 calls, at second 0 by none.
		SekCount = Second(Now())
		For i = 1 To SekCount
			Call Rnd()
		Next 
		
	End Sub

    ''' <summary>
    ''' Attached to the serial port's DataReceived event by FCOMVC; SerialPort raises that event on
    ''' a worker thread, so the registered handler is invoked off the UI thread.
    ''' </summary>
    Private Sub gCOMVC_OnComm(ByVal eventSender As Object, ByVal eventArgs As EventArgs)

        ' While the port carries the Tag "ModemIni" incoming data is left in the port; otherwise
        ' pending data is read and passed as one string to the handler registered in basVCTCP, if
        ' any.
        If FCOMVC.Tag <> "ModemIni" Then
            If basVCTCP._HandleMethod IsNot Nothing AndAlso FCOMVC.DataCount > 0 Then
                Dim s As String
                s = FCOMVC.ReadData()
                basVCTCP._HandleMethod.Invoke(s)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Prepares the link for the current communication type and returns whether it is usable;
    ''' sProtokoll holds parity, data bits and stop bits such as "N,8,1".
    ''' </summary>
    Public Function Connect(Optional ByVal sBaudrate As String = "", Optional ByRef sProtokoll As String = "N,8,1") As Boolean

        Dim i As Short
        Dim AccessIsOK As Boolean
        Dim DeviceID As String = ""

        ' For TCP nothing is opened: only the parity flag is stored, True exactly when sProtokoll
        ' is "E,7,1", and the result is always True.
        If gVCPCState.sCommunication = "TCP" Then

            basVCTCP.bParity = (sProtokoll = "E,7,1")

            Return True

        ElseIf gVCPCState.sCommunication = "Modem" Then

            ' For a modem the framing is applied but the previous baud rate is restored
            ' afterwards, so only parity, data and stop bits change; the port is not opened here.
            Dim lTempBaud As Integer = FCOMVC.FBaudRate

            FCOMVC.SetSettings(sBaudrate & "," & sProtokoll)

            FCOMVC.FBaudRate = lTempBaud

            Return True

        Else

            ' For a direct connection the settings are applied before opening, so they are in
            ' effect when OpenPort runs.
            FCOMVC.SetSettings(sBaudrate & "," & sProtokoll)

            ' Without an interface list there is no port to open: the user is told and False is
            ' returned.
            If IsNothing(ComSettings.sInterface) Then

                Connect = False
                MsgBox(FLanguageUtils.GetItem("NOCOM", "Kein COM-Port verfügbar", ""))

            Else

                Try

                    DeviceID = ComSettings.sInterface(gVCPCState.iIndexInterface)

                    ' The port number is everything after the first three characters of the device
                    ' name: "COM3" gives 3 and "COM12" gives 12.
                    FCOMVC.OpenPort(CShort(Mid(DeviceID, 4, Len(DeviceID) - 3)))

                    If ComSettings.bBluetooth = True Then
                        ' Searches the 1-based baud list for the requested rate; the loop ends
                        ' with i on the matching index.
                        i = 0
                        AccessIsOK = False
                        Do While i <= UBound(ComSettings.sBaudrate) And AccessIsOK = False
                            i = i + 1
                            AccessIsOK = ComSettings.sBaudrate(i) = sBaudrate
                        Loop
                        ' The Bluetooth init string for that rate is sent with characters 8 and 9
                        ' replaced: "8N" when the protocol contains an 8, otherwise "7E";
                        ' characters 1 to 7 and from 10 on are kept.
                        If InStr(sProtokoll, "8") > 0 Then
                            FCOMVC.WriteData(Mid(ComSettings.sBlueIni(i), 1, 7) & "8N" & Mid(ComSettings.sBlueIni(i), 10))
                        Else
                            FCOMVC.WriteData(Mid(ComSettings.sBlueIni(i), 1, 7) & "7E" & Mid(ComSettings.sBlueIni(i), 10))
                        End If

                    End If

                    ' The result is the port's open state, so a port that silently failed to open
                    ' gives False.
                    Connect = FCOMVC.PortIsOpen

                Catch ex As Exception

                    ' Any exception while opening or writing is shown to the user and turns into a
                    ' False result.
                    MsgBox(ex.Message)
                    Connect = False

                End Try

            End If

        End If

    End Function

    ''' <summary>
    ''' Closes the direct serial link; returns True when the close step ran without error, and False
    ''' when an exception was reported.
    ''' </summary>
    Public Function ClosePort() As Boolean

        Try

            ' For non-modem links the port is only closed if open, so calling this twice is
            ' harmless.
            If gVCPCState.sCommunication <> "Modem" Then
                If FCOMVC.PortIsOpen Then FCOMVC.ClosePort()

                ClosePort = True

            Else
                ' In modem mode the port stays open: messages are processed, the thread sleeps for
                ' one second and pending data is read and discarded. No return value is set in
                ' this branch, so the function returns False.
                System.Windows.Forms.Application.DoEvents()
                Kernel32.Sleep(1000)
                System.Windows.Forms.Application.DoEvents()
                Dim sInfo As String = FCOMVC.ReadData()

            End If

        Catch ex As Exception

            MsgBox(ex.Message)
            ClosePort = False

        End Try

    End Function


    ''' <summary>
    ''' Lazily creates the serial port with 9600 baud, no parity, one stop bit, 8 data bits on COM1;
    ''' Connect later overrides these settings.
    ''' </summary>
    Public Property FCOMVC() As MySerialCom
        Get
            If _gCOMVC Is Nothing Then
                _gCOMVC = New MySerialCom(9600, IO.Ports.Parity.None, IO.Ports.StopBits.One, 8, "COM1")
                _gCOMVC.RtsEnable = True
                _gCOMVC.FSerialCOM.ParityReplace = 63
                ' The receive handler is attached only when the getter creates the port; an object
                ' assigned through the setter gets no handler from here.
                AddHandler _gCOMVC.FSerialCOM.DataReceived, AddressOf Me.gCOMVC_OnComm
            End If
            Return _gCOMVC
        End Get
        Set(value As MySerialCom)
            ' Assigning Nothing makes the next read build a new default port with the handler
            ' attached.
            _gCOMVC = value
        End Set
    End Property

    ''' <summary>
    ''' Sets up the main window: double buffering, hidden master-data item, gradient background, a
    ''' hidden report trigger and the translated texts.
    ''' </summary>
    Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)

        Dim IniFile As String = GetVCIniFile()

        Dim sVisible As String = ReadPrivateProfileString(IniFile, "MenuItems", "mnuRemote", "false", False)

        ' The master-data menu is hidden regardless of configuration; ShowStammdaten can only be
        ' reached where it is shown again.
        miStammdaten.Visible = False

        ' The MDI client area is the control that paints the background behind child windows; only
        ' the first one found gets the gradient handler.
        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is MdiClient Then
                AddHandler ctl.Paint, AddressOf MyHelper.PaintGradient
                Exit For
            End If
        Next

        ' Double-clicking the main menu bar runs CreatePDFReport.
        AddHandler MainMenu1.DoubleClick, AddressOf CreatePDFReport

        UpdateLanguage()

    End Sub

    ''' <summary>
    ''' Sets every menu and status text through FLanguageUtils.GetItem, passing a text id or key
    ''' plus the German default; an "&amp;" marks the access key, and where it sits inside the
    ''' default text the translation decides the key letter.
    ''' </summary>
    Public Sub UpdateLanguage()
        mnuFile.Text = "&" & FLanguageUtils.GetItem(2583, "Datei", "")
        mnuFileManager.Text = "&Manager"
        mnuFileExport.Text = "&" & FLanguageUtils.GetItem(2585, "Export", "")
        mnuFileImport.Text = "&" & FLanguageUtils.GetItem(2586, "Import", "")
        mnutesttcp.Text = "Test TCP"
        mnuFileEnd.Text = FLanguageUtils.GetItem(2587, "&Beenden", "")

        miStammdaten.Text = FLanguageUtils.GetItem(9100, "Stammdaten", "")

        mnuSaveData.Text = FLanguageUtils.GetItem(2588, "Daten&sicherung", "")
        mnuDataSourceReadDataVC.Text = "&" & FLanguageUtils.GetItem(2589, "VC-Daten lesen", "")
        mnuDataSourceWriteDataVC.Text = FLanguageUtils.GetItem(2590, "VC-Daten ü&bertragen", "")
        mnuSensorExport.Text = "&" & FLanguageUtils.GetItem(4645, "P-Sensordaten exportieren", "")
        mnuBenutzer.Text = "&" & FLanguageUtils.GetItem(4647, "Benutzer/Messort", "")
        mnuReadMWS.Text = "&" & FLanguageUtils.GetItem(2591, "MWS-Daten lesen", "")
        mnuDataClone.Text = "&" & FLanguageUtils.GetItem(7886, "Klonen", "")
        mnuAdjustments.Text = FLanguageUtils.GetItem(7687, "&Einstellungen", "")
        mnuAdjustmentsTransfer.Text = FLanguageUtils.GetItem(7400, "&PC-Schnittstelle", "")
        mnuModemSettings.Text = "&Modem"
        Directories.Text = FLanguageUtils.GetItem(2595, "&Verzeichnisse", "")
        mnuSetEichung.Text = "&" & FLanguageUtils.GetItem(3172, "Prüfstelle", "")
        mnuPrfPasswort.Text = FLanguageUtils.GetItem(4003, "Prüfstellen-Pass&wort", "")
        mnuNormale.Text = "&" & FLanguageUtils.GetItem(4130, "Normale Zuordnen", "")
        mnuEditNormale.Text = FLanguageUtils.GetItem(4131, "N&ormale bearbeiten", "")
        mnuVCFunctions.Text = FLanguageUtils.GetItem(2596, "&VC-Funktionen", "")
        mnuAdjustmentsVC.Text = "&" & FLanguageUtils.GetItem(2396, "VC-Einstellungen", "")
        mnuVCFunctionsLatestValues.Text = "&" & FLanguageUtils.GetItem(1506, "Aktuelle Werte", "")
        mnuVCFunctionsDateTime.Text = FLanguageUtils.GetItem(2599, "&Datum / Uhrzeit", "")
        mnuVCFunctionsBatteryStatus.Text = "&" & FLanguageUtils.GetItem(4676, "Stromversorgung", "")
        mnuVCFunctionsMWS.Text = "&" & FLanguageUtils.GetItem(1147, "Messwertspeicher MWS", "")
        mnuVCFunctionsKCorrecter.Text = "&" & FLanguageUtils.GetItem(1438, "K-Korrektur", "")
        mnuVCFunctionsImpulsionValues.Text = FLanguageUtils.GetItem(6341, "&Ein-/Ausgänge", "")
        mnuIdent.Text = "&" & FLanguageUtils.GetItem(6174, "Identitäts-Parameter", "")
        mnuMeld.Text = FLanguageUtils.GetItem(6343, "Meldungen/&Logbücher/ZST", "")
        mnuInterfaces.Text = FLanguageUtils.GetItem(7401, "Schni&ttstellen", "")
        mnuDashboard.Text = FLanguageUtils.GetItem(7402, "&Übersicht", "")
        ' mnuDashboard is assigned twice; this second value, with its own text id, is the one that
        ' stays.
        mnuDashboard.Text = "&" & FLanguageUtils.GetItem(8041, "Übersicht", "")
        mnuPassword.Text = FLanguageUtils.GetItem(2605, "Pass&wörter", "")
        mnuPasswordLogin.Text = FLanguageUtils.GetItem(2606, "Passwort &eingeben", "")
        mnuPasswordChange.Text = FLanguageUtils.GetItem(2607, "Passwort &ändern", "")
        mnuCloseLegmet.Text = FLanguageUtils.GetItem(7689, "Eichebene &schließen", "")
        mnutest.Text = FLanguageUtils.GetItem(2608, "&Prüfung", "")
        mnuTestBetrieb.Text = FLanguageUtils.GetItem(2609, "&Betriebsprüfung", "")
        mnuTestAppendSerial.Text = FLanguageUtils.GetItem(2610, "&Serienprüfung ergänzen", "")
        mnuTestNewSerial.Text = FLanguageUtils.GetItem(2611, "&Neue Serienprüfung", "")
        mnuTestPrepareMWS.Text = FLanguageUtils.GetItem(2613, "&MWS-Prüfung vorbereiten", "")
        mnuTestMWSEnd.Text = FLanguageUtils.GetItem(2615, "MWS be&enden", "")
        mnuTestMWSEndWZ.Text = FLanguageUtils.GetItem(2617, "MWS beenden W&Z", "")
        mnuClockFast.Text = "&" & FLanguageUtils.GetItem(7576, "Uhr-Schnelllauf", "")
        mnuTestVCJustage.Text = "&" & FLanguageUtils.GetItem(1401, "Justage", "")
        mnuTestRAMTest.Text = "&" & FLanguageUtils.GetItem(2620, "RAM-Test", "")
        mnuTestEEPROMTest.Text = "&" & FLanguageUtils.GetItem(7707, "Test Parameter-Speicher", "")
        mnuCounterReplace.Text = "&" & FLanguageUtils.GetItem(7708, "Zählertausch", "")
        mnuTestWarmstart.Text = "&" & FLanguageUtils.GetItem(2572, "Warmstart", "")
        mnuTestImpulsionOutput.Text = "&" & FLanguageUtils.GetItem(2624, "Impulse ausgeben", "")
        mnuEncTel.Text = "&" & FLanguageUtils.GetItem(8385, "Encoder-Telegramm", "")
        mnuHonTel.Text = FLanguageUtils.GetItem(7969, "Brennwert-/&GBH-Telegramm", "")
        mnuLoadPMD.Text = FLanguageUtils.GetItem("loadPMD", "Sensor-Parameter laden", "")

        mnuRemote.Text = "&" & FLanguageUtils.GetItem(8452, "Fern-Übertragung", "")
        mnuInternet.Text = "&Internet"
        mnuModem.Text = "&Modem"

        mnuSprache.Text = FLanguageUtils.GetItem(4004, "Sp&rache", "")
        mnuDeutsch.Text = FLanguageUtils.GetItem(4005, "&Deutsch", "")
        mnuFranz.Text = FLanguageUtils.GetItem(4006, "&Französisch", "")
        mnuEnglisch.Text = FLanguageUtils.GetItem(4007, "&Englisch", "")
        mnuHelp.Text = "&" & FLanguageUtils.GetItem(1296, "Hilfe", "")
        mnuHelpHelp.Text = "&" & FLanguageUtils.GetItem(1296, "Hilfe", "")
        mnuExpert.Text = "&" & FLanguageUtils.GetItem(1326, "Experten-Modus", "")
        mnubatchdef.Text = FLanguageUtils.GetItem(5717, "Batch &erstellen", "")
        mnuBatch.Text = FLanguageUtils.GetItem(5718, "&Batch starten", "")
        mnuMultiBatch.Text = "&Multi-Batch"
        mnuHallo.Text = "&" & FLanguageUtils.GetItem(6345, "Hallo VC", "")
        mnuPCInterfaces.Text = "&" & FLanguageUtils.GetItem(1879, "Schnittstellen", "")
        mnuHelpInfoVCPC.Text = "&" & FLanguageUtils.GetItem(2628, "Über VCModul", "")

        tsmiCommLog.Text = FLanguageUtils.GetItem("Communication", "Kommunikation", "")

        ' The data-source panel joins two translated parts: a label and the name of the direct VC
        ' interface.
        _StatusBar1_Panel1.Text = FLanguageUtils.GetItem(1846, "Datenquelle: ", "") & FLanguageUtils.GetItem("gcCommDirect", "VC-Schnittstelle", "")
        _StatusBar1_Panel2.Text = FLanguageUtils.GetItem(2577, "Berechtigungen:", "")
        _StatusBar1_Panel3.Text = FLanguageUtils.GetItem(2578, "ES", "")
        _StatusBar1_Panel4.Text = "MIROZO"
        _StatusBar1_Panel5.Text = FLanguageUtils.GetItem(2580, "LI", "")
        _StatusBar1_Panel6.Text = "KU"
        _StatusBar1_Panel7.Text = FLanguageUtils.GetItem(8137, "Status", "") & " " & FLanguageUtils.GetItem(6551, "eLog", "")
        _StatusBar1_Panel8.Text = FLanguageUtils.GetItem(7965, "BW-Tel", "")
        _StatusBar1_Panel8.ToolTipText = FLanguageUtils.GetItem(7967, "Brennwerttelegramm", "")
        _StatusBar1_Panel9.Text = "EncTel"
        _StatusBar1_Panel9.ToolTipText = "S1-" & FLanguageUtils.GetItem(8385, "Encoder-Telegramm", "")
        _StatusBar1_Panel10.Text = FLanguageUtils.GetItem(2582, "Lizenz: ", "")


        ' Replaces the whole caption, including the version suffix added in mdiVC_Load.
        Me.Text = FLanguageUtils.GetItem(2575, "VCModul Hauptmenü", "")

    End Sub



    Private Sub tsmiCommLog_Click(sender As Object, e As EventArgs) Handles tsmiCommLog.Click

        ' The log window is built once; later clicks only bring it up again with ShowThis.
        If _frmCommLog Is Nothing Then
            _frmCommLog = New frmCommLog
            ' Trace callbacks for both the TCP client and the serial port are pointed at the log
            ' window, so all traffic is logged while it exists; reading FCOMVC here creates the
            ' port if it does not exist yet.
            _frmCommLog.CanHide(False)
            AddHandler _frmCommLog.FormClosing, AddressOf CommLogClosing
            FTCPClient.FCBTrace = AddressOf _frmCommLog.WriteTraceLog
            FCOMVC.FCBTrace = AddressOf _frmCommLog.WriteTraceLog
        End If

        _frmCommLog.ShowThis(Me, DataDir)

    End Sub
    ''' <summary>
    ''' Clears both trace callbacks before dropping the window reference, so neither link keeps
    ''' writing into a closing window.
    ''' </summary>
    Private Sub CommLogClosing(sender As Object, e As FormClosingEventArgs)
        FTCPClient.FCBTrace = Nothing
        FCOMVC.FCBTrace = Nothing
        _frmCommLog = Nothing
    End Sub

    Private Sub mnuXmlParaImport_Click(sender As Object, e As EventArgs) Handles mnuXmlParaImport.Click
        Dim objImport As New XMLImportUtils
        ' The import object runs its whole import in RunXMLImport and is released right after.
        objImport.RunXMLImport()
        objImport = Nothing
    End Sub

    ''' <summary>
    ''' Triggered by a double-click on the main menu. The base folder is the parent of DataDir;
    ''' iTest picks a template file and a layout name, and bPreview chooses between the preview call
    ''' and writing the report into sReportpath.
    ''' </summary>
    Private Sub CreatePDFReport(ByVal sender As Object, ByVal e As EventArgs)

        Dim oIECKom As New CIECKomm
        Dim oBase As _CBaseKomm = oIECKom
        ' CommonAppData\MIROZO, der Ordner über dem Datenordner
        Dim sMirozo As String = IO.Path.GetDirectoryName(DataDir)
        Dim sReportpath As String = sMirozo & "\PDF-Ausdrucke\Export_Protokolle"
        Dim sVorlage As String = ""
        Dim sVorlageV3 As String = ""
        Dim sImportFile As String = ""
        sImportFile = sMirozo & "\PDF-Ausdrucke\MWSEich_Protokolle\XML\210444_KMU-C_20221117_Eich.xml"


        Dim iTest As Integer = 1


        ' Only case 2 changes the input file, to a parameter file; cases 1 and 3 keep the XML file
        ' set above.
        Select Case iTest
            Case 1
                sVorlage = sMirozo & "\Global\Vorlagen\Betriebsdatenblatt.xml"
                sVorlageV3 = "G989-KMU-MWS"
            Case 2
                sVorlage = sMirozo & "\Global\Vorlagen\Parameter.xml"
                sVorlageV3 = "G989-KMU_G954-TC2"
                sImportFile = sMirozo & "\PDF-Ausdrucke\MWSEich_Parameter\PAR\210444_KMU-C_20221117_Brennwertmengenumwerter.par"
            Case 3
                sVorlage = sMirozo & "\Global\Vorlagen\Prüfprotokoll.xml"
                sVorlageV3 = "G989-KMU"
        End Select

        Dim bPreview As Boolean = True

        ' The preview call gets no output path; only CreatePDFReport uses sReportpath.
        If bPreview Then
            htmlExport.CreatePDFReport_Preview(sVorlage, sVorlageV3, sImportFile, "")
        Else
            htmlExport.CreatePDFReport(sReportpath, sVorlage, sVorlageV3, sImportFile, "", True)
        End If
    End Sub

    Private Sub mnuAdjustments_Click(sender As Object, e As EventArgs) Handles mnuAdjustments.Click

    End Sub

    Private Sub ValiToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

End Class
