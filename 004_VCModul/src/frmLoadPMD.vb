Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
''' <summary>
''' Sensor-Parameter laden: schreibt die Register PSENSB00..B33 aus einer PMD-Datei des Sensors
''' (Sensorverzeichnis, S&lt;id&gt;.PMD bzw. SN&lt;id&gt;.PMD) über das IEC-Protokoll in ein Gerät
''' (frmIECComExt: W1 je Register, W2, B0). Gelesen wird mit Telegramm 21 wie bei der Justage.
''' </summary>
Friend Class frmLoadPMD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Param ist der Name in der PMD-Datei (B00 ...), DEA der Name im IEC-Telegramm. OldValue ist
    ''' der Gerätewert, NewValue der Wert aus der Datei (HasNew, wenn die Datei ihn enthält).
    ''' </summary>
    Private Structure TRegister
        Dim Param As String
        Dim DEA As String
        Dim OldValue As String
        Dim NewValue As Double
        Dim HasNew As Boolean
    End Structure

    ''' <summary>
    ''' Sixteen entries, indexes 0 to 15, one for each PSENS register.
    ''' </summary>
    Private Registers(15) As TRegister
    Private IECKomm As CIECKomm
    ''' <summary>
    ''' Refers to the same object as IECKomm: Read and Cancel are used through Komm, the raw reply
    ''' OrigTel through IECKomm.
    ''' </summary>
    Private Komm As _CBaseKomm
    Private Const C_DEAFactoryNr As String = "abc"
    Private Const C_DEAPSensID As String = "zjbb"

    Public Sub InitIECDevice()
        Dim i As Short
        ' Registerreihenfolge und Telegrammnamen wie frmJustage.InitIECDevice
        For i = 0 To 15
            ' Row and column come from integer division and remainder by 4, e.g. i = 6 gives "B12"
            ' and i = 15 gives "B33"; the telegram name runs from "zjbga" for i = 0 to "zjbgp" for
            ' i = 15.
            Registers(i).Param = "B" & CStr(i \ 4) & CStr(i Mod 4)
            Registers(i).DEA = "zjbg" & Chr(Asc("a") + i)
        Next

        ' The registers must be named before ReadDevice, because ReadDevice matches the reply's
        ' names against DEA.
        IECKomm = New CIECKomm()
        Komm = IECKomm
        ReadDevice()

        ' Vorschlag: PMD-Datei zum Sensor des Geräts
        If txtPSensID.Text <> "" Then
            ' The S file is preferred; the SN file is tried only if it is missing, and neither is
            ' tried when the read produced no sensor ID.
            If FileExists(GetSensorDir() & "S" & txtPSensID.Text & ".PMD") Then
                LoadPMDFile(GetSensorDir() & "S" & txtPSensID.Text & ".PMD")
            ElseIf FileExists(GetSensorDir() & "SN" & txtPSensID.Text & ".PMD") Then
                LoadPMDFile(GetSensorDir() & "SN" & txtPSensID.Text & ".PMD")
            End If
        End If
        ' FillList reads Komm.Cancel, so it must come after Komm is set.
        FillList()
    End Sub

    ' Parameterabfrage IEC (Telegramm 21) und Zerlegen der Einträge name(wert)
    Private Sub ReadDevice()
        Dim aLines() As String
        Dim sLine As String
        Dim sDEA As String
        Dim sValue As String
        Dim i As Short

        For i = 0 To 15
            ' Cleared first, so a cancelled or incomplete read shows empty device values instead
            ' of stale ones.
            Registers(i).OldValue = ""
        Next
        Komm.Read("21")
        ' On cancel the text boxes keep their earlier contents and nothing is parsed.
        If Komm.Cancel Then Exit Sub

        ' Each Chr(2) becomes a line break and LF becomes CR, so splitting on CR yields one entry
        ' per item; the empty pieces this produces fail the bracket test below.
        aLines = Split(VB.Replace(VB.Replace(IECKomm.OrigTel, Chr(2), vbCrLf), vbLf, vbCr), vbCr)
        For Each sLine In aLines
            ' The name must be at least one character long and a closing bracket must follow the
            ' first opening one.
            If InStr(sLine, "(") > 1 And InStr(sLine, ")") > InStr(sLine, "(") Then
                sDEA = Trim(VB.Left(sLine, InStr(sLine, "(") - 1))
                ' For "xy(12.5)" the opening bracket is at 3 and the closing one at 8, so Mid
                ' takes 8 - 3 - 1 = 4 characters from position 4: "12.5".
                sValue = Mid(sLine, InStr(sLine, "(") + 1, InStr(sLine, ")") - InStr(sLine, "(") - 1)
                Select Case sDEA
                    Case C_DEAFactoryNr : txtFactoryNumber.Text = sValue
                    Case C_DEAPSensID : txtPSensID.Text = sValue
                    Case Else
                        For i = 0 To 15
                            ' Names that match no register are ignored.
                            If Registers(i).DEA = sDEA Then Registers(i).OldValue = sValue
                        Next
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Liest die Zeilen "Bxy = Wert"; neuere Blöcke stehen am Ende der Datei, also gilt der letzte
    ''' Eintrag je Register.
    ''' </summary>
    Private Sub LoadPMDFile(ByVal sFile As String)
        Dim sLine As String
        Dim sName As String
        Dim sValue As String
        Dim i As Short

        For i = 0 To 15
            ' Reset so a register missing from this file is not sent; its old NewValue stays but
            ' is ignored while HasNew is False.
            Registers(i).HasNew = False
        Next
        txtFile.Text = sFile
        Try
            For Each sLine In System.IO.File.ReadAllLines(sFile, System.Text.Encoding.Default)
                If InStr(sLine, "=") > 0 Then
                    ' Upper-casing lets "b12" match "B12"; the decimal separator is converted
                    ' before IsNumeric checks the value.
                    sName = UCase(Trim(VB.Left(sLine, InStr(sLine, "=") - 1)))
                    sValue = ConvertDecimalSeparator(Trim(Mid(sLine, InStr(sLine, "=") + 1)))
                    For i = 0 To 15
                        ' A non-numeric value is skipped and leaves any earlier value of that
                        ' register in place.
                        If Registers(i).Param = sName And IsNumeric(sValue) Then
                            Registers(i).NewValue = CDbl(sValue)
                            Registers(i).HasNew = True
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            ' Values read before the error keep HasNew, and txtFile already shows the file.
            MsgBox(ex.Message)
            MyLogging.WriteExceptionLog(ex)
        End Try
    End Sub

    Private Sub FillList()
        Dim bAny As Boolean = False
        lvParams.Items.Clear()
        For i As Short = 0 To 15
            Dim lvItem As ListViewItem = lvParams.Items.Add("PSENS" & Registers(i).Param)
            lvItem.SubItems.Add(Registers(i).OldValue)
            lvItem.SubItems.Add(If(Registers(i).HasNew, Registers(i).NewValue.ToString("0.000000"), ""))
            bAny = bAny Or Registers(i).HasNew
        Next
        ' Sending is possible only if the file supplied at least one register and the device read
        ' was not cancelled.
        cmdLoad.Enabled = bAny And Not Komm.Cancel
    End Sub

    Private Sub cmdFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFile.Click
        dlgOpen.InitialDirectory = GetSensorDir()
        dlgOpen.Filter = "PMD (*.PMD)|*.PMD"
        dlgOpen.FileName = ""
        If dlgOpen.ShowDialog() = DialogResult.OK Then
            LoadPMDFile(dlgOpen.FileName)
            FillList()
        End If
    End Sub

    Private Sub cmdLoad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoad.Click
        Dim IECExtfrm As frmIECComExt
        Dim StartCulture As Globalization.CultureInfo
        Dim nr As Short = 0
        Dim bOK As Boolean = True

        ' The user confirms the sensor ID and file before anything is written.
        If MsgBox(FLanguageUtils.GetItem(4380, "Sensor-ID:", "") & " " & txtPSensID.Text & vbCr &
                  FLanguageUtils.GetItem(2583, "Datei", "") & ": " & txtFile.Text, MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then Exit Sub

        IECExtfrm = New frmIECComExt
        ' Index 0 stays unused; the entries to send start at 1, and nr counts them.
        ReDim IECExtfrm.StoreValues(0)
        ' Punkt als Dezimaltrenner im Telegramm, höchstens neun Zeichen (wie die Justage)
        StartCulture = System.Threading.Thread.CurrentThread.CurrentCulture
        ' With en-US the number uses a point; cutting to nine characters turns 123.456789 into
        ' "123.45678", while -1.5 gives "-1.500000" unchanged.
        System.Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.CreateSpecificCulture("en-US")
        For i As Short = 0 To 15
            If Registers(i).HasNew Then
                nr = nr + 1
                ReDim Preserve IECExtfrm.StoreValues(nr)
                IECExtfrm.StoreValues(nr).DEA = Registers(i).DEA
                IECExtfrm.StoreValues(nr).Value = Mid(Registers(i).NewValue.ToString("0.000000"), 1, 9)
            End If
        Next
        ' The thread's own culture is restored before the dialog runs.
        System.Threading.Thread.CurrentThread.CurrentCulture = StartCulture

        IECExtfrm.ShowDialog()
        ' Results are only checked when the transfer dialog was not cancelled.
        If IECExtfrm.Cancel = False Then
            ' Starts at 1 to skip the unused entry; with no entries UBound is 0 and the loop does
            ' not run.
            For i As Short = 1 To UBound(IECExtfrm.StoreValues)
                If Not IECExtfrm.StoreValues(i).OK Then
                    MsgBox(FLanguageUtils.GetItem(4453, "Übertragungsfehler bei Parameter:", "") & IECExtfrm.StoreValues(i).DEA, MsgBoxStyle.Exclamation)
                    bOK = False
                End If
            Next
            ' Kontrolle: Register neu lesen
            ReadDevice()
            ' After the re-read the device column shows the written values, while the file column
            ' is unchanged because HasNew is kept.
            FillList()
            ' The success message appears only if no entry reported a transfer error.
            If bOK Then MsgBox(FLanguageUtils.GetItem(2391, "Sensor-Parameter geschrieben", ""))
        End If
        ' The transfer dialog is closed whether or not it was cancelled.
        IECExtfrm.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Close()
    End Sub

    Private Sub InitControls()
        DoubleBuffered = MyHelper.InitThisForm(Me, False)
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        UpdateLanguage()
    End Sub

    Public Sub UpdateLanguage()
        Text = FLanguageUtils.GetItem("loadPMD", "Sensor-Parameter laden", "")
        lblFactoryNumber.Text = FLanguageUtils.GetItem(1433, "Fabriknummer", "") & ":"
        lblPSensID.Text = FLanguageUtils.GetItem(4380, "Sensor-ID:", "")
        lblFile.Text = FLanguageUtils.GetItem(2583, "Datei", "") & ":"
        lvParams.Columns(0).Text = FLanguageUtils.GetItem(1329, "Wert", "")
        lvParams.Columns(1).Text = FLanguageUtils.GetItem(2413, "Sensor-Daten", "")
        lvParams.Columns(2).Text = FLanguageUtils.GetItem(2583, "Datei", "")
        cmdLoad.Text = FLanguageUtils.GetItem(8327, "Senden", "")
        cmdCancel.Text = FLanguageUtils.GetItem(7956, "Schließen", "")
        ToolTip1.SetToolTip(cmdFile, FLanguageUtils.GetItem(5025, "Datei wählen", ""))
    End Sub
End Class
