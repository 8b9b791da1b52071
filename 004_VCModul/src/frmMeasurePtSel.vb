' Shows the measurement points stored under one measurement key in a checkable list, lets the user
' choose which of them to use, and writes that choice back to the database. Load reads the main
' record and then walks the points one at a time through the shared ADODatenDB module. It fills
' one list row per point from the recordset MPRS and from ADODatenDB values. OK reopens MPRS on
' all points of the key in ID order and stores each row's check state, by position, into the
' column named by MarkField. Load reads key, MarkField and CheckedState, so they must be set
' before the form loads; Buttonpressed reports the result afterwards.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Reflection
Friend Class frmMeasurePtSel
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Measurement UID. Load puts it in ADODatenDB.sUID and uses it for the main record and the
	''' points, and OK passes it as the LIKE parameter.
	''' </summary>
	Public key As String
	''' <summary>
	''' Name of the column in Messpunkte that holds the selection. Load reads it to preset the check
	''' marks, and OK writes it for each row.
	''' </summary>
	Public MarkField As String
    ''' <summary>
    ''' Field value that counts as checked. A row is shown checked when its MarkField equals this
    ''' value.
    ''' </summary>
    Public CheckedState As Boolean
	''' <summary>
	''' Result for the caller: 1 after OK, 2 after the close button or the Cancel check on
	''' activation.
	''' </summary>
	Public Buttonpressed As Short
    ''' <summary>
    ''' Comment read from ADODatenDB.Remark in Load and shown in txtComment. OK writes the edited
    ''' text back to ADODatenDB.Remark, not to this field.
    ''' </summary>
    Public Remark As String
    ''' <summary>
    ''' Shared by Load, where SeekRecSet positions it on each point in turn, and OK, which closes it
    ''' and reopens it on all points of the key.
    ''' </summary>
    Dim MPRS As New ADODB.Recordset 'ADO recordset object
	Dim Cancel As Boolean
    Private Sub frmMeasurePtSel_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ' When Cancel is set, the form closes as soon as it becomes active and reports the same
        ' result as the close button.
        If Cancel Then
            Buttonpressed = 2
            Me.Close()
        End If
    End Sub
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Buttonpressed = 2
        Me.Close()
    End Sub
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim iI As Short
        Dim CdCommand As New ADODB.Command
        CdCommand.ActiveConnection = basMain.ADODatenDB.gdbdata
        ' Rows are ordered by ID. The write loop below pairs rows with list items by position, so
        ' this order has to match the order in which Load added the points.
        CdCommand.CommandText = "Select * FROM Messpunkte WHERE " & "UID like ? " & "ORDER BY ID ASC "
        CdCommand.CommandType = ADODB.CommandTypeEnum.adCmdText
        ' The size is kept at least 1 so an empty key still gives a valid variable-length
        ' parameter, and a Nothing key is sent as an empty string. For example, key "M7" gives
        ' size 2.
        CdCommand.Parameters.Append(CdCommand.CreateParameter("UID", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(key)), If(key, "")))
        MPRS.Close()
        ' A dynamic cursor with pessimistic locking lets each row be updated in place while the
        ' loop walks forward.
        MPRS.Open(CdCommand, Missing.Value, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
        For iI = 0 To lvMPSelect.Items.Count - 1
            ' Stores Checked = CheckedState. With CheckedState False, a checked item stores False
            ' (True = False) and an unchecked item stores True. Load turns these values back into
            ' the same check marks.
            MPRS.Fields(MarkField).Value = (lvMPSelect.Items(iI).Checked = CheckedState)
            MPRS.Update()
            MPRS.MoveNext()
        Next
        ADODatenDB.Remark = txtComment.Text
        Buttonpressed = 1
        Me.Close()
    End Sub
    Private Sub frmMeasurePtSel_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim j As Short
        Dim UID As Integer

        ADODatenDB.sUID = key
        ADODatenDB.FindRec("Messungen", key, Nothing, True)
        Remark = ADODatenDB.Remark
        Me.Text = Me.Text & ADODatenDB.GeraeteNr & FLanguageUtils.GetItem(3730, " aus ", "") & FLanguageUtils.GetItem("gcSerTest", "Serienprüfung", "") & FLanguageUtils.GetItem(1610, " vom ", "") & ADODatenDB.Zeit.ToString("d")

        j = 0
        ' Points are fetched by 1-based ordinal: GetID(key, j + 1) gives the ID of the point at
        ' that position, and a zero ID ends the walk.
        UID = ADODatenDB.GetID(key, j + 1)
        ADODatenDB.iID = UID
        ' If the first point cannot be found, the list stays empty and is disabled.
        If (ADODatenDB.SeekRecSet("Messpunkte", key, MPRS, UID, True)) Then
            Do
                ' Lese Hauptsatz
                ADODatenDB.FindRec("Messungen", key, Nothing, True)
                ' A fresh item has only subitem 0, so each column test below takes its Insert
                ' branch and adds columns 1 to 11 in order. The assignment branches run only for
                ' an item that already has that column.
                lvMPSelect.Items.Add("")
                ' Lese Messpunkte
                If lvMPSelect.Items(j).SubItems.Count > 1 Then
                    ' Column 1 is the running number; for example, the third point shows 3.
                    lvMPSelect.Items(j).SubItems.Item(1).Text = CStr(j + 1)
                Else
                    lvMPSelect.Items(j).SubItems.Insert(1, (New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, CStr(j + 1))))
                End If
                If lvMPSelect.Items(j).SubItems.Count > 2 Then
                    lvMPSelect.Items(j).SubItems.Item(2).Text = CDate(MPRS.Fields("PCTime").Value).ToString("yyyy-MM-dd HH:mm")
                Else
                    lvMPSelect.Items(j).SubItems.Insert(2, (New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, ADODatenDB.PCTime)))
                End If
                If lvMPSelect.Items(j).SubItems.Count > 3 Then
                    ' Shown with four decimals, so 1.5 becomes 1.5000.
                    lvMPSelect.Items(j).SubItems.Item(3).Text = CSng(MPRS.Fields("PSoll").Value).ToString("0.0000")
                Else
                    lvMPSelect.Items(j).SubItems.Insert(3, (New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, ADODatenDB.PSoll)))
                End If
                If lvMPSelect.Items(j).SubItems.Count > 4 Then
                    lvMPSelect.Items(j).SubItems.Item(4).Text = ADODatenDB.PErr
                Else
                    ' A null value in the recordset gives an empty cell instead of the ADODatenDB
                    ' value. TErr, KSoll, KErr, ZSoll and ZErr follow the same pattern.
                    If IsDBNull(MPRS.Fields("PErr").Value) Then
                        lvMPSelect.Items(j).SubItems.Insert(4, (New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "")))
                    Else
                        lvMPSelect.Items(j).SubItems.Insert(4, (New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, ADODatenDB.PErr)))
                    End If
                End If
                If lvMPSelect.Items(j).SubItems.Count > 5 Then
                    lvMPSelect.Items(j).SubItems.Item(5).Text = ADODatenDB.TSoll
                Else
                    lvMPSelect.Items(j).SubItems.Insert(5, (New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, ADODatenDB.TSoll)))
                End If
                If lvMPSelect.Items(j).SubItems.Count > 6 Then
                    lvMPSelect.Items(j).SubItems.Item(6).Text = ADODatenDB.TErr
                Else
                    If IsDBNull(MPRS.Fields("TErr").Value) Then
                        lvMPSelect.Items(j).SubItems.Insert(6, (New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "")))
                    Else
                        lvMPSelect.Items(j).SubItems.Insert(6, (New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, ADODatenDB.TErr)))
                    End If
                End If
                If lvMPSelect.Items(j).SubItems.Count > 7 Then
                    lvMPSelect.Items(j).SubItems.Item(7).Text = ADODatenDB.KSoll
                Else
                    If IsDBNull(MPRS.Fields("KSoll").Value) Then
                        lvMPSelect.Items(j).SubItems.Insert(7, (New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "")))
                    Else
                        lvMPSelect.Items(j).SubItems.Insert(7, (New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, ADODatenDB.KSoll)))
                    End If
                End If
                If lvMPSelect.Items(j).SubItems.Count > 8 Then
                    lvMPSelect.Items(j).SubItems.Item(8).Text = CSng(MPRS.Fields("KErr").Value).ToString("0.0000")
                Else
                    If IsDBNull(MPRS.Fields("KErr").Value) Then
                        lvMPSelect.Items(j).SubItems.Insert(8, (New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "")))
                    Else
                        lvMPSelect.Items(j).SubItems.Insert(8, (New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, ADODatenDB.KErr)))
                    End If
                End If
                If lvMPSelect.Items(j).SubItems.Count > 9 Then
                    lvMPSelect.Items(j).SubItems.Item(9).Text = ADODatenDB.ZSoll
                Else
                    If IsDBNull(MPRS.Fields("ZSoll").Value) Then
                        lvMPSelect.Items(j).SubItems.Insert(9, (New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "")))
                    Else
                        lvMPSelect.Items(j).SubItems.Insert(9, (New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, ADODatenDB.ZSoll)))
                    End If
                End If
                If lvMPSelect.Items(j).SubItems.Count > 10 Then
                    lvMPSelect.Items(j).SubItems.Item(10).Text = ADODatenDB.ZVALUE
                Else
                    lvMPSelect.Items(j).SubItems.Insert(10, (New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, ADODatenDB.ZVALUE)))
                End If
                If lvMPSelect.Items(j).SubItems.Count > 11 Then
                    lvMPSelect.Items(j).SubItems.Item(11).Text = ADODatenDB.ZErr
                Else
                    If IsDBNull(MPRS.Fields("ZErr").Value) Then
                        lvMPSelect.Items(j).SubItems.Insert(11, (New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "")))
                    Else
                        lvMPSelect.Items(j).SubItems.Insert(11, (New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, ADODatenDB.ZErr)))
                    End If
                End If

                ' Presets the check mark when the stored selection equals CheckedState. Items that
                ' do not match stay unchecked.
                If MPRS.Fields(MarkField).Value = CheckedState Then
                    lvMPSelect.Items(j).Checked = True
                End If
                ' Points flagged CounterMeasure get a grey background and are selected. All other
                ' points keep the default colour and are not selected.
                If MPRS.Fields("CounterMeasure").Value Then
                    lvMPSelect.Items(j).BackColor = Color.LightGray
                Else

                End If
                lvMPSelect.Items(j).Selected = MPRS.Fields("CounterMeasure").Value

                ' Nächster MP
                j = j + 1
                ' Moves to the next ordinal. A zero ID or a failed seek sets UID to 0, which ends
                ' the loop.
                UID = ADODatenDB.GetID(key, j + 1)
                ADODatenDB.iID = UID
                If UID Then
                    If (ADODatenDB.SeekRecSet("Messpunkte", key, MPRS, UID, True) = False) Then
                        UID = 0
                    End If
                End If
            Loop Until UID = 0
        Else
            lvMPSelect.Enabled = False
        End If

        ' Even when points exist, the list can only be edited when the main record's Art is 1.
        If ADODatenDB.Art <> 1 Then
            lvMPSelect.Enabled = False
        End If
        ' The colours follow the final enabled state, using the gcVCPC input-control colours.
        If lvMPSelect.Enabled Then
            lvMPSelect.BackColor = gcVCPC.InputControlBackColor.Enabled
            lvMPSelect.ForeColor = gcVCPC.InputControlForeColor.Enabled
        Else
            lvMPSelect.BackColor = gcVCPC.InputControlBackColor.Disabled
            lvMPSelect.ForeColor = gcVCPC.InputControlForeColor.Disabled
        End If


        txtComment.Text = Remark
    End Sub
    Private Sub lvMPSelect_ItemCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemCheckEventArgs) Handles lvMPSelect.ItemCheck
        Dim item As System.Windows.Forms.ListViewItem = lvMPSelect.Items(eventArgs.Index)
    End Sub
    Private Sub InitControls()
        ' Double buffering takes the value that MyHelper.InitThisForm returns for this form.
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = FormStartPosition.CenterParent
        UpdateLanguage()
    End Sub

    ''' <summary>
    ''' Texts come from FLanguageUtils by number, with the German text as the fallback argument. The
    ''' four error columns share number 1298, and each one follows its target-value column.
    ''' </summary>
    Public Sub UpdateLanguage()
        '3735;Auswahl der Messpunkte für den Umwerter
        '3736;Nr
        '3737;Zeit
        '3738;P-Soll
        '1298;Fehler
        '3740;T-Soll
        '3742;K-Soll
        '3744;Z-Soll
        '3745;Z-Ist
        '1738;Kommentar:
        '7956;Schließen

        Me._lvMPSelect_ColumnHeader_2.Text = FLanguageUtils.GetItem(3736, "Nr", "")
        Me._lvMPSelect_ColumnHeader_3.Text = FLanguageUtils.GetItem(3737, "Zeit", "")
        Me._lvMPSelect_ColumnHeader_4.Text = FLanguageUtils.GetItem(3738, "P-Soll", "")
        Me._lvMPSelect_ColumnHeader_5.Text = FLanguageUtils.GetItem(1298, "Fehler", "")
        Me._lvMPSelect_ColumnHeader_6.Text = FLanguageUtils.GetItem(3740, "T-Soll", "")
        Me._lvMPSelect_ColumnHeader_7.Text = FLanguageUtils.GetItem(1298, "Fehler", "")
        Me._lvMPSelect_ColumnHeader_8.Text = FLanguageUtils.GetItem(3742, "K-Soll", "")
        Me._lvMPSelect_ColumnHeader_9.Text = FLanguageUtils.GetItem(1298, "Fehler", "")
        Me._lvMPSelect_ColumnHeader_10.Text = FLanguageUtils.GetItem(3744, "Z-Soll", "")
        Me._lvMPSelect_ColumnHeader_11.Text = FLanguageUtils.GetItem(3745, "Z-Ist", "")
        Me._lvMPSelect_ColumnHeader_12.Text = FLanguageUtils.GetItem(1298, "Fehler", "")

        cmdOK.Text = "&OK"
        cmdCancel.Text = FLanguageUtils.GetItem(7956, "&" & "Schließen", "")
        lblComment.Text = FLanguageUtils.GetItem(1738, "Kommentar:", "")

        ' Replaces the whole caption. If this runs after Load, the device number and date that
        ' Load appended are lost.
        Me.Text = FLanguageUtils.GetItem(3735, "Auswahl der Messpunkte für den Umwerter", "")
    End Sub

End Class
