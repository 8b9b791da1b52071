' Builds the device job list for the channel settings, shows the read-back answers in the form's
' controls, and copies edited control values back into the write commands. CreateJobList queues
' the commands into the shared gaJobList. Once the answers are in, FillForm reads the "R" entries
' with an answer, and FillSendValues fills sSendValue on the "W" entries. A job entry is tied to a
' control when its function name appears anywhere in the control's Tag. The scalings in FillForm
' and FillSendValues undo each other, so a value written out comes back the same on the next read.
Imports System.Math
Imports ES_Reporting

Partial Friend Class frmChannelSettings
    Inherits System.Windows.Forms.Form

#Disable Warning IDE1006 ' Naming Styles
#Enable Warning IDE1006 ' Naming Styles

    ''' <summary>
    ''' Rebuilds gaJobList from scratch and resets the command counter. It queues the power-up read
    ''' and then VCIDDATA; with Send True it adds one "W" entry per setting; after that come the "R"
    ''' entries and the power-down. Only Send True produces the "W" entries that FillSendValues
    ''' looks for.
    ''' </summary>
    Public Sub CreateJobList(ByRef Send As Boolean)
        Dim i As Short
        Dim sTmp, sRW, sFunction As String

        ' Erase drops every entry from the previous run, so answers and send values never carry
        ' over between runs.
        Erase gaJobList
        gVCPCState.lngNumberOfJobCommands = 0
        AddCommand("POWERUP", "R", "POWERUP") 'Einschalten
        VCIDDATA()
        'ggf. Änderungen senden
        If Send Then

            ' The writes are queued ahead of the reads of the same settings. That way the answers
            ' FillForm shows come after the new values in the list.
            AddCommand("IMPULSIONVALUEVB", "W", "JOBWORK")
            AddCommand("IMPULSIONVALUEVREF", "W", "JOBWORK")

            AddCommand("IMPULSIONFUNCTIONPORT1", "W", "JOBWORK")
            AddCommand("IMPULSIONFUNCTIONPORT2", "W", "JOBWORK")
            AddCommand("IMPULSIONFUNCTIONPORT3", "W", "JOBWORK")
            AddCommand("IMPULSIONFUNCTIONPORT4", "W", "JOBWORK")

            AddCommand("IMPULSIONVALUEPORT1", "W", "JOBWORK")
            AddCommand("IMPULSIONVALUEPORT2", "W", "JOBWORK")
            AddCommand("IMPULSIONVALUEPORT3", "W", "JOBWORK")
            AddCommand("IMPULSIONVALUEPORT4", "W", "JOBWORK")

            AddCommand("IMPULSIONDISTANCEPORT1", "W", "JOBWORK")
            AddCommand("IMPULSIONDISTANCEPORT2", "W", "JOBWORK")
            AddCommand("IMPULSIONDISTANCEPORT3", "W", "JOBWORK")
            AddCommand("IMPULSIONDISTANCEPORT4", "W", "JOBWORK")

            AddCommand("INPUTTYPEVB", "W", "JOBWORK")

            AddCommand("INPUTTYPEVREF", "W", "JOBWORK")
            AddCommand("VBENCTIMEOUT", "W", "JOBWORK")
            AddCommand("VREFENCTIMEOUT", "W", "JOBWORK")

            AddCommand("IMPULSIONONTIMEPORT1", "W", "JOBWORK")
            AddCommand("IMPULSIONONTIMEPORT2", "W", "JOBWORK")
            AddCommand("IMPULSIONONTIMEPORT3", "W", "JOBWORK")
            AddCommand("IMPULSIONONTIMEPORT4", "W", "JOBWORK")

            AddCommand("IMPULSIONOFFTIMEPORT1", "W", "JOBWORK")
            AddCommand("IMPULSIONOFFTIMEPORT2", "W", "JOBWORK")
            AddCommand("IMPULSIONOFFTIMEPORT3", "W", "JOBWORK")
            AddCommand("IMPULSIONOFFTIMEPORT4", "W", "JOBWORK")

            AddCommand("ENCODERACCESSRATE", "W", "JOBWORK")

            AddCommand("QMAXVB", "W", "JOBWORK")
            AddCommand("QMAXVREF", "W", "JOBWORK")

            AddCommand("VBDEBOUNCETIME", "W", "JOBWORK")
            AddCommand("VREFDEBOUNCETIME", "W", "JOBWORK")

            AddCommand("ENCDIGITS", "W", "JOBWORK")
            AddCommand("CRCOFFSET", "W", "JOBWORK")

        End If

        ''Daten lesen
        AddCommand("IMPULSIONVALUEVB", "R", "JOBWORK")
        AddCommand("IMPULSIONVALUEVREF", "R", "JOBWORK")

        AddCommand("IMPULSIONVALUEPORT1", "R", "JOBWORK")
        AddCommand("IMPULSIONVALUEPORT2", "R", "JOBWORK")
        AddCommand("IMPULSIONVALUEPORT3", "R", "JOBWORK")
        AddCommand("IMPULSIONVALUEPORT4", "R", "JOBWORK")

        AddCommand("IMPULSIONFUNCTIONPORT1", "R", "JOBWORK")
        AddCommand("IMPULSIONFUNCTIONPORT2", "R", "JOBWORK")
        AddCommand("IMPULSIONFUNCTIONPORT3", "R", "JOBWORK")
        AddCommand("IMPULSIONFUNCTIONPORT4", "R", "JOBWORK")

        AddCommand("IMPULSIONDISTANCEPORT1", "R", "JOBWORK")
        AddCommand("IMPULSIONDISTANCEPORT2", "R", "JOBWORK")
        AddCommand("IMPULSIONDISTANCEPORT3", "R", "JOBWORK")
        AddCommand("IMPULSIONDISTANCEPORT4", "R", "JOBWORK")

        AddCommand("INPUTTYPEVB", "R", "JOBWORK")

        AddCommand("INPUTTYPEVREF", "R", "JOBWORK")

        AddCommand("VBENCTIMEOUT", "R", "JOBWORK")
        AddCommand("VREFENCTIMEOUT", "R", "JOBWORK")
        AddCommand("IMPULSIONONTIMEPORT1", "R", "JOBWORK")
        AddCommand("IMPULSIONONTIMEPORT2", "R", "JOBWORK")
        AddCommand("IMPULSIONONTIMEPORT3", "R", "JOBWORK")
        AddCommand("IMPULSIONONTIMEPORT4", "R", "JOBWORK")

        AddCommand("IMPULSIONOFFTIMEPORT1", "R", "JOBWORK")
        AddCommand("IMPULSIONOFFTIMEPORT2", "R", "JOBWORK")
        AddCommand("IMPULSIONOFFTIMEPORT3", "R", "JOBWORK")
        AddCommand("IMPULSIONOFFTIMEPORT4", "R", "JOBWORK")

        AddCommand("ENCODERACCESSRATE", "R", "JOBWORK")
        AddCommand("QMAXVB", "R", "JOBWORK")
        AddCommand("QMAXVREF", "R", "JOBWORK")
        AddCommand("VBDEBOUNCETIME", "R", "JOBWORK")
        AddCommand("VREFDEBOUNCETIME", "R", "JOBWORK")

        AddCommand("ENCDIGITS", "R", "JOBWORK")
        AddCommand("CRCOFFSET", "R", "JOBWORK")

        'PRange, PMaxund TRange für Zmax-Berechnung
        AddCommand("PRANGE", "R", "JOBWORK")
        ' These six reads are not tied to any control's Tag. FillForm's second pass over the list
        ' picks them up by name to compute Zmax.
        AddCommand("PMAX", "R", "JOBWORK")
        AddCommand("TRANGE", "R", "JOBWORK")
        AddCommand("TMIN", "R", "JOBWORK")
        AddCommand("KVALUE", "R", "JOBWORK")
        AddCommand("TNORM", "R", "JOBWORK")
        ' The power-down is always the last entry, after the optional writes and all reads.
        VCPowerDown() 'Ausschalten
    End Sub


    ''' <summary>
    ''' Turns a device parameter ID into the 1-based position of the matching entry among positions
    ''' 1 to 13 of sOutputKindOfImpulsion. FillForm subtracts 1 to get a combo index. If no entry
    ''' matches, the result stays at the Short default of 0, so the caller sets SelectedIndex to -1.
    ''' FillSendValues does the reverse lookup with SelectedIndex + 1.
    ''' </summary>
    Private Function iKindofImp(ByRef VCIndex As Short) As Short
        Dim i As Short

        ' Exit For keeps the first match if two entries share an ID.
        For i = 1 To 13
            If VCIndex = ChannelSettings.sOutputKindOfImpulsion(i).iParameterID Then
                iKindofImp = i
                Exit For
            End If
        Next i


    End Function

    ''' <summary>
    ''' Refills every impulse-function combo with the kinds the current device type offers and tries
    ''' to keep each combo's selection. Types below VC1E get entries 1 to 10, later types get
    ''' entries 1 to 13.
    ''' </summary>
    Private Sub FillImpFunctions()

        'Impulsfunktionen
        Dim saveIndex As Short
        Dim j As Short
        Dim i As Short
        Dim iFunctionGroup2 As Short
        'in der Masterversion sind ab Index 10 die NeuErweiterungen
        iFunctionGroup2 = 10
        If gVCPCState.VCType < e_ModulType.VC1E Then
            iFunctionGroup2 = 10
        Else
            iFunctionGroup2 = 13
        End If

        'Zeilen sind zu dritt gelayoutet, 1234 5678 9 10...
        For i = 0 To cboImpulsionFunction.Length - 1
            ' Items.Clear resets the selection, so the index is saved first and restored after the
            ' refill.
            saveIndex = cboImpulsionFunction(i).SelectedIndex
            cboImpulsionFunction(i).Items.Clear()
            For j = 1 To iFunctionGroup2
                cboImpulsionFunction(i).Items.Add(ChannelSettings.sOutputKindOfImpulsion(j).sName)
            Next j


            'Index wieder herstellen
            On Error Resume Next
            ' With On Error Resume Next active, an index the shorter list cannot hold raises an
            ' error instead of stopping. For example, index 11 saved under a 13-entry type fails
            ' after a switch to a 10-entry type. The user is then told, and the combo falls back
            ' to entry 0. A saved -1 (no selection) is accepted.
            cboImpulsionFunction(i).SelectedIndex = saveIndex

            If Err.Number > 0 Then
                MsgBox(FLanguageUtils.GetItem(7692, "Ungültiger Wert der Impulsart bei", "") & " " &
                       DotRight(cboImpulsionFunction(i).Tag, 5) & vbCrLf &
                       FLanguageUtils.GetItem(7759, "Umstellung auf Defaultwerte", ""))
                Err.Clear()
                cboImpulsionFunction(i).SelectedIndex = 0
            End If

        Next i

    End Sub

    ''' <summary>
    ''' Shows the read answers in the form. It fills the impulse-function lists first, then matches
    ''' every control against every read entry by Tag. Next it adjusts visibility for the device
    ''' type, computes Zmax from the range, pressure, temperature, K and norm-temperature reads, and
    ''' sets the caption. IsFilling stays True for the whole run and is reset only at the end.
    ''' </summary>
    Public Sub FillForm()
        Dim sNachricht As String
        Dim i, j As Short
        Dim index As Short
        Dim iPMaxIndex, iTRangeIndex As Short
        Dim rPmax, rTMin, rK, TNorm As Double
        Dim aControls As New List(Of Control)
        MyHelper.FindAllControls(aControls, Me)

        IsFilling = True

        FillImpFunctions()
        optDec.Checked = True 'wichtig für die nachfolgende Wandlung
        For Each oControl As Control In aControls
            'Namen in Tag, wg. Protokoll
            'Impulsfunktion  bei den Ramp-Funktionen Vorteiler bedenken
            For i = 1 To UBound(gaJobList)
                ' Only read entries that received a non-empty answer are shown, so a control with
                ' no answer keeps its previous content. The loop starts at element 1.
                If gaJobList(i).sRW = "R" And (gaJobList(i).sRealAnswer > "") Then
                    If InStr(oControl.Tag, gaJobList(i).sFunction) > 0 Then
                        ' Write-locked functions show their value but cannot be edited.
                        ' FillSendValues then marks the matching write entries as LOCKED.
                        oControl.Enabled = Not WriteLocked(gaJobList(i).sFunction)
                        If TypeOf oControl Is ComboBox Then

                            'Für Impulsart:
                            If InStr(oControl.Tag, "IMPULSIONFUNCTION") > 0 Then
                                ' Setting index 0 first makes sure a change is applied even when
                                ' the mapped index equals the current one.
                                CType(oControl, ComboBox).SelectedIndex = 0
                                CType(oControl, ComboBox).SelectedIndex = iKindofImp(CShort(VCGetValue(gaJobList(i).sRealAnswer,
                                                                  gaJobList(i).sDataType))) - 1

                                If Err.Number > 0 Then
                                    MsgBox(FLanguageUtils.GetItem(7692, "Ungültiger Wert der Impulsart bei", "") & " " & DotRight(oControl.Tag, 5))
                                End If
                            ElseIf InStr(oControl.Tag, "ENCODERACCESSRATE") > 0 Or InStr(oControl.Tag, "INPUTTYPEVB") > 0 Or
                                InStr(oControl.Tag, "INPUTTYPEVREF") > 0 Then
                                ' These combos hold ComboItems, and the device value is matched
                                ' against ItemData, not against the position. If several items
                                ' match, the last one wins. If none matches, the selection stays
                                ' unchanged.
                                j = 0
                                For Each myitem As ComboItem In CType(oControl, ComboBox).Items
                                    If myitem.ItemData = VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType) Then
                                        CType(oControl, ComboBox).SelectedIndex = j
                                    End If
                                    j = j + 1
                                Next myitem
                            Else
                                ' All other combos take the raw device value directly as their
                                ' list position.
                                CType(oControl, ComboBox).SelectedIndex = VCGetValue(gaJobList(i).sRealAnswer,
                                                                  gaJobList(i).sDataType)
                            End If
                        ElseIf TypeOf oControl Is Label Then
                            oControl.Text = VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType)
                        ElseIf TypeOf oControl Is TextBox Or TypeOf oControl Is NumericUpDown Then

                            'Impulsweg
                            If InStr(gaJobList(i).sFunction, "IMPULSIONDISTANCE") > 0 Then
                                ' Impulse distance is shown as raw × 10 − 50, so a raw 7 is shown
                                ' as 20. FillSendValues maps it back with text / 10 + 5.
                                oControl.Text = CStr((CDbl(VCGetValue(gaJobList(i).sRealAnswer,
                                                                       gaJobList(i).sDataType)) * 10) - 50)
                                'Impulszeitwerte
                            ElseIf InStr(oControl.Tag, "IMPULSIONONTIME") > 0 Or InStr(oControl.Tag, "IMPULSIONOFFTIME") > 0 _
                                Or InStr(oControl.Tag, "VBDEBOUNCETIME") > 0 Or InStr(oControl.Tag, "VREFDEBOUNCETIME") > 0 Then
                                ' Time and debounce values are shown at ten times the device
                                ' value, so 25 becomes 250. Sending divides by 10 with integer
                                ' division.
                                oControl.Text = CStr(CDbl(VCGetValue(gaJobList(i).sRealAnswer,
                                                                       gaJobList(i).sDataType)) * 10)
                            Else
                                oControl.Text = VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType)
                            End If
                        ElseIf TypeOf oControl Is CheckBox Then
                            oControl.Enabled = Not WriteLocked(gaJobList(i).sFunction)
                        ElseIf TypeOf oControl Is RadioButton Then
                            oControl.Enabled = Not WriteLocked(gaJobList(i).sFunction)
                        End If
                    End If
                End If
            Next i
        Next oControl
        ' This runs after the loop and sets the CRC field's state from WriteLocked even when no
        ' CRCOFFSET answer arrived. The CRC label, field and hex/dec options then follow this
        ' state.
        txtCRCOffset.Enabled = Not WriteLocked("CRCOFFSET")
        ' A type value of -1 swaps the input-type combos for the fraIGVb/fraIGVref frames at the
        ' same horizontal position and hides the encoder frames.
        If gVCPCState.VCType = -1 Then
            cboInputTypeVB.Visible = False
            cboInputTypeVRef.Visible = False
            fraIGVb.Visible = True
            fraIGVref.Visible = True
            fraIGVb.Left = cboInputTypeVB.Left
            fraIGVref.Left = cboInputTypeVRef.Left
            fraEncVb.Visible = False
            fraEncVref.Visible = False
            fraEncoderAccessRate.Visible = False
        Else
            '26.02.18 Bugfix, Felder bleiben Ausgeblendet
            cboInputTypeVB.Visible = True
            cboInputTypeVRef.Visible = True
        End If

        ' The CRC frame is shown for VC1 and later types, or when the VRef input-type combo is
        ' past its fourth entry.
        fraCRCOffset.Visible = gVCPCState.VCType >= e_ModulType.VC1 Or cboInputTypeVRef.SelectedIndex > 3
        txtCRCOffset.Visible = txtCRCOffset.Enabled
        lblCRCOffset.Visible = txtCRCOffset.Enabled
        optHex.Visible = txtCRCOffset.Enabled
        optDec.Visible = txtCRCOffset.Enabled
        '02.04.13 Zmax muss aus Kommunikation berechnet werden, da abhängig von
        'Pressure-Range, Temp.-Range und der Flußzeit (PMAX/PRANGE, TMIN/TRANGE, TNORM)
        'aber kein Problem, da  TNORM, TMIN, PRANGE, PMAX bereits in Job-List

        'Qmax
        '1. Durchgang für PRange und TRange
        For i = 1 To UBound(gaJobList)
            ' The first pass only collects the raw values. PRANGE and TRANGE are always decoded as
            ' BYTE, whatever type the entry declares. PMAX and TMIN are taken only when an answer
            ' exists, so the range tables below can stand in for them.
            Select Case gaJobList(i).sFunction
                Case "PRANGE"
                    iPMaxIndex = CShort(VCGetValue(gaJobList(i).sRealAnswer, "BYTE"))
                Case "PMAX"
                    If gaJobList(i).sRealAnswer > "" Then rPmax = VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType)
                Case "TMIN"
                    If gaJobList(i).sRealAnswer > "" Then rTMin = VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType) - 273.15
                Case "TRANGE"
                    iTRangeIndex = CShort(VCGetValue(gaJobList(i).sRealAnswer, "BYTE"))
                Case "KVALUE"
                    rK = VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType)
                Case "TNORM"
                    TNorm = VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType)
            End Select
        Next i
        ' The handler is raised once by hand for the fourth impulse-function combo, after all
        ' combos have their device values.
        cboImpulsionFunction_SelectedIndexChanged(cboImpulsionFunction(3), New EventArgs())
        '2.Durchgang für Zmax
        If iPMaxIndex < 8 Then rPmax = gcVCPC.aPRange(iPMaxIndex)(1)

        ' Like a pressure-range index below 8 just above, a temperature-range index below 5
        ' replaces the device reading with the table value (pressure column 1, temperature column
        ' 0). The table temperature is used as it is, with no kelvin offset removed. Indexes at or
        ' above these limits keep the PMAX and TMIN read from the device.
        If iTRangeIndex < 5 Then rTMin = gcVCPC.aTRange(iTRangeIndex)(0)

        ' rTMin is in °C here (TMIN is read in kelvin). Example: rPmax 10, TNorm 273.15, rTMin
        ' -10 and rK 1 give (10/1.01325)*273.15/263.15 ≈ 10.245. If KVALUE gave 0, the Double
        ' division yields Infinity or NaN rather than an error.
        ZMax = ((rPmax / 1.01325) * TNorm) / (rTMin + 273.15) / rK
        ' The format always shows at least one decimal and at most four, so 10 becomes "10.0" and
        ' 10.245 stays "10.245".
        txtZmax.Text = ZMax.ToString("0.0###")
        ' The caption is rebuilt from MyCaption each time, so repeated fills do not pile up
        ' factory numbers.
        Me.Text = MyCaption & " " & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & gVCPCState.FactoryNumber
        IsFilling = False
    End Sub


    ''' <summary>
    ''' For every "W" entry in gaJobList, this sets sSendValue from the control whose Tag contains
    ''' the entry's function name. It reverses FillForm's scaling and mappings. If gaJobList holds
    ''' no "W" entries, as after CreateJobList(False), nothing changes.
    ''' </summary>
    Private Sub FillSendValues()
        Dim i, j As Short
        Dim aControls As New List(Of Control)
        MyHelper.FindAllControls(aControls, Me)

        For i = 1 To UBound(gaJobList)
            If gaJobList(i).sRW = "W" Then

                For Each oControl As Control In aControls

                    'Impulsfunktion  bei den Ramp-Funktionen Vorteiler bedenken
                    If InStr(oControl.Tag, gaJobList(i).sFunction) > 0 Then

                        ' A disabled control renames its entry to LOCKED. After that, the
                        ' remaining controls in this pass no longer match the entry under its old
                        ' name.
                        If Not oControl.Enabled Then
                            gaJobList(i).sFunction = "LOCKED"
                        ElseIf TypeOf oControl Is ComboBox Then
                            j = CShort(CType(oControl, ComboBox).SelectedIndex)
                            'Impulsfunktion mit Info für die BA
                            If InStr(oControl.Tag, "IMPULSIONFUNCTION") > 0 Then
                                ' The position in the combo is turned back into the device
                                ' parameter ID. This mirrors iKindofImp, so position 0 sends the
                                ' ID of entry 1.
                                gaJobList(i).sSendValue =
                                    CStr(ChannelSettings.sOutputKindOfImpulsion(CType(oControl, ComboBox).SelectedIndex + 1).iParameterID)
                            Else
                                If InStr(oControl.Tag, "ENCODERACCESSRATE") > 0 Then
                                    ' These settings send the ItemData of the selected item in the
                                    ' named combo, not its position, which matches how FillForm
                                    ' selected them.
                                    gaJobList(i).sSendValue =
                                        CStr(cboEncAccessRate.Items(cboEncAccessRate.SelectedIndex).itemdata)
                                ElseIf InStr(oControl.Tag, "INPUTTYPEVREF") > 0 Then
                                    gaJobList(i).sSendValue =
                                        CStr(cboInputTypeVRef.Items(cboInputTypeVRef.SelectedIndex).itemdata)
                                ElseIf InStr(oControl.Tag, "INPUTTYPEVB") > 0 Then
                                    gaJobList(i).sSendValue = CStr(cboInputTypeVB.Items(cboInputTypeVB.SelectedIndex).itemdata)
                                Else
                                    gaJobList(i).sSendValue = CStr(j)
                                End If
                            End If

                        ElseIf TypeOf oControl Is TextBox Or TypeOf oControl Is NumericUpDown Then
                            'Impulsweg
                            If InStr(gaJobList(i).sFunction, "IMPULSIONDISTANCE") > 0 Then
                                ' Distance text 20 gives 20 / 10 + 5 = 7, the raw value FillForm
                                ' turned into 20.
                                gaJobList(i).sSendValue = CStr(((CDbl(oControl.Text)) / 10) + 5)
                                'impulszeiten
                            ElseIf InStr(oControl.Tag, "IMPULSIONONTIME") > 0 Or InStr(oControl.Tag, "IMPULSIONOFFTIME") > 0 _
                                Or InStr(oControl.Tag, "VBDEBOUNCETIME") > 0 Or InStr(oControl.Tag, "VREFDEBOUNCETIME") > 0 Then
                                ' CLng rounds the text to a whole number first, and \ then drops
                                ' the remainder: 250 and 255 both send 25.
                                gaJobList(i).sSendValue = CStr(CLng(CDbl(oControl.Text)) \ 10)

                            ElseIf InStr(oControl.Tag, "CRCOFFSET") Then
                                ' The CRC offset is sent from the iCRCOffset field, not from the
                                ' text box. The hex/dec display of the box therefore does not
                                ' affect the value sent. A non-zero InStr position counts as True
                                ' here.
                                gaJobList(i).sSendValue = CStr(iCRCOffset)
                            Else
                                gaJobList(i).sSendValue = oControl.Text
                            End If
                        Else
                            gaJobList(i).sSendValue = oControl.Text
                        End If
                    End If
                Next oControl
            End If
        Next i
    End Sub

End Class
