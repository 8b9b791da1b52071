' Lists the measuring-device configurations stored as device<N>.ini files in DataDir and lets the
' user edit, create or delete them. On load the list is filled from those files, each entry
' showing the file's General/Name and carrying the number N as its item data. Edit, double-click
' and New all pass a "device<N>" base name to frmConfigNormal through its FDeviceName field before
' showing it, so that form works out the file from that name. Delete removes the file and refills
' the list so entries and files stay in step.
Imports ZenriTec
Imports System.IO

Friend Class frmDeviceSelect
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Upper bound on the device number that cmdNew_Click will look for, so at most device1.ini
    ''' through device20.ini can be created from this form.
    ''' </summary>
    Const C_MaxDevice As Short = 20
    ''' <summary>
    ''' Rebuilds the list from scratch on every call, so it can be called again after a file is
    ''' deleted.
    ''' </summary>
    Private Sub FillDeviceNames()
        Dim NoError As Boolean

        Dim dbName As String
        Dim dbItemData As Short
        Dim DevicePath As String

        NoError = True
        lstDeviceNames.DisplayMember = "DisplayString"
        lstDeviceNames.ValueMember = "ItemData"
        lstDeviceNames.Items.Clear()

        ' Dir with a pattern starts an enumeration, and each later call to Dir() with no arguments
        ' returns the next match until it returns an empty string.
        DevicePath = Dir(DataDir & "\device*.ini", FileAttribute.Normal)
        Do Until DevicePath = ""

            Dim st = System.IO.Path.Combine(DataDir, DevicePath)
            dbName = ReadPrivateProfileString(DataDir & "\" & DevicePath, "General", "Name", "", True)
            Dim DeviceType As String = ReadConfigString(st, "General", "Devicetype", "", True)

            ' Files with no General/Name value are not listed.
            If dbName > "" Then
                ' Vorhandene Datei wurde eingelesen. (Format MC4: Devicename)
                On Error Resume Next
                ' The number is taken from between "device" (six characters) and the first dot:
                ' for "device12.ini" the dot is at 9, so Mid reads 2 characters from position 7
                ' and gives 12.
                dbItemData = CShort(Mid(DevicePath, 7, InStr(DevicePath, ".") - 7))

                ' A name such as "deviceX.ini" fails the conversion and is reported instead of
                ' being listed.
                If Err.Number Then
                    MsgBox("Ungültiger Dateiname für device-Datei: " & DevicePath)
                Else
                    ' Devices of type 7 are listed only when GetBeamexMC6 returns an object for
                    ' that name, while any other type is always listed.
                    Select Case DeviceType
                        Case CShort(7).ToString
                            Dim mc6 = GetBeamexMC6(dbName)
                            If Not mc6 Is Nothing Then
                                lstDeviceNames.Items.Add(New ComboItem(dbName, dbItemData))
                            End If
                        Case Else

                            lstDeviceNames.Items.Add(New ComboItem(dbName, dbItemData))
                    End Select

                End If

            End If

            ' Must be called on every pass, including skipped or invalid files, or the loop would
            ' never end.
            DevicePath = Dir()
        Loop

    End Sub
    Private Function GetSelectedDevice() As Stamm_Pruefmittel
        Dim mItem As MyControlItem

        mItem = CType(lstDeviceNames.Items(lstDeviceNames.SelectedIndex), MyControlItem)
        If Not IsNothing(mItem) Then
            Return CType(mItem.FDataObject, Stamm_Pruefmittel)
        End If

        Return Nothing
    End Function

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        Dim NoError As Boolean
        Dim DeviceName As String

        NoError = True
        ' Rebuilds the file's base name from the selected entry's number, e.g. 12 gives
        ' "device12".
        DeviceName = "device" & lstDeviceNames.Items(lstDeviceNames.SelectedIndex).itemdata

        If MsgBox(FLanguageUtils.GetItem(4146, "Wollen Sie das markierte Gerät wirklich löschen? Alle gespeicherten Daten gehen dabei verloren!", ""), MsgBoxStyle.OkCancel, FLanguageUtils.GetItem(1589, "Bestätigen", "")) = MsgBoxResult.Ok Then
            Dim nr_path = DataDir & "\" & DeviceName & ".ini"
            Kill(nr_path)
            ' Refilling the list keeps the deleted entry from staying visible.
            Call FillDeviceNames()
        End If
    End Sub

    Private Sub cmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew.Click
        Dim NoError As Boolean
        Dim DeviceName As String
        Dim i As Short

        NoError = True

        DeviceName = "" : i = 0
        ' Takes the first free number: if device1.ini and device2.ini exist, the loop stops at i =
        ' 3.
        Do
            i = i + 1
            DeviceName = Dir(DataDir & "\device" & i & ".ini", FileAttribute.Normal)
        Loop Until (DeviceName = "") Or (i = C_MaxDevice)

        ' A non-empty result means all numbers up to C_MaxDevice are in use, so nothing is
        ' created.
        If DeviceName <> "" Then Exit Sub
        DeviceName = "device" & i

        ' Konfigurierungsoberfläche mit leerer Datei starten
        frmConfigNormal.FDeviceName = DeviceName
        ' This form closes after the hand-off, whereas cmdSelect_Click leaves it open.
        frmConfigNormal.Show()
        Me.Close()
    End Sub
    Private Sub cmdSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelect.Click
        Dim NoError As Boolean
        Dim DeviceName As String

        NoError = True

        ' Without this check, pressing Edit with nothing selected would index the list at -1.
        If lstDeviceNames.SelectedIndex < 0 Then Exit Sub
        DeviceName = "device" & lstDeviceNames.Items(lstDeviceNames.SelectedIndex).itemdata

        frmConfigNormal.FDeviceName = DeviceName
        frmConfigNormal.Show()
    End Sub

    Private Sub frmDeviceSelect_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call FillDeviceNames()
    End Sub


    Private Sub lstDeviceNames_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstDeviceNames.SelectedIndexChanged
        ' Edit and Delete both act on one entry, so they are enabled only while exactly one item
        ' is selected.
        cmdSelect.Enabled = lstDeviceNames.SelectedItems.Count = 1
        cmdDelete.Enabled = lstDeviceNames.SelectedItems.Count = 1
    End Sub
    Private Sub lstDeviceNames_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstDeviceNames.DoubleClick
        ' Double-clicking an entry works the same as pressing Edit.
        cmdSelect_Click(cmdSelect, New System.EventArgs())
    End Sub


    Private Sub InitControls()
        Me.DoubleBuffered = InitThisForm(Me, False)
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        UpdateLanguage()
    End Sub

    Public Sub UpdateLanguage()
        cmdDelete.Text = FLanguageUtils.GetItem(1821, "&Löschen", "")
        cmdNew.Text = FLanguageUtils.GetItem(4154, "&Neu", "")
        cmdCancel.Text = FLanguageUtils.GetItem(7956, "&Schließen", "")

        ' The "&" is added here rather than in the text, so the first letter of the translated
        ' caption becomes the access key.
        cmdSelect.Text = "&" & FLanguageUtils.GetItem(4142, "Bearbeiten", "")
        Me.Text = FLanguageUtils.GetItem(4152, "Messgerät auswählen", "")
    End Sub


End Class
