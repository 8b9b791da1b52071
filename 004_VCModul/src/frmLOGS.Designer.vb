Partial Class frmLogs
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		Readstates = New Boolean(2) {}
		Kennziffer = ""
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		InitControls()
		Me.MdiParent = MymdiVC
		VCModul.MymdiVC.Show()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Public WithEvents cmdDelAll As System.Windows.Forms.Button
	Public WithEvents cmdDel As System.Windows.Forms.Button
	Public WithEvents cmdAck As System.Windows.Forms.Button
	Public WithEvents cmdReadLog As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents _optShowType_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optShowType_0 As System.Windows.Forms.RadioButton
    Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents chkDate As System.Windows.Forms.CheckBox
	Public WithEvents txtIECPassWord As System.Windows.Forms.TextBox
	Public WithEvents dtpVon As System.Windows.Forms.DateTimePicker
	Public WithEvents dtpBis As System.Windows.Forms.DateTimePicker
	Public WithEvents lblVon As System.Windows.Forms.Label
    Public WithEvents lblBis As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblIECModus As System.Windows.Forms.Label
    Public WithEvents lblIEC As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lblBaud As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents _txtOrdNrNew_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtOrdNrOld_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtTimeOld_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtTimeNew_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtContent_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtSize_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtNotAck_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtAcknowledged_0 As System.Windows.Forms.TextBox
	Public WithEvents _lblOldest_0 As System.Windows.Forms.Label
	Public WithEvents _lblNewest_0 As System.Windows.Forms.Label
	Public WithEvents _Label5_1 As System.Windows.Forms.Label
    Public WithEvents _Label10_1 As System.Windows.Forms.Label
    Public WithEvents _Label11_1 As System.Windows.Forms.Label
    Public WithEvents _Label12_1 As System.Windows.Forms.Label
    Public WithEvents _fraParams_1 As System.Windows.Forms.GroupBox
    Public WithEvents __lvLog_0_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents __lvLog_0_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents __lvLog_0_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents __lvLog_0_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
    Public WithEvents __lvLog_0_ColumnHeader_5 As System.Windows.Forms.ColumnHeader
    Public WithEvents __lvLog_0_ColumnHeader_6 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvLog_0 As System.Windows.Forms.ListView
	Public WithEvents _txtOrigTel_0 As System.Windows.Forms.RichTextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents _Tab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents _txtOrigTel_1 As System.Windows.Forms.RichTextBox
    Public WithEvents __lvLog_1_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents __lvLog_1_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents __lvLog_1_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents __lvLog_1_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
    Public WithEvents __lvLog_1_ColumnHeader_5 As System.Windows.Forms.ColumnHeader
    Public WithEvents __lvLog_1_ColumnHeader_6 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvLog_1 As System.Windows.Forms.ListView
    Public WithEvents _txtAcknowledged_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtNotAck_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtSize_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtContent_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtTimeNew_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtTimeOld_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtOrdNrOld_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtOrdNrNew_1 As System.Windows.Forms.TextBox
    Public WithEvents _Label12_0 As System.Windows.Forms.Label
    Public WithEvents _Label11_0 As System.Windows.Forms.Label
    Public WithEvents _Label10_0 As System.Windows.Forms.Label
    Public WithEvents _Label5_0 As System.Windows.Forms.Label
    Public WithEvents _lblNewest_1 As System.Windows.Forms.Label
    Public WithEvents _lblOldest_1 As System.Windows.Forms.Label
#End Region
End Class
