Option Strict Off
Option Explicit On

Friend Class frmRAMTest
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set when the write rights check fails; the Activated handler then closes the form.
    ''' </summary>
    Dim Cancel As Boolean


    ''' <summary>
    ''' Queued as the write job and matched against gaJobList entries to pick the value shown as
    ''' result.
    ''' </summary>
    Public sFunction As String
    Public sHeading As String

    Private Sub cmdRAMTestOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRAMTestOK.Click
        Me.Close()
    End Sub

    Private Sub frmRAMTest_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'Purpose               : To create and start execution of the job list

        Dim n As Short
        'NOTE: need to set heading (because Form_Load covers it)
        Me.Text = sHeading
        Cancel = False
        ' The job list must be built before frmSend is shown, and the modal ShowDialog blocks, so
        ' the results are read only after that dialog has closed.
        CreateJobList()

        frmSend.ShowDialog()
        frmSend = Nothing

        If VCCommOK Then
            If WriteLocked(sFunction) Then
                MsgBox(FLanguageUtils.GetItem(2137, "Keine Rechte für die Ausführung dieser Funktion", ""))
                Cancel = True
            Else
                ' Every entry is checked, so if several jobs carry sFunction the last match sets
                ' the label.
                For n = 1 To UBound(gaJobList)
                    If gaJobList(n).sFunction = sFunction Then
                        lblRAMTestResult.Text = VCGetValue(gaJobList(n).sRealAnswer, gaJobList(n).sDataType)
                    End If
                Next n
            End If
            ' Appended whenever communication succeeded, even when the rights check failed.
            Text = Text & " " & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & gVCPCState.FactoryNumber
        End If
    End Sub

    Private Sub frmRAMTest_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        If Cancel Then BeginInvoke(New MethodInvoker(AddressOf Close)) ' after Show: Mono raises Activated inside Load, a Close there breaks its MDI layout
    End Sub

    ''' <summary>
    ''' Jobs are queued in a fixed order: power-up read, VCIDDATA, the write job for sFunction, then
    ''' VCPowerDown.
    ''' </summary>
    Private Sub CreateJobList()
        ' Clearing the list and resetting the command counter keeps jobs from an earlier run out
        ' of this one.
        Erase gaJobList
        gVCPCState.lngNumberOfJobCommands = 0

        'get HW version 
        AddCommand("POWERUP", "R", "POWERUP")
        VCIDDATA()

        AddCommand(sFunction, "W", "JOBWORK")
        VCPowerDown()
    End Sub

    Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)

        Me.StartPosition = Windows.Forms.FormStartPosition.CenterScreen
        Me.MaximizeBox = False

        UpdateLanguage()
    End Sub

    Public Sub UpdateLanguage()
        cmdRAMTestOK.Text = "&OK"
        lblCaption.Text = FLanguageUtils.GetItem(20, "Ergebnis", "") + ":"
        lblRAMTestResult.Text = FLanguageUtils.GetItem(2142, "Nicht ermittelt", "")
        Me.Text = "RAM Test"
    End Sub
End Class
