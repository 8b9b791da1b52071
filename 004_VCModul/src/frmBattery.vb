' Lets the user view and set battery and energy parameters of a connected device through a shared
' global job list (gaJobList). Each button clears that list and rebuilds it as POWERUP, VCIDDATA,
' optional write commands, read-back commands and VCPowerDown. FillSendValues copies control
' values into the write entries, the reused Sendfrm dialog runs the transfer, and FillForm spreads
' the read answers back into the controls. Controls are paired with job functions through their
' Tag text. Access rights (gVCPCState.Rights and WriteLocked/ReadAllowed) decide the form height
' and which controls can be edited.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmBattery
	Inherits System.Windows.Forms.Form
    Private Const Bigheight As Short = 630 ' The form height in pixels
    Private Const Smallheight As Short = 390 ' The form height in pixels
    ''' <summary>
    ''' Battery lifetime in days: 5 * 365 = 1825. The change-date forecast in txtRestCapacity_KeyUp
    ''' uses it.
    ''' </summary>
    Private Const LifeTime As Short = 5 * 365 '5 years
    ''' <summary>
    ''' When set, the next key-up in txtRestCapacity is ignored once and the flag is cleared.
    ''' </summary>
    Private mboolFlag As Boolean

    ''' <summary>
    ''' Set when a re-read fails; frmBattery_Activated then closes the form the next time it is
    ''' activated.
    ''' </summary>
    Private Cancel As Boolean

    ''' <summary>
    ''' One transfer dialog instance, shown modally by every button that talks to the device.
    ''' </summary>
    Dim Sendfrm As New frmSend

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Call InitControls()

        Me.MdiParent = MymdiVC
        MymdiVC.Show()
    End Sub

    ''' <summary>
    ''' FillForm needs gaJobList to already hold a read list, because it calls UBound on it. Without
    ''' the FTL right the form is only 390 pixels high, so controls below that are not visible.
    ''' </summary>
    Private Sub frmBattery_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        If gVCPCState.Rights.fFTL = False Then
            Me.Height = Smallheight
        Else
            Me.Height = Bigheight
        End If
        FillForm()
    End Sub

    Private Sub chkEncReset_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEncReset.CheckStateChanged
        ' The counter is only cleared on screen. FillSendValues always sends 0 for ENCODERONTIME,
        ' and that write is only queued while this box is checked.
        If chkEncReset.CheckState = CheckState.Checked Then
            txtEncoderOnTime.Text = "0"
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Battery replacement: sets today's date and zero counters in the controls, then writes only
    ''' these three parameters before reading everything back. FillSendValues takes the insert date,
    ''' "0" and 0 from the controls set just above.
    ''' </summary>
    Private Sub cmdChange_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdChange.Click
        'Einsetzdatum auf aktuelles Datum setzen.
        dtpInsertDate.Value = Now.Date
        txtKernelTimeRunning.Text = "0"
        txtEncoderOnTime.Text = "0"


        ' Joblist auf vcamp transferieren und abarbeiten
        gaJobList = Nothing
        gVCPCState.lngNumberOfJobCommands = Nothing

        AddCommand("POWERUP", "R", "POWERUP")
        VCIDDATA()
        AddCommand("BATTERYINSERTDATE", "W", "JOBWORK")
        AddCommand("KERNELTIMERUNNING", "W", "JOBWORK")
        AddCommand("ENCODERONTIME", "W", "JOBWORK")
        AddCommands("R")
        VCPowerDown()

        ' Send CommandListe
        FillSendValues()
        Sendfrm.ShowDialog()
        ' The form is only refreshed after a successful transfer. Otherwise the controls keep the
        ' values the user entered.
        If VCCommOK = True Then
            FillForm()
        End If
    End Sub

    Private Sub cmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew.Click
        CreateJobList("R")
        Sendfrm.ShowDialog()

        If VCCommOK = True Then
            FillForm()
        Else
            ' The close is deferred to the Activated event, which fires when the dialog returns
            ' focus to this form.
            Cancel = True 'keine Kommunikation -> Form beenden
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        CreateJobList("W")
        FillSendValues()
        Sendfrm.ShowDialog()
        If VCCommOK = True Then
            FillForm()
        End If
    End Sub

    Private Sub frmBattery_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        If Cancel Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The capacity is 6500 mAh per battery and the self-discharge 0.17808 per battery. For
    ''' example, 2 batteries give 13000 and 0.35616. Writing txtInitCapacity fires
    ''' txtInitCapacity_TextChanged, which sets updNumber back to 13000 / 6500 = 2.
    ''' </summary>
    Private Sub txtNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles updNumber.TextChanged
        ' Anfangskapazität 1 Akku =6500mAh
        txtInitCapacity.Text = CStr(6500 * updNumber.Value)

        txtSelfDischarge.Text = CStr(0.17808 * CDbl(updNumber.Value))

        ' The second-pack image is shown from 4 batteries upward.
        imgSecondPack.Visible = updNumber.Value >= 4

    End Sub

    Private Sub txtRestCapacity_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRestCapacity.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim Number As Short

        Dim InitCapacity As Short
        Dim RestCapacity As Short
        Dim TimeSinceInsert As Short
        Dim SelfDischarge As Double
        Dim StandByCurrent As Double
        Dim Kernelcurrent As Double
        Dim KernelTimeRunning As Short

        ' Any failing conversion or overflow below is skipped, so the affected variable keeps its
        ' default of zero.
        On Error Resume Next

        If mboolFlag Then
            mboolFlag = False
            Exit Sub
        End If

        txtRestCapacity.Text = gMainAdjustCounter(txtRestCapacity.Text, 3, 0)

        RestCapacity = CShort(txtRestCapacity.Text)
        InitCapacity = CShort(txtInitCapacity.Text)
        TimeSinceInsert = DateDiff(Microsoft.VisualBasic.DateInterval.Day, VB.Now, dtpInsertDate.Value)
        SelfDischarge = CDbl(txtSelfDischarge.Text)
        StandByCurrent = CDbl(txtStandByCurrent.Text)
        Kernelcurrent = CDbl(txtKernelCurrent.Text)
        ' Used capacity in mAh plus the daily losses times the days is divided by the kernel
        ' current. The result is multiplied by 60 for display, matching the factor of 60 FillForm
        ' applies to KERNELCURRENT.
        KernelTimeRunning = ((100 - RestCapacity) * InitCapacity / 100 + TimeSinceInsert * (SelfDischarge + StandByCurrent)) / Kernelcurrent

        If KernelTimeRunning < 0 Then
            txtKernelTimeRunning.Text = 0
        Else
            txtKernelTimeRunning.Text = CStr(KernelTimeRunning * 60)
        End If


        ' Batteriewechseldatum ausrechnen
        ' berechnete Tage seit dem letzten Wechsel
        ' = Prozentuale Akkunutzung * 365 * 5Jahre
        Number = CShort(18.25 * (100 - CShort(txtRestCapacity.Text)))
        dtpInsertDate.Value = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -Number, Today)
        txtChangeDate.Text = CStr(DateAdd(Microsoft.VisualBasic.DateInterval.Day, (LifeTime - Number), Today))
    End Sub

    Private Sub txtSelfDischarge_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSelfDischarge.TextChanged
        txtSelfDischarge.Text = gMainAdjustCounter(txtSelfDischarge.Text, 1, 6)
    End Sub

    Private Sub txtInitCapacity_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInitCapacity.TextChanged
        'Anzahl Akkus in Abhängigkeit von der Anfangskapazität festsetzen
        updNumber.Value = CDec(CDbl(txtInitCapacity.Text) / 6500)
    End Sub

    Private Sub txtKernelTimeRunning_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtKernelTimeRunning.TextChanged
        txtKernelTimeRunning.Text = gMainAdjustCounter(txtKernelTimeRunning.Text, 9, 0)
    End Sub

    Private Sub txtStandByCurrent_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStandByCurrent.TextChanged
        txtStandByCurrent.Text = gMainAdjustCounter(txtStandByCurrent.Text, 1, 6)
    End Sub


    ''' <summary>
    ''' Builds the list in a fixed order: power up, identification, optional writes followed by
    ''' another identification, all reads, power down. Passing "W" queues the writes; any other
    ''' value only reads.
    ''' </summary>
    Public Sub CreateJobList(ByRef Direction As String)

        ' Joblist auf vcamp transferieren und abarbeiten
        gaJobList = Nothing
        gVCPCState.lngNumberOfJobCommands = Nothing

        AddCommand("POWERUP", "R", "POWERUP")
        VCIDDATA()
        If Direction = "W" Then
            AddCommands("W")
            VCIDDATA()
        End If

        AddCommands("R")
        VCPowerDown()

    End Sub
    ''' <summary>
    ''' Queues one command per battery parameter in the given direction. Some functions are queued
    ''' twice.
    ''' </summary>
    Private Sub AddCommands(ByRef Direction As String)

        AddCommand("BATTERYSELFDISCHARGE", Direction, "JOBWORK")
        AddCommand("STANDBYCURRENT", Direction, "JOBWORK")
        AddCommand("KERNELCURRENT", Direction, "JOBWORK")
        AddCommand("BATTERYSELFDISCHARGE", Direction, "JOBWORK")
        AddCommand("BATTERYINITIALCAPACITY", Direction, "JOBWORK")
        AddCommand("BATTERYCHANGEDATEFORECAST", Direction, "JOBWORK")
        AddCommand("BATTERYINSERTDATE", Direction, "JOBWORK")
        AddCommand("KERNELCURRENT", Direction, "JOBWORK")
        AddCommand("KERNELTIMERUNNING", Direction, "JOBWORK")

        ' Der Energiezeitparameter "ENCODERONTIME" verarbeitet einen gesetzten Reset.
        ' Deshalb nur in in Richtung "R" bzw. "W" einstellen
        If Direction = "R" Or (Direction = "W" And chkEncReset.CheckState = CheckState.Checked) Then
            AddCommand("ENCODERONTIME", Direction, "JOBWORK")
        End If

        AddCommand("BATTCARE", Direction, "JOBWORK")

        ' Rest capacity and supply voltage are only read, never written.
        If Direction = "R" Then
            AddCommand("BATTERYRESTCAPACITY", Direction, "JOBWORK")
            AddCommand("VOLTAGESUPPLY", Direction, "JOBWORK")
        End If
    End Sub

    ''' <summary>
    ''' For each write entry, the value is taken from every control whose Tag contains the function
    ''' name; when several controls match, the last one wins. Entries are read from index 1 up to
    ''' UBound.
    ''' </summary>
    Private Sub FillSendValues()
        Dim i As Short
        Dim CollOfControls As New List(Of Control)
        MyHelper.FindAllControls(CollOfControls, Me)
        For i = 1 To UBound(gaJobList)
            If gaJobList(i).sRW = "W" Then
                If gaJobList(i).sFunction = "ENCODERONTIME" Then
                    ' A written encoder on-time is always zero, so a write acts as a reset.
                    gaJobList(i).sSendValue = 0
                Else
                    For Each ctl As Control In CollOfControls
                        If InStr(ctl.Tag, gaJobList(i).sFunction) > 0 Then

                            If TypeOf ctl Is ComboBox Then
                                gaJobList(i).sSendValue = CType(ctl, ComboBox).SelectedIndex
                            ElseIf TypeOf ctl Is TextBox Then
                                If ctl.Tag = "BATTCARE" Then
                                    ' BATTCARE is shown scaled by 10 and is sent divided back with
                                    ' an integer division. For example, "250" sends 25.
                                    gaJobList(i).sSendValue = CLng(CDbl(ctl.Text)) \ 10
                                Else
                                    gaJobList(i).sSendValue = ctl.Text
                                End If
                            ElseIf TypeOf ctl Is DateTimePicker Then
                                ' Dates are sent as day.month.year text.
                                gaJobList(i).sSendValue = CType(ctl, DateTimePicker).Value.ToString("dd.MM.yyyy")
                            Else
                                gaJobList(i).sSendValue = ctl.Text
                            End If
                        End If
                    Next
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' For each control, the read entries that have a non-empty answer and whose function name
    ''' occurs in the control's Tag are applied. The control is also enabled according to
    ''' WriteLocked.
    ''' </summary>
    Public Sub FillForm()
        Dim i As Short
        Dim j As Byte
        Dim CollOfControls As New List(Of Control)
        MyHelper.FindAllControls(CollOfControls, Me)
        For Each ctl As Control In CollOfControls
            For i = 1 To UBound(gaJobList)
                If gaJobList(i).sRW = "R" And gaJobList(i).sRealAnswer > "" Then
                    If InStr(ctl.Tag, gaJobList(i).sFunction) > 0 Then
                        ctl.Enabled = Not WriteLocked(gaJobList(i).sFunction)
                        ' Controls inside frEnergyParameter can only be reached with Tab when the
                        ' user has the FTL right.
                        ctl.TabStop = ctl.Enabled And (gVCPCState.Rights.fFTL Or ctl.Parent.Name <> frEnergyParameter.Name)
                        If gaJobList(i).sFunction = "VOLTAGESUPPLY" Then
                            ' The voltage is parsed from the answer starting at character 4. The
                            ' three characters from position 4 are also taken as a byte of flags.
                            ctl.Text = gclVCGetFloat(Mid(gaJobList(i).sRealAnswer, 4), 2)
                            j = Mid(gaJobList(i).sRealAnswer, 4, 3)
                            ' Bit 128 sets the intern box and bit 32 sets the extern box. For
                            ' example, 160 checks both.
                            If (j And 128) = 128 Then
                                chkintern.CheckState = System.Windows.Forms.CheckState.Checked
                            Else
                                chkintern.CheckState = System.Windows.Forms.CheckState.Unchecked
                            End If
                            If (j And 32) = 32 Then
                                chkextern.CheckState = System.Windows.Forms.CheckState.Checked
                            Else
                                chkextern.CheckState = System.Windows.Forms.CheckState.Unchecked
                            End If
                        Else
                            If TypeOf ctl Is ComboBox Then
                                CType(ctl, ComboBox).SelectedIndex = CInt(VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType))
                            ElseIf TypeOf ctl Is Label Then
                                ctl.Text = VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType)
                            ElseIf TypeOf ctl Is TextBox Then
                                If gaJobList(i).sFunction = "KERNELCURRENT" Then
                                    ' The kernel current is shown multiplied by 60 with three
                                    ' decimals. For example, 0.05 becomes "3.000".
                                    ctl.Text = (CDbl(VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType)) * 60).ToString("#.000")
                                ElseIf gaJobList(i).sFunction = "BATTCARE" Then
                                    ' The inverse of the division by 10 in FillSendValues. For
                                    ' example, 25 is shown as 250.
                                    ctl.Text = CDbl(VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType)) * 10
                                Else
                                    ctl.Text = VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType)
                                End If
                            ElseIf TypeOf ctl Is DateTimePicker Then
                                CType(ctl, DateTimePicker).Value = CDate(VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType))
                            End If
                        End If
                    End If
                End If
            Next
        Next

        ' The battery count and the rest capacity are tied to the rights of the parameters they
        ' drive: initial capacity and kernel running time.
        updNumber.ReadOnly = WriteLocked("BATTERYINITIALCAPACITY")
        updNumber.Enabled = If(updNumber.ReadOnly, False, True)
        If ReadAllowed("BATTCARE") Then
            fraBattCare.Visible = True
            updBattCare.ReadOnly = WriteLocked("BATTCARE")
            updBattCare.Enabled = If(updBattCare.ReadOnly, False, True)
        Else
            fraBattCare.Visible = False
        End If
        txtRestCapacity.ReadOnly = WriteLocked("KERNELTIMERUNNING")

        'Wenn das Startdatum geschrieben wird
        cmdChange.Enabled = Not WriteLocked("BATTERYINSERTDATE")
        cmdOK.Enabled = Not WriteLocked("BATTERYINSERTDATE")

        ' The initial capacity is only changed through updNumber, and the encoder time only
        ' through the reset box.
        txtInitCapacity.ReadOnly = True
        txtEncoderOnTime.ReadOnly = True
        txtEncoderOnTime.TabStop = False
        chkEncReset.TabStop = gVCPCState.Rights.fFTL
        ' The title gets the factory number appended. UpdateLanguage sets the title without it.
        Me.Text = FLanguageUtils.GetItem(4676, "Stromversorgung", "") & " " & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & gVCPCState.FactoryNumber

    End Sub
    Private Sub InitControls()
        ' Double buffering is switched on or off according to the value MyHelper.InitThisForm
        ' returns.
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        UpdateLanguage()
    End Sub


    ''' <summary>
    ''' Sets all captions through FLanguageUtils.GetItem. Unit and symbol captions are set as fixed
    ''' text.
    ''' </summary>
    Sub UpdateLanguage()
        cmdNew.Text = "&" & FLanguageUtils.GetItem(1390, "Neu Lesen", "") 'Neu lesen
        Frame1.Text = FLanguageUtils.GetItem(4677, "Energiestatus", "")
        chkextern.Text = FLanguageUtils.GetItem(7622, "extern", "")
        chkintern.Text = FLanguageUtils.GetItem(7620, "intern", "")
        Label2.Text = "Volt"
        Label1.Text = "U.sys:"
        frEnergyParameter.Text = FLanguageUtils.GetItem(646, "Energieparameter", "")
        chkEncReset.Text = "Reset"
        Label6.Text = FLanguageUtils.GetItem(7719, "Einschaltdauer Encoder", "") & ":"
        lblKernelCurrent.Text = FLanguageUtils.GetItem(653, "Stromaufnahme Kern:", "")
        lblBatterySelfDischargeUnit.Text = "mAh/Tag"
        lblStandByCurrent.Text = FLanguageUtils.GetItem(665, "Ruhestromverbrauch:", "")
        lblInitCapacity.Text = FLanguageUtils.GetItem(667, "Anfangskapazität:", "")
        lblBatterySelfDischarge.Text = FLanguageUtils.GetItem(669, "Selbstentladungsrate:", "")
        lblKernelTimeRunning.Text = FLanguageUtils.GetItem(671, "Einschaltdauer Kern:", "")
        cmdOK.Text = FLanguageUtils.GetItem(2593, "&Übertragen", "")
        cmdChange.Text = "&" & FLanguageUtils.GetItem(7734, "Neue Batterie", "")
        cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        cntBatteryStatus.Text = FLanguageUtils.GetItem(644, "Batterie", "") & " "
        Label3.Text = FLanguageUtils.GetItem(7562, "Batteriepflege", "")
        Label4.Text = FLanguageUtils.GetItem(7564, "msek/Stunde", "")
        lblHighConsumptionWarning.Text = FLanguageUtils.GetItem(690, "Erhöhter Energieverbrauch wegen eingestellter Impulswertigkeiten!", "")
        lblBatteryNumber.Text = FLanguageUtils.GetItem(692, "Anzahl eingesetzter Batterien:", "")
        lblBatteryForecastChangeDate.Text = FLanguageUtils.GetItem(694, "Voraussichtliches Wechseldatum:", "")
        lblBatteryRestCapacity.Text = FLanguageUtils.GetItem(696, "Restkapazität:", "")
        lblBatteryInsertDate.Text = FLanguageUtils.GetItem(698, "Einsetzdatum:", "")
        Me.Text = FLanguageUtils.GetItem(4676, "Stromversorgung", "")
    End Sub
End Class
