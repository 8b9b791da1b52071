' Lets the user enter customer, supplier and FTL passwords and shows which rights are currently
' active. On OK, every password box that is not empty goes into a shared password variable, a job
' list is built, and the send form is shown modally. FillForm then reads the rights in gVCPCState
' again, recolors the indicators, clears the inputs and refreshes the menus, status bar and
' caption. The constructor runs InitControls before Load, so MyCaption captures the translated
' title.
Option Strict Off
Option Explicit On
Friend Class frmPasswordLogin
	Inherits System.Windows.Forms.Form
	Private Cancel As Boolean
	''' <summary>
	''' Holds the base title so that each FillForm call adds the factory number to it once, instead
	''' of adding it again to a title that already has it.
	''' </summary>
	Dim MyCaption As String
	
	Private Sub cmdCloseLeg_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdCloseLeg.Click
        CloseLeg()
        ' The indicator is set from the right as it stands after CloseLeg. The button stays
        ' disabled until FillForm enables it again.
        If (gVCPCState.Rights.fEichschalter = True) Then
            shpStateEichschalter.BackColor = Color.Green
        Else
            shpStateEichschalter.BackColor = Color.Red
        End If
        cmdCloseLeg.Enabled = False
    End Sub
	
	Private Sub cmdPasswordLoginCancel_Click(eventSender As System.Object, eventArgs As System.EventArgs) _
            Handles cmdPasswordLoginCancel.Click
        Me.Close()
    End Sub
	
	Private Sub cmdPasswordLoginOK_Click(eventSender As System.Object, eventArgs As System.EventArgs) _
            Handles cmdPasswordLoginOK.Click

        ' An empty box keeps the previously stored password. Each value gets four leading spaces
        ' before DotRight is applied with length 4.
        If (txtCustomer.Text <> vbNullString) Then CustomerPW = DotRight("    " & txtCustomer.Text, 4)
        If (txtSupplier.Text <> vbNullString) Then SupplierPW = DotRight("    " & txtSupplier.Text, 4)
        If (txtFTL.Text <> vbNullString) Then FTLPW = DotRight("    " & txtFTL.Text, 4)

        CreateJobList()

        ' ShowDialog blocks until the send form closes, so FillForm sees the rights as they are
        ' after transmission.
        MymdiVC.MySendForm.ShowDialog()

        FillForm()
    End Sub
	
	Private Sub frmPasswordLogin_Load(eventSender As System.Object, eventArgs As System.EventArgs) _
            Handles MyBase.Load
        Cancel = False

        MyCaption = Me.Text

        FillForm()
    End Sub
	
	Sub CreateJobList()
		
		'--- clear Joblist
		gaJobList = Nothing
		
		'--- clear command counter
		gVCPCState.lngNumberOfJobCommands = 0
		
        '--- dump Initialisation
        AddCommand("POWERUP", "R", "POWERUP")

        VCIDDATA()
		
        VCPowerDown()
		
	End Sub
	
	Private Sub FillForm()
		
        If gVCPCState.Rights.fSupplier Then
            shpStateDistributor.BackColor() = Color.LawnGreen
        Else
            shpStateDistributor.BackColor() = Color.Red
		End If
		
        If gVCPCState.Rights.fCustomer Then
            shpStateCustomer.BackColor = Color.LawnGreen
        Else
            shpStateCustomer.BackColor = Color.Red
        End If
		
        If gVCPCState.Rights.fFTL Then
            shpStateFTL.BackColor = Color.LawnGreen
        Else
            shpStateFTL.BackColor = Color.Red
		End If

        If gVCPCState.Rights.fEichschalter Then
            shpStateEichschalter.BackColor() = Color.LawnGreen
        Else
            shpStateEichschalter.BackColor() = Color.Red
        End If
        cmdCloseLeg.Enabled = gVCPCState.Rights.fEichschalter

        ' The boxes are cleared on every refresh, so entered passwords do not stay visible.
        txtSupplier.Text = ""
        txtCustomer.Text = ""
        txtFTL.Text = ""

        SetMenuRights()
        SetStatusBar()

        Me.Text = MyCaption & " " & FLanguageUtils.GetItem("gsFnr", "Fabriknummer: ", "") & gVCPCState.FactoryNumber

        ' Any non-empty string returned for CLOSELEGMET compares greater than vbNullString, which
        ' shows the button.
        cmdCloseLeg.Visible = (GetBlocNumber("CLOSELEGMET") > vbNullString)
	End Sub
	
	Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)

        Me.MaximizeBox = False

        UpdateLanguage()
	End Sub

    Sub UpdateLanguage()
        Me.cmdPasswordLoginCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        Me.cmdPasswordLoginOK.Text = FLanguageUtils.GetItem(2593, "&Übertragen", "")

        Me.cntLatestState.Text = FLanguageUtils.GetItem(2113, "Aktueller Status ", "")

        Me.cmdCloseLeg.Text = FLanguageUtils.GetItem(7669, "Schliessen", "")
        Me.lblStateDistributor.Text = FLanguageUtils.GetItem(1312, "Lieferant", "")
        Me.lblStateCustomer.Text = FLanguageUtils.GetItem(1310, "Kunde", "")
        Me.lblStateEichschalter.Text = FLanguageUtils.GetItem(1291, "Eichschalter", "")

        Me.cntPasswordSet.Text = FLanguageUtils.GetItem(2127, "Eingabe", "") & " "

        Me.blbCustomer.Text = "&" & FLanguageUtils.GetItem(1310, "Kunde", "") & ":"
        Me.lblDistributor.Text = "&" & FLanguageUtils.GetItem(1312, "Lieferant", "") & ":"

        Me.Text = FLanguageUtils.GetItem(2107, "Passworteingabe", "")
    End Sub

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponent()
        InitControls()
        ' The MDI parent is set and shown before Load runs FillForm.
        Me.MdiParent = MymdiVC
        MymdiVC.Show()
    End Sub
End Class
