' Lets the user view and change the database file paths and working directories stored in the
' program's INI file. Load reads each key into a text box, the Search buttons fill the boxes
' through file or folder pickers, and the Validating handlers reject directories that do not
' exist. OK writes every box back, re-initialises the affected subsystems and recreates the data
' database object. Load also looks for .mdb files left in a VirtualStore folder and, when it finds
' some, offers to import them. InitControls must build the button arrays before UpdateLanguage
' runs, because UpdateLanguage loops over both arrays.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Friend Class frmDirectories
	Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' INI path set in Load; cmdOK_Click writes back to this same file, so Load must have run
    ''' before OK is pressed.
    ''' </summary>
    Dim _sIniFile As String

    ''' <summary>
    ''' Flags for SHBrowseForFolder; ShowPath adds RETURNONLYFSDIRS and NEWDIALOGSTYLE, 1 + 64 = 65,
    ''' which equals their bitwise OR because the bits do not overlap.
    ''' </summary>
    Private Const BIF_RETURNONLYFSDIRS As Int32 = &H1
    Private Const BIF_RETURNFSANCESTORS As Int32 = &H8
    Private Const BIF_BROWSEFORCOMPUTER As Int32 = &H1000
    Private Const BIF_BROWSEFORPRINTER As Int32 = &H2000
    Private Const BIF_DONTGOBELOWDOMAIN As Int32 = &H2
    Private Const BIF_STATUSTEXT As Int32 = &H4
    Private Const BIF_EDITBOX As Int32 = &H10
    Private Const BIF_VALIDATE As Int32 = &H20
    Private Const BIF_BROWSEINCLUDEFILES As Int32 = &H4000
    Private Const BIF_NEWDIALOGSTYLE As Int32 = 64

    Private SearchFolder As String
    Private Sections() As String

    Private userAppTitle As String
    Private arrSections As Object
    ''' <summary>
    ''' Filled in InitControls; a button's position in its array decides which text box its click
    ''' handler edits.
    ''' </summary>
    Dim cmdSearchDB() As System.Windows.Forms.Button
    Dim cmdSearchPath() As System.Windows.Forms.Button

    Private Structure BROWSEINFO
        Dim hOwner As Integer
        Dim pidlRoot As Integer
        Dim pszDisplayName As String
        Dim lpszTitle As String
        Dim ulFlags As Integer
        Dim lpfn As Integer
        Dim lParam As Integer
        Dim iImage As Integer
    End Structure

    ''' <summary>
    ''' ANSI entry points. SHBrowseForFolder returns an item ID list, or 0 when the user cancels;
    ''' SHGetPathFromIDList copies that item's path into the caller's buffer and returns nonzero on
    ''' success.
    ''' </summary>
    Private Declare Function SHBrowseForFolder Lib "shell32.dll" Alias "SHBrowseForFolderA" (ByRef lpBrowseInfo As BROWSEINFO) As Integer
    Private Declare Function SHGetPathFromIDList Lib "shell32.dll" Alias "SHGetPathFromIDListA" (ByVal pidl As Integer, ByVal pszPath As String) As Integer

    Private Sub frmDirectories_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        _sIniFile = GetVCIniFile()
        ' The fourth argument is the value used when the key is absent from the INI file.
        txtDBFirmware.Text = basSystem.ReadPrivateProfileString(_sIniFile, "Database", "Firmware", "FirmwareDB.mdb", True)
        txtDBData.Text = basSystem.ReadPrivateProfileString(_sIniFile, "Database", "Data", "Daten.mdb", True)
        txtDBExp.Text = basSystem.ReadPrivateProfileString(_sIniFile, "Database", "Export", "Export.mdb", True)

        txtProtPath.Text = basSystem.ReadPrivateProfileString(_sIniFile, "Directories", "Protokoll", "Protokoll", True)
        txtSensorPath.Text = basSystem.ReadPrivateProfileString(_sIniFile, "Directories", "Sensor", "Sensor", True)
        txtMWSSave.Text = basSystem.ReadPrivateProfileString(_sIniFile, "Directories", "MWSSave", "MWSSave", True)
        ' The default is normalised by GetFullPath, so a program data folder such as C:\Data\App
        ' combined with ..\Global becomes C:\Data\Global.
        txtKundenliste.Text = basSystem.ReadPrivateProfileString(_sIniFile, "Directories", "Kundenliste", System.IO.Path.GetFullPath(System.IO.Path.Combine(PathUtils.GetProgramDataDir(), "..\Global")), True)

        ' GetFiles throws when the VirtualStore folder does not exist; the empty Catch then leaves
        ' the import button disabled, because it is switched off before the first scan.
        Try
            ' Mid from position 4 drops the drive prefix, so C:\Program Files (x86) becomes
            ' Program Files (x86), and the label reads ...\Appdata\local\VirtualStore\Program
            ' Files (x86)\VCModul.
            Me.lblOldDB.Text = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "\Appdata\local\VirtualStore\" & VB.Mid(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86), 4) & "\VCModul"
            Me.cmdImport.Enabled = False
            ' A single .mdb file in the top level of the folder is enough to enable the import.
            For Each tmp In My.Computer.FileSystem.GetFiles(Me.lblOldDB.Text, VB.FileIO.SearchOption.SearchTopLevelOnly, "*.mdb")
                Me.cmdImport.Enabled = True
            Next

            If Me.cmdImport.Enabled Then
                ' A matching *.mdb_*.bak file in the same folder disables the import again, even
                ' if .mdb files are present.
                For Each tmp In My.Computer.FileSystem.GetFiles(Me.lblOldDB.Text, VB.FileIO.SearchOption.SearchTopLevelOnly, "*.mdb_*.bak")
                    Me.cmdImport.Enabled = False
                    Exit For
                Next
            End If

            If Me.cmdImport.Enabled Then
                ' The form is enlarged to 539 only when the import stays available; otherwise it
                ' keeps its designer height.
                Me.Height = 539
            End If
        Catch ex As Exception

        End Try



    End Sub
    Private Sub cmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click
        ' Imports from the VirtualStore folder and then closes without writing the text boxes to
        ' the INI file.
        Call RunImportDB(lblOldDB.Text, "")

        Me.Close()
    End Sub
    Private Function ShowPath() As String
        Dim lpIDList As Integer
        Dim szTitle As String
        Dim sBuffer As String
        Dim tBrowseInfo As BROWSEINFO
        tBrowseInfo = New BROWSEINFO

        ' Buffer of 255 null characters for SHGetPathFromIDList; the path ends at the first null.
        sBuffer = New String(Chr(0), 255)
        With tBrowseInfo
            .hOwner = Me.Handle.ToInt32
            .ulFlags = BIF_RETURNONLYFSDIRS + BIF_NEWDIALOGSTYLE
            .pidlRoot = 0
            .lpszTitle = FLanguageUtils.GetItem(837, "Ordner wählen", "")
        End With
        lpIDList = SHBrowseForFolder(tBrowseInfo)
        ' On cancel lpIDList is 0, SHGetPathFromIDList fails and the result is Nothing. IIf
        ' evaluates both branches before choosing, so the text cut at the first null is computed
        ' either way.
        ShowPath = IIf(SHGetPathFromIDList(lpIDList, sBuffer), DotLeft(sBuffer, InStr(sBuffer, Chr(0)) - 1), Nothing)

    End Function
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		
		Me.Close()
		
	End Sub
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Each Init/Set call follows the write of its own key, so it runs after the new value is
        ' in the file. Moving a call above its write would run it before that value is stored.
        Kernel32.WritePrivateProfileString("Database", "Firmware", txtDBFirmware.Text, _sIniFile)
        Call InitFirmwareDB()
        Kernel32.WritePrivateProfileString("Database", "Data", txtDBData.Text, _sIniFile)
        Kernel32.WritePrivateProfileString("Database", "Export", txtDBExp.Text, _sIniFile)
        Kernel32.WritePrivateProfileString("Directories", "Protokoll", txtProtPath.Text, _sIniFile)
        Call SetProtDir()
        Kernel32.WritePrivateProfileString("Directories", "Sensor", txtSensorPath.Text, _sIniFile)
        Kernel32.WritePrivateProfileString("Directories", "MWSSave", txtMWSSave.Text, _sIniFile)
        Call setSaveDir()
        Kernel32.WritePrivateProfileString("Directories", "Kundenliste", txtKundenliste.Text, _sIniFile)

        'database neu einlesen
        Try
            ' Closing can fail, and that failure is ignored; Finally creates a new clsADOData
            ' whether or not the close succeeded.
            ADODatenDB.gdbdata.Close()
        Catch ex As Exception

        Finally
            ADODatenDB = New clsADOData("")
        End Try

        Me.Close()

    End Sub
    Private Sub cmdSearchDB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' Position of the clicked button in cmdSearchDB: 0 edits the firmware path, any other
        ' index edits the data path.
        Dim Index As Short = MyHelper.GetIndexOfSender(cmdSearchDB, eventSender)


        Dim PathName As String
        Dim lPos As Short

        If Index = 0 Then
            ' InStrRev gives the 1-based position of the last backslash, so lPos - 1 counts the
            ' characters before it: for C:\db\Daten.mdb, lPos is 6 and 5 characters (C:\db)
            ' remain. A bare file name without a backslash starts the dialog in DataDir.
            lPos = InStrRev(txtDBFirmware.Text, "\")
            If lPos > 0 Then
                PathName = DotLeft(txtDBFirmware.Text, lPos - 1)
            Else
                PathName = DataDir
            End If
        Else
            lPos = InStrRev(txtDBData.Text, "\")
            If lPos > 0 Then
                PathName = DotLeft(txtDBData.Text, lPos - 1)
            Else
                PathName = DataDir
            End If
        End If

        DialogOpen.InitialDirectory = PathName
        DialogOpen.Filter = FLanguageUtils.GetItem(848, "Access-Datenbanken |*.mdb", "")
        DialogOpen.CheckFileExists = True
        DialogOpen.CheckPathExists = True
        DialogOpen.ShowReadOnly = False
        If DialogOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            If DialogOpen.FileName <> "" Then
                If Index = 0 Then
                    txtDBFirmware.Text = DialogOpen.FileName
                Else
                    txtDBData.Text = DialogOpen.FileName
                    ' Only a new data database clears frmManager; a new firmware database leaves
                    ' it set.
                    frmManager = Nothing
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Unlike the database picker, this handler does not set CheckFileExists or CheckPathExists, so
    ''' the shared DialogOpen keeps whatever values an earlier picker left on it.
    ''' </summary>
    Private Sub cmdSearchExport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearchExport.Click

        If InStrRev(txtDBExp.Text, "\") > 0 Then
            DialogOpen.InitialDirectory = DotLeft(txtDBExp.Text, InStrRev(txtDBExp.Text, "\") - 1)
        Else
            DialogOpen.InitialDirectory = DataDir
        End If
        DialogOpen.Filter = FLanguageUtils.GetItem(848, "Access-Datenbanken |*.mdb", "")
        DialogOpen.ShowReadOnly = False
        If DialogOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            If DialogOpen.FileName <> "" Then
                txtDBExp.Text = DialogOpen.FileName
            End If
        End If

    End Sub
    Private Sub cmdSearchPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Dispatch uses the control's Name, not its array position, so a renamed button matches no
        ' Case and its click does nothing.
        Dim Index As String = CType(sender, Windows.Forms.Control).Name
        Dim sPath As String
        sPath = ""
        Select Case Index
            Case "_cmdSearchPath_0"
                sPath = PathUtils.OpenPathDialog(txtProtPath.Text, "Verzeichnis für Protokolle auswählen", True, Environment.SpecialFolder.Desktop)
                ' An empty result from the dialog leaves the current text unchanged.
                If sPath.Length > 0 Then
                    txtProtPath.Text = sPath
                End If
            Case "_cmdSearchPath_1"
                sPath = PathUtils.OpenPathDialog(txtSensorPath.Text, "Sensorverzeichnis auswählen", True, Environment.SpecialFolder.Desktop)
                If sPath.Length > 0 Then
                    txtSensorPath.Text = sPath
                End If
            Case "_cmdSearchPath_2"
                sPath = PathUtils.OpenPathDialog(txtMWSSave.Text, "Verzeichnis für MWS_auslesungen und Logs auswählen", True, Environment.SpecialFolder.Desktop)
                If sPath.Length > 0 Then
                    txtMWSSave.Text = sPath
                End If
            Case "_cmdSearchPath_3"
                sPath = PathUtils.OpenPathDialog(txtKundenliste.Text, "Verzeichnis für Kundenliste auswählen", True, Environment.SpecialFolder.Desktop)
                If sPath.Length > 0 Then
                    txtKundenliste.Text = sPath
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Returns True when the text names an existing directory and shows a message otherwise. Text
    ''' with no drive colon, no double backslash and no root is resolved under DataDir, so Protokoll
    ''' is checked as DataDir\Protokoll.
    ''' </summary>
    Private Function ValidateDir(ByRef InputControl As Control) As Boolean

        On Error Resume Next

        Dim sPath As String
        sPath = InputControl.Text
        If InStr(sPath, ":") = 0 And InStr(sPath, "\\") = 0 And Not IO.Path.IsPathRooted(sPath) Then
            sPath = DataDir & "\" & sPath
        End If

        ' Dir with the Directory attribute returns an empty string when nothing matches the path.
        If Dir(sPath, FileAttribute.Directory) = "" Then
            MsgBox(FLanguageUtils.GetItem(7711, "Verzeichnis ungültig!", ""))
            Return False
        End If

        Return True

    End Function
    Private Sub txtKundenliste_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtKundenliste.Validating
        ' Setting Cancel keeps focus in the box, so the user cannot leave it until it holds a
        ' valid directory; the message appears on each failed attempt.
        Dim Cancel As Boolean = eventArgs.Cancel
        Cancel = Not ValidateDir(txtKundenliste)
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtMWSSave_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtMWSSave.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Cancel = Not ValidateDir(txtMWSSave)
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtProtPath_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtProtPath.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Cancel = Not ValidateDir(txtProtPath)
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtSensorPath_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSensorPath.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Cancel = Not ValidateDir(txtSensorPath)
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub InitControls()
        ' The form's DoubleBuffered setting takes the value InitThisForm returns.
        Me.DoubleBuffered = InitThisForm(Me, False)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MaximizeBox = False

        ' Array order fixes the index that cmdSearchDB_Click reads: _cmdSearchDB_0 is index 0, the
        ' firmware path.
        cmdSearchDB = New Button() {_cmdSearchDB_0, _cmdSearchDB_1}
        For Each cmd As Button In cmdSearchDB
            AddHandler cmd.Click, AddressOf cmdSearchDB_Click
        Next

        cmdSearchPath = New Button() {_cmdSearchPath_0, _cmdSearchPath_1, _cmdSearchPath_2, _cmdSearchPath_3}
        For Each cmd As Button In cmdSearchPath
            AddHandler cmd.Click, AddressOf cmdSearchPath_Click
        Next

        ' Called last, because UpdateLanguage sets the captions of the buttons held in the arrays
        ' built above.
        UpdateLanguage()
    End Sub

    ''' <summary>
    ''' Most captions come from FLanguageUtils.GetItem(id, default). Some, such as the import
    ''' button, OK and the configuration label, are fixed strings. All Search buttons share item
    ''' 866.
    ''' </summary>
    Public Sub UpdateLanguage()
        cboConfigx.Text = "Standard"
        ToolTip1.SetToolTip(Me.cboConfigx, FLanguageUtils.GetItem(864, "Durch Eingabe einer neuen Bezeichnung können Sie eine spezifische Konfiguration speichern", ""))
        cmdImport.Text = "Import von Vorversion"
        Frame1.Text = FLanguageUtils.GetItem(865, "Verzeichnisse", "")
        For Each cmd As Button In cmdSearchPath
            cmd.Text = FLanguageUtils.GetItem(866, "Suchen", "")
        Next
        Label5.Text = FLanguageUtils.GetItem(6449, "MWS/Logs", "") & ":"
        Label3.Text = FLanguageUtils.GetItem(847, "Kundenliste", "") & ":"

        Label2.Text = FLanguageUtils.GetItem(875, "Sensordaten:", "")
        Label1.Text = FLanguageUtils.GetItem(877, "Protokolle:", "")

        cntPasswordSet.Text = FLanguageUtils.GetItem(879, "Datenbanken", "")
        cmdSearchExport.Text = FLanguageUtils.GetItem(866, "Suchen", "")
        For Each cmd As Button In cmdSearchDB
            cmd.Text = FLanguageUtils.GetItem(866, "Suchen", "")
        Next
        ' The caption joins a fixed Ex/ prefix to the translated Import word.
        Label4.Text = "Ex/" & FLanguageUtils.GetItem(2586, "Import", "") & ":"
        lblDistributor.Text = FLanguageUtils.GetItem(601, "Firmware:", "")
        lblData.Text = FLanguageUtils.GetItem(603, "Daten:", "")


        cmdOK.Text = "&OK"
        cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        lblConfig.Text = "Konfiguration:"
        Me.Text = FLanguageUtils.GetItem(863, "Datenbanken und Verzeichnisse", "")
    End Sub

End Class
