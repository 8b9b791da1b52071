' Declares the state of a Windows Forms dialog: designer-managed controls, a Win32 call for
' converting window coordinates, constants and per-form fields. Groups of like controls are held
' in unsized arrays, so each group must be allocated before any element is read or written.
#Region "Imports"
Imports VB = Microsoft.VisualBasic
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmLogs
	Inherits System.Windows.Forms.Form

#Region "Vom Windows Form-Designer generierter Code"
	Private components As System.ComponentModel.IContainer
	Public DialogSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
	Friend WithEvents lblMeasurePlace As System.Windows.Forms.Label
	Friend WithEvents lblBaudrate As System.Windows.Forms.Label
	Friend WithEvents tmrFade As System.Windows.Forms.Timer
	Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents Panel12 As System.Windows.Forms.Panel
#End Region

	''' <summary>
	''' Win32 ClientToScreen rewrites lpPoint in place, turning a point relative to the client area
	''' of window hwnd into screen coordinates. It returns zero on failure.
	''' </summary>
	Private Declare Function ClientToScreen Lib "user32" (ByVal hwnd As Integer, ByRef lpPoint As POINTAPI) As Integer

#Region "Private Konstanten"
	Private Const eLog As Short = 0
	Private Const neLog As Short = 1
	Private Const ZstArchiv As Short = 2
 Private Const lcDelAll As String = ("DeleteLogsandMWS") ' Name des Laderecords für das Löschen der Logs
	Private Const VC3Kennziffer As String = "7.71."
	Private Const VCCKennziffer As String = "7.77."
#End Region

#Region "Private Variable"
	Dim Cancel As Boolean
	Dim MyCaption As String
 Dim FileName As String
	Dim RequestInterval As String
	Dim AktLog As Integer 
	Dim NoSort As Boolean
	Dim ActiveColumn As Short 
	''' <summary>
	''' Readstates is declared without bounds, so it is Nothing until ReDim sizes it. Indexing it
	''' before then throws a NullReferenceException.
	''' </summary>
	Dim Readstates() As Boolean
	Dim Kennziffer As String
#End Region

#Region "Public Variable"
 Public ReceiveBuf As String
#End Region

	Private XTip As Single
	Private YTip As Single
	
    Private lvwColSorter() As ListViewColumnSort


    ''' <summary>
    ''' Like lvwColSorter above, these control arrays start as Nothing and must be allocated before
    ''' use. A control stored in one of them appears on screen only if it is also in the form's
    ''' control tree.
    ''' </summary>
    Private lvLog() As ListView
    Private optShowType() As RadioButton
    Private Label5() As Label
    Private Label10() As Label
    Private Label11() As Label
    Private Label12() As Label
    Private lblOldest() As Label
    Private lblNewest() As Label
    Private txtSize() As TextBox
    Private txtTimeOld() As TextBox
    Private txtTimeNew() As TextBox
    Private txtOrdNrOld() As TextBox
    Private txtOrdNrNew() As TextBox
    Private txtAcknowledged() As TextBox
    Private txtNotAck() As TextBox
    Private txtContent() As TextBox
    Private txtOrigTel() As RichTextBox
    Private shpBCC() As Microsoft.VisualBasic.PowerPacks.OvalShape


End Class
