Option Strict Off

''' <summary>
''' PC side of the direct VC interface: COM port and baud rate used by mdivc.Connect, plus the
''' Bluetooth adapter and manual (no device) switches, all kept in [CommunicationVC2Modul].
''' </summary>
Friend Class frmTransfer
    Inherits System.Windows.Forms.Form

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes the dialog's choices into gVCPCState and ComSettings, saves them, then works out the
    ''' communication mode and refreshes the status bar before closing. If a list has nothing
    ''' selected (index -1, as when no COM port was listed), the stored index is left as it was.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        ' sInterface is indexed from 0 like the list; sBaudrate from 1, so list index n is the
        ' rate sBaudrate(n + 1), which is what iIndexBaudrate means everywhere (frmSend).
        If cboInterface.SelectedIndex >= 0 Then gVCPCState.iIndexInterface = CShort(cboInterface.SelectedIndex)
        If cboBaudrate.SelectedIndex >= 0 Then gVCPCState.iIndexBaudrate = CShort(cboBaudrate.SelectedIndex)
        ComSettings.bBluetooth = (chkBluetooth.CheckState = CheckState.Checked)
        ComSettings.bManuell = (chkManuell.CheckState = CheckState.Checked)
        ' Runs only after all four values are assigned, so it works on the new selections.
        SaveCommSettings()

        ' The same rule FillCOMPorts applies at start-up.
        If ComSettings.bManuell Then
            ' When manual is switched off, only the "gcManual" marker is replaced by the localized
            ' direct-interface name. Any other sCommunication value is left as it is.
            gVCPCState.sCommunication = "gcManual"
        ElseIf gVCPCState.sCommunication = "gcManual" Then
            gVCPCState.sCommunication = FLanguageUtils.GetItem("gcCommDirect", "VC-Schnittstelle", "")
        End If

        ' Comes after sCommunication is set, so the status bar shows the mode just chosen.
        SetStatusBar()
        Me.Close()
    End Sub

    Private Sub frmTransfer_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short

        ' FillCOMPorts runs before NrOfComPorts and sInterface are read, so the list shows what
        ' that call produced.
        FillCOMPorts()
        cboInterface.Items.Clear()
        If ComSettings.NrOfComPorts > 0 Then
            For i = 0 To ComSettings.NrOfComPorts - 1
                cboInterface.Items.Add(ComSettings.sInterface(i))
            Next i
            ' A stored index outside the current port list falls back to the first port. For
            ' example, with two ports and a stored 3, index 0 is selected.
            If gVCPCState.iIndexInterface >= 0 And gVCPCState.iIndexInterface < cboInterface.Items.Count Then
                cboInterface.SelectedIndex = gVCPCState.iIndexInterface
            Else
                cboInterface.SelectedIndex = 0
            End If
        Else
            ' With no port, the list stays empty with nothing selected, so a later OK keeps the
            ' old iIndexInterface.
            MsgBox(FLanguageUtils.GetItem(7795, "Keine Schnittstelle vorhanden!", ""))
        End If

        FillBaudrates()
        cboBaudrate.Items.Clear()
        If Not IsNothing(ComSettings.sBaudrate) Then
            ' Starting at 1 skips element 0 of sBaudrate. An array that is Nothing leaves the list
            ' empty, and then nothing is selected below.
            For i = 1 To UBound(ComSettings.sBaudrate)
                cboBaudrate.Items.Add(ComSettings.sBaudrate(i))
            Next i
        End If
        If gVCPCState.iIndexBaudrate >= 0 And gVCPCState.iIndexBaudrate < cboBaudrate.Items.Count Then
            cboBaudrate.SelectedIndex = gVCPCState.iIndexBaudrate
        ElseIf cboBaudrate.Items.Count > 0 Then
            cboBaudrate.SelectedIndex = 0
        End If

        chkBluetooth.CheckState = If(ComSettings.bBluetooth, CheckState.Checked, CheckState.Unchecked)
        chkManuell.CheckState = If(ComSettings.bManuell, CheckState.Checked, CheckState.Unchecked)
    End Sub

    Private Sub InitControls()
        ' DoubleBuffered takes whatever InitThisForm returns, and UpdateLanguage sets the texts
        ' afterwards.
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MaximizeBox = False

        UpdateLanguage()
    End Sub

    Public Sub UpdateLanguage()
        lblSchnittstelle.Text = FLanguageUtils.GetItem(1880, "Schnittstelle", "") & ":"
        lblBaudrate.Text = FLanguageUtils.GetItem(1129, "Baudrate", "") & ":"
        chkBluetooth.Text = "Bluetooth"
        chkManuell.Text = FLanguageUtils.GetItem("gcManual", "Manuell", "")
        cmdSave.Text = "&OK"
        cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        Me.Text = FLanguageUtils.GetItem(7399, "PC-Schnittstelle", "")
    End Sub
End Class
