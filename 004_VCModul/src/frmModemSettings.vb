' Lets the user edit modem settings kept in the "CommunicationVC2Modul" section of the VC ini
' file. On load the form resolves the ini path, fills the port and baud lists from ComSettings,
' and selects entries from the saved values. Save writes every field back and then closes the
' form. Port and baud choices are stored as 1-based tokens such as "Interface2" or "Baud4", so the
' stored number is always the list index plus one.
Option Strict Off

Friend Class frmModemSettings
    Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Ini path set on load; every read and write in this form uses it.
    ''' </summary>
    Private _sIniFile As String

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
	
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        Dim sTemp As String

        ' Index 3 is stored as "Baud4", which load turns back into index 3.
        sTemp = "Baud" & CStr(cboModemBaudrate.SelectedIndex + 1)
        Kernel32.WritePrivateProfileString("CommunicationVC2Modul", "ModemBaud", sTemp, _sIniFile)
        Kernel32.WritePrivateProfileString("CommunicationVC2Modul", "ModemInterface", "Interface" & CStr(CDbl(CStr(cboModemInterface.SelectedIndex)) + 1), _sIniFile)
        ' The stored token is itself a key in the same section. Its value names the actual port
        ' and defaults to "COM1". That value is copied into shared state, so other code gets the
        ' new port without rereading the file.
        gVCPCState.sModemInterface = ReadPrivateProfileString(_sIniFile, "CommunicationVC2Modul", "Interface" & CStr(cboModemInterface.SelectedIndex + 1), "COM1", True)
        Kernel32.WritePrivateProfileString("CommunicationVC2Modul", "ModemIni1", txtIni1.Text, _sIniFile)
        Kernel32.WritePrivateProfileString("CommunicationVC2Modul", "ModemIni2", txtIni2.Text, _sIniFile)
        ' Load treats any value other than "1" as the second string, and any dial mode other than
        ' "Frequency" as pulse dialing.
        If optIniString1.Checked Then sTemp = "1" Else sTemp = "2"
        Kernel32.WritePrivateProfileString("CommunicationVC2Modul", "IniString", sTemp, _sIniFile)
        If optFrequencyDial.Checked Then sTemp = "Frequency" Else sTemp = "Pulse"
        Kernel32.WritePrivateProfileString("CommunicationVC2Modul", "DialMode", sTemp, _sIniFile)
        Kernel32.WritePrivateProfileString("CommunicationVC2Modul", "LinePrefix", txtAmt.Text, _sIniFile)
        Close()
    End Sub

    Private Sub frmModemSettings_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        Dim n As Short
        Dim sTemp As String

        _sIniFile = GetVCIniFile()

        FillCOMPorts()
        If ComSettings.NrOfComPorts > 0 Then
            n = ComSettings.NrOfComPorts - 1
            For i = 0 To n
                cboModemInterface.Items.Add(ComSettings.sInterface(i))
            Next i
            sTemp = ReadPrivateProfileString(_sIniFile, "CommunicationVC2Modul", "ModemInterface", "Interface1", True)
            ' Drops the 9-character "Interface" prefix, so the default "Interface1" becomes 1 and
            ' then index 0. A number outside the list selects the first port.
            n = CShort(Mid(sTemp, 10)) - 1
            If n > -1 And n < cboModemInterface.Items.Count Then
                cboModemInterface.SelectedIndex = n
            Else
                cboModemInterface.SelectedIndex = 0
            End If
        Else
            ' With no ports the interface list stays empty and only this message is shown.
            MsgBox(FLanguageUtils.GetItem(7795, "Keine Schnittstelle vorhanden!", ""))
        End If

        FillBaudrates()
        ' Errors while filling the baud list are ignored until On Error GoTo 0 restores normal
        ' handling.
        On Error Resume Next
        ' Adds the elements from index 0 through UBound minus 1.
        n = UBound(ComSettings.sBaudrate) - 1
        For i = 0 To n
            cboModemBaudrate.Items.Add(ComSettings.sBaudrate(i))
        Next i

        On Error GoTo 0
        sTemp = ReadPrivateProfileString(_sIniFile, "CommunicationVC2Modul", "ModemBaud", "Baud4", True)
        ' Drops the 4-character "Baud" prefix, so the default "Baud4" becomes 4 and then index 3.
        i = CShort(Mid(sTemp, 5)) - 1
        cboModemBaudrate.SelectedIndex = i

        txtIni1.Text = ReadPrivateProfileString(_sIniFile, "CommunicationVC2Modul", "ModemIni1", "AT E0", True)
        txtIni2.Text = ReadPrivateProfileString(_sIniFile, "CommunicationVC2Modul", "ModemIni2", "", True)

        sTemp = ReadPrivateProfileString(_sIniFile, "CommunicationVC2Modul", "IniString", "1", True)
        If sTemp = "1" Then
            optIniString1.Checked = True
        Else
            optIniString2.Checked = True
        End If
        sTemp = ReadPrivateProfileString(_sIniFile, "CommunicationVC2Modul", "DialMode", "Frequency", True)
        If sTemp = "Frequency" Then
            optFrequencyDial.Checked = True
        Else
            optPulsedial.Checked = True
        End If
        txtAmt.Text = ReadPrivateProfileString(_sIniFile, "CommunicationVC2Modul", "LinePrefix", "", True)

    End Sub
    ''' <summary>
    ''' Turns on double buffering when the helper returns True, centers the form, disables
    ''' maximizing, and then applies the translated captions.
    ''' </summary>
    Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MaximizeBox = False

        UpdateLanguage()
    End Sub
    Public Sub UpdateLanguage()
        ' The "PC <-> Modem" suffix is added after the lookup and is never translated.
        Me.lblBaudrate.Text = FLanguageUtils.GetItem(1129, "Baudrate", "") & "   PC <-> Modem"
        Me.lblAmt.Text = FLanguageUtils.GetItem(1962, "Amtholung:", "")
        Me.lblSchnittstelle.Text = FLanguageUtils.GetItem(1880, "Schnittstelle", "")

        ' The OK caption is fixed, while the other captions come from the language table with
        ' German fallback text.
        Me.cmdSave.Text = "&OK"
        Me.cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        Me.cntDialtype.Text = FLanguageUtils.GetItem(1974, "Wählverfahren", "")
        Me.optPulsedial.Text = "&" & FLanguageUtils.GetItem(1975, "Pulswahl", "")
        Me.optFrequencyDial.Text = "&" & FLanguageUtils.GetItem(1976, "Tonwahl", "")
        Me.cntInitializationString.Text = "&" & FLanguageUtils.GetItem(1978, "Initialisierungs-String", "") & " "
        Me.Text = FLanguageUtils.GetItem(1960, "Modem-Übertragung", "")

    End Sub
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBaudrate.Click

    End Sub
End Class
