' Runs the channel settings dialog. Loading fills the Vb and Vref input combos and every channel's
' impulse value combo from one shared value table, trims the Vref input type list by device type
' and firmware, and then calls FillForm. Changing an input type switches between the
' impulse-generator and encoder frames and shows the QMax or CRC offset fields. Changing an
' impulse function locks or frees the value combo and sets its unit. OK checks each output impulse
' value against its input value, warns if needed, then builds a job list, shows the send dialog
' and refills the form if communication succeeded.
Imports System.Math
Partial Friend Class frmChannelSettings
    Inherits Form

#Region "Windows-Form-Designer"
#End Region

#Region "Events"

	''' <summary>
	''' Cancel is reset here so that the Activated handler does not close the form as soon as it
	''' opens.
	''' </summary>
	Private Sub frmChannelSettings_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load

		Dim nStep As Short
		Cancel = False
		MyCaption = Me.Text

		' The value table is 1-based. Input combos take entries 1 to 18 and output combos take 1
		' to 20, so combo index i always maps to table entry i + 1, which the OK handler depends
		' on.
		For nStep = 1 To 18
			cboInputVb.Items.Add(basSystem.ConvertDecimalSeparator(basConstants.ChannelSettings.sOutputImpulsionValue(nStep)))
			cboInputVref.Items.Add(basSystem.ConvertDecimalSeparator(basConstants.ChannelSettings.sOutputImpulsionValue(nStep)))
		Next nStep
        Dim nImp As Short
        For nImp = 0 To CType(cboImpulsionValue.Length - 1, Short)
            For nStep = 1 To 20
                cboImpulsionValue(nImp).Items.Add(basSystem.ConvertDecimalSeparator(basConstants.ChannelSettings.sOutputImpulsionValue(nStep)))
            Next nStep
        Next nImp
        ' Each RemoveAt shifts the later items down, so repeating the same index removes
        ' consecutive items. For VC, two removals at 3 drop the fourth and fifth items, and
        ' firmware below 800 drops one more. For DL, the first three items go, then the item now
        ' at 2. For HZ, the first four go, then the item now at 1.
        Select Case basConstants.gVCPCState.VCType
			Case basDeclares.enuVCType.VC
                For nStep = 3 To 4
                    cboInputTypeVRef.Items.RemoveAt(3)
                Next nStep
                If basConstants.gVCPCState.iFirmware < 800 Then cboInputTypeVRef.Items.RemoveAt(3)
            Case basDeclares.enuVCType.DL
                For nStep = 0 To 2
                    cboInputTypeVRef.Items.RemoveAt(0)
                Next nStep
                cboInputTypeVRef.Items.RemoveAt(2)
            Case basDeclares.enuVCType.HZ
                For nStep = 0 To 3
                    cboInputTypeVRef.Items.RemoveAt(0)
                Next nStep
                cboInputTypeVRef.Items.RemoveAt(1)
        End Select

		FillForm()
        ' This runs after FillForm, so FillForm still sees the full Vb type list when it selects
        ' entries.
        If basConstants.gVCPCState.iFirmware < 800 Then cboInputTypeVB.Items.RemoveAt(3)

	End Sub

	Private Sub cmdMask_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs)

		' Finds which button in the cmdMask array raised the event, then shows frmFailure modally.
		Dim Index As Short = MyHelper.GetIndexOfSender(cmdMask, eventSender)
		Dim frm As New frmFailure
		frm.ShowDialog()

	End Sub

	''' <summary>
	''' Vb indices 0 and 1 are impulse-generator types and higher indices are encoders. The access
	''' rate frame is hidden only when Vref is also a non-encoder type.
	''' </summary>
	Private Sub cboInputTypeVB_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cboInputTypeVB.SelectedIndexChanged

        Try
            If cboInputTypeVB.SelectedIndex < 2 Then
                fraIGVb.Visible = True
                fraEncVb.Visible = False
                ' The Vref check uses ItemData rather than position because the Vref list was
                ' trimmed per device type. If no Vref item is selected, this line throws and the
                ' Catch swallows it, leaving the visibility already set.
                If cboInputTypeVRef.Items(cboInputTypeVRef.SelectedIndex).itemdata < 2 Then fraEncoderAccessRate.Visible = False
            Else
                fraIGVb.Visible = False
                fraEncVb.Visible = True
                fraEncoderAccessRate.Visible = True
            End If
        Catch ex As Exception

        End Try

	End Sub

	Private Sub cboInputTypeVRef_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cboInputTypeVRef.SelectedIndexChanged

		If cboInputTypeVRef.Items(cboInputTypeVRef.SelectedIndex).itemdata < 2 Then
			fraIGVref.Visible = True
			fraEncVref.Visible = False
			If cboInputTypeVB.SelectedIndex > -1 Then
				If cboInputTypeVB.SelectedIndex < 2 Then fraEncoderAccessRate.Visible = False
			End If
		Else
			fraIGVref.Visible = False
			fraEncVref.Visible = True
			fraEncoderAccessRate.Visible = True
		End If

		' ItemData values 2 and 5 show the QMax fields, and values 3 and 4 show the CRC offset
		' frame.
		lblQMaxVRef.Visible = (cboInputTypeVRef.Items(cboInputTypeVRef.SelectedIndex).itemdata = 2 Or cboInputTypeVRef.Items(cboInputTypeVRef.SelectedIndex).itemdata = 5)
		lblEinhQMaxVRef.Visible = (cboInputTypeVRef.Items(cboInputTypeVRef.SelectedIndex).itemdata = 2 Or cboInputTypeVRef.Items(cboInputTypeVRef.SelectedIndex).itemdata = 5)
		txtQMaxVRef.Visible = (cboInputTypeVRef.Items(cboInputTypeVRef.SelectedIndex).itemdata = 2 Or cboInputTypeVRef.Items(cboInputTypeVRef.SelectedIndex).itemdata = 5)
		fraCRCOffset.Visible = (cboInputTypeVRef.Items(cboInputTypeVRef.SelectedIndex).itemdata = 3 Or cboInputTypeVRef.Items(cboInputTypeVRef.SelectedIndex).itemdata = 4)

		' The impulse functions on offer depend on the Vref type, so they are rebuilt after each
		' change.
		FillImpFunctions()

	End Sub

	Private Sub cboInputVb_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cboInputVb.SelectedIndexChanged

		' gcVCPC.aCounterTyp(X) geht von 1 bis 18! X ist ein Mapping auf gcVCPC.aCounterTyp(X) indem:
		' im Array gcVCPC.aCounterTyp(1)    = "2000"
		' im Comboox cboInputVb(0)          = "2000"
		' steht

		txtCounterVb.Text = basConstants.gcVCPC.aCounterTyp(cboInputVb.SelectedIndex + 1)

	End Sub

	Private Sub cboInputVref_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cboInputVref.SelectedIndexChanged

		' gcVCPC.aCounterTyp(X) geht von 1 bis 18! X ist ein Mapping auf gcVCPC.aCounterTyp(X) indem:
		' im Array gcVCPC.aCounterTyp(1)    = "2000"
		' im Comboox cboInputVb(0)          = "2000"
		' steht

		txtCounterVref.Text = basConstants.gcVCPC.aCounterTyp(cboInputVref.SelectedIndex + 1)

	End Sub

	Private Sub cboImpulsionFunction_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs)

        ' Functions 7 to 9 have no unit. They disable the value combo and fix it on the 20th table
        ' value, and functions 8 and 9 also show the mask button.
        Dim Index As Short = MyHelper.GetIndexOfSender(cboImpulsionFunction, eventSender)

        If (cboImpulsionFunction(Index).SelectedIndex > 6 And cboImpulsionFunction(Index).SelectedIndex < 10) Or cboImpulsionFunction(Index).Enabled = False Then
            cboImpulsionValue(Index).Enabled = False
        Else
            cboImpulsionValue(Index).Enabled = True
        End If

        cmdMask(Index).Visible = (cboImpulsionFunction(Index).SelectedIndex = 8 Or cboImpulsionFunction(Index).SelectedIndex = 9)

        If (cboImpulsionFunction(Index).SelectedIndex > 6 And cboImpulsionFunction(Index).SelectedIndex < 10) Then
            'Müvalue
            ' add 20m3/Imp to Combo in case it is not there
            If cboImpulsionValue(Index).Items.Count <= 19 Then cboImpulsionValue(Index).Items.Add(basSystem.ConvertDecimalSeparator(basConstants.ChannelSettings.sOutputImpulsionValue(20)))
            cboImpulsionValue(Index).SelectedIndex = cboImpulsionValue(Index).Items.Count - 1
        Else
            ' For other functions, the 20th entry is dropped again. The selection falls back to
            ' index 9 unless the form is being filled from device data.
            If cboImpulsionValue(Index).Items.Count > 19 Then
                cboImpulsionValue(Index).Items.RemoveAt(19)
            End If
            If Not IsFilling Then 'dirty, don't change from 20 or 50 via script
                cboImpulsionValue(Index).SelectedIndex = 9
            End If
            ' Remove 0,05m3/imp and 50m3/imp when Firmware is less than 7.22
            If basConstants.gVCPCState.iFirmware < 722 And cboImpulsionValue(Index).Items.Count >= 19 Then
                ' For example, with 20 items, the removal above leaves 19 and this one leaves 18.
                cboImpulsionValue(Index).Items.RemoveAt(18)
            End If
        End If

        ' For indices above 12, the unit label keeps its previous text.
        Select Case cboImpulsionFunction(Index).SelectedIndex
            Case 0 To 6
                lblOutputImpulsionValueUnit(Index).Text = "m3/imp"
            Case 7 To 9
                lblOutputImpulsionValueUnit(Index).Text = ""
            Case 10 To 12
                lblOutputImpulsionValueUnit(Index).Text = "kWh"
        End Select

    End Sub
    Private Sub cmdChannelSettingsCancel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdChannelSettingsCancel.Click

		Close()
		Dispose()

	End Sub

	Private Sub cmdChannelSettingsOK_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdChannelSettingsOK.Click

        Dim i As Short
        Dim question As Boolean
        Dim sError As String = ""
        Dim bError As Boolean = False
        question = False
        Dim Value As Single
        For i = 0 To cboImpulsionFunction.Length - 1
            ' The check covers only functions 0 to 6. A conversion failure is caught through Err,
            ' but it counts as an error only when the combo allows free text entry.
            If cboImpulsionFunction(i).SelectedIndex < 7 Then
                On Error Resume Next
                Value = CSng(basSystem.ConvertDecimalSeparator(basConstants.ChannelSettings.sOutputImpulsionValue(cboImpulsionValue(i).SelectedIndex + 1)))
                If (Err().Number > 0) And (cboImpulsionValue(i).DropDownStyle <> ComboBoxStyle.DropDownList) Then
                    sError = basConstants.FLanguageUtils.GetItem(700, "Bitte wählen Sie einen Wert für die Impulswertigkeit von Kanal ", "") & CStr(i + 1)
                    bError = True
                End If

                ' The question flag is raised when any output value is smaller than its reference,
                ' which means more output pulses than input. For example, 0.1 m3/imp against a 1
                ' m3/imp Vb input sets it to True. Functions 4 to 6 scale the reference by ZMax.
                Select Case cboImpulsionFunction(i).SelectedIndex
                    Case 0
                        question = question Or (Value < CDbl(basSystem.ConvertDecimalSeparator(basConstants.ChannelSettings.sInputImpulsionValue(cboInputVref.SelectedIndex + 1))))
                    Case 1 To 3
                        ' we have Vb as comparism
                        question = question Or (Value < CDbl(basSystem.ConvertDecimalSeparator(basConstants.ChannelSettings.sInputImpulsionValue(cboInputVb.SelectedIndex + 1))))
                    Case 4 To 6
                        ' we have Vb as comparism multiplied with BA-Function
                        question = question Or (Value < CDbl(basSystem.ConvertDecimalSeparator(basConstants.ChannelSettings.sInputImpulsionValue(cboInputVb.SelectedIndex + 1))) * ZMax)
                End Select
            End If
        Next i

        ' GoOn being True means sending is skipped, either after the error message or when the
        ' user answers No.
        Dim GoOn As Boolean = False

        If bError Then
            MsgBox(sError)
            GoOn = True
        Else
            If question Then
                If MsgBox(basConstants.FLanguageUtils.GetItem(701, "Achtung ERHÖHTE Impulsausgabe - Weiter?", ""), MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    GoOn = True
                End If
            End If
        End If
		If GoOn = False Then
			' Fill Job List and send data
			CreateJobList((True))
			FillSendValues()
			basMain.MymdiVC.MySendForm.ShowDialog()
			If VCCommOK Then FillForm() Else GoOn = False
		End If

	End Sub

	Private Sub frmChannelSettings_Activated(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Me.Activated

		' If Cancel is True when the form is activated, the form closes immediately.
		If Cancel Then Close()

	End Sub

#End Region
End Class
