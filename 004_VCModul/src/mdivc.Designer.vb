<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mdivc
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		'Add any initialization after the InitializeComponent() call
		
		InitControls()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mdivc))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileManager = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubline1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuXmlParaImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnutesttcp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.miStammdaten = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataSourceReadDataVC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataSourceWriteDataVC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSensorExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReadMWS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDataClone = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdjustments = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdjustmentsTransfer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModemSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.Directories = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBenutzer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetEichung = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrfPasswort = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNormale = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditNormale = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVCFunctions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdjustmentsVC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVCFunctionsLatestValues = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVCFunctionsDateTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVCFunctionsBatteryStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVCFunctionsMWS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVCFunctionsKCorrecter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVCFunctionsImpulsionValues = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIdent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMeld = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInterfaces = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDashboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPasswordLogin = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPasswordChange = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCloseLegmet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnutest = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTestBetrieb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTestAppendSerial = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTestNewSerial = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTestSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTestPrepareMWS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTestMWSEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTestMWSEndWZ = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClockFast = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTestSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTestVCJustage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTestRAMTest = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTestEEPROMTest = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCounterReplace = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTestWarmstart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTestImpulsionOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTestSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEncTel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHonTel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLoadPMD = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSprache = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeutsch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFranz = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEnglisch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRemote = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInternet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExpert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnubatchdef = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMultiBatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHallo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPCInterfaces = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubLine7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuValidierung = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiCommLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpInfoVCPC = New System.Windows.Forms.ToolStripMenuItem()
        Me.Picture3 = New System.Windows.Forms.PictureBox()
        Me.tmrCom = New System.Windows.Forms.Timer(Me.components)
        Me.Picture2 = New System.Windows.Forms.PictureBox()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.StatusBar1 = New System.Windows.Forms.StatusStrip()
        Me._StatusBar1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar1_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar1_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar1_Panel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar1_Panel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar1_Panel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar1_Panel7 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar1_Panel8 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar1_Panel9 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar1_Panel10 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MainMenu1.SuspendLayout()
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusBar1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.ImageScalingSize = New System.Drawing.Size(28, 28)
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.miStammdaten, Me.mnuSaveData, Me.mnuAdjustments, Me.mnuVCFunctions, Me.mnuPassword, Me.mnutest, Me.mnuSprache, Me.mnuRemote, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1474, 24)
        Me.MainMenu1.TabIndex = 5
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileManager, Me.mnuSubline1, Me.mnuFileExport, Me.mnuFileImport, Me.mnuXmlParaImport, Me.mnutesttcp, Me.ToolStripMenuItem1, Me.mnuFileEnd})
        Me.mnuFile.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(46, 20)
        Me.mnuFile.Tag = "1111"
        Me.mnuFile.Text = "&Datei"
        '
        'mnuFileManager
        '
        Me.mnuFileManager.Name = "mnuFileManager"
        Me.mnuFileManager.Size = New System.Drawing.Size(193, 22)
        Me.mnuFileManager.Tag = "1111"
        Me.mnuFileManager.Text = "&Manager"
        '
        'mnuSubline1
        '
        Me.mnuSubline1.Name = "mnuSubline1"
        Me.mnuSubline1.Size = New System.Drawing.Size(190, 6)
        Me.mnuSubline1.Tag = "1111"
        '
        'mnuFileExport
        '
        Me.mnuFileExport.Name = "mnuFileExport"
        Me.mnuFileExport.Size = New System.Drawing.Size(193, 22)
        Me.mnuFileExport.Tag = "1111"
        Me.mnuFileExport.Text = "&Export"
        '
        'mnuFileImport
        '
        Me.mnuFileImport.Name = "mnuFileImport"
        Me.mnuFileImport.Size = New System.Drawing.Size(193, 22)
        Me.mnuFileImport.Tag = "0111"
        Me.mnuFileImport.Text = "&Import"
        '
        'mnuXmlParaImport
        '
        Me.mnuXmlParaImport.Name = "mnuXmlParaImport"
        Me.mnuXmlParaImport.Size = New System.Drawing.Size(193, 22)
        Me.mnuXmlParaImport.Tag = "0001"
        Me.mnuXmlParaImport.Text = "&XML-Parameterimport"
        '
        'mnutesttcp
        '
        Me.mnutesttcp.Name = "mnutesttcp"
        Me.mnutesttcp.Size = New System.Drawing.Size(193, 22)
        Me.mnutesttcp.Text = "Test TCP"
        Me.mnutesttcp.Visible = False
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(190, 6)
        Me.ToolStripMenuItem1.Tag = "1111"
        '
        'mnuFileEnd
        '
        Me.mnuFileEnd.Name = "mnuFileEnd"
        Me.mnuFileEnd.Size = New System.Drawing.Size(193, 22)
        Me.mnuFileEnd.Tag = "1111"
        Me.mnuFileEnd.Text = "&Beenden"
        '
        'miStammdaten
        '
        Me.miStammdaten.Name = "miStammdaten"
        Me.miStammdaten.Size = New System.Drawing.Size(87, 20)
        Me.miStammdaten.Tag = "0001"
        Me.miStammdaten.Text = "Stammdaten"
        '
        'mnuSaveData
        '
        Me.mnuSaveData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDataSourceReadDataVC, Me.mnuDataSourceWriteDataVC, Me.mnuSensorExport, Me.mnuReadMWS, Me.mnuDataSeparator1, Me.mnuDataClone})
        Me.mnuSaveData.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuSaveData.Name = "mnuSaveData"
        Me.mnuSaveData.Size = New System.Drawing.Size(102, 20)
        Me.mnuSaveData.Tag = "1111"
        Me.mnuSaveData.Text = "Daten&sicherung"
        '
        'mnuDataSourceReadDataVC
        '
        Me.mnuDataSourceReadDataVC.Name = "mnuDataSourceReadDataVC"
        Me.mnuDataSourceReadDataVC.Size = New System.Drawing.Size(214, 22)
        Me.mnuDataSourceReadDataVC.Tag = "1111"
        Me.mnuDataSourceReadDataVC.Text = "&VC-Daten lesen"
        '
        'mnuDataSourceWriteDataVC
        '
        Me.mnuDataSourceWriteDataVC.Name = "mnuDataSourceWriteDataVC"
        Me.mnuDataSourceWriteDataVC.Size = New System.Drawing.Size(214, 22)
        Me.mnuDataSourceWriteDataVC.Tag = "0011"
        Me.mnuDataSourceWriteDataVC.Text = "VC-Daten ü&bertragen"
        '
        'mnuSensorExport
        '
        Me.mnuSensorExport.Name = "mnuSensorExport"
        Me.mnuSensorExport.Size = New System.Drawing.Size(214, 22)
        Me.mnuSensorExport.Tag = "0011"
        Me.mnuSensorExport.Text = "&P-Sensordaten exportieren"
        Me.mnuSensorExport.ToolTipText = """P-Sensordaten aus bestehender Auslesung exportieren"
        '
        'mnuReadMWS
        '
        Me.mnuReadMWS.Name = "mnuReadMWS"
        Me.mnuReadMWS.Size = New System.Drawing.Size(214, 22)
        Me.mnuReadMWS.Tag = "1111"
        Me.mnuReadMWS.Text = "&MWS-Daten lesen"
        '
        'mnuDataSeparator1
        '
        Me.mnuDataSeparator1.Name = "mnuDataSeparator1"
        Me.mnuDataSeparator1.Size = New System.Drawing.Size(211, 6)
        Me.mnuDataSeparator1.Tag = "0001"
        '
        'mnuDataClone
        '
        Me.mnuDataClone.Name = "mnuDataClone"
        Me.mnuDataClone.Size = New System.Drawing.Size(214, 22)
        Me.mnuDataClone.Tag = "0001"
        Me.mnuDataClone.Text = "&Klonen"
        '
        'mnuAdjustments
        '
        Me.mnuAdjustments.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAdjustmentsTransfer, Me.mnuModemSettings, Me.Directories, Me.mnuBenutzer, Me.mnuSetEichung, Me.mnuPrfPasswort, Me.mnuNormale, Me.mnuEditNormale})
        Me.mnuAdjustments.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuAdjustments.Name = "mnuAdjustments"
        Me.mnuAdjustments.Size = New System.Drawing.Size(90, 20)
        Me.mnuAdjustments.Tag = "1111"
        Me.mnuAdjustments.Text = "&Einstellungen"
        '
        'mnuAdjustmentsTransfer
        '
        Me.mnuAdjustmentsTransfer.Name = "mnuAdjustmentsTransfer"
        Me.mnuAdjustmentsTransfer.Size = New System.Drawing.Size(185, 22)
        Me.mnuAdjustmentsTransfer.Tag = "1111"
        Me.mnuAdjustmentsTransfer.Text = "&PC-Schnittstelle"
        '
        'mnuModemSettings
        '
        Me.mnuModemSettings.Name = "mnuModemSettings"
        Me.mnuModemSettings.Size = New System.Drawing.Size(185, 22)
        Me.mnuModemSettings.Tag = "0011"
        Me.mnuModemSettings.Text = "&Modem-Schnittstelle"
        '
        'Directories
        '
        Me.Directories.Name = "Directories"
        Me.Directories.Size = New System.Drawing.Size(185, 22)
        Me.Directories.Tag = "1111"
        Me.Directories.Text = "&Verzeichnisse"
        '
        'mnuBenutzer
        '
        Me.mnuBenutzer.Name = "mnuBenutzer"
        Me.mnuBenutzer.Size = New System.Drawing.Size(185, 22)
        Me.mnuBenutzer.Tag = "1111"
        Me.mnuBenutzer.Text = "&Benutzer/Messort"
        '
        'mnuSetEichung
        '
        Me.mnuSetEichung.Name = "mnuSetEichung"
        Me.mnuSetEichung.Size = New System.Drawing.Size(185, 22)
        Me.mnuSetEichung.Tag = "0001"
        Me.mnuSetEichung.Text = "Prüf&stelle"
        '
        'mnuPrfPasswort
        '
        Me.mnuPrfPasswort.Name = "mnuPrfPasswort"
        Me.mnuPrfPasswort.Size = New System.Drawing.Size(185, 22)
        Me.mnuPrfPasswort.Tag = "0001"
        Me.mnuPrfPasswort.Text = "Prüfstellen-Pass&wort"
        '
        'mnuNormale
        '
        Me.mnuNormale.Name = "mnuNormale"
        Me.mnuNormale.Size = New System.Drawing.Size(185, 22)
        Me.mnuNormale.Tag = "0001"
        Me.mnuNormale.Text = "&Normale Zuordnen"
        '
        'mnuEditNormale
        '
        Me.mnuEditNormale.Name = "mnuEditNormale"
        Me.mnuEditNormale.Size = New System.Drawing.Size(185, 22)
        Me.mnuEditNormale.Tag = "0001"
        Me.mnuEditNormale.Text = "N&ormale bearbeiten"
        '
        'mnuVCFunctions
        '
        Me.mnuVCFunctions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAdjustmentsVC, Me.mnuVCFunctionsLatestValues, Me.mnuVCFunctionsDateTime, Me.mnuVCFunctionsBatteryStatus, Me.mnuVCFunctionsMWS, Me.mnuVCFunctionsKCorrecter, Me.mnuVCFunctionsImpulsionValues, Me.mnuIdent, Me.mnuMeld, Me.mnuInterfaces, Me.mnuDashboard})
        Me.mnuVCFunctions.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuVCFunctions.Name = "mnuVCFunctions"
        Me.mnuVCFunctions.Size = New System.Drawing.Size(99, 20)
        Me.mnuVCFunctions.Tag = "1111"
        Me.mnuVCFunctions.Text = "&VC-Funktionen"
        '
        'mnuAdjustmentsVC
        '
        Me.mnuAdjustmentsVC.Name = "mnuAdjustmentsVC"
        Me.mnuAdjustmentsVC.Size = New System.Drawing.Size(221, 22)
        Me.mnuAdjustmentsVC.Tag = "1111"
        Me.mnuAdjustmentsVC.Text = "&VC-Einstellungen"
        '
        'mnuVCFunctionsLatestValues
        '
        Me.mnuVCFunctionsLatestValues.Name = "mnuVCFunctionsLatestValues"
        Me.mnuVCFunctionsLatestValues.Size = New System.Drawing.Size(221, 22)
        Me.mnuVCFunctionsLatestValues.Tag = "1111"
        Me.mnuVCFunctionsLatestValues.Text = "&Aktuelle Werte"
        '
        'mnuVCFunctionsDateTime
        '
        Me.mnuVCFunctionsDateTime.Name = "mnuVCFunctionsDateTime"
        Me.mnuVCFunctionsDateTime.Size = New System.Drawing.Size(221, 22)
        Me.mnuVCFunctionsDateTime.Tag = "1111"
        Me.mnuVCFunctionsDateTime.Text = "&Datum / Uhrzeit"
        '
        'mnuVCFunctionsBatteryStatus
        '
        Me.mnuVCFunctionsBatteryStatus.Name = "mnuVCFunctionsBatteryStatus"
        Me.mnuVCFunctionsBatteryStatus.Size = New System.Drawing.Size(221, 22)
        Me.mnuVCFunctionsBatteryStatus.Tag = "1111"
        Me.mnuVCFunctionsBatteryStatus.Text = "&Stromversorgung"
        '
        'mnuVCFunctionsMWS
        '
        Me.mnuVCFunctionsMWS.Name = "mnuVCFunctionsMWS"
        Me.mnuVCFunctionsMWS.Size = New System.Drawing.Size(221, 22)
        Me.mnuVCFunctionsMWS.Tag = "1111"
        Me.mnuVCFunctionsMWS.Text = "&Messwertspeicher MWS"
        '
        'mnuVCFunctionsKCorrecter
        '
        Me.mnuVCFunctionsKCorrecter.Name = "mnuVCFunctionsKCorrecter"
        Me.mnuVCFunctionsKCorrecter.Size = New System.Drawing.Size(221, 22)
        Me.mnuVCFunctionsKCorrecter.Tag = "1111"
        Me.mnuVCFunctionsKCorrecter.Text = "&K-Korrektur"
        '
        'mnuVCFunctionsImpulsionValues
        '
        Me.mnuVCFunctionsImpulsionValues.Name = "mnuVCFunctionsImpulsionValues"
        Me.mnuVCFunctionsImpulsionValues.Size = New System.Drawing.Size(221, 22)
        Me.mnuVCFunctionsImpulsionValues.Tag = "1111"
        Me.mnuVCFunctionsImpulsionValues.Text = "&Ein-/Ausgänge"
        '
        'mnuIdent
        '
        Me.mnuIdent.Name = "mnuIdent"
        Me.mnuIdent.Size = New System.Drawing.Size(221, 22)
        Me.mnuIdent.Tag = "1111"
        Me.mnuIdent.Text = "&Identitäts-Parameter"
        '
        'mnuMeld
        '
        Me.mnuMeld.Name = "mnuMeld"
        Me.mnuMeld.Size = New System.Drawing.Size(221, 22)
        Me.mnuMeld.Tag = "1111"
        Me.mnuMeld.Text = "Meldungen/&Logbücher/ZST"
        '
        'mnuInterfaces
        '
        Me.mnuInterfaces.Name = "mnuInterfaces"
        Me.mnuInterfaces.Size = New System.Drawing.Size(221, 22)
        Me.mnuInterfaces.Tag = "1111"
        Me.mnuInterfaces.Text = "Schni&ttstellen"
        '
        'mnuDashboard
        '
        Me.mnuDashboard.Name = "mnuDashboard"
        Me.mnuDashboard.Size = New System.Drawing.Size(221, 22)
        Me.mnuDashboard.Tag = "0011"
        Me.mnuDashboard.Text = "&Übersicht"
        '
        'mnuPassword
        '
        Me.mnuPassword.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPasswordLogin, Me.mnuPasswordChange, Me.mnuCloseLegmet})
        Me.mnuPassword.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuPassword.Name = "mnuPassword"
        Me.mnuPassword.Size = New System.Drawing.Size(76, 20)
        Me.mnuPassword.Tag = "1111"
        Me.mnuPassword.Text = "Pass&wörter"
        '
        'mnuPasswordLogin
        '
        Me.mnuPasswordLogin.Name = "mnuPasswordLogin"
        Me.mnuPasswordLogin.Size = New System.Drawing.Size(181, 22)
        Me.mnuPasswordLogin.Tag = "1111"
        Me.mnuPasswordLogin.Text = "Passwort &eingeben"
        '
        'mnuPasswordChange
        '
        Me.mnuPasswordChange.Name = "mnuPasswordChange"
        Me.mnuPasswordChange.Size = New System.Drawing.Size(181, 22)
        Me.mnuPasswordChange.Tag = "1111"
        Me.mnuPasswordChange.Text = "Passwort &ändern"
        '
        'mnuCloseLegmet
        '
        Me.mnuCloseLegmet.Name = "mnuCloseLegmet"
        Me.mnuCloseLegmet.Size = New System.Drawing.Size(181, 22)
        Me.mnuCloseLegmet.Tag = "1111Eich"
        Me.mnuCloseLegmet.Text = "Eichebene &schließen"
        '
        'mnutest
        '
        Me.mnutest.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTestBetrieb, Me.mnuTestAppendSerial, Me.mnuTestNewSerial, Me.mnuTestSeparator1, Me.mnuTestPrepareMWS, Me.mnuTestMWSEnd, Me.mnuTestMWSEndWZ, Me.mnuClockFast, Me.mnuTestSeparator2, Me.mnuTestVCJustage, Me.mnuTestRAMTest, Me.mnuTestEEPROMTest, Me.mnuCounterReplace, Me.mnuTestWarmstart, Me.mnuTestImpulsionOutput, Me.mnuTestSeparator3, Me.mnuEncTel, Me.mnuHonTel, Me.mnuLoadPMD})
        Me.mnutest.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnutest.Name = "mnutest"
        Me.mnutest.Size = New System.Drawing.Size(62, 20)
        Me.mnutest.Tag = "1111"
        Me.mnutest.Text = "&Prüfung"
        '
        'mnuTestBetrieb
        '
        Me.mnuTestBetrieb.Name = "mnuTestBetrieb"
        Me.mnuTestBetrieb.Size = New System.Drawing.Size(226, 22)
        Me.mnuTestBetrieb.Tag = "0001"
        Me.mnuTestBetrieb.Text = "&Betriebsprüfung"
        '
        'mnuTestAppendSerial
        '
        Me.mnuTestAppendSerial.Name = "mnuTestAppendSerial"
        Me.mnuTestAppendSerial.Size = New System.Drawing.Size(226, 22)
        Me.mnuTestAppendSerial.Tag = "0001"
        Me.mnuTestAppendSerial.Text = "&Serienprüfung ergänzen"
        '
        'mnuTestNewSerial
        '
        Me.mnuTestNewSerial.Name = "mnuTestNewSerial"
        Me.mnuTestNewSerial.Size = New System.Drawing.Size(226, 22)
        Me.mnuTestNewSerial.Tag = "0001"
        Me.mnuTestNewSerial.Text = "&Neue Serienprüfung"
        '
        'mnuTestSeparator1
        '
        Me.mnuTestSeparator1.Name = "mnuTestSeparator1"
        Me.mnuTestSeparator1.Size = New System.Drawing.Size(223, 6)
        Me.mnuTestSeparator1.Tag = "0001"
        '
        'mnuTestPrepareMWS
        '
        Me.mnuTestPrepareMWS.Enabled = False
        Me.mnuTestPrepareMWS.Name = "mnuTestPrepareMWS"
        Me.mnuTestPrepareMWS.Size = New System.Drawing.Size(226, 22)
        Me.mnuTestPrepareMWS.Tag = "0011Eich"
        Me.mnuTestPrepareMWS.Text = "&MWS-Prüfung vorbereiten"
        '
        'mnuTestMWSEnd
        '
        Me.mnuTestMWSEnd.Enabled = False
        Me.mnuTestMWSEnd.Name = "mnuTestMWSEnd"
        Me.mnuTestMWSEnd.Size = New System.Drawing.Size(226, 22)
        Me.mnuTestMWSEnd.Tag = "0011Eich"
        Me.mnuTestMWSEnd.Text = "MWS be&enden"
        '
        'mnuTestMWSEndWZ
        '
        Me.mnuTestMWSEndWZ.Enabled = False
        Me.mnuTestMWSEndWZ.Name = "mnuTestMWSEndWZ"
        Me.mnuTestMWSEndWZ.Size = New System.Drawing.Size(226, 22)
        Me.mnuTestMWSEndWZ.Tag = "0011Eich"
        Me.mnuTestMWSEndWZ.Text = "MWS beenden W&Z"
        '
        'mnuClockFast
        '
        Me.mnuClockFast.Name = "mnuClockFast"
        Me.mnuClockFast.Size = New System.Drawing.Size(226, 22)
        Me.mnuClockFast.Tag = "1111"
        Me.mnuClockFast.Text = "&Uhr-Schnelllauf"
        '
        'mnuTestSeparator2
        '
        Me.mnuTestSeparator2.Name = "mnuTestSeparator2"
        Me.mnuTestSeparator2.Size = New System.Drawing.Size(223, 6)
        Me.mnuTestSeparator2.Tag = "0001"
        '
        'mnuTestVCJustage
        '
        Me.mnuTestVCJustage.Name = "mnuTestVCJustage"
        Me.mnuTestVCJustage.Size = New System.Drawing.Size(226, 22)
        Me.mnuTestVCJustage.Tag = "0011"
        Me.mnuTestVCJustage.Text = "&Justage"
        '
        'mnuTestRAMTest
        '
        Me.mnuTestRAMTest.Name = "mnuTestRAMTest"
        Me.mnuTestRAMTest.Size = New System.Drawing.Size(226, 22)
        Me.mnuTestRAMTest.Tag = "0011"
        Me.mnuTestRAMTest.Text = "&RAM-Test"
        '
        'mnuTestEEPROMTest
        '
        Me.mnuTestEEPROMTest.Name = "mnuTestEEPROMTest"
        Me.mnuTestEEPROMTest.Size = New System.Drawing.Size(226, 22)
        Me.mnuTestEEPROMTest.Tag = "0011"
        Me.mnuTestEEPROMTest.Text = "&Test Parameter-Speicher"
        '
        'mnuCounterReplace
        '
        Me.mnuCounterReplace.Name = "mnuCounterReplace"
        Me.mnuCounterReplace.Size = New System.Drawing.Size(226, 22)
        Me.mnuCounterReplace.Tag = "0011Eich"
        Me.mnuCounterReplace.Text = "&Zählertausch"
        '
        'mnuTestWarmstart
        '
        Me.mnuTestWarmstart.Enabled = False
        Me.mnuTestWarmstart.Name = "mnuTestWarmstart"
        Me.mnuTestWarmstart.Size = New System.Drawing.Size(226, 22)
        Me.mnuTestWarmstart.Tag = "0011Eich"
        Me.mnuTestWarmstart.Text = "&Warmstart"
        '
        'mnuTestImpulsionOutput
        '
        Me.mnuTestImpulsionOutput.Name = "mnuTestImpulsionOutput"
        Me.mnuTestImpulsionOutput.Size = New System.Drawing.Size(226, 22)
        Me.mnuTestImpulsionOutput.Tag = "1111"
        Me.mnuTestImpulsionOutput.Text = "&Impulse ausgeben"
        '
        'mnuTestSeparator3
        '
        Me.mnuTestSeparator3.Name = "mnuTestSeparator3"
        Me.mnuTestSeparator3.Size = New System.Drawing.Size(223, 6)
        Me.mnuTestSeparator3.Tag = "0001"
        '
        'mnuEncTel
        '
        Me.mnuEncTel.Name = "mnuEncTel"
        Me.mnuEncTel.Size = New System.Drawing.Size(226, 22)
        Me.mnuEncTel.Tag = "1111"
        Me.mnuEncTel.Text = "&Encoder-Telegramm"
        '
        'mnuHonTel
        '
        Me.mnuHonTel.Name = "mnuHonTel"
        Me.mnuHonTel.Size = New System.Drawing.Size(226, 22)
        Me.mnuHonTel.Tag = "0011"
        Me.mnuHonTel.Text = "Brennwert-/&GBH-Telegramm"
        '
        'mnuLoadPMD
        '
        Me.mnuLoadPMD.Name = "mnuLoadPMD"
        Me.mnuLoadPMD.Size = New System.Drawing.Size(226, 22)
        Me.mnuLoadPMD.Tag = "0001"
        Me.mnuLoadPMD.Text = "PMD-Datei laden"
        '
        'mnuSprache
        '
        Me.mnuSprache.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDeutsch, Me.mnuFranz, Me.mnuEnglisch})
        Me.mnuSprache.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuSprache.Name = "mnuSprache"
        Me.mnuSprache.Size = New System.Drawing.Size(61, 20)
        Me.mnuSprache.Tag = "1111"
        Me.mnuSprache.Text = "Sp&rache"
        '
        'mnuDeutsch
        '
        Me.mnuDeutsch.Name = "mnuDeutsch"
        Me.mnuDeutsch.Size = New System.Drawing.Size(135, 22)
        Me.mnuDeutsch.Tag = "1111"
        Me.mnuDeutsch.Text = "&Deutsch"
        '
        'mnuFranz
        '
        Me.mnuFranz.Name = "mnuFranz"
        Me.mnuFranz.Size = New System.Drawing.Size(135, 22)
        Me.mnuFranz.Tag = "1111"
        Me.mnuFranz.Text = "&Französisch"
        '
        'mnuEnglisch
        '
        Me.mnuEnglisch.Name = "mnuEnglisch"
        Me.mnuEnglisch.Size = New System.Drawing.Size(135, 22)
        Me.mnuEnglisch.Tag = "1111"
        Me.mnuEnglisch.Text = "&Englisch"
        '
        'mnuRemote
        '
        Me.mnuRemote.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInternet, Me.mnuModem})
        Me.mnuRemote.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuRemote.Name = "mnuRemote"
        Me.mnuRemote.Size = New System.Drawing.Size(114, 20)
        Me.mnuRemote.Tag = "0011"
        Me.mnuRemote.Text = "&Fern-Übertragung"
        '
        'mnuInternet
        '
        Me.mnuInternet.Name = "mnuInternet"
        Me.mnuInternet.Size = New System.Drawing.Size(116, 22)
        Me.mnuInternet.Tag = "1111"
        Me.mnuInternet.Text = "&Internet"
        '
        'mnuModem
        '
        Me.mnuModem.Name = "mnuModem"
        Me.mnuModem.Size = New System.Drawing.Size(116, 22)
        Me.mnuModem.Tag = "1111"
        Me.mnuModem.Text = "&Modem"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpHelp, Me.ToolStripSeparator1, Me.mnuExpert, Me.mnubatchdef, Me.mnuBatch, Me.mnuMultiBatch, Me.mnuHallo, Me.mnuPCInterfaces, Me.mnuSubLine7, Me.mnuValidierung, Me.ToolStripSeparator3, Me.tsmiCommLog, Me.ToolStripSeparator2, Me.mnuHelpInfoVCPC})
        Me.mnuHelp.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Tag = "1111"
        Me.mnuHelp.Text = "&Hilfe"
        '
        'mnuHelpHelp
        '
        Me.mnuHelpHelp.Name = "mnuHelpHelp"
        Me.mnuHelpHelp.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuHelpHelp.Size = New System.Drawing.Size(197, 22)
        Me.mnuHelpHelp.Tag = "1111"
        Me.mnuHelpHelp.Text = "&Hilfe"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(194, 6)
        Me.ToolStripSeparator1.Tag = "1111"
        '
        'mnuExpert
        '
        Me.mnuExpert.Name = "mnuExpert"
        Me.mnuExpert.Size = New System.Drawing.Size(197, 22)
        Me.mnuExpert.Tag = "0001"
        Me.mnuExpert.Text = "E&xpert-Mode"
        '
        'mnubatchdef
        '
        Me.mnubatchdef.Name = "mnubatchdef"
        Me.mnubatchdef.Size = New System.Drawing.Size(197, 22)
        Me.mnubatchdef.Tag = "0001"
        Me.mnubatchdef.Text = "Batch &erstellen"
        '
        'mnuBatch
        '
        Me.mnuBatch.Name = "mnuBatch"
        Me.mnuBatch.Size = New System.Drawing.Size(197, 22)
        Me.mnuBatch.Tag = "1111"
        Me.mnuBatch.Text = "&Batch starten"
        '
        'mnuMultiBatch
        '
        Me.mnuMultiBatch.Name = "mnuMultiBatch"
        Me.mnuMultiBatch.Size = New System.Drawing.Size(197, 22)
        Me.mnuMultiBatch.Tag = "0001"
        Me.mnuMultiBatch.Text = "&Multi-Batch"
        '
        'mnuHallo
        '
        Me.mnuHallo.Name = "mnuHallo"
        Me.mnuHallo.Size = New System.Drawing.Size(197, 22)
        Me.mnuHallo.Tag = "1111"
        Me.mnuHallo.Text = "&Hallo VC"
        '
        'mnuPCInterfaces
        '
        Me.mnuPCInterfaces.Name = "mnuPCInterfaces"
        Me.mnuPCInterfaces.Size = New System.Drawing.Size(197, 22)
        Me.mnuPCInterfaces.Tag = "1111"
        Me.mnuPCInterfaces.Text = "&Schnittstellen"
        '
        'mnuSubLine7
        '
        Me.mnuSubLine7.Name = "mnuSubLine7"
        Me.mnuSubLine7.Size = New System.Drawing.Size(194, 6)
        Me.mnuSubLine7.Tag = "1111"
        '
        'mnuValidierung
        '
        Me.mnuValidierung.Name = "mnuValidierung"
        Me.mnuValidierung.Size = New System.Drawing.Size(197, 22)
        Me.mnuValidierung.Tag = "1111"
        Me.mnuValidierung.Text = "&Validierung nach TR-G9"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(194, 6)
        '
        'tsmiCommLog
        '
        Me.tsmiCommLog.Name = "tsmiCommLog"
        Me.tsmiCommLog.Size = New System.Drawing.Size(197, 22)
        Me.tsmiCommLog.Tag = "1111"
        Me.tsmiCommLog.Text = "Kommunikation"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(194, 6)
        Me.ToolStripSeparator2.Tag = "1111"
        '
        'mnuHelpInfoVCPC
        '
        Me.mnuHelpInfoVCPC.Name = "mnuHelpInfoVCPC"
        Me.mnuHelpInfoVCPC.Size = New System.Drawing.Size(197, 22)
        Me.mnuHelpInfoVCPC.Tag = "1111"
        Me.mnuHelpInfoVCPC.Text = "&Über VCModul"
        '
        'Picture3
        '
        Me.Picture3.BackColor = System.Drawing.SystemColors.Control
        Me.Picture3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Picture3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture3.Image = CType(resources.GetObject("Picture3.Image"), System.Drawing.Image)
        Me.Picture3.Location = New System.Drawing.Point(45, 24)
        Me.Picture3.Name = "Picture3"
        Me.Picture3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture3.Size = New System.Drawing.Size(21, 479)
        Me.Picture3.TabIndex = 3
        Me.Picture3.TabStop = False
        Me.Picture3.Visible = False
        '
        'tmrCom
        '
        Me.tmrCom.Interval = 1
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.SystemColors.Control
        Me.Picture2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture2.Image = CType(resources.GetObject("Picture2.Image"), System.Drawing.Image)
        Me.Picture2.Location = New System.Drawing.Point(21, 24)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(24, 479)
        Me.Picture2.TabIndex = 2
        Me.Picture2.TabStop = False
        Me.Picture2.Visible = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Image = CType(resources.GetObject("Picture1.Image"), System.Drawing.Image)
        Me.Picture1.Location = New System.Drawing.Point(0, 24)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(21, 479)
        Me.Picture1.TabIndex = 1
        Me.Picture1.TabStop = False
        Me.Picture1.Visible = False
        '
        'StatusBar1
        '
        Me.StatusBar1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.StatusBar1.ImageScalingSize = New System.Drawing.Size(28, 28)
        Me.StatusBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StatusBar1_Panel1, Me._StatusBar1_Panel2, Me._StatusBar1_Panel3, Me._StatusBar1_Panel4, Me._StatusBar1_Panel5, Me._StatusBar1_Panel6, Me._StatusBar1_Panel7, Me._StatusBar1_Panel8, Me._StatusBar1_Panel9, Me._StatusBar1_Panel10})
        Me.StatusBar1.Location = New System.Drawing.Point(0, 503)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.ShowItemToolTips = True
        Me.StatusBar1.Size = New System.Drawing.Size(1474, 32)
        Me.StatusBar1.TabIndex = 0
        '
        '_StatusBar1_Panel1
        '
        Me._StatusBar1_Panel1.AutoSize = False
        Me._StatusBar1_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me._StatusBar1_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel1.Name = "_StatusBar1_Panel1"
        Me._StatusBar1_Panel1.Size = New System.Drawing.Size(301, 32)
        Me._StatusBar1_Panel1.Text = "Datenquelle: VC-Schnittstelle"
        Me._StatusBar1_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_StatusBar1_Panel2
        '
        Me._StatusBar1_Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me._StatusBar1_Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel2.Name = "_StatusBar1_Panel2"
        Me._StatusBar1_Panel2.Size = New System.Drawing.Size(122, 32)
        Me._StatusBar1_Panel2.Text = "Berechtigungen:"
        Me._StatusBar1_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._StatusBar1_Panel2.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        '_StatusBar1_Panel3
        '
        Me._StatusBar1_Panel3.AutoSize = False
        Me._StatusBar1_Panel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me._StatusBar1_Panel3.Image = CType(resources.GetObject("_StatusBar1_Panel3.Image"), System.Drawing.Image)
        Me._StatusBar1_Panel3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._StatusBar1_Panel3.ImageTransparentColor = System.Drawing.Color.White
        Me._StatusBar1_Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel3.Name = "_StatusBar1_Panel3"
        Me._StatusBar1_Panel3.Size = New System.Drawing.Size(48, 32)
        Me._StatusBar1_Panel3.Text = "ES"
        Me._StatusBar1_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._StatusBar1_Panel3.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me._StatusBar1_Panel3.ToolTipText = "grün: Eichebene ist offen"
        '
        '_StatusBar1_Panel4
        '
        Me._StatusBar1_Panel4.AutoSize = False
        Me._StatusBar1_Panel4.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1_Panel4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me._StatusBar1_Panel4.Image = CType(resources.GetObject("_StatusBar1_Panel4.Image"), System.Drawing.Image)
        Me._StatusBar1_Panel4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._StatusBar1_Panel4.ImageTransparentColor = System.Drawing.Color.White
        Me._StatusBar1_Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel4.Name = "_StatusBar1_Panel4"
        Me._StatusBar1_Panel4.Size = New System.Drawing.Size(61, 32)
        Me._StatusBar1_Panel4.Text = "FTL"
        Me._StatusBar1_Panel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._StatusBar1_Panel4.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me._StatusBar1_Panel4.ToolTipText = "grün: Herstellerpasswort ist gesetzt"
        '
        '_StatusBar1_Panel5
        '
        Me._StatusBar1_Panel5.AutoSize = False
        Me._StatusBar1_Panel5.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1_Panel5.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me._StatusBar1_Panel5.Image = CType(resources.GetObject("_StatusBar1_Panel5.Image"), System.Drawing.Image)
        Me._StatusBar1_Panel5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._StatusBar1_Panel5.ImageTransparentColor = System.Drawing.Color.White
        Me._StatusBar1_Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel5.Name = "_StatusBar1_Panel5"
        Me._StatusBar1_Panel5.Size = New System.Drawing.Size(48, 32)
        Me._StatusBar1_Panel5.Text = "LI"
        Me._StatusBar1_Panel5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._StatusBar1_Panel5.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me._StatusBar1_Panel5.ToolTipText = "grün: Lieferantenpaswswort ist gesetzt"
        '
        '_StatusBar1_Panel6
        '
        Me._StatusBar1_Panel6.AutoSize = False
        Me._StatusBar1_Panel6.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1_Panel6.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me._StatusBar1_Panel6.Image = CType(resources.GetObject("_StatusBar1_Panel6.Image"), System.Drawing.Image)
        Me._StatusBar1_Panel6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._StatusBar1_Panel6.ImageTransparentColor = System.Drawing.Color.White
        Me._StatusBar1_Panel6.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel6.Name = "_StatusBar1_Panel6"
        Me._StatusBar1_Panel6.Size = New System.Drawing.Size(48, 32)
        Me._StatusBar1_Panel6.Text = "KU"
        Me._StatusBar1_Panel6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._StatusBar1_Panel6.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me._StatusBar1_Panel6.ToolTipText = "grün: Kundenpasswort ist gesetzt"
        '
        '_StatusBar1_Panel7
        '
        Me._StatusBar1_Panel7.AutoSize = False
        Me._StatusBar1_Panel7.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1_Panel7.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me._StatusBar1_Panel7.Image = CType(resources.GetObject("_StatusBar1_Panel7.Image"), System.Drawing.Image)
        Me._StatusBar1_Panel7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._StatusBar1_Panel7.ImageTransparentColor = System.Drawing.Color.White
        Me._StatusBar1_Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel7.Name = "_StatusBar1_Panel7"
        Me._StatusBar1_Panel7.Size = New System.Drawing.Size(155, 32)
        Me._StatusBar1_Panel7.Tag = "eLog"
        Me._StatusBar1_Panel7.Text = "Status eLog"
        Me._StatusBar1_Panel7.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me._StatusBar1_Panel7.ToolTipText = "freie Einträge eLog: grün: >500, gelb: > 0, rot: =0"
        '
        '_StatusBar1_Panel8
        '
        Me._StatusBar1_Panel8.AutoSize = False
        Me._StatusBar1_Panel8.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1_Panel8.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me._StatusBar1_Panel8.Image = CType(resources.GetObject("_StatusBar1_Panel8.Image"), System.Drawing.Image)
        Me._StatusBar1_Panel8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._StatusBar1_Panel8.ImageTransparentColor = System.Drawing.Color.White
        Me._StatusBar1_Panel8.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel8.Name = "_StatusBar1_Panel8"
        Me._StatusBar1_Panel8.Size = New System.Drawing.Size(155, 32)
        Me._StatusBar1_Panel8.Tag = "BWTel"
        Me._StatusBar1_Panel8.Text = "BW-Tel"
        Me._StatusBar1_Panel8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._StatusBar1_Panel8.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me._StatusBar1_Panel8.ToolTipText = "Brennwerttelegramm"
        '
        '_StatusBar1_Panel9
        '
        Me._StatusBar1_Panel9.AutoSize = False
        Me._StatusBar1_Panel9.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1_Panel9.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me._StatusBar1_Panel9.Image = CType(resources.GetObject("_StatusBar1_Panel9.Image"), System.Drawing.Image)
        Me._StatusBar1_Panel9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._StatusBar1_Panel9.ImageTransparentColor = System.Drawing.Color.White
        Me._StatusBar1_Panel9.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel9.Name = "_StatusBar1_Panel9"
        Me._StatusBar1_Panel9.Size = New System.Drawing.Size(155, 32)
        Me._StatusBar1_Panel9.Tag = "EncTel"
        Me._StatusBar1_Panel9.Text = "EncTel"
        Me._StatusBar1_Panel9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._StatusBar1_Panel9.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me._StatusBar1_Panel9.ToolTipText = "S1-Encoder-Telegramm"
        '
        '_StatusBar1_Panel10
        '
        Me._StatusBar1_Panel10.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1_Panel10.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me._StatusBar1_Panel10.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel10.Name = "_StatusBar1_Panel10"
        Me._StatusBar1_Panel10.Size = New System.Drawing.Size(366, 32)
        Me._StatusBar1_Panel10.Spring = True
        Me._StatusBar1_Panel10.Text = "Lizenz: "
        Me._StatusBar1_Panel10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._StatusBar1_Panel10.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'mdivc
        '
        Me.ClientSize = New System.Drawing.Size(1474, 535)
        Me.Controls.Add(Me.Picture3)
        Me.Controls.Add(Me.Picture2)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Location = New System.Drawing.Point(15, 57)
        Me.Name = "mdivc"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "CLR"
        Me.Text = "VCModul Hauptmenü"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusBar1.ResumeLayout(False)
        Me.StatusBar1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Public WithEvents mnuFileManager As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSubline1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFileExport As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileImport As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnutesttcp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileEnd As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuDataSourceReadDataVC As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuDataSourceWriteDataVC As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSensorExport As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuReadMWS As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuDataSeparator1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuDataClone As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSaveData As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuAdjustmentsTransfer As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuModemSettings As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Directories As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuBenutzer As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSetEichung As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPrfPasswort As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuNormale As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditNormale As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuAdjustments As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuAdjustmentsVC As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuVCFunctionsLatestValues As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuVCFunctionsDateTime As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuVCFunctionsBatteryStatus As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuVCFunctionsMWS As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuVCFunctionsKCorrecter As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuVCFunctionsImpulsionValues As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuIdent As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuMeld As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuInterfaces As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuDashboard As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuVCFunctions As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPasswordLogin As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPasswordChange As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCloseLegmet As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPassword As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuTestBetrieb As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuTestAppendSerial As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuTestNewSerial As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuTestSeparator1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuTestPrepareMWS As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuTestMWSEnd As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuTestMWSEndWZ As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuClockFast As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuTestSeparator2 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuTestVCJustage As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuTestRAMTest As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuTestEEPROMTest As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCounterReplace As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuTestWarmstart As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuTestImpulsionOutput As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuTestSeparator3 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuEncTel As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHonTel As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnutest As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuInternet As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuModem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuRemote As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuDeutsch As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFranz As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEnglisch As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSprache As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSubLine7 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuExpert As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnubatchdef As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuBatch As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuMultiBatch As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHallo As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPCInterfaces As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpInfoVCPC As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents Picture3 As System.Windows.Forms.PictureBox
	Public WithEvents tmrCom As System.Windows.Forms.Timer
	Public WithEvents Picture1 As System.Windows.Forms.PictureBox
    Public WithEvents _StatusBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StatusBar1_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StatusBar1_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StatusBar1_Panel4 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StatusBar1_Panel5 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StatusBar1_Panel6 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StatusBar1_Panel7 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StatusBar1_Panel8 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StatusBar1_Panel9 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StatusBar1_Panel10 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents StatusBar1 As System.Windows.Forms.StatusStrip
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Friend WithEvents mnuLoadPMD As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiCommLog As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuXmlParaImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Picture2 As System.Windows.Forms.PictureBox
    Friend WithEvents miStammdaten As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuValidierung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
#End Region
End Class
