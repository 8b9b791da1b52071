' Shows the errors collected in gVCPCState.ErrList one at a time and appends a full error report
' to VCErrLog.txt in DataDir. On load it sets the status lights from the rights and calibration
' flags, shows the first error and writes the log. Each ErrList entry is an index into gaJobList,
' so the message, sent block and received answer are all read from the job entry it points at. The
' next and previous buttons move the 1-based cursor iError and redraw through FillErrData, which
' also enables only the buttons that keep the cursor in range.
Option Strict Off

Option Explicit On
Friend Class frmError
	Inherits System.Windows.Forms.Form
	'*****************************************************************************************************************************************
	'Content File:  frmError.frm
    '               This file represents the form to print error info
	'
	'*****************************************************************************************************************************************
	' Inhalt neu, Beschreibung der einzelnen Fehler mit Fehlercode aus neuem Fehlervariablenbereich in basConstants
	'*****************************************************************************************************************************************

    Private iError As Short
    ''' <summary>
    ''' Two-button array where element 0 is "next" and element 1 is "previous". It is filled in
    ''' InitControls, so cmdnext_Click and FillErrData depend on that having run.
    ''' </summary>
    Private cmdnext() As System.Windows.Forms.Button
    'UPGRADE_WARNING: Event cmdErrorCancel.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdErrorCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdErrorCancel.Click
        Close()

    End Sub

    Private Sub cmdErrorRepeat_Click()
        Close()

    End Sub

    Private Sub Command1_Click()

    End Sub
    'UPGRADE_WARNING: Event cmdnext.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdnext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' The index comes from the sender's position in cmdnext. This handler does no bounds
        ' check; FillErrData disables whichever button would move iError outside 1 to
        ' UBound(ErrList).
        Dim Index As Integer = MyHelper.GetIndexOfSender(cmdnext, eventSender)
        Select Case Index
            Case 0
                iError = iError + 1
            Case 1
                iError = iError - 1
        End Select

        'fill data in error-frame
        FillErrData()

    End Sub

    Private Sub frmError_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' The cursor starts at 1, like the loops over ErrList and gaJobList. FillErrData reads
        ' ErrList(1) immediately, so the form expects at least one recorded error.
        iError = 1

        'set color of lights
        shpStateSupplier.BackStyle = gMainBooleanToInteger(gVCPCState.Rights.fSupplier)
        shpStateCustomer.BackStyle = gMainBooleanToInteger(gVCPCState.Rights.fCustomer)
        shpStateFTL.BackStyle = gMainBooleanToInteger(gVCPCState.Rights.fFTL)

        shpStateEichschalter.BackStyle = gMainBooleanToInteger(gVCPCState.Rights.fEichschalter)

        shpStateMWS.BackStyle = gMainBooleanToInteger(gVCPCState.VCCode.fMWSIsCalibrated)

        'fill data in error-frame
        FillErrData()

        'log Err
        logErrors()

    End Sub

    Private Sub logErrors()
        Dim i As Short
        Dim Txt As String

        ' Fixed file number 99 is held open until FileClose at the end. Append mode keeps earlier
        ' reports in the file.
        FileOpen(99, DataDir & "\VCErrLog.txt", OpenMode.Append)

        ' The header line holds a timestamp, a title and the factory number. The number comes from
        ' every read job whose function is FACTORYNUMBER. With no such job, the header ends at ":
        ' ".
        Txt = Now() & " --------- " & FLanguageUtils.GetItem(7902, "Fehlerprotokoll", "") & " " & FLanguageUtils.GetItem(1433, "Fabriknummer", "") & ": "
        For i = 1 To UBound(gaJobList)
            If gaJobList(i).sRW = "R" And gaJobList(i).sFunction = "FACTORYNUMBER" Then
                Txt = Txt & VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType) & " ---------" & vbCrLf
            End If

        Next
        PrintLine(99, Txt)
        Txt = FLanguageUtils.GetItem(7903, "Rechte:", "") & " "
        If gVCPCState.Rights.fSupplier = True Then
            Txt = Txt & FLanguageUtils.GetItem(1312, "Lief", "") & " "
        End If

        If gVCPCState.Rights.fCustomer = True Then
            Txt = Txt & FLanguageUtils.GetItem(1310, "Kunde", "") & " "
        End If
        If gVCPCState.Rights.fFTL = True Then
            Txt = Txt & "FTL "
        End If

        ' With the supplier and FTL rights set and the switch off, the default texts give "Rechte:
        ' Lief FTL  Eichschalter: Aus ".
        Txt = Txt & " " & FLanguageUtils.GetItem(1291, "Eichschalter", "") & ": "
        If gVCPCState.Rights.fEichschalter Then
            Txt = Txt & FLanguageUtils.GetItem(950, "Ein", "") & " "

        Else
            Txt = Txt & FLanguageUtils.GetItem(949, "Aus", "") & " "
        End If
        PrintLine(99, Txt)

        ' One block is written per error: its counter, the block number, the message, and the full
        ' sent and received strings. The block number is the first three characters of the sent
        ' data, so "123ABC" gives "123".
        For i = 1 To UBound(gVCPCState.ErrList)
            Txt = CStr(i) & " " & FLanguageUtils.GetItem(5028, "Block-Nr", "") & ": " & Strings.Left(gaJobList(gVCPCState.ErrList(i)).sDataToSend, 3)

            Txt = Txt & " " & getErrorMessage(gVCPCState.ErrList(i)) & vbCrLf

            Txt = Txt & FLanguageUtils.GetItem(7911, "Gesendet", "") & ": " & gaJobList(gVCPCState.ErrList(i)).sDataToSend & vbCrLf
            Txt = Txt & FLanguageUtils.GetItem(3971, "Antwort:", "") & "  " & gaJobList(gVCPCState.ErrList(i)).sRealAnswer & vbCrLf

            PrintLine(99, Txt)

        Next

        FileClose(99)

    End Sub
    Private Sub FillErrData()

        ' iError is used as an index into ErrList, and that ErrList value is in turn an index into
        ' gaJobList.
        txtErrorMessage.Text = getErrorMessage(gVCPCState.ErrList(iError))
        txtErrorCause.Text = Strings.Left(gaJobList(gVCPCState.ErrList(iError)).sDataToSend, 3)
        txtBlocSend.Text = gaJobList(gVCPCState.ErrList(iError)).sDataToSend
        txtBlocReceived.Text = gaJobList(gVCPCState.ErrList(iError)).sRealAnswer

        'disable/enable next/previous button
        cmdnext(0).Enabled = UBound(gVCPCState.ErrList) > iError
        cmdnext(1).Enabled = iError > 1

    End Sub

    Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False

        ReDim cmdnext(1)
        cmdnext(0) = _cmdnext_0
        cmdnext(1) = _cmdnext_1
        ' The handler is attached in code because the array entries carry no Handles clause.
        For Each btn As Button In cmdnext
            AddHandler btn.Click, AddressOf cmdnext_Click
        Next

        UpdateLanguage()

    End Sub

    ''' <summary>
    ''' Each text is looked up by numeric ID, with the German string as its default.
    ''' </summary>
    Public Sub UpdateLanguage()

        _cmdnext_1.Text = FLanguageUtils.GetItem(1283, "voriger Fehler", "")
        _cmdnext_0.Text = FLanguageUtils.GetItem(1284, "nächster Fehler", "")
        cntVC2State.Text = FLanguageUtils.GetItem(1288, "VC-Status", "")
        lblStateEichschalter.Text = FLanguageUtils.GetItem(1291, "Eichschalter", "")
        lblStateMWS.Text = FLanguageUtils.GetItem(1293, "MWS-Aktivität", "")
        cntError.Text = FLanguageUtils.GetItem(1298, "Fehler", "")
        lblErrorCause.Text = FLanguageUtils.GetItem(1302, "fehlerverursachende Blocknummer:", "")
        lblErrorMessage.Text = FLanguageUtils.GetItem(1304, "Fehlermeldung:", "")
        cntPasswordState.Text = FLanguageUtils.GetItem(1306, "Passwort-Status", "")
        lblStateCustomer.Text = FLanguageUtils.GetItem(1310, "Kunde", "")
        lblStateSupplier.Text = FLanguageUtils.GetItem(1312, "Lieferant", "")
        cmdErrorCancel.Text = FLanguageUtils.GetItem(7956, "S&chließen", "")
        lblBlocReceived.Text = FLanguageUtils.GetItem(1319, "erhaltene Antwort:", "")
        lblBlocSend.Text = FLanguageUtils.GetItem(1321, "geschickte Anfrage:", "")

        ' The form caption is set last, from the same lookup.
        Text = FLanguageUtils.GetItem(1282, "Fehlerbehandlung", "")
    End Sub
End Class
