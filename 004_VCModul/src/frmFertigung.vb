' Shows and edits the dated production history of one factory number held in Fabriknummer. Load
' opens one pessimistically locked recordset of that number's rows, newest first, and every button
' handler then moves, deletes, adds or updates rows in it. FillFormFields shows the current row in
' the edit fields, FillProtokoll writes all rows into the log box, and FillDBFields copies the
' edit fields back before cmdSave commits. Fabriknummer must be set before the form loads, because
' it filters the query and completes the caption.
Option Strict Off
Option Explicit On

Imports ADODB
Friend Class frmFertigung
	Inherits System.Windows.Forms.Form
    Public Fabriknummer As String

    Dim rst As New ADODB.Recordset
    Dim ADOCmd As New ADODB.Command
    Dim cmdNav() As Button

    Private Sub frmFertigung_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim ADOCmd As New ADODB.Command
        ADOCmd.ActiveConnection = ADODatenDB.gdbdata
        ADOCmd.CommandText = "Select * FROM Fertigungsdaten WHERE FACTORYNUMBER = ? ORDER BY Zeit DESC"
        ADOCmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        ' The parameter size is at least 1 even for an empty number, and a Nothing number is sent
        ' as an empty string, so the query still runs.
        ADOCmd.Parameters.Append(ADOCmd.CreateParameter("FACTORYNUMBER", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(1, Len(Fabriknummer)), If(Fabriknummer, "")))
        rst.Open(ADOCmd, , CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockPessimistic)
        ' This appends the number to the caption set by UpdateLanguage, for example "History für
        ' Fabriknummer:  4711".
        Text = Text & " " & Fabriknummer
        If rst.EOF Then
            MsgBox(basConstants.FLanguageUtils.GetItem(7847, "Noch keine History vorhanden!", ""))
            ' An empty history opens a fresh row right away, so Save can create the first entry.
            cmdNew_Click(cmdNew, New System.EventArgs())
        Else
            FillFormFields()
            FillProtokoll()
        End If
    End Sub
		
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Close()
	End Sub
		
	Private Sub cmdDel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDel.Click

        If rst.BOF Or rst.EOF Then Exit Sub

        If MsgBox(basConstants.FLanguageUtils.GetItem(6146, "Eintrag vom", "") & " '" & txtDatum.Text & "' " & basConstants.FLanguageUtils.GetItem(6147, "löschen?", ""), MsgBoxStyle.OkCancel Or MsgBoxStyle.Question) = MsgBoxResult.Ok Then
            rst.Delete(AffectEnum.adAffectCurrent)
        Else
            Exit Sub
        End If

        ' After a delete the view returns to the newest row, or opens a new row if none are left.
        rst.MoveFirst()
        If rst.BOF Or rst.EOF Then
            MsgBox(basConstants.FLanguageUtils.GetItem(6148, "Letzter Datensatz gelöscht!", ""))
            txtProtokoll.Text = ""
            cmdNew_Click(cmdNew, New System.EventArgs())
        Else
            FillFormFields()
            FillProtokoll()
        End If

	End Sub
	
	''' <summary>
	''' Index 0 is the oldest row (MoveLast) and 3 the newest (MoveFirst), because the rows are
	''' sorted by Zeit descending.
	''' </summary>
	Private Sub cmdNav_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Select Case MyHelper.GetIndexOfSender(cmdNav, eventSender)
            Case 0
                rst.MoveLast()
            Case 1
                MoveToPrevious()
            Case 2
                MoveToNext()
            Case 3
                rst.MoveFirst()
        End Select

        FillFormFields()
    End Sub

    ''' <summary>
    ''' Moving to a newer entry means stepping back in the descending recordset. Past the first row,
    ''' it beeps and steps forward again to stay on a valid row.
    ''' </summary>
    Private Sub MoveToNext()
        rst.MovePrevious()
        If rst.BOF Then
            Beep()
            rst.MoveNext()
        End If
    End Sub
		
    ''' <summary>
    ''' Moving to an older entry steps forward. At EOF it beeps and steps back onto the last row.
    ''' </summary>
    Private Sub MoveToPrevious()
        rst.MoveNext()
        If rst.EOF Then
            Beep()
            rst.MovePrevious()
        End If
    End Sub
		
	Private Sub cmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew.Click
		' The new row stays pending until cmdSave calls Update. The date is prefilled in the same
		' "dd.MM.yyyy  HH:mm" format that FillFormFields shows.
		rst.AddNew()
		txtDatum.Text = Now.ToString("dd.MM.yyyy  HH:mm")
		txtBemerkung.Text = ""
	End Sub
		
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

		Try
			FillDBFields()
		Catch
			' A bad date has already been reported by FillDBFields, so the save stops and the row
			' stays in edit mode for correction.
			Exit Sub
		End Try
		
		Try 
            rst.Update()
			' FillProtokoll ends on the newest row, not necessarily on the row just saved, so the
			' form is refilled from that row.
			FillProtokoll()
			FillFormFields()
		Catch excep As Exception
			MsgBox(excep.Message)
		End Try
	End Sub

    Private Sub FillFormFields()
        txtPSensGNr.Text = rst.Fields("PsensGNr").Value
        txtBatteriesatzNr.Text = rst.Fields("BatteriesatzNr").Value
        txtDatum.Text = CDate(rst.Fields("Zeit").Value).ToString("dd.MM.yyyy  HH:mm")
        txtBemerkung.Text = rst.Fields("Anmerkung").Value
    End Sub

    Private Sub FillProtokoll()
        rst.MoveFirst()
        txtProtokoll.Text = ""
        ' The body runs before EOF is tested, so the recordset must hold at least one row. Every
        ' caller checks this first. Each entry adds its time line, then its remark line.
        Do
            txtProtokoll.Text = txtProtokoll.Text & CStr(rst.Fields("Zeit").Value) & (vbCrLf + rst.Fields("Anmerkung").Value + vbCrLf)
            rst.MoveNext()
        Loop Until rst.EOF
        ' This leaves the cursor on the newest row, which callers then show.
        rst.MoveFirst()

    End Sub

	Private Sub FillDBFields()
		
		rst.Fields("FACTORYNUMBER").Value = Fabriknummer
		
		Try 
			rst.Fields("Zeit").Value = txtDatum.Text
		Catch excep As Exception
			MsgBox(excep.Message & vbCrLf & basConstants.FLanguageUtils.GetItem(6155, "Bitte Datum und ggf. Zeit im Format: TT.MM.JJJJ  SS:MM eingeben", ""))
			' Rethrowing makes cmdSave skip Update. The Finally block still copies the other three
			' fields first.
			Throw
		Finally 
			rst.Fields("PSensGNr").Value = txtPSensGNr.Text
			rst.Fields("BatteriesatzNr").Value = txtBatteriesatzNr.Text
			rst.Fields("Anmerkung").Value = txtBemerkung.Text
		End Try
	End Sub

    Private Sub InitControls()
        DoubleBuffered = MyHelper.InitThisForm(Me, False)
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        ' The array order sets the index that GetIndexOfSender returns in cmdNav_Click. Handlers
        ' are added here because the array does not declare events.
        cmdNav = {_cmdNav_0, _cmdNav_1, _cmdNav_2, _cmdNav_3}
        For Each itm As Button In cmdNav
            AddHandler itm.Click, AddressOf cmdNav_Click
        Next
        UpdateLanguage()
    End Sub

    Sub UpdateLanguage()
        Frame2.Text = basConstants.FLanguageUtils.GetItem(6157, "Aktuelle Daten", "")
        cmdDel.Text = basConstants.FLanguageUtils.GetItem(1821, "&Löschen", "")
        ' The "&" is added here because the text looked up for Save carries no accelerator marker.
        cmdSave.Text = "&" & basConstants.FLanguageUtils.GetItem(1966, "Speichern", "")
        cmdNew.Text = basConstants.FLanguageUtils.GetItem(4154, "&Neu", "")

        lblPSensGNr.Text = basConstants.FLanguageUtils.GetItem(3849, "Drucksensor-Gehäuse Nr.:", "")
        lblBatteriesatzNr.Text = basConstants.FLanguageUtils.GetItem(3848, "Batteriesatz-Nr.:", "")
        lblDatum.Text = basConstants.FLanguageUtils.GetItem(1429, "Datum:", "")

        Frame1.Text = basConstants.FLanguageUtils.GetItem(6166, "Protokoll", "")
        cmdCancel.Text = basConstants.FLanguageUtils.GetItem(677, "&Abbrechen", "")
        Text = basConstants.FLanguageUtils.GetItem(3844, "History für Fabriknummer: ", "")
    End Sub


End Class
