' Lets the user change the supplier, customer and FTL passwords and sends the changes through a
' queued job list. The OK handler first checks each new/repeat pair. It then builds the global
' gaJobList in CreateJobList, puts the new passwords into it with FillSendValues, and shows
' frmSend modally. If VCCommOK is set afterwards, FillForm reads the job statuses to report what
' changed. CreateJobList must run before FillSendValues, because the latter only fills entries
' that already exist.
Option Strict Off
Option Explicit On


Friend Class frmPasswordChange
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Summary of password write jobs whose fStatus is True, rebuilt by FillForm and read by the OK
	''' handler; empty means no password was changed.
	''' </summary>
	Dim sMeld As String
	
	''' <summary>
	''' Caption captured at load, so FillForm rebuilds the title from it each time instead of
	''' appending the factory number again and again.
	''' </summary>
	Dim MyCaption As String
	
	
	Private Sub cmdPasswordChangeCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPasswordChangeCancel.Click
		Me.Close()
	End Sub
	
	
	''' <summary>
	''' Stops at the first mismatched pair and clears only that pair; for example, if the customer
	''' pair differs, the FTL pair is not checked and the supplier boxes keep their text.
	''' </summary>
	Private Sub cmdPasswordChangeOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPasswordChangeOK.Click
		Dim nret As Short
		
		If txtSupplierNewPassword.Text <> txtSupplierRepeatNewPassword.Text Then
            nret = MsgBox(FLanguageUtils.GetItem(2060, "Neues Lieferantenpasswort und Wiederholung stimmen nicht überein!", ""))
            txtSupplierNewPassword.Text = ""
            txtSupplierRepeatNewPassword.Text = ""
            Exit Sub
		End If
		If txtCustomerNewPassword.Text <> txtCustomerRepeatNewPassword.Text Then
            MsgBox(FLanguageUtils.GetItem(2061, "Neues Kundenpasswort und Wiederholung stimmen nicht überein!", ""))
            txtCustomerNewPassword.Text = ""
            txtCustomerRepeatNewPassword.Text = ""
            Exit Sub
		End If
		If txtFTLNewPassword.Text <> txtFTLRepeatNewPassword.Text Then
            MsgBox(FLanguageUtils.GetItem(2062, "Neues FTL-Passwort und Wiederholung stimmen nicht überein!", ""))
            txtFTLNewPassword.Text = ""
            txtFTLRepeatNewPassword.Text = ""
            Exit Sub
		End If
		
		
		CreateJobList()
        FillSendValues()
		
        ' The send dialog runs modally, so VCCommOK is only read after it closes; the reference is
        ' then dropped.
        frmSend.ShowDialog()
		frmSend = Nothing
		
		If VCCommOK Then
			FillForm()
			Dim sMsg As String
			' Any non-empty summary counts as success here.
			If sMeld > "" Then
				sMsg = FLanguageUtils.GetItem(2063, "Die Passwörter wurden erfolgreich geändert für: ", "") & vbNewLine & vbNewLine & sMeld
			Else
                sMsg = FLanguageUtils.GetItem(2064, "Es wurde kein Passwort geändert!", "")
			End If
			
			' Cancel closes the form, while OK keeps it open for a further change.
			If MsgBox(sMsg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Information) <> MsgBoxResult.Ok Then
				Me.Close()
			End If
			
		End If
	End Sub
	
	
	Private Sub frmPasswordChange_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		MyCaption = Me.Text
	End Sub
	
	''' <summary>
	''' Clears all nine password boxes before building the summary, so stale passwords never remain
	''' after a send.
	''' </summary>
	Private Sub FillForm()
		Dim i As Short
		
		txtSupplierNewPassword.Text = ""
		txtSupplierRepeatNewPassword.Text = ""
		txtSupplierOldPassword.Text = ""
		txtCustomerNewPassword.Text = ""
		txtCustomerOldPassword.Text = ""
		txtCustomerRepeatNewPassword.Text = ""
		txtFTLNewPassword.Text = ""
		txtFTLOldPassword.Text = ""
		txtFTLRepeatNewPassword.Text = ""
		
		sMeld = ""
		' The loop covers indices 0 to UBound-1, so the last array slot is not examined;
		' FillSendValues uses the same range.
		For i = 0 To UBound(gaJobList) - 1
			If gaJobList(i).sRW = "W" And gaJobList(i).fStatus = True Then
				Select Case gaJobList(i).sFunction
					Case "PASSWORDCHANGESUPPLIER"
                        sMeld = sMeld & "-" & FLanguageUtils.GetItem(1312, "Lieferant", "") & " "
						
					Case "PASSWORDCHANGECUSTOMER"
                        sMeld = sMeld & "-" & FLanguageUtils.GetItem(1310, "Kunde", "") & " "
						
					Case "PASSWORDCHANGEFTL"
						sMeld = sMeld & "-FTL "
						
				End Select
			End If
		Next i
		Me.Text = MyCaption & " " & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & gVCPCState.FactoryNumber
	End Sub
	
	''' <summary>
	''' Discards any previous list and resets the command count, then queues POWERUP, the VCIDDATA
	''' commands, the requested password writes and VCPowerDown. Supplier and customer writes need a
	''' non-empty new password that differs from the stored one, while FTL only needs a non-empty
	''' one. Before each write is queued, the old-password text is stored in the matching global.
	''' </summary>
	Private Sub CreateJobList()
		
		gaJobList = Nothing
		
		
		gVCPCState.lngNumberOfJobCommands = 0
		
		AddCommand("POWERUP", "R", "POWERUP")
		VCIDDATA()
		
		If txtSupplierNewPassword.Text > "" And txtSupplierNewPassword.Text <> SupplierPW Then
			SupplierPW = txtSupplierOldPassword.Text
			AddCommand("PASSWORDCHANGESUPPLIER", "W", "JOBWORK")
		End If
		
		If txtCustomerNewPassword.Text > "" And txtCustomerNewPassword.Text <> CustomerPW Then
			CustomerPW = txtCustomerOldPassword.Text
			AddCommand("PASSWORDCHANGECUSTOMER", "W", "JOBWORK")
		End If

        If txtFTLNewPassword.Text > "" Then
            FTLPW = txtFTLOldPassword.Text
            AddCommand("PASSWORDCHANGEFTL", "W", "JOBWORK")
        End If

		VCPowerDown()
		
	End Sub
	
	Private Sub FillSendValues()
		' Fill sSendValue of gaJobList according to function
		Dim i As Short
		
		For i = 0 To UBound(gaJobList) - 1
			If gaJobList(i).sRW = "W" Then
				Select Case gaJobList(i).sFunction
					Case "PASSWORDCHANGESUPPLIER"
						' Four spaces are put before the new password and the result goes to
						' DotRight with 4; for example, "12" is passed as "    12".
						gaJobList(i).sSendValue = DotRight("    " & txtSupplierNewPassword.Text, 4)
						
					Case "PASSWORDCHANGECUSTOMER"
						gaJobList(i).sSendValue = DotRight("    " & txtCustomerNewPassword.Text, 4)
						
					Case "PASSWORDCHANGEFTL"
						gaJobList(i).sSendValue = DotRight("    " & txtFTLNewPassword.Text, 4)
						
				End Select
			End If
		Next i
	End Sub

    ''' <summary>
    ''' Centers the form, turns off maximizing and applies the current language texts.
    ''' </summary>
    Private Sub InitControls()

        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)

        Me.StartPosition = Windows.Forms.FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        UpdateLanguage()

    End Sub

    ''' <summary>
    ''' Each text comes from FLanguageUtils.GetItem with a German fallback; the group captions get a
    ''' leading "&amp;" for an access key.
    ''' </summary>
    Public Sub UpdateLanguage()
        ' Update language specific contens here
        lblFTLOldPassword.Text = FLanguageUtils.GetItem(2075, "altes Passwort:", "")
        lblFTLNewPassword.Text = FLanguageUtils.GetItem(2077, "neues Passwort:", "")
        lblFTLRepeatNewPassword.Text = FLanguageUtils.GetItem(2079, "Wiederholung neues Passwort:", "")

        cntPasswordChangeCustomer.Text = "&" & FLanguageUtils.GetItem(1310, "Kunde", "") & " "
        lblCustomerRepeatNewPassword.Text = FLanguageUtils.GetItem(2079, "Wiederholung neues Passwort:", "")
        lblCustomerNewPassword.Text = FLanguageUtils.GetItem(2077, "neues Passwort:", "")
        lblCustomerOldPassword.Text = FLanguageUtils.GetItem(2075, "altes Passwort:", "")
        cmdPasswordChangeOK.Text = FLanguageUtils.GetItem(2593, "&Übertragen", "")
        cmdPasswordChangeCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        cntPasswordChangeDistributor.Text = "&" & FLanguageUtils.GetItem(1312, "Lieferant", "") & " "
        lblDistributorOldPassword.Text = FLanguageUtils.GetItem(2075, "altes Passwort:", "")
        lblDistributorNewPassword.Text = FLanguageUtils.GetItem(2077, "neues Passwort:", "")
        lblDistributorRepeatNewPassword.Text = FLanguageUtils.GetItem(2079, "Wiederholung neues Passwort:", "")
        Me.Text = FLanguageUtils.GetItem(2068, "Passwörter ändern", "")

    End Sub

End Class
