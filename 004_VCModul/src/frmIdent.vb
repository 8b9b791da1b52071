' Reads and writes a device's identity parameters (customer code, measuring place, customer number
' and scale number) through the global job list gaJobList. On load, the form builds a list that
' only reads and runs it through the modal send form. If the shared VCCommOK flag then reports
' success, it copies the answers into the controls whose Tag names each function; otherwise the
' form closes itself once activated. The OK button rebuilds the list with writes ahead of the
' reads, fills their send values from the same tagged controls, runs it and refreshes the form.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VCModul.MyHelper
Partial Friend Class frmIdent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set in Load when the first read fails; the Activated handler then closes the form.
    ''' </summary>
    Private Cancel As Boolean
    Private MyCaption As String
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The list must be built before FillSendValues, which writes into the entries just created. If
    ''' communication fails, the form keeps what the user typed.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        CreateJobList(True)
        FillSendValues()
        MymdiVC.MySendForm.ShowDialog()
        If VCCommOK Then
            FillForm()
        End If
    End Sub
    Private Sub frmIdent_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        If Cancel Then
            BeginInvoke(New MethodInvoker(AddressOf Close)) ' after Show: Mono raises Activated inside Load, a Close there breaks its MDI layout
        End If
    End Sub
    Private Sub frmIdent_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        MyCaption = Me.Text
        Cancel = False
        ' No write commands are queued on first load, so opening the form never changes the
        ' device.
        CreateJobList(False)
        MymdiVC.MySendForm.ShowDialog()
        If VCCommOK Then
            FillForm()
        Else
            Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Clears the global list and its command count, then queues a power-up read, the entries added
    ''' by VCIDDATA, the optional writes, the four reads and a power-down. Because the reads follow
    ''' the writes, after a transfer the form shows values read back from the device rather than the
    ''' values sent.
    ''' </summary>
    Private Sub CreateJobList(ByRef Wri As Boolean)
        Erase gaJobList
        gVCPCState.lngNumberOfJobCommands = 0
        AddCommand("POWERUP", "R", "POWERUP")
        VCIDDATA()
        If Wri Then
            AddCommand("CUSTOMERCODE", "W", "JOBWORK")
            AddCommand("MEASUREPLACE", "W", "JOBWORK")
            AddCommand("VVOCUSTOMERNUMBER", "W", "JOBWORK")
            AddCommand("VVOSCALENUMBER", "W", "JOBWORK")
        End If
        AddCommand("CUSTOMERCODE", "R", "JOBWORK")
        AddCommand("MEASUREPLACE", "R", "JOBWORK")
        AddCommand("VVOCUSTOMERNUMBER", "R", "JOBWORK")
        AddCommand("VVOSCALENUMBER", "R", "JOBWORK")
        VCPowerDown()
    End Sub


    Private Sub FillSendValues()

        Dim i As Short
        Dim MyControlList As New List(Of System.Windows.Forms.Control)
        FindAllControls(MyControlList, Me)

        ' Starts at 1, so index 0 of gaJobList is never examined; only write entries receive a
        ' send value.
        For i = 1 To UBound(gaJobList)
            If gaJobList(i).sRW = "W" Then
                For Each MyControl As Control In MyControlList
                    ' A control matches when its Tag holds the function name with a space on each
                    ' side, so the Tag needs surrounding spaces. If several controls match, the
                    ' last one visited sets the value.
                    If InStr(MyControl.Tag, " " & gaJobList(i).sFunction & " ") > 0 Then
                        If TypeOf MyControl Is ComboBox Then
                            Debug.Print("Combobox gefunden")
                        ElseIf TypeOf MyControl Is System.Windows.Forms.TextBox Then
                            If InStr(MyControl.Tag, "COUNTER") > 0 Then
                                ' Counter fields are typed in display units and sent scaled by
                                ' 1000, e.g. 2.5 becomes 2500.
                                gaJobList(i).sSendValue = CDbl(MyControl.Text) * 1000
                            Else
                                If gaJobList(i).sFunction = "VVOCUSTOMERNUMBER" Then
                                    ' Joins four boxes, each right-aligned with spaces, into one
                                    ' value: 2 characters for country, 6 for operator, 5 for
                                    ' postal code and 20 for measuring-point number, 33 in all
                                    ' when each entry fits. A country "D" becomes " D".
                                    gaJobList(i).sSendValue = txtLand.Text.PadLeft(2, " "c) & txtBetreiber.Text.PadLeft(6, " "c) & txtPLZ.Text.PadLeft(5, " "c) & txtMessnr.Text.PadLeft(20, " "c)
                                Else
                                    gaJobList(i).sSendValue = MyControl.Text
                                End If
                            End If
                        ElseIf TypeOf MyControl Is CheckBox Then
                            gaJobList(i).sSendValue = MyControl.Text
                        Else
                            gaJobList(i).sSendValue = MyControl.Text
                        End If
                    End If
                Next MyControl
            End If
        Next
    End Sub
    Public Sub FillForm()
        Dim i As Short
        Dim strValue As String
        Dim MyControl As Control
        Dim MyControlList As New List(Of System.Windows.Forms.Control)
        FindAllControls(MyControlList, Me)
        For i = 1 To UBound(gaJobList)
            For Each MyControl In MyControlList
                If gaJobList(i).sRW = "R" Then
                    If InStr(MyControl.Tag, " " & gaJobList(i).sFunction & " ") > 0 Then
                        'Sperrfelder berücksichtigen:
                        MyControl.Enabled = Not WriteLocked(gaJobList(i).sFunction)
                        If TypeOf MyControl Is System.Windows.Forms.TextBox Then
                            If gaJobList(i).sFunction = "VVOCUSTOMERNUMBER" Then
                                ' Splits the composite value at the positions FillSendValues used
                                ' (1–2, 3–8, 9–13, 14–33), and LTrim drops the padding spaces.
                                strValue = VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType)
                                txtLand.Text = LTrim(Mid(strValue, 1, 2))
                                txtBetreiber.Text = LTrim(Mid(strValue, 3, 6))
                                txtPLZ.Text = LTrim(Mid(strValue, 9, 5))
                                txtMessnr.Text = LTrim(Mid(strValue, 14, 20))
                                txtLand.ReadOnly = WriteLocked(gaJobList(i).sFunction)
                                txtBetreiber.ReadOnly = WriteLocked(gaJobList(i).sFunction)
                                txtPLZ.ReadOnly = WriteLocked(gaJobList(i).sFunction)
                                txtMessnr.ReadOnly = WriteLocked(gaJobList(i).sFunction)
                            Else
                                MyControl.Text = VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType)
                                If InStr(MyControl.Tag, "COUNTER") > 0 Then
                                    MyControl.Text = AdjustCounter(MyControl.Text)
                                End If
                            End If
                        Else
                            If TypeOf MyControl Is CheckBox Then
                                MyControl.Enabled = Not WriteLocked(gaJobList(i).sFunction)
                            End If
                        End If
                    End If
                End If
            Next MyControl
        Next i
        ' Rebuilt from MyCaption, which Load saved before any FillForm call, so repeated refreshes
        ' do not stack the factory-number suffix.
        Me.Text = MyCaption & " " & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & gVCPCState.FactoryNumber

        ' Walks only the form's direct children, unlike the FindAllControls list above, and greys
        ' out those that are disabled.
        For Each MyControl In Me.Controls
            ' Hier nur Fehler unterdrücken, da es in den Controls auch andere Controls gibt
            ' die ohne BackColor und ForeColor dastehen.
            On Error Resume Next
            If Not MyControl.Enabled Then
                ' Colors are applied only when reading Enabled raised no error.
                If Err.Number = 0 Then
                    MyControl.BackColor = gcVCPC.InputControlBackColor.Disabled
                    MyControl.ForeColor = gcVCPC.InputControlForeColor.Disabled
                End If
            End If
            On Error GoTo 0
        Next MyControl
    End Sub 'FillForm
    Private Sub InitControls()
        ' Double buffering follows whatever InitThisForm returns.
        DoubleBuffered = InitThisForm(Me, False)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        UpdateLanguage()
    End Sub
    ''' <summary>
    ''' Each text comes from FLanguageUtils by numeric id, with German text as the default. Because
    ''' this resets Me.Text, calling it after FillForm drops the factory number from the caption.
    ''' </summary>
    Public Sub UpdateLanguage()
        Frame1.Text = FLanguageUtils.GetItem(1507, "VV-Nummern", "")
        Label3.Text = FLanguageUtils.GetItem(1511, "Messstellennummer", "")
        Label2.Text = FLanguageUtils.GetItem(1513, "PLZ", "")
        Label1.Text = FLanguageUtils.GetItem(1515, "Betreiber", "")
        lbvVVOCUSTOMERNUMBER.Text = FLanguageUtils.GetItem(1517, "Land", "")
        lblVVOSCALENUMBER.Text = FLanguageUtils.GetItem(974, "VV-Tarifnummer:", "")
        cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        cmdOK.Text = FLanguageUtils.GetItem(2593, "&Übertragen", "")
        cntMeasurePlace.Text = FLanguageUtils.GetItem(1560, "Messort", "")
        lblMesurePlace.Text = FLanguageUtils.GetItem(970, "Messstelle:", "")
        lblCustomerNo.Text = FLanguageUtils.GetItem(968, "Kundennummer:", "")
        Me.Text = FLanguageUtils.GetItem(6174, "Identitäts-Parameter", "")
    End Sub
End Class
