Option Explicit On

Imports Microsoft.VisualBasic.FileIO
Imports System.ComponentModel
Imports System.Configuration.Install
Imports System.IO
Imports System.Security.AccessControl
Imports System.Security.Principal
Module basPMDExport
    ''' <summary>
    ''' Opens the manager form in PMD-export mode. The flags on frmManager and the button states are
    ''' set before Show, so the form opens with export selection offered and the delete and export
    ''' buttons hidden; HelpContextID 299 is set before the form is displayed.
    ''' </summary>
    Public Sub ExportPMD()

        frmManager.Auslesungen = True
        frmManager.PMDExport = True
        frmManager.cmdSelect.Visible = True
        frmManager.cmdSelect.Enabled = False
        frmManager.cmdManagerDelete.Visible = False
        frmManager.cmdExport.Visible = False
        HelpContextID = 299
        frmManager.Show()
    End Sub

    ''' <summary>
    ''' Appends the pressure-sensor coefficients of the current reading (AktAuslesung) to a .PMD
    ''' file in the sensor directory after the user confirms. Returns True only when the user
    ''' pressed OK and every line was written; a missing record, a cancel or a write error all leave
    ''' it False.
    ''' </summary>
    Public Function WritePMDData() As Boolean
        Dim hRs = New ADODB.Recordset
        Dim sPMDName As String
        Dim ContExport As Short
        Dim bFileOpen As Boolean

        ' The Auslesungen record is looked up by the current reading's UID; when it is not found
        ' nothing is written and the function returns False.
        If ADODatenDB.SeekRecSet("Auslesungen", AktAuslesung.UID, hRs, Nothing, True) Then
            'Feststellen, ob es sich um eine S oder SN Datei handelt
            sPMDName = "S" & hRs.Fields("PSENSID").Value & ".PMD"
            ' Dir$ returns the bare file name if the file exists and an empty string otherwise, so
            ' an existing "S" file is preferred, then an existing "SN" file.
            sPMDName = Dir$(GetSensorDir() & sPMDName, vbNormal)

            If sPMDName = "" Then
                sPMDName = "SN" & hRs.Fields("PSENSID").Value & ".PMD"
                sPMDName = Dir$(GetSensorDir() & sPMDName, vbNormal)
                If sPMDName = "" Then
                    ' If neither file exists, the prefix depends on the ID length: an ID such as
                    ' 1234567 (7 characters) gives S1234567.PMD, while 123456 gives SN123456.PMD.
                    If Len(hRs.Fields("PSENSID").Value) > 6 Then
                        sPMDName = "S" & hRs.Fields("PSENSID").Value & ".PMD"
                    Else
                        sPMDName = "SN" & hRs.Fields("PSENSID").Value & ".PMD"
                    End If
                End If
            End If
            ' The confirmation shows the factory number, sensor ID and target path; only OK
            ' continues.
            ContExport = MsgBox(FLanguageUtils.GetItem(4378, "Export der Drucksensor-Daten von:", "") & " " & vbCr & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & AktAuslesung.FactoryNumber & vbCr & FLanguageUtils.GetItem(4380, "Sensor-ID:", "") & " " & hRs.Fields("PSENSID").Value & vbCr & FLanguageUtils.GetItem(4381, "in die Datei:", "") & " " & GetSensorDir() & sPMDName, vbOKCancel)
            If ContExport = vbOK Then
                Dim Ausgabetext As String
                ' The error handler covers only the file writing from here on; an error jumps to
                ' ErrWrite, which shows the message and closes what is open.
                On Error GoTo ErrWrite
                ' Append mode creates the file if needed and keeps earlier content, so each export
                ' adds another block below the previous ones.
                FileOpen(1, GetSensorDir() & "\" & sPMDName, OpenMode.Append)
                bFileOpen = True
                PrintLine(1)
                PrintLine(1, hRs.Fields("PSENSID").Value)
                PrintLine(1)
                PrintLine(1)
                PrintLine(1, "B00 = " & hRs.Fields("PSENSB00").Value)
                PrintLine(1, "B01 = " & hRs.Fields("PSENSB01").Value)
                PrintLine(1, "B02 = " & hRs.Fields("PSENSB02").Value)
                PrintLine(1, "B03 = " & hRs.Fields("PSENSB03").Value)
                PrintLine(1, "B10 = " & hRs.Fields("PSENSB10").Value)
                PrintLine(1, "B11 = " & hRs.Fields("PSENSB11").Value)
                PrintLine(1, "B12 = " & hRs.Fields("PSENSB12").Value)
                PrintLine(1, "B13 = " & hRs.Fields("PSENSB13").Value)
                PrintLine(1, "B20 = " & hRs.Fields("PSENSB20").Value)
                PrintLine(1, "B21 = " & hRs.Fields("PSENSB21").Value)
                PrintLine(1, "B22 = " & hRs.Fields("PSENSB22").Value)
                PrintLine(1, "B23 = " & hRs.Fields("PSENSB23").Value)
                ' Only PSENSB30 is tested for DBNull; when it has a value, all four B3x lines are
                ' written, otherwise the whole row is omitted.
                If Not IsDBNull(hRs.Fields("PSENSB30").Value) Then
                    PrintLine(1, "B30 = " & hRs.Fields("PSENSB30").Value)
                    PrintLine(1, "B31 = " & hRs.Fields("PSENSB31").Value)
                    PrintLine(1, "B32 = " & hRs.Fields("PSENSB32").Value)
                    PrintLine(1, "B33 = " & hRs.Fields("PSENSB33").Value)
                End If
                PrintLine(1, "Y0 = " & hRs.Fields("PSENSY0").Value)
                PrintLine(1, "Y1 = " & hRs.Fields("PSENSY1").Value)
                PrintLine(1, "Y2 = " & hRs.Fields("PSENSY2").Value)
                PrintLine(1, "Y3 = " & hRs.Fields("PSENSY3").Value)
                PrintLine(1, "Z0 = " & hRs.Fields("PSENSZ0").Value)
                PrintLine(1, "Z1 = " & hRs.Fields("PSENSZ1").Value)
                PrintLine(1, "Z2 = " & hRs.Fields("PSENSZ2").Value)
                PrintLine(1, "Z3 = " & hRs.Fields("PSENSZ3").Value)
                PrintLine(1)
                ' The footer records the export time and the source reading's date and user, so
                ' repeated blocks in the same file can be told apart.
                Ausgabetext = FLanguageUtils.GetItem(4382, "Manueller Export am:", "") & " " & Now.ToString("dd.MM.yyyy ") & FLanguageUtils.GetItem(1035, " um ", "") & Now.ToString("HH:mm:ss ") & " " & FLanguageUtils.GetItem(1158, "Uhr", "")
                PrintLine(1, Ausgabetext)
                Ausgabetext = FLanguageUtils.GetItem(6025, "aus Auslesung vom:", "") & " " & AktAuslesung.DateTime & FLanguageUtils.GetItem(39, "von", "") & ": " & User
                PrintLine(1, Ausgabetext)
                PrintLine(1)
                FileClose(1)
                WritePMDData = True
            End If
        End If
        If hRs.State = ADODB.ObjectStateEnum.adStateOpen Then hRs.Close()
        ' Leaves before the handler label so a successful run does not fall into ErrWrite.
        Exit Function
ErrWrite:
        MsgBox(Err.Description, vbExclamation)
        ' bFileOpen prevents closing file number 1 when the error happened before FileOpen
        ' succeeded.
        If bFileOpen Then FileClose(1)
        If hRs.State = ADODB.ObjectStateEnum.adStateOpen Then hRs.Close()
    End Function

End Module
<RunInstaller(True)>
Public Class MyInstallerClass
    Inherits Installer

    ''' <summary>
    ''' Both fields are built when the installer object is created; the second is the VCModul
    ''' subfolder of the global data directory.
    ''' </summary>
    Private _sGlobalDataDir As String = PathUtils.GetGlobalDataDir()
    Private _sProgramDataDir As String = Path.Combine(PathUtils.GetGlobalDataDir(), "VCModul")

    Private Sub GrantAccess(fullPath As String)
        Dim dInfo = New DirectoryInfo(fullPath)
        Dim dSecurity = dInfo.GetAccessControl()
        ' Grants Everyone (WorldSid) full control with InheritOnly, so the rule applies to
        ' subfolders and files created inside the directory, not to the directory entry itself.
        dSecurity.AddAccessRule(New FileSystemAccessRule(New SecurityIdentifier(WellKnownSidType.WorldSid, Nothing), FileSystemRights.FullControl, InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit, PropagationFlags.InheritOnly, AccessControlType.Allow))
        dInfo.SetAccessControl(dSecurity)
    End Sub

    Private Sub ShowMessage()
        Dim msg = $"Um die Sicherheit Ihrer Daten und Programme zu gewährleisten und den Zugriff zu gewährleisten, werden die Daten künftig im Verzeichnis '{_sProgramDataDir}' gespeichert."
        Dim sTitle = "Automatische Datenübernahme bei Update"
        MsgBox(msg, MsgBoxStyle.MsgBoxSetForeground, sTitle)
    End Sub

    Public Sub LogPrint(ByRef Meldung As String)
        Try
            ' Any failure while logging (e.g. the folder does not exist yet) is swallowed, so
            ' logging never interrupts the installation.
            FileOpen(99, Path.Combine(_sProgramDataDir, "VCLog.txt"), OpenMode.Append)
            PrintLine(99, Now & " " & Meldung)
            FileClose(99)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Only logs and, when an earlier install lives under Program Files (x86) with no .NET version
    ''' recorded in its INI, tells the user that data now lives in the program data folder.
    ''' </summary>
    Private Sub SetFileAccess()

        LogPrint("gestartet: " & _sProgramDataDir)
        Dim oldApp = RegistryUtils.GetRegValue(Microsoft.Win32.Registry.LocalMachine, "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\VCModul.exe", "")
        LogPrint("oldApp: " & oldApp)
        If (oldApp > "") Then
            ' Cuts the registered executable path at "\VCModul.exe" to get the install folder.
            Dim AppPath = Mid(oldApp, 1, InStr(oldApp, "\VCModul.exe") - 1)
            If InStr(AppPath, Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)) > 0 Then
                LogPrint("In (x86): " & AppPath)
                Dim pathIni = Path.Combine(_sProgramDataDir, "VCModul.INI")
                ' "VB6" is passed as the fallback value; getting it back is treated as no .NET
                ' version being recorded.
                Dim ver As String = ReadPrivateProfileString(pathIni, "VCModul", "Version", "VB6", False)
                If ver = "VB6" Then
                    LogPrint("Noch kein DOTNET")
                    ShowMessage()
                Else
                    LogPrint("DOTNET Inst. vorhanden Version: " & ver)
                End If
            Else
                LogPrint("Nicht in (x86): " & AppPath)
            End If
        End If
    End Sub

    Public Overrides Sub Install(savedState As System.Collections.IDictionary)
        MyBase.Install(savedState)

    End Sub

    Public Overrides Sub Commit(savedState As System.Collections.IDictionary)
        MyBase.Commit(savedState)

    End Sub
    ''' <summary>
    ''' Runs after the base installation has finished, so access rights are set on the global data
    ''' directory before the earlier-install check and its logging.
    ''' </summary>
    Protected Overrides Sub OnAfterInstall(savedState As System.Collections.IDictionary)
        MyBase.OnAfterInstall(savedState)

        GrantAccess(_sGlobalDataDir)
        SetFileAccess()

        Console.WriteLine("OnAfterInstall method of MyInstaller called")

    End Sub

    Public Overrides Sub Rollback(savedState As System.Collections.IDictionary)
        MyBase.Rollback(savedState)
    End Sub

End Class
