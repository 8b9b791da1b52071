' Declares the designer-managed part of an MDI child form: its control fields, two ADODB
' recordsets, a four-slot string array, a document form and two Boolean flags. Construction runs
' in a fixed order. Field initializers run right after MyBase.New, then InitializeComponent builds
' the controls, then InitControls runs, and finally the form is attached to basMain.MymdiVC and
' that parent is shown. Dispose releases the designer component container before handing off to
' the base form.
Option Strict Off
Option Explicit On 

Imports ADODB
Imports ES_Reporting.clsStringTable

Partial Friend Class frmSerTest
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Both recordsets are created, unopened, by the field initializers, which VB runs after
    ''' MyBase.New and before InitializeComponent, so neither is Nothing once the constructor body
    ''' continues.
    ''' </summary>
    Private MRS As Recordset = New Recordset
    Private MPRS As Recordset = New Recordset

    ''' <summary>
    ''' An upper bound of 3 gives four elements, indices 0 through 3, each Nothing until assigned.
    ''' </summary>
    Dim devices(3) As String
    ''' <summary>
    ''' Each frmSerTest instance creates its own frmDocument at field initialization; it is not
    ''' shown or attached to any parent here.
    ''' </summary>
    Dim frmDoc As New frmDocument
    ''' <summary>
    ''' Both flags start True for every new instance of this form.
    ''' </summary>
    Private _bAskForAppend As Boolean = True
    Private _bDoAppend As Boolean = True

#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        ' InitControls runs after InitializeComponent, so every control field declared below is
        ' already assigned when it executes.
        InitControls()
        ' Assigning MdiParent makes this form a child of basMain.MymdiVC; Windows Forms throws an
        ' ArgumentException if that form is not an MDI container.
        MdiParent = basMain.MymdiVC
        ' Only the parent is shown here; this child form itself is not made visible by the
        ' constructor.
        basMain.MymdiVC.Show()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Managed cleanup runs only on an explicit Dispose(True); the Nothing check covers the
		' case where the designer never created a components container.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base call runs on both the disposing and finalizing paths, so the form's own window
		' resources are always released.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Public WithEvents lblBrennwert As System.Windows.Forms.Label
	Public WithEvents lblEnergyCounter As System.Windows.Forms.Label
	Public WithEvents lblZResult As System.Windows.Forms.Label
	Public WithEvents lblZNResult As System.Windows.Forms.Label
	''' <summary>
	''' Every control is declared WithEvents, which lets event handlers attach through Handles
	''' clauses instead of explicit AddHandler calls.
	''' </summary>
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so handlers can update these controls
    ''' directly without marshalling.
    ''' </summary>
    Public WithEvents Timer2 As System.Windows.Forms.Timer
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents cmdCounterEnd As System.Windows.Forms.Button
    Public WithEvents cmdCounterStart As System.Windows.Forms.Button
    Public WithEvents cmdEnd As System.Windows.Forms.Button
	Public WithEvents cmdDel As System.Windows.Forms.Button
	''' <summary>
	''' The numbered buttons _Command1_0 through _Command1_3 and _cmdAuto_0 through _cmdAuto_2 are
	''' separate fields, not an array, so each one is wired individually.
	''' </summary>
	Public WithEvents _Command1_0 As System.Windows.Forms.Button
	Public WithEvents txtRecNr As System.Windows.Forms.TextBox
	Public WithEvents txtRecCount As System.Windows.Forms.TextBox
	Public WithEvents _Command1_1 As System.Windows.Forms.Button
	Public WithEvents _Command1_2 As System.Windows.Forms.Button
	Public WithEvents _Command1_3 As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.Panel
	Public WithEvents txtTime As System.Windows.Forms.TextBox
	Public WithEvents txtDate As System.Windows.Forms.TextBox
	Public WithEvents CustomerCode As System.Windows.Forms.TextBox
	Public WithEvents MeasurePlace As System.Windows.Forms.TextBox
    Public WithEvents FactoryNumber As System.Windows.Forms.TextBox
	Public WithEvents lblTestDate As System.Windows.Forms.Label
	Public WithEvents lblTestTime As System.Windows.Forms.Label
	Public WithEvents lblTestSurroundTemperature As System.Windows.Forms.Label
	Public WithEvents lblTestFactoryNumber As System.Windows.Forms.Label
	Public WithEvents lblTestMessurePlace As System.Windows.Forms.Label
	Public WithEvents lblTestCustomerNumber As System.Windows.Forms.Label
	Public WithEvents lblTestSurroundTemperatureUnit As System.Windows.Forms.Label
	Public WithEvents cntTestContext As System.Windows.Forms.GroupBox
    Public WithEvents cmdFetch As System.Windows.Forms.Button
    Public WithEvents cmdStopZykl As System.Windows.Forms.Button
    Public WithEvents txtRepeats As System.Windows.Forms.TextBox
    Public WithEvents txtInterval As System.Windows.Forms.TextBox
    Public WithEvents lblCountDown As System.Windows.Forms.Label
	Public WithEvents lblsek As System.Windows.Forms.Label
	Public WithEvents lblZyklInterval As System.Windows.Forms.Label
	Public WithEvents lblZyklRepeats As System.Windows.Forms.Label
	Public WithEvents lblZyklAkt As System.Windows.Forms.Label
	Public WithEvents fraZykl As System.Windows.Forms.GroupBox
	Public WithEvents _cmdAuto_2 As System.Windows.Forms.Button
	Public WithEvents _cmdAuto_1 As System.Windows.Forms.Button
	Public WithEvents _cmdAuto_0 As System.Windows.Forms.Button
    Public WithEvents cmdReadData As System.Windows.Forms.Button
    Public WithEvents ckbPVerw As System.Windows.Forms.CheckBox
    Public WithEvents ckbTVerw As System.Windows.Forms.CheckBox
    Public WithEvents lblTestPAbs As System.Windows.Forms.Label
	Public WithEvents lblTestPAir As System.Windows.Forms.Label
	Public WithEvents lblTestPOver As System.Windows.Forms.Label
	Public WithEvents lblTestTGas As System.Windows.Forms.Label
	Public WithEvents lblTestKNumber As System.Windows.Forms.Label
	Public WithEvents lblTestZNumber As System.Windows.Forms.Label
    Public WithEvents lblTestSollValue As System.Windows.Forms.Label
	Public WithEvents lblTestIstValue As System.Windows.Forms.Label
	Public WithEvents lblAvgSoll As System.Windows.Forms.Label
	Public WithEvents lblAvgIst As System.Windows.Forms.Label
	Public WithEvents lblError As System.Windows.Forms.Label
#End Region 

End Class
