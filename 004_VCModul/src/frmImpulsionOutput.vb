''' <summary>
''' A dialog for entering impulse counts for four output channels and sending them as a job list.
''' The constructor maps the four designer spinners into udnChannel, and Load keeps the translated
''' caption and applies the write locks through FillForm. On OK, CreateandFillJobList rebuilds the
''' shared gaJobList, frmSend is shown modally, and if VCCommOK is set the locks are re-read and a
''' message is chosen. Channel 1 follows the PULSEIA1 lock and channels 2 to 4 follow the PULSEIA2
''' lock.
''' </summary>
Friend Class frmImpulsionOutput
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Base title saved in Load after UpdateLanguage has set it, so FillForm can append the factory
	''' number on each call without it piling up.
	''' </summary>
	Dim MyCaption As String
	''' <summary>
	''' Index 0 to 3 stands for channels 1 to 4. It is filled in InitControls, so it exists before
	''' Load or any click handler runs.
	''' </summary>
	Dim udnChannel() As NumericUpDown
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		CreateandFillJobList()
		frmSend.ShowDialog()
		frmSend = Nothing
		' Locks are refreshed only after a successful transfer. The message then checks for a
		' locked channel with a nonzero count: for example, PULSEIA2 locked and channel 3 set to 5
		' gives message 1351.
		If VCCommOK Then
			FillForm()
            If WriteLocked("PULSEIA1") And (udnChannel(0).Value > 0) Then
                MsgBox(FLanguageUtils.GetItem(1350, "Keine Rechte für Kanal 1!"))
            Else
                If WriteLocked("PULSEIA2") And ((udnChannel(1).Value > 0) Or (udnChannel(2).Value > 0) Or (udnChannel(3).Value > 0)) Then
                    MsgBox(FLanguageUtils.GetItem(1351, "Keine Rechte für Kanäle 2 bis 4!"))
                Else
                    MsgBox(FLanguageUtils.GetItem(1352, "Impulse werden ausgegeben!"))
                End If
            End If
        End If
    End Sub

    Private Sub frmImpulsionOutput_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        MyCaption = Me.Text
        FillForm()
    End Sub

    Private Sub CreateandFillJobList()
        ' The shared list and its counter are cleared so that commands from an earlier transfer
        ' are not sent again.
        gaJobList = Nothing
        gVCPCState.lngNumberOfJobCommands = 0
        AddCommand("POWERUP", "R", "POWERUP")

        VCIDDATA()

        If udnChannel(0).Value > 0 Then
            AddCommand("PULSEIA1", "W", "JOBWORK")
            ' The value goes on the entry at the current counter, so AddCommand must leave the
            ' counter pointing at the command it just added.
            gaJobList(gVCPCState.lngNumberOfJobCommands).sSendValue = CStr(udnChannel(0).Value)
        End If

        If udnChannel(1).Value > 0 And Err.Number = 0 Then
            AddCommand("PULSEIA2", "W", "JOBWORK")
            gaJobList(gVCPCState.lngNumberOfJobCommands).sSendValue = CStr(udnChannel(1).Value)
        End If

        If udnChannel(2).Value > 0 Then
            AddCommand("PULSEIA3", "W", "JOBWORK")
            gaJobList(gVCPCState.lngNumberOfJobCommands).sSendValue = CStr(udnChannel(2).Value)
        End If

        ' A channel with a count of zero adds no write command, so with all four at zero only the
        ' POWERUP, VCIDDATA and power-down steps stay.
        If udnChannel(3).Value > 0 Then
            AddCommand("PULSEIA4", "W", "JOBWORK")
            gaJobList(gVCPCState.lngNumberOfJobCommands).sSendValue = CStr(udnChannel(3).Value)
        End If

        VCPowerDown()
    End Sub

    Private Sub FillForm()
        Dim bLocked As Boolean
        Dim i As Short

        bLocked = WriteLocked("PULSEIA1")
        udnChannel(0).ReadOnly = bLocked
        udnChannel(0).Enabled = Not bLocked

        bLocked = WriteLocked("PULSEIA2")
        ' Channels 2 to 4 share the single PULSEIA2 lock.
        For i = 1 To 3
            udnChannel(i).ReadOnly = bLocked
            udnChannel(i).Enabled = Not bLocked
        Next i

        ' Colors follow the ReadOnly flags set just above, so this loop must run after them.
        For i = 0 To 3
            If udnChannel(i).ReadOnly = True Then
                udnChannel(i).BackColor = gcVCPC.InputControlBackColor.Disabled
                udnChannel(i).ForeColor = gcVCPC.InputControlForeColor.Disabled
            Else
                udnChannel(i).BackColor = gcVCPC.InputControlBackColor.Enabled
                udnChannel(i).ForeColor = gcVCPC.InputControlForeColor.Enabled
            End If
        Next i

        ' Channels 2 to 4 all follow the PULSEIA2 lock, so sending is blocked only when that
        ' lock and the PULSEIA1 lock are both set. A PULSEIA1 lock alone leaves the button enabled.
        cmdOK.Enabled = Not udnChannel(0).ReadOnly Or Not udnChannel(1).ReadOnly

        ' For example, the caption becomes the saved title, a space, "Fabriknummer: " and then the
        ' factory number.
        Text = MyCaption & " " & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ") & gVCPCState.FactoryNumber

    End Sub

    Private Sub InitControls()
        DoubleBuffered = InitThisForm(Me, False)

        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False

        ' ReDim with an upper bound of 3 gives four slots, 0 to 3.
        ReDim udnChannel(3)
        udnChannel(0) = _udnChannel_0
        udnChannel(1) = _udnChannel_1
        udnChannel(2) = _udnChannel_2
        udnChannel(3) = _udnChannel_3

        UpdateLanguage()
    End Sub
    ''' <summary>
    ''' UpdateSprache: Übersetzung der Texte aus der Sprachdatei.
    ''' </summary>
    Public Sub UpdateLanguage()
        cmdOK.Text = FLanguageUtils.GetItem(2593, "&Übertragen")
        cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen")
        cntImpulsionOutputNumberOfImpulsion.Text = FLanguageUtils.GetItem(1359, "Anzahl Impulse für Ausgabe") & " "
        lblImpulsionOutputChannel4.Text = FLanguageUtils.GetItem(759, "Kanal") & " 4:"
        lblImpulsionOutputChannel3.Text = FLanguageUtils.GetItem(759, "Kanal") & " 3:"
        lblImpulsionOutputChannel2.Text = FLanguageUtils.GetItem(759, "Kanal") & " 2:"
        lblImpulsionOutputChannel1.Text = FLanguageUtils.GetItem(759, "Kanal") & " 1:"
        Me.Text = FLanguageUtils.GetItem(1353, "Test Impulse ausgeben")
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        InitControls()

        ' The dialog is hosted as an MDI child, and the parent is shown as soon as the form is
        ' constructed.
        Me.MdiParent = MymdiVC
        MymdiVC.Show()
    End Sub

End Class
