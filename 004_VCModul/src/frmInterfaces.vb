' Dialog for reading and writing a VC device's interface baud rates (optical, CL, TTL) and its IEC
' fixed/variable baud mode. On load the three combo boxes are filled from ComSettings.sBaudrate
' and the form is populated from gaJobList. OK rebuilds gaJobList with write and read-back
' commands, copies the control values into the write entries, and runs the transfer through
' MymdiVC.MySendForm. If VCCommOK is set afterwards, FillForm shows the read-back answers, and a
' checked Sync PC option copies that interface's baud index into the PC settings.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System.IO

Friend Class frmInterfaces
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Saved once on load so FillForm can append the factory number to it on every refresh without
	''' the suffix piling up.
	''' </summary>
	Dim MyCaption As String 'this string holds the default caption of the form
	
	''' <summary>
	''' Control arrays built in InitControls from the designer controls; index 0 is optical, 1 is CL
	''' and 2 is TTL. optTransfer has only two entries: 0 is variable baud and 1 is fixed baud.
	''' </summary>
	Dim cboVCBaudrate() As System.Windows.Forms.ComboBox
	Dim lblInterfaceType() As System.Windows.Forms.Label
	Dim optTransfer() As System.Windows.Forms.RadioButton
	Dim optSyncPC() As System.Windows.Forms.RadioButton
	
    ''' <summary>
    ''' Closes the dialog without building or sending any commands.
    ''' </summary>
    Private Sub cmdTransferCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTransferCancel.Click
        Me.Close()
    End Sub
	
    ''' <summary>
    ''' Builds the job list, fills in the values to write and shows the send dialog. Only when
    ''' VCCommOK is True afterwards does it refresh the form and apply any PC sync.
    ''' </summary>
    Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim i As Short
        Dim bSync As Boolean
        ' CreateJobList must come before FillSendValues, which only fills entries that already
        ' exist in gaJobList.
        CreateJobList("W")
        FillSendValues()
        'now send everything to PC
        MymdiVC.MySendForm.ShowDialog()
        If VCCommOK = True Then
            FillForm()
            bSync = False
            ' If more than one Sync PC option is checked, the highest index wins because later
            ' iterations overwrite gVCPCState.iIndexBaudrate. The settings are saved only when at
            ' least one option is checked.
            For i = 0 To 2
                If optSyncPC(i).Checked Then
                    gVCPCState.iIndexBaudrate = cboVCBaudrate(i).SelectedIndex()
                    bSync = True
                End If
            Next i
            If bSync = True Then SaveCommSettings()
        End If
    End Sub
	
	''' <summary>
	''' Fills the baud lists before FillForm so that the SelectedIndex values it sets have entries
	''' to point at.
	''' </summary>
	Private Sub frmInterfaces_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i, m As Short

        MyCaption = Me.Text

        FillBaudrates()

        'let's add data to the combo box for the VC400
        m = UBound(ComSettings.sBaudrate)
        ' sBaudrate is read from index 1, so combo index k holds sBaudrate(k+1). Optical gets the
        ' first 5 rates, CL gets all of them up to the upper bound m, and TTL gets the first 6.
        For i = 1 To 5 'optical (VC400)
            cboVCBaudrate(0).Items.Add((ComSettings.sBaudrate(i)))
        Next i
        For i = 1 To m 'also clock (VC400)
            cboVCBaudrate(1).Items.Add((ComSettings.sBaudrate(i)))
        Next i
        For i = 1 To 6 'TTL (VC400)
            cboVCBaudrate(2).Items.Add((ComSettings.sBaudrate(i)))
        Next i

        ' Sets the IEC radio buttons from the cached device state so CreateJobList can tell later
        ' whether the user changed the mode.
        optTransfer(1).Checked = gVCPCState.VCCode.fIECfix
        optTransfer(0).Checked = Not optTransfer(1).Checked

        FillForm()

    End Sub
	
    ''' <summary>
    ''' Clears gaJobList and the command counter, then adds POWERUP and the ID commands. For "W" it
    ''' adds the writes followed by a second VCIDDATA. The list always ends with read-backs of all
    ''' three baud rates and VCPowerDown, so a write run also returns the device's resulting values.
    ''' </summary>
    Sub CreateJobList(ByRef Direction As String)
        gaJobList = Nothing
        gVCPCState.lngNumberOfJobCommands = 0
        'first set the VC into the mode to receive commands
        AddCommand("POWERUP", "R", "POWERUP")
        'get ID's if necessary
        VCIDDATA()
        'first write everything
        If Direction = "W" Then
            'verify that there is no command hidden with controls
            If optTransfer(1).Checked <> gVCPCState.VCCode.fIECfix Then
                ' Queued only when the chosen mode differs from the cached fIECfix, so an
                ' unchanged mode is not written again.
                AddCommand("SETIECMODE", "W", "JOBWORK")
            End If
            AddCommand("BAUDRATE", "W", "JOBWORK")
            AddCommand("CLBAUDRATE", "W", "JOBWORK")
            AddCommand("TTLBAUDRATE", "W", "JOBWORK")
            VCIDDATA()
        End If
        'then read everything
        AddCommand("CLBAUDRATE", "R", "JOBWORK")
        AddCommand("TTLBAUDRATE", "R", "JOBWORK")
        AddCommand("BAUDRATE", "R", "JOBWORK")
        VCPowerDown()
    End Sub
	
	''' <summary>
	''' Copies control values into the "W" entries of gaJobList. Entry 0 is skipped because the loop
	''' starts at 1.
	''' </summary>
	Private Sub FillSendValues()
        Dim i As Short
        For i = 1 To UBound(gaJobList)
            If gaJobList(i).sRW = "W" Then
                Select Case gaJobList(i).sFunction
                    Case "SETIECMODE"
                        gaJobList(i).sSendValue = gMainBooleanToInteger(optTransfer(1).Checked)
                    Case "BAUDRATE"
                        ' Device codes are 1-based while combo indices are 0-based. For example,
                        ' the third entry (index 2) is sent as 3.
                        gaJobList(i).sSendValue = cboVCBaudrate(0).SelectedIndex + 1
                    Case "CLBAUDRATE"
                        gaJobList(i).sSendValue = cboVCBaudrate(1).SelectedIndex + 1
                    Case "TTLBAUDRATE"
                        gaJobList(i).sSendValue = cboVCBaudrate(2).SelectedIndex + 1
                End Select
            End If
        Next i
	End Sub
	
    ''' <summary>
    ''' Applies each "R" answer in gaJobList to the controls, then calls ShowRights and updates the
    ''' title. Any exception relaunches the executable with Shell and ends this process with End.
    ''' </summary>
    Sub FillForm()
        Try
            Dim i, m As Short

            'first of all fill the combo boxes and the checkboxes
            For i = 1 To UBound(gaJobList)
                If gaJobList(i).sRW = "R" Then
                    Select Case gaJobList(i).sFunction
                        Case "VC2CODE"
                            optTransfer(1).Checked = gVCPCState.VCCode.fIECfix
                            optTransfer(0).Checked = Not optTransfer(1).Checked
                        Case "BAUDRATE"
                            ' Reverses the +1 from FillSendValues: an answer of 3 selects index 2.
                            cboVCBaudrate(0).SelectedIndex = VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType) - 1
                            ' DropDownStyle marks whether a field can be written. DropDown means
                            ' write-locked and DropDownList means writable. ShowRights reads this
                            ' style to pick the back colour, so it has to run after this loop.
                            If WriteLocked(gaJobList(i).sFunction) Then
                                cboVCBaudrate(0).DropDownStyle = ComboBoxStyle.DropDown
                            Else
                                cboVCBaudrate(0).DropDownStyle = ComboBoxStyle.DropDownList
                            End If
                        Case "CLBAUDRATE"
                            ' An empty CL answer hides the CL row and its Sync PC option.
                            If gaJobList(i).sRealAnswer > "" Then
                                cboVCBaudrate(1).SelectedIndex = VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType) - 1
                                If WriteLocked(gaJobList(i).sFunction) Then
                                    cboVCBaudrate(1).DropDownStyle = ComboBoxStyle.DropDown
                                Else
                                    cboVCBaudrate(1).DropDownStyle = ComboBoxStyle.DropDownList
                                End If
                            Else 'no VC claming
                                ' On a VC400 with no CL answer, the optical list is refilled with
                                ' every rate and its label names CL and TTL alongside Optical.
                                If (gVCPCState.VCType = VCType.VC400) Then
                                    cboVCBaudrate(0).Items.Clear()
                                    For m = 1 To UBound(ComSettings.sBaudrate) 'also clock (VC400)
                                        cboVCBaudrate(0).Items.Add((ComSettings.sBaudrate(m)))
                                    Next m
                                    lblInterfaceType(0).Text = FLanguageUtils.GetItem(7293, "Optisch", "") & ", CL, TTL:"
                                Else
                                    lblInterfaceType(0).Text = FLanguageUtils.GetItem(7293, "Optisch", "") & ", TTL:"
                                End If
                                cboVCBaudrate(1).Visible = False
                                lblInterfaceType(1).Visible = False
                                optSyncPC(1).Visible = False
                            End If
                        Case "TTLBAUDRATE"
                            If gaJobList(i).sRealAnswer > "" Then
                                cboVCBaudrate(2).SelectedIndex = VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType) - 1
                                If WriteLocked(gaJobList(i).sFunction) Then
                                    cboVCBaudrate(2).DropDownStyle = ComboBoxStyle.DropDown
                                Else
                                    cboVCBaudrate(2).DropDownStyle = ComboBoxStyle.DropDownList
                                End If
                            Else 'no VC claming
                                lblInterfaceType(2).Visible = False
                                cboVCBaudrate(2).Visible = False
                                optSyncPC(2).Visible = False
                            End If
                    End Select
                End If
            Next i
            'Enable or disable the input values correspondig to the rights (and printer units)
            ShowRights()
            ' Uses the saved MyCaption so repeated calls replace the factory-number suffix instead
            ' of appending another one.
            Me.Text = MyCaption & " " & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & gVCPCState.FactoryNumber
        Catch exc As Exception
            'error in case that the program cannot be read from file
            'restarts the program and ends this instance
            Shell(My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName, AppWinStyle.NormalFocus, False, -1)
            End
        End Try
    End Sub

	'set all enabled attributes according to rights and hardware (aShowOut) and conditions
    Private Sub ShowRights()
        ' The two IEC radio buttons are enabled together, depending only on whether SETIECMODE is
        ' write-locked.
        Dim i As Short
        optTransfer(1).Enabled = Not WriteLocked("SETIECMODE")
        optTransfer(0).Enabled = optTransfer(1).Enabled

        For i = 0 To 2
            ' The colour follows the style FillForm set: DropDownList (writable) gets the enabled
            ' colour and any other style gets the disabled colour.
            If cboVCBaudrate(i).DropDownStyle = ComboBoxStyle.DropDownList Then
                cboVCBaudrate(i).BackColor = gcVCPC.InputControlBackColor.Enabled
            Else
                cboVCBaudrate(i).BackColor = gcVCPC.InputControlBackColor.Disabled
            End If
        Next i

    End Sub
	
	''' <summary>
	''' Must run before the Load handler, because the arrays built here are indexed there and in
	''' every other handler.
	''' </summary>
	Private Sub InitControls()
        DoubleBuffered = MyHelper.InitThisForm(Me, False)
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False

        cboVCBaudrate = {_cboVCBaudrate_0, _cboVCBaudrate_1, _cboVCBaudrate_2}
        lblInterfaceType = {_lblInterfaceType_0, _lblInterfaceType_1, _lblInterfaceType_2}
        optTransfer = {_optTransfer_0, _optTransfer_1}
        optSyncPC = {_optSyncPC_0, _optSyncPC_1, _optSyncPC_2}

        UpdateLanguage()
    End Sub
	
	''' <summary>
	''' Each GetItem call passes a numeric text id and the German default text shown with it. The
	''' interface labels set here are overwritten in FillForm when the CL or TTL interface is
	''' absent.
	''' </summary>
	Sub UpdateLanguage()
        'sets language dependent labels
        Frame2.Text = FLanguageUtils.GetItem(7653, "IEC-Protokoll", "")
        _optTransfer_1.Text = FLanguageUtils.GetItem(2504, "Feste Baudrate", "")
        _optTransfer_0.Text = FLanguageUtils.GetItem(2505, "Variable Baudrate", "")
        Frame1.Text = FLanguageUtils.GetItem(1130, "Baudraten", "")

        ' Kept as a fixed string instead of a translated one because a longer text does not fit
        ' the label.
        lblPCSync.Text = "Sync PC" 'a longer text does not fit into the label

        _lblInterfaceType_2.Text = "TTL:"
        _lblInterfaceType_1.Text = "CL:"
        _lblInterfaceType_0.Text = FLanguageUtils.GetItem(7293, "Optisch", "") & ":" 'optical interface
        cmdTransferCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        cmdOK.Text = FLanguageUtils.GetItem(2593, "&Übertragen", "")
        Me.Text = "VC-" & FLanguageUtils.GetItem(1879, "Schnittstellen", "") 'bez,"Interfaces"
    End Sub
End Class
