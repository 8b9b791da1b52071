' Lets the user trigger a counter replacement for VB or VRef, each with a Stop and a Start button.
' Every action builds a fresh global job list and runs it through a modal frmSend dialog, then
' reads the shared VCCommOK flag. On load, only the ID data is read. The buttons are enabled only
' if that read succeeded and the matching write lock is not set.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Friend Class frmCounterReplace
	Inherits System.Windows.Forms.Form

    Public cmdReplaceVRef() As Button
    Public cmdReplaceVB() As Button

    ''' <summary>
    ''' Reads ID data first, so the replace buttons reflect the device's lock state; if
    ''' communication fails the form closes instead of showing stale buttons.
    ''' </summary>
    Private Sub frmCounterReplace_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim frmSend As frmSend
        frmSend = New frmSend

        CreateJobList("")
        frmSend.ShowDialog()
        If VCCommOK Then
            cmdReplaceVB(0).Enabled = Not WriteLocked("COUNTERREPLACEVB")
            cmdReplaceVB(1).Enabled = Not WriteLocked("COUNTERREPLACEVB")
            cmdReplaceVRef(0).Enabled = Not WriteLocked("COUNTERREPLACEVREF")
            cmdReplaceVRef(1).Enabled = Not WriteLocked("COUNTERREPLACEVREF")
        Else
            Me.Close()
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdReplaceVB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dim frmSend As frmSend
        ' The index is the button's position in its array, so 0 means Stop and 1 means Start,
        ' matching the captions set in UpdateLanguage.
        Dim Index As Short = MyHelper.GetIndexOfSender(cmdReplaceVB, eventSender)
        frmSend = New frmSend
        CreateJobList("COUNTERREPLACEVB", Index)
        frmSend.ShowDialog()
        ' The result is judged only by VCCommOK after the dialog returns; no other feedback from
        ' the job is shown.
        If Not VCCommOK Then
            MsgBox(FLanguageUtils.GetItem(1298, "Fehler", "") & "!")
        Else
            MsgBox("OK")
        End If
    End Sub

    Private Sub cmdReplaceVRef_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dim frmSend As frmSend
        Dim Index As Short = MyHelper.GetIndexOfSender(cmdReplaceVRef, eventSender)
        frmSend = New frmSend
        CreateJobList("COUNTERREPLACEVREF", Index)
        frmSend.ShowDialog()
        If Not VCCommOK Then
            MsgBox(FLanguageUtils.GetItem(1298, "Fehler", "") & "!")
        Else
            MsgBox("OK")
        End If
    End Sub

    Private Sub CreateJobList(ByRef sAction As String, Optional ByRef State As Object = Nothing)

        ' Clears the previous run's commands and count, so a click never resends an earlier job.
        Erase gaJobList
        gVCPCState.lngNumberOfJobCommands = 0

        'ID-Data abholen
        AddCommand("POWERUP", "R", "POWERUP")
        VCIDDATA()

        ' The load call passes no action, so only power-up, ID data and power-down are queued.
        If sAction > "" Then
            AddCommand(sAction, "W", "JOBWORK")
            ' The button index travels as the send value of the entry at the current command
            ' count.
            gaJobList(gVCPCState.lngNumberOfJobCommands).sSendValue = State
        End If
        VCPowerDown()
    End Sub

    Private Sub InitControls()
        Me.DoubleBuffered = InitThisForm(Me, False)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MaximizeBox = False

        ' The array order fixes the indexes that GetIndexOfSender returns in the click handlers.
        cmdReplaceVRef = New Button() {_cmdReplaceVRef_0, _cmdReplaceVRef_1}
        For Each MyButton As Windows.Forms.Button In cmdReplaceVRef
            AddHandler MyButton.Click, AddressOf cmdReplaceVRef_Click
        Next
        cmdReplaceVB = New Button() {_cmdReplaceVB_0, _cmdReplaceVB_1}

        For Each MyButton As Windows.Forms.Button In cmdReplaceVB
            AddHandler MyButton.Click, AddressOf cmdReplaceVB_Click
        Next

        UpdateLanguage()
    End Sub

    Sub UpdateLanguage()
        _cmdReplaceVRef_0.Text = "Stop"
        _cmdReplaceVRef_1.Text = "Start"
        _cmdReplaceVB_0.Text = "Stop"
        _cmdReplaceVB_1.Text = "Start"

        cmdClose.Text = FLanguageUtils.GetItem(7956, "Schliessen", "")
        Label1.Text = FLanguageUtils.GetItem(7708, "Zählertausch", "") & " VRef"
        lblReplaceVB.Text = FLanguageUtils.GetItem(7708, "Zählertausch", "") & " " & FLanguageUtils.GetItem(775, "VB", "")

        Me.Text = FLanguageUtils.GetItem(7709, "Zählertausch auslösen", "")
    End Sub
End Class
