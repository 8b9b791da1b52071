' Keeps the customer list in memory as a shared list of KundenTyp and moves it between disk and
' memory. KunTabCsvLaden builds four file paths from one folder, then loads the CSV file if
' present. Otherwise it loads the fixed-record TTT file and immediately writes it out as CSV, or
' starts with an empty list. Both loaders stop after iLizAnzahl customers and set the loaded and
' changed flags. KunCsvSpeichern writes the list back and keeps one .BAK copy, while SaveChanges
' and KunTabEntfernen ask before saving and then clear the list. KunTabKonvert uses
' KunTabDateiName, so KunIni or KunTabCsvLaden must have set the paths first.
Imports System.IO

Module ModKunden

    Public KunTabIstGeladen As Boolean
    Public KunTabIstGeändert As Boolean
    Public KunSel As Short ' Index des ausgewählten Kunden in VKundenTab (Tabelle aller Kunden) bzw.in VFKunden (Anzeige der Kunden)
    Public bKunNeu As Boolean
    Public bKunTemp As Boolean
    ''' <summary>
    ''' Stays Nothing until KunIni or a loader assigns it; KundenAnzahl checks for that, but
    ''' KunTabSetQuit, KunTabGet1MIni and ResetKunden need it assigned first.
    ''' </summary>
    Public KunTab As List(Of KundenTyp) = Nothing
    Public Kunde As KundenTyp = Nothing
    Private _gerCfg As Mote.GerCFG = Nothing
    ''' <summary>
    ''' Created on first access and then reused; KanNrToAbr reads device types through it.
    ''' </summary>
    Public ReadOnly Property FGerCfg As Mote.GerCFG
        Get
            If _gerCfg Is Nothing Then
                _gerCfg = New Mote.GerCFG()
            End If
            Return _gerCfg
        End Get
    End Property


    ''' <summary>
    ''' Bare file names; KunIni and KunTabCsvLaden combine them with the customer folder into the
    ''' path fields below.
    ''' </summary>
    Public Const kKunTabDateiName As String = "MOTE_KUN.TTT"
    Public Const kKunTabBakDateiName As String = "MOTE_KUN.TTT.BAK"
    Public Const kKunCsvDateiName As String = "MOTE_KUN.CSV"
    Public Const kKunCsvBakDateiName As String = "MOTE_KUN.CSV.BAK"
    Public Const kBakExt As String = ".BAK"

    Public Const SrAnschlAnzahl As Short = 8
    ''' <summary>
    ''' Indexes 0 to 7; KunIni fills index 0 with "direkt" and indexes 1 to 7 with "Mux-G1" to
    ''' "Mux-G7".
    ''' </summary>
    Public SrAnschlTab(SrAnschlAnzahl - 1) As String

    Public KunTabDateiName As String
    Public KunTabBakDateiName As String
    Public KunCsvDateiName As String
    Public KunCsvBakDateiName As String
    ''' <summary>
    ''' Path actually read, or empty when no file was found or CSV loading was cancelled.
    ''' </summary>
    Public KunUsedDateiName As String

    Public ReadOnly Property KundenAnzahl As Integer
        Get
            If KunTab Is Nothing Then Return 0
            Return KunTab.Count
        End Get
    End Property

    Public Sub KunTabCsvLaden(ByVal iLizAnzahl As Short, ByVal sPathKunden As String)

        KunTabDateiName = Path.Combine(sPathKunden, kKunTabDateiName)
        KunTabBakDateiName = Path.Combine(sPathKunden, kKunTabBakDateiName)
        KunCsvDateiName = Path.Combine(sPathKunden, kKunCsvDateiName)
        KunCsvBakDateiName = Path.Combine(sPathKunden, kKunCsvBakDateiName)

        ' CSV wins when both files exist. After a TTT load the CSV is written at once, so the next
        ' start takes the CSV branch. This is why the paths must be set above first.
        If File.Exists(KunCsvDateiName) Then
            KunCsvLaden(KunCsvDateiName, iLizAnzahl)
        ElseIf File.Exists(KunTabDateiName) Then
            KunTabLaden(KunTabDateiName, iLizAnzahl)
            KunCsvSpeichern()
        Else
            ' Cancel ends the whole application via End; OK continues with an empty list.
            If MsgBox("Weder Datei" & vbLf & KunCsvDateiName & vbLf & "noch Datei " & vbLf & KunTabDateiName & vbLf & _
                      "konnten gefunden werden", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Kundenliste laden") = MsgBoxResult.Cancel Then
                End
            End If
            KunTab = New List(Of KundenTyp)
            KunUsedDateiName = ""
        End If
    End Sub

    Public Sub KunTabLaden(ByRef iKunTabDateiName As String, ByVal iLizAnzahl As Short)
        Dim i As Short       ' Zähler
        Dim ik As Short     ' FreeFile
        Dim iAnzahl As Integer ' Anzahl Datensätze

        ik = FreeFile()
        Dim zt As New KundenTypStruct()
        zt.Initialize()
        KunTab = New List(Of KundenTyp)
        If File.Exists(iKunTabDateiName) Then
            On Error GoTo L0
            ' Random mode with record length Len(zt), so each FileGet reads exactly one fixed-size
            ' record.
            FileOpen(ik, iKunTabDateiName, OpenMode.Random, OpenAccess.Read, OpenShare.Default, Len(zt))
            ' Integer division drops a trailing partial record. For example, if Len(zt) were 100,
            ' a 1050-byte file gives 10 records, and with iLizAnzahl = 8 only the first 8 are
            ' read.
            iAnzahl = LOF(ik) \ Len(zt)
            If iAnzahl > iLizAnzahl Then iAnzahl = iLizAnzahl
            On Error GoTo L1
            On Error GoTo L2
            For i = 0 To iAnzahl - 1
                ' Each record is read into its own freshly initialized struct before a KundenTyp
                ' is built from it.
                Dim t As New KundenTypStruct()
                t.Initialize()
                FileGet(ik, t)
                KunTab.Add(New KundenTyp(t))
            Next
            FileClose(ik)
            KunUsedDateiName = iKunTabDateiName
        Else
            If MsgBox("Datei " & iKunTabDateiName & " konnte nicht gefunden werden", MsgBoxStyle.OkCancel Or _
                       MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Kundenliste") = MsgBoxResult.Cancel Then
                End
            End If
            KunUsedDateiName = ""
        End If
        ' Also reached after a missing file with OK, so an empty list then counts as loaded and
        ' unchanged.
        KunTabIstGeladen = True
        KunTabIstGeändert = False
        Exit Sub
' Each handler shows its message and then terminates the application with End.
L0:
        MsgBox("Datei " & iKunTabDateiName & " konnte nicht geöffnet werden", MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, "Fataler Fehler")
        End
        Resume Next
L1:
        MsgBox("Datei " & iKunTabDateiName & " konnte nicht im RAM angelegt werden", MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, "Fataler Fehler")
        End
        Resume Next
L2:
        MsgBox("Datei " & iKunTabDateiName & ", Datensatzlesefehler", MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, "Fataler Fehler")
        End
        Resume Next
    End Sub

    Public Sub KunCsvLaden(ByRef iKunCsvDateiName As String, ByVal iLizAnzahl As Short)
        Dim i As Short       ' Zähler
        Dim ik As Short     ' FreeFile
        Dim zsa As String   ' Bitkette

        ik = FreeFile()
        KunTab = New List(Of KundenTyp)
        If File.Exists(iKunCsvDateiName) Then ' Tab ist vorhanden
            ' Datei öffnen
            On Error GoTo L2
            FileOpen(ik, iKunCsvDateiName, OpenMode.Input)
            On Error GoTo L4
            ' Skips the first line as a header; KunCsvSpeichern writes a header line there.
            If Not EOF(ik) Then zsa = LineInput(ik)
            i = 0
            ' First pass reads through up to iLizAnzahl data lines with handler L4 active, so a
            ' read error ends the program before any customer is built.
            While Not EOF(ik) And i < iLizAnzahl
                zsa = LineInput(ik)
                i += 1
            End While
            On Error GoTo L3
            On Error GoTo L4
            ' Rewinds to the start so the second pass rereads the header and the data lines.
            Seek(ik, 1)
            If Not EOF(ik) Then zsa = LineInput(ik)
            i = 0
            ' i counts only accepted rows, so rejected rows do not use up the limit. For example,
            ' rows A (ok), B (error, OK pressed) and C (ok) give A FId 1 and C FId 2.
            While Not EOF(ik) AndAlso i < iLizAnzahl
                zsa = LineInput(ik)
                Dim kun As New KundenTyp(zsa)
                ' An empty FCsvErr means the row was parsed without error.
                If kun.FCsvErr = "" Then
                    i += 1
                    kun.FId = i
                    KunTab.Add(kun)
                Else
                    ' Cancel jumps to L5, which discards every customer read so far; on that path
                    ' the loaded and changed flags are not set.
                    If MsgBox(kun.FCsvErr, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Kundenliste im CSV-Format einlesen") = MsgBoxResult.Cancel Then
                        GoTo L5
                    End If
                End If
            End While
            FileClose(ik) ' Datei schließen
            KunUsedDateiName = iKunCsvDateiName

        Else         ' Tab ist nicht vorhanden
            If MsgBox("Datei " & iKunCsvDateiName & " konnte nicht gefunden werden", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Kundenliste") = MsgBoxResult.Cancel Then
                End
            End If
            KunUsedDateiName = ""
        End If ' Tab ist vorhanden oder nicht
        KunTabIstGeladen = True
        KunTabIstGeändert = False
        Exit Sub
L2:
        MsgBox("Datei " & iKunCsvDateiName & " konnte nicht geöffnet werden", MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, "Fataler Fehler")
        End
        Resume Next
L3:
        MsgBox("Datei " & iKunCsvDateiName & " konnte nicht im RAM angelegt werden", MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, "Fataler Fehler")
        End
        Resume Next
L4:
        MsgBox("Datei " & iKunCsvDateiName & ", Datensatzlesefehler", MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, "Fataler Fehler")
        End
        Resume Next

L5:
        FileClose(ik) ' Datei schließen
        KunTab = New List(Of KundenTyp)
        KunUsedDateiName = ""
    End Sub

    Public Sub KunTabSpeichern()
        ' Liste der Kunden wird für Konvertierung nicht mehr gesichert
    End Sub

    Public Sub KunCsvSpeichern()
        Dim ik As Short     ' FreeFile
        Try
            ' Backup rotation: the old .BAK is deleted and the current CSV becomes the new .BAK
            ' before writing, so after a failed write the previous contents are still in .BAK.
            If File.Exists(KunCsvBakDateiName) Then Kill(KunCsvBakDateiName)
            If File.Exists(KunCsvDateiName) Then Rename(KunCsvDateiName, KunCsvBakDateiName)
            ik = FreeFile()
            FileOpen(ik, KunCsvDateiName, OpenMode.Output)
            ' Eleven column names; the loaders skip this first line.
            PrintLine(ik, "Kennung;Kundenname;Abruf;Modem;MIni;TelNr;GPassw;Mux;Ger;Kanal;MPassw")
            For Each kun As KundenTyp In KunTab
                PrintLine(ik, kun.ToCsv())
            Next
            FileClose(ik)
            ' Cleared only after a complete write; after an exception it stays True, which
            ' KunTabEntfernen relies on to keep the list.
            KunTabIstGeändert = False
        Catch ex As Exception
            ' ik is nonzero only once FreeFile has run inside the Try.
            If ik <> 0 Then FileClose(ik)
            MsgBox("Datei " & KunCsvDateiName & " konnte nicht gespeichert werden.", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Reads no file: it sets the paths, empties the list, marks it as not loaded and resets the
    ''' selection and the current customer.
    ''' </summary>
    Public Sub KunIni(ByVal sPathKunden As String)
        KunTabIstGeladen = False
        KunTab = New List(Of KundenTyp)
        KunTabDateiName = Path.Combine(sPathKunden, kKunTabDateiName)
        KunTabBakDateiName = Path.Combine(sPathKunden, kKunTabBakDateiName)
        KunCsvDateiName = Path.Combine(sPathKunden, kKunCsvDateiName)
        KunCsvBakDateiName = Path.Combine(sPathKunden, kKunCsvBakDateiName)
        SrAnschlTab(0) = "direkt"
        SrAnschlTab(1) = "Mux-G1"
        SrAnschlTab(2) = "Mux-G2"
        SrAnschlTab(3) = "Mux-G3"
        SrAnschlTab(4) = "Mux-G4"
        SrAnschlTab(5) = "Mux-G5"
        SrAnschlTab(6) = "Mux-G6"
        SrAnschlTab(7) = "Mux-G7"
        ' -1 means no customer is selected.
        KunSel = -1
        bKunNeu = False
        bKunTemp = False
        KundeIni()
    End Sub

    Public Sub KundeIni()
        Kunde = New KundenTyp()
    End Sub

    ''' <summary>
    ''' Returns Kan unchanged unless the device has TypNr 1. In that case channels 3, 4, 5 and 6 map
    ''' to 7, 3, 5 and 0, so Kan = 4 gives 3 and Kan = 2 stays 2.
    ''' </summary>
    Public Function KanNrToAbr(ByRef GerIdx As Short, ByRef Kan As Short) As Short
        KanNrToAbr = Kan
        ' -1 stands for no device; the device table is then never touched.
        If GerIdx <> -1 Then
            If FGerCfg.EGer(GerIdx).TypNr = 1 Then
                Select Case Kan
                    Case 3
                        KanNrToAbr = 7
                    Case 4
                        KanNrToAbr = 3
                    Case 5
                        KanNrToAbr = 5
                    Case 6
                        KanNrToAbr = 0
                End Select
            End If
        End If
    End Function

    ''' <summary>
    ''' If the user answers No, SaveChanges has already cleared the list and the changed flag stays
    ''' True, so ResetKunden is not called a second time.
    ''' </summary>
    Public Sub KunTabEntfernen()
        If KunTabIstGeladen Then
            ' A failed save keeps the list with its changes; otherwise it is reset afterwards.
            SaveChanges()
            If Not KunTabIstGeändert Then ResetKunden()
        End If
    End Sub

    Public Sub SaveChanges()
        Dim message As String
        If KunTabIstGeladen Then
            If KunTabIstGeändert Then
                message = "Kundenliste wurde geändert" & vbCr & "Jetzt speichern?"
                ' Yes writes the CSV; No only clears the list in memory and leaves the file as it
                ' was.
                If MessageBox.Show(message, "Speichern", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    KunCsvSpeichern()
                Else
                    ResetKunden()
                End If
            End If
        End If
    End Sub

    Public Sub ResetKunden()
        ' Leaves KunTabIstGeändert as it is, so a discarded list still counts as changed.
        KunTab.Clear()
        KunTabIstGeladen = False
        KunUsedDateiName = ""
    End Sub

    ''' <summary>
    ''' With NurMarkierte set, marked customers get Quit 102 and unmarked ones 32; otherwise every
    ''' customer gets 102.
    ''' </summary>
    Public Sub KunTabSetQuit(ByRef NurMarkierte As Boolean)
        For Each kun As KundenTyp In KunTab
            If NurMarkierte Then
                kun.Quit = IIf(kun.Mark, 102S, 32S)
            Else
                kun.Quit = 102S
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns MIni of the first marked customer. If none is marked, or NurMarkierte is False, it
    ''' falls back to the first customer's MIni, and an empty list gives 1.
    ''' </summary>
    Public Function KunTabGet1MIni(ByRef NurMarkierte As Boolean) As Short
        If NurMarkierte Then
            For Each kun As KundenTyp In KunTab
                If kun.Mark Then Return kun.MIni
            Next
        End If
        If (KunTab.Count > 0) Then Return KunTab(0).MIni
        Return 1
    End Function

    ''' <summary>
    ''' Rewrites the TTT file from the KundenAltTyp record layout into the KundenTypStruct layout,
    ''' keeping the original as .BAK.
    ''' </summary>
    Public Sub KunTabKonvert(ByVal iLizAnzahl As Short)
        ' Konvertierung nur für EN ... FR, alle Minis werden auf MIni1 gesetzt
        Dim iKunLiz As New KundenAltTyp()
        iKunLiz.Initialize()
        Dim iKunStruct As New KundenTypStruct()
        iKunStruct.Initialize()
        Dim iAnz As Integer
        Dim AnzBak As Short
        Dim FreNr As Short

        If Not File.Exists(KunTabDateiName) Then Exit Sub
        ' Any error from FileLen, such as a missing or empty file, leaves the method silently
        ' through L0.
        On Error GoTo L0
        ' File length decides the format. A length divisible by the new record size is taken as
        ' already converted, and a length not divisible by the old size is left alone. A file
        ' whose length fits both sizes counts as new.
        If FileLen(KunTabDateiName) Mod Len(iKunStruct) = 0 Then Exit Sub
        If FileLen(KunTabDateiName) Mod Len(iKunLiz) > 0 Then Exit Sub
        If MsgBox("Das Format ihrer Kundenliste muß aktualisiert werden." & vbLf & "Konvertierung starten", MsgBoxStyle.OkCancel, "Kundenliste") <> MsgBoxResult.Ok Then Exit Sub
        On Error GoTo L2
        If File.Exists(KunTabBakDateiName) Then Kill(KunTabBakDateiName)
        ' The renamed original becomes both the backup and the conversion source.
        If File.Exists(KunTabDateiName) Then Rename(KunTabDateiName, KunTabBakDateiName)
        AnzBak = FreeFile()
        FileOpen(AnzBak, KunTabBakDateiName, OpenMode.Random, OpenAccess.Read, OpenShare.Default, Len(iKunLiz))
        iAnz = LOF(AnzBak) \ Len(iKunLiz)
        If iAnz > iLizAnzahl Then iAnz = iLizAnzahl
        FreNr = FreeFile()
        FileOpen(FreNr, KunTabDateiName, OpenMode.Random, OpenAccess.Write, OpenShare.Default, Len(iKunStruct))
        ' These fields have no counterpart in the old record and are set once; the loop overwrites
        ' only the copied fields, so every written record keeps these values.
        iKunStruct.EOS1 = 0
        iKunStruct.EOS2 = 0
        iKunStruct.EOS3 = 0
        iKunStruct.EOS4 = 0
        iKunStruct.EOS5 = 0
        iKunStruct.Kan(0) = False
        iKunStruct.MIni = 1

        ' Capped at iLizAnzahl; records beyond the cap are not written to the new file but remain
        ' in the .BAK.
        For ix As Short = 0 To iAnz - 1
            FileGet(AnzBak, iKunLiz)
            iKunStruct.Mark = iKunLiz.Mark
            iKunStruct.Quit = iKunLiz.Quit
            iKunStruct.Kenn = iKunLiz.Kenn
            iKunStruct.Name = iKunLiz.Name
            iKunStruct.TelNr = iKunLiz.TelNr
            iKunStruct.Pass = iKunLiz.Pass
            iKunStruct.Sr = iKunLiz.Sr
            iKunStruct.Ger = iKunLiz.Ger
            iKunStruct.Kan(1) = iKunLiz.Kan(1)
            iKunStruct.Kan(2) = iKunLiz.Kan(2)
            iKunStruct.Kan(3) = iKunLiz.Kan(3)
            iKunStruct.Kan(4) = iKunLiz.Kan(4)
            iKunStruct.Kan(5) = iKunLiz.Kan(5)
            iKunStruct.Kan(6) = iKunLiz.Kan(6)
            ' FilePut without a record number writes the records one after another.
            FilePut(FreNr, iKunStruct)
        Next
        FileClose(AnzBak)
        FileClose(FreNr)
        Exit Sub

L0: ' Datei leer oder gelöscht
        Exit Sub
        Resume Next
L2: ' Kill und/oder Rename Fehler
        ' Closes whichever file numbers were already obtained before the user is told to re-enter
        ' the list.
        If AnzBak <> 0 Then FileClose(AnzBak)
        If FreNr <> 0 Then FileClose(FreNr)
        MsgBox("Datei " & KunTabDateiName & " konnte nicht konvertiert werden." & vbLf & "Bitte Kundenliste löschen und neu eingeben.", MsgBoxStyle.Critical, "Kundenliste")
        Exit Sub
        Resume Next
    End Sub

End Module
