' Lets the user assign a device to each of three reference rows and, for devices with a serial
' link, pick a port and baud rate. Load reads the current assignment from the VC ini file and each
' device's own ini file. The combo handlers keep rows that share a device in sync and block two
' different devices from using one port. OK writes the choices back, and each row's auto button
' takes a test reading from its device into the result box.
Option Strict Off
Option Explicit On
Friend Class frmNormale
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Set by OK and by the auto-read handler; when OK sets it, it keeps the form open after a
	''' failed check.
	''' </summary>
	Dim Cancel As Boolean
	Const AnzNormale As Short = 3
    
	Dim Reading As Boolean
    Dim devices(3) As String
    Dim VCxNormalcls As New clsVCNormal
    ''' <summary>
    ''' Zero-based (0..2), while the combo and label arrays below are one-based (1..3), so row N's
    ''' button is cmdAuto(N - 1).
    ''' </summary>
    Dim cmdAuto() As Button
    ''' <summary>
    ''' Slot 0 of this and the following control arrays holds a new control that is never placed on
    ''' the form, so rows can be addressed as 1 to AnzNormale.
    ''' </summary>
    Dim cboNormal() As ComboBox
    Dim cboInterface() As ComboBox
    Dim cboBaudrate() As ComboBox
    Dim lblNormal() As Label
    Dim lblInterface() As Label
    Dim lblBaudrate() As Label

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		InitControls()
		Me.MdiParent = basMain.MymdiVC
		basMain.MymdiVC.Show()
	End Sub

    Private Sub cboBaudrate_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim Index As Short = MyHelper.GetIndexOfSender(cboBaudrate, eventSender)
		Dim i As Short
		For i = 1 To AnzNormale
            ' Only rows that show the same device follow the new baud rate. Setting another row's
            ' index raises this handler again for that row, and that call finds the rows already
            ' equal.
            If  Not i = Index And cboNormal(i).Items(cboNormal(i).SelectedIndex).itemdata = cboNormal(Index).Items(cboNormal(Index).SelectedIndex).itemdata Then
                On Error Resume Next
                cboBaudrate(i).SelectedIndex = cboBaudrate(Index).SelectedIndex
			End If
		Next i
	End Sub
	
	Private Sub cboInterface_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim Index As Short = MyHelper.GetIndexOfSender(cboInterface, eventSender)
		' The button can only be turned off here, when the port text is empty. It is never turned
		' on here; that happens in cboNormal_SelectedIndexChanged and on load.
		cmdAuto(Index - 1).Enabled = cmdAuto(Index - 1).Enabled And cboInterface(Index).Text > ""
		Dim i As Short
		For i = 1 To AnzNormale
            ' A different device already on the same non-empty port clears this row's selection.
            ' That clearing raises this handler again with index -1, which passes the check.
            If  Not i = Index And cboNormal(i).Items(cboNormal(i).SelectedIndex).itemdata <> cboNormal(Index).Items(cboNormal(Index).SelectedIndex).itemdata Then
				If cboInterface(i).SelectedIndex = cboInterface(Index).SelectedIndex And cboInterface(i).SelectedIndex <> - 1 Then
                    MsgBox("Port schon für ein anderes Gerät verwendet")
                    cboInterface(Index).SelectedIndex = -1
				End If
			End If
            ' Rows that show the same device share one port, so the choice is copied to them.
            If  Not (i = Index) And cboNormal(Index).Items(cboNormal(Index).SelectedIndex).itemdata = cboNormal(i).Items(cboNormal(i).SelectedIndex).itemdata Then
                On Error Resume Next
                cboInterface(i).SelectedIndex = cboInterface(Index).SelectedIndex
            End If
		Next i
	End Sub
	
	Private Sub cboNormal_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim DevID As Short
		Dim Index As Short = MyHelper.GetIndexOfSender(cboNormal, eventSender)
		Dim ID As Short = cboNormal(Index).Items(cboNormal(Index).SelectedIndex).itemdata
		Dim DevFilename As String
		' The device ini file is DataDir\device<ID>.ini, where ID is the selected item's itemdata.
		' For example, ID 4 gives device4.ini.
		DevFilename = basMain.DataDir & "\device" & ID & ".ini"
		DevID = basSystem.ReadPrivateProfileString(DevFilename, "General", "Devicetype", "-1", True)
        ' A missing file or key gives -1. Types 1, 2, 7 and -1 count as having no serial settings;
        ' for them, the port and baud controls are hidden.
        Dim HasSerialInterface As Boolean = (DevID <> 1) And (DevID <> 2) And (DevID <> 7) And (DevID <> -1)
		lblInterface(Index).Visible = HasSerialInterface
		cboInterface(Index).Visible = HasSerialInterface
		lblBaudrate(Index).Visible = HasSerialInterface
		cboBaudrate(Index).Visible = HasSerialInterface
        ' Type 7 keeps the auto button without showing a port, because its read path in
        ' cmdAuto_Click takes no port.
        cmdAuto(Index - 1).Visible = HasSerialInterface OrElse DevID = 7
		If HasSerialInterface Then
            Dim found As Boolean = False
            Dim i As Short
			For i = 1 To AnzNormale
                On Error Resume Next
                ' If another row already shows the same device, its port and baud are copied. For
                ' example, choosing device 4 in row 2 while row 1 shows device 4 on the third port
                ' selects the third port in row 2.
                If  Not i = Index AndAlso cboNormal(i).SelectedIndex <> -1 AndAlso ID = cboNormal(i).Items(cboNormal(i).SelectedIndex).itemdata Then
                    cboInterface(Index).SelectedIndex = cboInterface(i).SelectedIndex
					cboBaudrate(Index).SelectedIndex = cboBaudrate(i).SelectedIndex
                    found = True
				End If
			Next i
			If  Not found Then
                cboInterface(Index).SelectedIndex = -1
			End If
		Else
			cboInterface(Index).SelectedIndex = - 1
		End If
        ' With -1, meaning no readable device type, the auto button is disabled.
        cmdAuto(Index - 1).Enabled = DevID > -1
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim Index As Short
		Dim Wert As Short
        Cancel = False
		' Runs for rows 1 to 3, since slot 0 is the placeholder.
		For Index = 1 To cboNormal.Length - 1
            Wert = cboNormal(Index).Items(cboNormal(Index).SelectedIndex).itemdata
            ' The assignment is written for every row before the port check, so it is saved even
            ' when the form stays open.
            Kernel32.WritePrivateProfileString("Zuordnung", "Normal" & Index, "device" & Wert, basMain.GetVCIniFile())
            If cboInterface(Index).Visible Then
                If cboInterface(Index).SelectedIndex = -1 Then
                    ' The label text is cut by one character to drop its trailing colon. For
                    ' example, "Druck:" becomes "Druck".
                    MsgBox("Schnittstelle für " & Mid(lblNormal(Index).Text, 1, Len(lblNormal(Index).Text) - 1) & " noch nicht ausgewählt!")
                    Cancel = True
                Else
                    Dim FileName As String
                    FileName = basMain.DataDir & "\device" & CStr(Wert) & ".ini"
                    ' The port and baud are stored in the device's own ini file, so any row that
                    ' uses this device reads the same values.
                    Kernel32.WritePrivateProfileString("General", "Interface", cboInterface(Index).Text, FileName)
                    Kernel32.WritePrivateProfileString("General", "Baud", cboBaudrate(Index).Text, FileName)
                End If
            End If
        Next Index
        If  Not Cancel Then
            Me.Close()
        End If
	End Sub
	
	Private Sub frmNormale_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim Index As Short
		basPrfConst.FillNormale(1, cboNormal(1))
		basPrfConst.FillNormale(2, cboNormal(2))
		basPrfConst.FillNormale(3, cboNormal(3))
		For Index = 1 To 3
			' The stored value is a file base name such as "device4". It is joined with DataDir
			' and ".ini" to read the device type.
			Dim sDevice As String = basSystem.ReadPrivateProfileString(basMain.GetVCIniFile(), "Zuordnung", "Normal" & CStr(Index), "", True)
			Dim FileName As String = basMain.DataDir & "\" & sDevice & ".ini"
			Dim DevType As Short = basSystem.ReadPrivateProfileString(FileName, "General", "DeviceType", "-1", True)
			basPrfConst.FillCOMCom(cboInterface(Index))
			basPrfConst.FillBaudCom(cboBaudrate(Index))
			' Only these types get their stored port and baud restored; all other rows keep the
			' lists without a selection.
			If DevType = 0 Or DevType = 3 Or DevType = 4 Or DevType = 5 Or DevType = 6 Then
				If basConstants.ComSettings.NrOfComPorts > 0 Then
                    Dim Port As String = basSystem.ReadPrivateProfileString(FileName, "General", "Interface", "", True)
					Dim j As Short
					For j = 1 To cboInterface(Index).Items.Count
						' The port text must equal the list item exactly. A match also enables the
						' row's auto button.
						If cboInterface(Index).Items(j - 1).ToString = Port Then
							cboInterface(Index).SelectedIndex = j - 1
							cmdAuto(Index - 1).Enabled = True
						End If
					Next j
				End If
                Dim Baud As String = basSystem.ReadPrivateProfileString(FileName, "General", "Baud", "", True)
				' Starts at the first rate and steps forward until the text matches or the last
				' item is reached. With items 9600 and 19200 and a stored value "4800", the loop
				' ends on 19200.
				cboBaudrate(Index).SelectedIndex = 0
                While cboBaudrate(Index).Text <> Baud And cboBaudrate(Index).SelectedIndex < cboBaudrate(Index).Items.Count - 1
                    cboBaudrate(Index).SelectedIndex = cboBaudrate(Index).SelectedIndex + 1
                End While
			End If
            devices(Index) = basSystem.ReadPrivateProfileString(basMain.GetVCIniFile(), "Zuordnung", "Normal" & CStr(Index), "", True)
		Next Index
	End Sub
	
	Private Sub cmdAuto_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' The index here is zero-based, so the device row is Index + 1 throughout this handler.
		Dim Index As Short = MyHelper.GetIndexOfSender(cmdAuto, eventSender)
		Cancel = False
		Dim Value As Short
		Dim Device As String
		' Disabled while reading so a second click cannot start another read. It is enabled again
		' after the Select block.
		cmdAuto(Index).Enabled = False
		Value = cboNormal(Index + 1).Items(cboNormal(Index + 1).SelectedIndex).itemdata
		Device = "device" & CStr(Value)
        Dim FileName As String = basMain.DataDir & "\" & Device & ".ini"
        Dim Devtype As Short = basSystem.ReadPrivateProfileString(FileName, "General", "DeviceType", "-1", True)
		Select Case Devtype
            Case 3 'Beamex
                Dim mfrmBeamex As New frmBeamex()
                mfrmBeamex.Normal = Index + 1
                ' Mid(..., 4) takes the port text from its fourth character onwards. For example,
                ' "COM3" gives 3, so the items must begin with a three-character prefix.
                mfrmBeamex.Init(Device, CShort(Mid(cboInterface(Index + 1).Text, 4)))
				mfrmBeamex.Show()
				Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                mfrmBeamex.Read()
				' Polls up to 100 times with a 500 ms sleep, about 50 seconds in total. DoEvents
				' keeps the reading form's UI and events running meanwhile.
				For i As Integer = 0 To 99
                    If mfrmBeamex.Ready Then
						Exit For
					End If
					System.Windows.Forms.Application.DoEvents()
					Kernel32.Sleep(500) 'wartezeit des displays ist unterschiedlich..
                Next
				Me.Cursor = System.Windows.Forms.Cursors.Default
				If mfrmBeamex.Success Then
                    txtTestResult.Text = mfrmBeamex.Result.ToString("0.000")
				Else
					Cancel = True
				End If
                mfrmBeamex.Dispose()
            Case 7 'Beamex MC6
                Dim mfrmBeamex As New frmBeamexMC6()
                mfrmBeamex.FNormal = Index + 1
                mfrmBeamex.Init(Device)
                mfrmBeamex.Show()
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                mfrmBeamex.Read()
                For i As Integer = 0 To 99
                    If mfrmBeamex.FReady Then
                        Exit For
                    End If
                    System.Windows.Forms.Application.DoEvents()
                    Kernel32.Sleep(500) 'wartezeit des displays ist unterschiedlich..
                Next
                Me.Cursor = System.Windows.Forms.Cursors.Default
                If mfrmBeamex.FSuccess Then
                    ' The result is shown with three decimals. For example, 1013.25 becomes
                    ' "1013.250".
                    txtTestResult.Text = mfrmBeamex.FResult.ToString("0.000")
                Else
                    Cancel = True
                End If
                mfrmBeamex.Dispose()
            Case 5 'DPI620
                Dim mfrmdpi620 As New frmdpi620
                mfrmdpi620.sDevice = Device
                mfrmdpi620.ComPort = CShort(Mid(cboInterface(Index + 1).Text, 4))
                ' This type is read with no parity and 8 data bits, while type 6 below uses even
                ' parity and 7 data bits.
                mfrmdpi620.ComSettings = cboBaudrate(Index + 1).Text & ",N,8,1"
                mfrmdpi620.Normal = Index + 1
				mfrmdpi620.Show()
				Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
				mfrmdpi620.Read()
				Me.Cursor = System.Windows.Forms.Cursors.Default
                If mfrmdpi620.Success Then
                    txtTestResult.Text = mfrmdpi620.Result.ToString("0.000")
                Else
					Cancel = True
				End If
                mfrmdpi620.Close()
                mfrmdpi620.Dispose()
            Case 6
                ' Type 6 reuses the form-level clsVCNormal instance, so its settings are
                ' overwritten on each click rather than kept in a new object.
                VCxNormalcls.ComPort = Mid(cboInterface(Index + 1).Text, 4)
                VCxNormalcls.ComSettings = cboBaudrate(Index + 1).Text & ",e,7,1"
                VCxNormalcls.Normal = Index + 1
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                VCxNormalcls.Read()
                Me.Cursor = System.Windows.Forms.Cursors.Default
                If VCxNormalcls.success Then
                    txtTestResult.Text = VCxNormalcls.Result.ToString("0.000")
                    txtdeviceID.Text = VCxNormalcls.deviceID
                Else
                    Cancel = True
                End If

        End Select
		cmdAuto(Index).Enabled = True
		' The unit label follows the row number, not the device type: row 1 mbar, row 2 bar, row 3
		' °C.
		Select Case Index + 1
            Case 1
                lblEinheit.Text = "mbar"
            Case 2
                lblEinheit.Text = "bar"
            Case 3
                lblEinheit.Text = "°C"
        End Select
	End Sub
	
	Private Sub InitControls()
		' The return value of InitThisForm sets the form's double buffering.
		DoubleBuffered = MyHelper.InitThisForm(Me, False)
		StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		MaximizeBox = False
        cmdAuto = New Button() {_cmdAuto_0, _cmdAuto_1, _cmdAuto_2}
        Dim cmd As Button
        ' All three buttons share one handler, which finds its row through GetIndexOfSender.
        For Each cmd In cmdAuto
            AddHandler cmd.Click, AddressOf cmdAuto_Click
        Next
        ' Handlers are also attached to the placeholder in slot 0, which never fires because it is
        ' never shown.
        cboNormal = New ComboBox() {New ComboBox(), _cboNormal_1, _cboNormal_2, _cboNormal_3}
        Dim cbo As ComboBox
        For Each cbo In cboNormal
            AddHandler cbo.SelectedIndexChanged, AddressOf cboNormal_SelectedIndexChanged
        Next
        cboInterface = New ComboBox() {New ComboBox(), _cboInterface_1, _cboInterface_2, _cboInterface_3}
        For Each cbo In cboInterface
            AddHandler cbo.SelectedIndexChanged, AddressOf cboInterface_SelectedIndexChanged
        Next
        cboBaudrate = New ComboBox() {New ComboBox(), _cboBaudrate_1, _cboBaudrate_2, _cboBaudrate_3}
        For Each cbo In cboBaudrate
            AddHandler cbo.SelectedIndexChanged, AddressOf cboBaudrate_SelectedIndexChanged
        Next
        lblNormal = New Label() {New Label(), _lblNormal_1, _lblNormal_2, _lblNormal_3}
        lblInterface = New Label() {New Label(), _lblInterface_1, _lblInterface_2, _lblInterface_3}
        lblBaudrate = New Label() {New Label(), _lblBaudrate_1, _lblBaudrate_2, _lblBaudrate_3}
        ' Called after the arrays are built, so the captions are set before Load runs.
        UpdateLanguage()
	End Sub
	
	Sub UpdateLanguage()
        ' Each GetItem call passes a text ID and a German default text.
        cmdCancel.Text = basConstants.FLanguageUtils.GetItem(677, "&Abbrechen", "")
        cmdOK.Text = "&OK"
        lbldeviceID.Text = basConstants.FLanguageUtils.GetItem(8540, "Geräte-ID:", "")
        Label1.Text = basConstants.FLanguageUtils.GetItem(7394, "Testergebnis", "") & ":"
        lblTest.Text = basConstants.FLanguageUtils.GetItem(7395, "Test", "")
        _lblInterface_3.Text = basConstants.FLanguageUtils.GetItem(1880, "Schnittstelle", "") & ":"
        _lblBaudrate_3.Text = basConstants.FLanguageUtils.GetItem(1129, "Baudrate", "") & ":"
        _lblInterface_2.Text = basConstants.FLanguageUtils.GetItem(1880, "Schnittstelle", "") & ":"
        _lblBaudrate_2.Text = basConstants.FLanguageUtils.GetItem(1129, "Baudrate", "") & ":"
        _lblInterface_1.Text = basConstants.FLanguageUtils.GetItem(1880, "Schnittstelle", "") & ":"
        _lblBaudrate_1.Text = basConstants.FLanguageUtils.GetItem(1129, "Baudrate", "") & ":"
        _lblNormal_3.Text = basConstants.FLanguageUtils.GetItem(13, "Temperatur:", "")
        _lblNormal_2.Text = basConstants.FLanguageUtils.GetItem(1558, "Druck:", "")
        _lblNormal_1.Text = basConstants.FLanguageUtils.GetItem(3902, "Luftdruck", "") & ":"
        Me.Text = basConstants.FLanguageUtils.GetItem(3933, "Zuordnung der Normale", "")
    End Sub
End Class
