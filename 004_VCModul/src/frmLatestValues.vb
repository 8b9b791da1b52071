' Reads the latest values from a connected device into this form and writes changed counters back.
' CreateJobList fills the global gaJobList with optional write jobs, followed by a fixed block of
' read jobs. FillSendValues then copies control contents into the write jobs, and MySendForm is
' shown modally. If VCCommOK is set afterwards, FillForm maps the read answers onto controls whose
' Tag names the function. It also stores snapshots of the editable counters, which the next "OK"
' compares against. The Activated handler decides which frames and original-value boxes are
' visible from the input types that were read.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Friend Class frmLatestValues
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Snapshots of the editable counter boxes, taken at the end of FillForm. CreateJobList("OK")
    ''' queues a write only for a box whose text differs from its snapshot.
    ''' </summary>
    Private sVb As String
    Private sVbst As String
    Private sVn As String
    Private sVnst As String
    Private sVref As String
    Private sEnergy As String
    Private sEnergySt As String
    Private MyCaption As String

    ''' <summary>
    ''' Command keys shared by the two copy buttons and the Select Case in CreateJobList.
    ''' </summary>
    Const sVOrgtoVb As String = "VOrgtoVb"
    Const sVRefOrgtoVRef As String = "VRefOrgtoVRef"

    ''' <summary>
    ''' The caption is saved before anything extends it, so Activated can append the factory number
    ''' to this base each time instead of to an already extended title.
    ''' </summary>
    Private Sub frmLatestValues_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        MyCaption = Me.Text
        ' FillForm walks the current global gaJobList, so a populated list must exist when the
        ' form loads.
        FillForm()
    End Sub

    ''' <summary>
    ''' Builds the job list in order: wake-up, ID data, any writes chosen by the command, a fixed
    ''' set of reads, then power down. Writes come before the reads so the reads return the values
    ''' just written. A command matching no case, such as "", produces a read-only list.
    ''' </summary>
    Public Sub CreateJobList(ByRef Command_Renamed As String)

        ' Both the array and the job counter are reset, so each button starts a fresh list.
        gaJobList = Nothing
        gVCPCState.lngNumberOfJobCommands = 0
        'Wake up!
        AddCommand("POWERUP", "R", "POWERUP")
        VCIDDATA()
        Select Case Command_Renamed
            Case sVOrgtoVb
                AddCommand("VB", "W", "JOBWORK")
            Case sVRefOrgtoVRef
                AddCommand("VREF", "W", "JOBWORK")
            Case "VBDIFF=0"
                AddCommand("VBDIFF=0", "W", "JOBWORK")
            ' Only boxes changed since the last FillForm are written. For example, if only txtVn
            ' went from "1234" to "1240", just a VN write is queued. The comparison is textual.
            Case "OK"
                If txtVb.Text <> sVb Then
                    AddCommand("VB", "W", "JOBWORK")
                End If
                If txtVbSt.Text <> sVbst Then
                    AddCommand("VBST", "W", "JOBWORK")
                End If
                If txtVn.Text <> sVn Then
                    AddCommand("VN", "W", "JOBWORK")
                End If
                If txtVnSt.Text <> sVnst Then
                    AddCommand("VNST", "W", "JOBWORK")
                End If
                If txtVref.Text <> sVref Then
                    AddCommand("VREF", "W", "JOBWORK")
                End If
                If txtEnergy.Text <> sEnergy Then
                    AddCommand("ENERGY", "W", "JOBWORK")
                End If
                If txtEnergySt.Text <> sEnergySt Then
                    AddCommand("ENERGYST", "W", "JOBWORK")
                End If
        End Select
        ' These reads are queued for every command. FillForm only fills controls from "R" jobs,
        ' and it needs TEMPERATURE, ALARMMASK and DISTURBATIONSTATE among them. ALARMMASK is
        ' queued before DISTURBATIONSTATE on purpose.
        AddCommand("VB", "R", "JOBWORK")
        AddCommand("VN", "R", "JOBWORK")
        AddCommand("VREF", "R", "JOBWORK")
        AddCommand("VBST", "R", "JOBWORK")
        AddCommand("VNST", "R", "JOBWORK")
        AddCommand("VBDIFF", "R", "JOBWORK")
        AddCommand("KVALUE", "R", "JOBWORK")
        AddCommand("TEMPERATURE", "R", "JOBWORK")
        AddCommand("ALARMMASK", "R", "JOBWORK")
        AddCommand("DISTURBATIONSTATE", "R", "JOBWORK")
        AddCommand("PRESSURE", "R", "JOBWORK")
        AddCommand("ZVALUE", "R", "JOBWORK")
        AddCommand("VBORG", "R", "JOBWORK")
        AddCommand("VREFORG", "R", "JOBWORK")
        AddCommand("HEATINGVALUE", "R", "JOBWORK")
        AddCommand("INPUTTYPEVB", "R", "JOBWORK")
        AddCommand("INPUTTYPEVREF", "R", "JOBWORK")
        AddCommand("ENERGY", "R", "JOBWORK")
        AddCommand("ENERGYST", "R", "JOBWORK")
        AddCommand("IDHONQ", "R", "JOBWORK")
        VCPowerDown()

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew.Click
        Dim sCmd As String
        sCmd = ""
        ' The extra parentheses pass a copy despite ByRef. No FillSendValues call is needed
        ' because an empty command adds no write jobs.
        CreateJobList((sCmd))
        basMain.MymdiVC.MySendForm.ShowDialog()

        ' On failed communication the form keeps its old values and snapshots.
        If VCCommOK Then
            FillForm()
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim sCmd As String
        sCmd = "OK"
        ' The list must exist before FillSendValues, which fills sSendValue on its "W" entries.
        CreateJobList((sCmd))

        FillSendValues()

        basMain.MymdiVC.MySendForm.ShowDialog()

        If VCCommOK Then
            FillForm()
        End If
    End Sub

    Private Sub cmdvbDiff0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVbDiff0.Click
        Dim sCmd As String
        sCmd = "VBDIFF=0"
        CreateJobList((sCmd))

        FillSendValues()

        basMain.MymdiVC.MySendForm.ShowDialog()

        If VCCommOK Then
            FillForm()
        End If
    End Sub

    Private Sub cmdVOrgtoVb_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVOrgtoVb.Click
        Dim sCmd As String
        ' The original value is copied into txtVb first, so FillSendValues sends it for the VB
        ' write. That write is queued unconditionally, not through the snapshot check.
        txtVb.Text = txtVbOrg.Text
        sCmd = sVOrgtoVb
        CreateJobList((sCmd))

        FillSendValues()

        basMain.MymdiVC.MySendForm.ShowDialog()

        If VCCommOK Then
            FillForm()
        End If
    End Sub

    Private Sub cmdVrOrgtoVr_Click()
    End Sub

    Private Sub cmdVRefOrgtoVRef_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVRefOrgtoVRef.Click
        Dim sCmd As String
        ' Same pattern as the Vb copy: the VREF write takes its value from txtVref after the copy.
        txtVref.Text = txtVRefOrg.Text
        sCmd = sVRefOrgtoVRef
        CreateJobList((sCmd))

        FillSendValues()

        basMain.MymdiVC.MySendForm.ShowDialog()

        If VCCommOK Then
            FillForm()
        End If
    End Sub

    ''' <summary>
    ''' Matches write jobs to controls by Tag. The function name is wrapped in spaces, so a Tag "
    ''' VBST COUNTER " matches a VBST job but not a VB job. The loop starts at index 1. If several
    ''' controls match, the last one in allControls supplies the value.
    ''' </summary>
    Private Sub FillSendValues()
        Dim i As Short
        Dim aControl As System.Windows.Forms.Control
        Dim allControls As New List(Of Control)

        MyHelper.FindAllControls(allControls, Me)

        'Ok Button abgedrückt -> #Neue# Werte senden
        For i = 1 To UBound(gaJobList)
            If gaJobList(i).sRW = "W" Then

                For Each aControl In allControls
                    If (InStr((aControl.Tag), (" " & gaJobList(i).sFunction) & " ", CompareMethod.Binary)) > 0 Then

                        If TypeOf aControl Is System.Windows.Forms.ComboBox Then
                            ' A ComboBox sends its index, not its text; -1 is sent when nothing is
                            ' selected.
                            gaJobList(i).sSendValue = CStr(CType(aControl, System.Windows.Forms.ComboBox).SelectedIndex)
                        ElseIf TypeOf aControl Is System.Windows.Forms.TextBox Then
                            If (InStr((aControl.Tag), "COUNTER", CompareMethod.Binary)) > 0 Then
                                ' Counter values are sent multiplied by 1000, for example "12.5"
                                ' becomes "12500". CDbl uses the current culture and throws on
                                ' empty or non-numeric text.
                                gaJobList(i).sSendValue = CStr(CDbl(aControl.Text) * 1000)
                            Else
                                gaJobList(i).sSendValue = aControl.Text
                            End If
                        ElseIf TypeOf aControl Is System.Windows.Forms.CheckBox Then
                            ' Sends 0 for unchecked, 1 for checked and 2 for indeterminate.
                            gaJobList(i).sSendValue = CStr(CInt(CType(aControl, System.Windows.Forms.CheckBox).CheckState))
                        Else
                            gaJobList(i).sSendValue = aControl.Text
                        End If
                    End If
                Next
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Each job gets two passes: first Tag-matched controls are updated from "R" answers, then
    ''' ALARMMASK and DISTURBATIONSTATE are handled specially. aBitMask1 keeps the alarm mask from
    ''' an earlier iteration, so ALARMMASK must come before DISTURBATIONSTATE in the list. Otherwise
    ''' it is still 0 and bit 7 never counts.
    ''' </summary>
    Public Sub FillForm()
        Dim Higher As Boolean
        Dim i As Short
        Dim j As Short
        Dim aBitMask As Byte
        Dim aBitMask1 As Byte
        Dim aControl As Control
        Dim allControls As New List(Of Control)

        MyHelper.FindAllControls(allControls, Me)

        For i = 1 To UBound(gaJobList)
            For Each aControl In allControls
                If gaJobList(i).sRW = "R" Then
                    If (InStr((aControl.Tag), (" " & gaJobList(i).sFunction) & " ", CompareMethod.Binary)) > 0 Then
                        ' A control is disabled when its function is write-locked; read-only
                        ' display still happens.
                        aControl.Enabled = Not WriteLocked(gaJobList(i).sFunction)
                        If TypeOf aControl Is System.Windows.Forms.TextBox Then
                            aControl.Text = VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType)
                            If (InStr((aControl.Tag), "COUNTER", CompareMethod.Binary)) > 0 Then
                                ' Counter texts are normalised the same way as in the Leave
                                ' handlers, so the snapshots match what the user would see after
                                ' editing.
                                aControl.Text = AdjustCounter((aControl.Text))
                            End If
                        ElseIf TypeOf aControl Is System.Windows.Forms.CheckBox Then
                            aControl.Enabled = Not WriteLocked(gaJobList(i).sFunction)
                        End If
                    End If
                End If
            Next aControl

            Select Case gaJobList(i).sFunction
                Case "ALARMMASK"
                    ' Without an answer the mask becomes 255, so bit 7 of the disturbance state is
                    ' not masked out.
                    If (gaJobList(i).sRealAnswer > "") Then
                        aBitMask1 = CByte(VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType))
                    Else
                        aBitMask1 = 255
                    End If
                Case "DISTURBATIONSTATE"
                    ' The tooltip starts as "-" and collects the checkbox text of each active
                    ' fault. Bits 0–6 always count, while bit 7 counts only if it is also set in
                    ' the alarm mask. For example, state &H81 with mask &H00 lists only fault 0
                    ' and still turns the shape red.
                    aBitMask = CByte(VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType))
                    ToolTip1.SetToolTip(lblDisturbationState, "-")
                    frmFailure.noComm = True
                    For j = 0 To 6
                        If mclIsBitTrue(aBitMask, j) Then
                            Higher = True
                            ToolTip1.SetToolTip(lblDisturbationState, ToolTip1.GetToolTip(lblDisturbationState) & frmFailure.chkFailMask(j).Text & " ; ")
                        End If
                    Next j
                    For j = 7 To 7
                        If mclIsBitTrue(aBitMask, j) And mclIsBitTrue(aBitMask1, j) Then
                            Higher = True
                            ToolTip1.SetToolTip(lblDisturbationState, ToolTip1.GetToolTip(lblDisturbationState) & frmFailure.chkFailMask(j).Text & " ; ")
                        End If
                    Next j

                    ' Higher starts False and is never reset, so any counted bit turns the
                    ' indicator red.
                    If Higher Then
                        ShpDisturbationState.FillColor = System.Drawing.Color.Red
                    Else
                        ShpDisturbationState.FillColor = System.Drawing.Color.Lime
                    End If

            End Select
        Next i

        ' frmFailure is only needed for its checkbox labels and is released after the loop.
        frmFailure.Close()
        frmFailure = Nothing
        ' Converts Kelvin to Celsius with two decimals, for example 293.15 becomes "20.00". This
        ' depends on every job list re-reading TEMPERATURE; otherwise an already converted value
        ' would be shifted again. CSng throws on empty text.
        txtTemperatur.Text = (CSng(txtTemperatur.Text) - 273.15).ToString("0.00")

        ' The snapshots are taken after all boxes are filled, so they form the baseline for the
        ' next "OK".
        sVb = txtVb.Text
        sVbst = txtVbSt.Text
        sVn = txtVn.Text
        sVnst = txtVnSt.Text
        sVref = txtVref.Text
        sEnergy = txtEnergy.Text
        sEnergySt = txtEnergySt.Text

        ' A copy button is enabled only when its target box is editable.
        cmdVOrgtoVb.Enabled = Not txtVb.ReadOnly
        cmdVRefOrgtoVRef.Enabled = Not txtVref.ReadOnly
    End Sub

    Private Sub frmLatestValues_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated

        ' Repeated at the end of the handler after fraRefVol is recomputed; this first assignment
        ' uses the previous visibility.
        fraHeatingValue.Visible = Not fraRefVol.Visible

        cmdVbDiff0.Enabled = Not WriteLocked("VBDIFF=0")
        If txtInputTypeVb.Text <> "" Then
            ' With Option Strict Off, the Short is compared with the string "2" by conversion.
            ' Input types 2 and 5 show the original-value box. An empty type shows the Vb original
            ' but hides the VRef original.
            txtVbOrg.Visible = (CShort(txtInputTypeVb.Text) = "2") Or (CShort(txtInputTypeVb.Text) = "5")
        Else
            txtVbOrg.Visible = True
        End If
        ' The copy buttons appear only when FTLLizenz equals LabVersion() and the matching
        ' original box is visible.
        cmdVOrgtoVb.Visible = (FTLLizenz = LabVersion()) And txtVbOrg.Visible

        If txtInputTypeVRef.Text <> "" Then
            txtVRefOrg.Visible = (CShort(txtInputTypeVRef.Text) = 2) Or (CShort(txtInputTypeVRef.Text) = CShort("5"))
        Else
            txtVRefOrg.Visible = False
        End If
        lblVBOrg.Visible = txtVbOrg.Visible Or txtVRefOrg.Visible
        cmdVRefOrgtoVRef.Visible = (FTLLizenz = LabVersion()) And txtVRefOrg.Visible

        ' For VCType -1 the volume frame and txtVref move into the column of the hidden original
        ' box.
        If gVCPCState.VCType = -1 Then
            fraVolum.Left = txtVbOrg.Left
            txtVref.Left = txtVbOrg.Left
            txtVbOrg.Visible = False
            cmdVOrgtoVb.Visible = False

        End If

        'Feature: immer nur einen Bereich Sichtbar machen
        If txtInputTypeVRef.Text <> "" Then
            ' Input type 3 hides the reference-volume frame; the heating-value and HON frames then
            ' take its place.
            fraRefVol.Visible = Not (CShort(txtInputTypeVRef.Text) = 3)
        Else
            fraRefVol.Visible = True
        End If

        fraHeatingValue.Visible = Not fraRefVol.Visible
        fraHon.Visible = fraHeatingValue.Visible

        ' Built from MyCaption, so repeated activations do not keep appending the factory number.
        Me.Text = (MyCaption & " " & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & gVCPCState.FactoryNumber)
    End Sub

    ''' <summary>
    ''' Each editable counter is normalised when the focus leaves it. The "OK" snapshot check and
    ''' FillSendValues therefore see the AdjustCounter form.
    ''' </summary>
    Private Sub txtEnergy_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEnergy.Leave
        txtEnergy.Text = AdjustCounter((txtEnergy.Text))
    End Sub

    Private Sub txtEnergySt_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEnergySt.Leave
        txtEnergySt.Text = AdjustCounter((txtEnergySt.Text))
    End Sub

    Private Sub txtVb_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtVb.Leave
        txtVb.Text = AdjustCounter((txtVb.Text))
    End Sub

    Private Sub txtVbSt_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtVbSt.Leave
        txtVbSt.Text = AdjustCounter((txtVbSt.Text))
    End Sub

    Private Sub txtVn_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtVn.Leave
        txtVn.Text = AdjustCounter((txtVn.Text))
    End Sub

    Private Sub txtVnst_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtVnSt.Leave
        txtVnSt.Text = AdjustCounter((txtVnSt.Text))
    End Sub

    Private Sub txtVbdiff_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtVBDiff.Leave
        txtVBDiff.Text = AdjustCounter((txtVBDiff.Text))
    End Sub

    Private Sub txtVref_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtVref.Leave
        txtVref.Text = AdjustCounter((txtVref.Text))
    End Sub

    Private Sub InitControls()

        ' DoubleBuffered takes the result of InitThisForm. The language texts are applied after
        ' the form settings.
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        UpdateLanguage()

        Debug.Print("Initialize")
    End Sub

    ''' <summary>
    ''' Each text comes from FLanguageUtils.GetItem with a numeric id and a German default. Item
    ''' 1550 serves both the VbDiff button and its label, each with a different suffix.
    ''' </summary>
    Public Sub UpdateLanguage()

        ' This text and the pressure unit and VBOrg labels are fixed and not translated.
        Command1.Text = "Text Kyrillisch"
        cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        cmdNew.Text = "&" & FLanguageUtils.GetItem(1390, "Neu lesen", "")
        cmdOK.Text = FLanguageUtils.GetItem(2593, "&Übertragen", "")
        cntMeasureValues.Text = FLanguageUtils.GetItem(1539, "Zustandsgrößen", "") & " "
        lblPressureUnit.Text = "bar abs."
        lblKNumber.Text = FLanguageUtils.GetItem(1212, "K-Zahl", "") & ":"
        lblZNumber.Text = FLanguageUtils.GetItem(1554, "Z-Zahl:", "")
        lblTemperatur.Text = FLanguageUtils.GetItem(13, "Temperatur:", "")
        lblPressure.Text = FLanguageUtils.GetItem(1558, "Druck:", "")
        fraMeasureStatus.Text = FLanguageUtils.GetItem(1166, "Zählerstände", "")
        lblVb.Text = FLanguageUtils.GetItem(1168, "Betriebsvolumen", "") & ":"
        lblVn.Text = FLanguageUtils.GetItem(1167, "Umgewertetes Volumen", "") & ":"
        cmdVbDiff0.Text = FLanguageUtils.GetItem(1550, "VbDiff", "") & "=0"
        lblVBDiff.Text = FLanguageUtils.GetItem(1550, "VbDiff", "") & ":"
        lblVref.Text = FLanguageUtils.GetItem(1169, "Referenzvolumen", "") & ":"
        lblIDHONQ.Text = FLanguageUtils.GetItem(7315, "Identifikation", "") & ":"
        lblEnergySt.Text = FLanguageUtils.GetItem(7231, "Energie-Stör", "") & ":"
        lblEnergy.Text = FLanguageUtils.GetItem(7233, "Energie", "") & ":"
        lblHeatingValue.Text = FLanguageUtils.GetItem(3483, "Brennwert", "") & ":"
        lblVBOrg.Text = "VBOrg:"
        lblStoer.Text = FLanguageUtils.GetItem(1182, "Störmengenzw.", "") & ":"
        lblPhysicalVolume.Text = FLanguageUtils.GetItem(1173, "Hauptzählwerk", "") & ":"
        lblDisturbationState.Text = FLanguageUtils.GetItem(1587, "Störung aktiv", "")
        ' This caption is overwritten by Activated, which uses MyCaption saved at load.
        Me.Text = FLanguageUtils.GetItem(1506, "Aktuelle Werte", "")
    End Sub
End Class
