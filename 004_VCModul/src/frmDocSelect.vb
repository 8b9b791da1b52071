' Shows a dialog listing the stored measurements of type 1 for one factory number and lets the
' user choose one. The caller sets FactoryNumber before the form loads, and reads key after the
' form closes. Load runs Fill, which reads the Messungen table through the form's own clsData
' instance. Closing the form closes that data object.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class frmDocSelect
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Must be set before Load, because Fill compares every record against it and puts it in the
	''' caption.
	''' </summary>
	Public FactoryNumber As String
	''' <summary>
	''' Owned by this form alone and released in FormClosed.
	''' </summary>
	Dim DatenDB As New clsData
	
	Public key As String
	Dim MyCaption As String
	
	Private Sub cmdManagerCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdManagerCancel.Click
		Me.Close()
	End Sub
	
	
	Private Sub cmdSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelect.Click
		' The item name is the record's UID, so key holds the UID of the focused row, or of the
		' selected row when none is focused. Key is set
		' only here, so cancel or closing the window leaves it unchanged.
		Dim item As System.Windows.Forms.ListViewItem = lsvProc.FocusedItem
		If item Is Nothing AndAlso lsvProc.SelectedItems.Count > 0 Then item = lsvProc.SelectedItems(0)
		If item IsNot Nothing Then key = item.Name
		Me.Close()
	End Sub
	
	
    Private Sub frmDocSelect_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Fill()

    End Sub
	
	Private Sub Fill()
		
		Dim LI As System.Windows.Forms.ListViewItem
		lsvProc.Items.Clear()
		With DatenDB
			' Opens the whole table; rows are filtered one by one in the loop, not by the query.
			.grsData = .gdbData.OpenRecordset("Messungen")
			
			If Not .grsData.EOF Then .grsData.MoveFirst()
			Do While Not .grsData.EOF
				
				' A row is listed only when FACTORYNUMBER equals FactoryNumber and Art is 1.
				If .grsData.Fields("FACTORYNUMBER").value = FactoryNumber And .grsData.Fields("Art").value = 1 Then
					' The UID becomes the item's Name, which cmdSelect later copies into key.
					LI = lsvProc.Items.Add(CStr(.grsData.Fields("UID").value), "", "")
					' A null PCTIME gives an empty first column instead of an error.
					LI.Text = If(Not IsDBNull(.grsData.Fields("PCTIME").value), .grsData.Fields("PCTIME").value.ToString, "")
                    ' SubItems(0) is the item's own text, so a new item usually has only one
                    ' sub-item and the Insert branch fills the second column.
                    If lsvProc.Items.Item(lsvProc.Items.Count - 1).SubItems.Count > 1 Then
                        lsvProc.Items.Item(lsvProc.Items.Count - 1).SubItems(1).Text = FLanguageUtils.GetItem("gcSerTest", "Serienprüfung", "") 'Serienprüfung"
                    Else
                        lsvProc.Items.Item(lsvProc.Items.Count - 1).SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, FLanguageUtils.GetItem("gcSerTest", "Serienprüfung", ""))) 'Serienprüfung"))
                    End If
                    lsvProc.Items.Item(lsvProc.Items.Count - 1).Selected = False
                End If
                .grsData.MoveNext()
            Loop
        End With
        
		' With no rows, Select is disabled, so key can only stay unchanged.
		If lsvProc.Items.Count = 0 Then
			cmdSelect.Enabled = False
		Else
			' Sorting comes first, so Items(0) is the first row in sorted order.
			lsvProc.Sort()
			lsvProc.Items(0).Selected = True
		End If

        ' Replaces the title set by UpdateLanguage and appends the factory number.
        Text = MyCaption & " " & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & FactoryNumber
	End Sub
	
	Private Sub frmDocSelect_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		DatenDB.CloseDB()
		DatenDB = Nothing
	End Sub
	
	Private Sub InitControls()
		Me.DoubleBuffered = InitThisForm(Me, False)
		StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		UpdateLanguage()
	End Sub
	
    Sub UpdateLanguage()
        cmdManagerCancel.Text = FLanguageUtils.GetItem(7956, "&Schließen", "") ' "&Schließen"
        cmdSelect.Text = FLanguageUtils.GetItem(899, "Aus&wählen", "") 'Aus&wählen"
        _lsvProc_ColumnHeader_1.Text = FLanguageUtils.GetItem(900, "Vom (Datum, Uhrzeit)", "") ' "Vom (Datum, Uhrzeit)"
        _lsvProc_ColumnHeader_2.Text = FLanguageUtils.GetItem(901, "Art", "") 'Art"

        Text = FLanguageUtils.GetItem(895, "Auswahl der Eichdatei", "") 'Auswahl der Eichdatei"

    End Sub
End Class
