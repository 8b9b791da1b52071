Partial Friend Class frmLogs
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents _fraParams_0 As System.Windows.Forms.GroupBox
	Public WithEvents _Tab1_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents _txtOrdNrNew_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtOrdNrOld_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtTimeOld_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtTimeNew_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtContent_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtSize_2 As System.Windows.Forms.TextBox
	Public WithEvents _lblOldest_2 As System.Windows.Forms.Label
	Public WithEvents _lblNewest_2 As System.Windows.Forms.Label
	Public WithEvents _Label5_2 As System.Windows.Forms.Label
	Public WithEvents _Label10_2 As System.Windows.Forms.Label
	Public WithEvents _fraParams_2 As System.Windows.Forms.GroupBox
	Public WithEvents __lvLog_2_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
	Public WithEvents __lvLog_2_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
	Public WithEvents __lvLog_2_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
	Public WithEvents __lvLog_2_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
	Public WithEvents __lvLog_2_ColumnHeader_5 As System.Windows.Forms.ColumnHeader
	Public WithEvents __lvLog_2_ColumnHeader_6 As System.Windows.Forms.ColumnHeader
	Public WithEvents __lvLog_2_ColumnHeader_7 As System.Windows.Forms.ColumnHeader
	Public WithEvents __lvLog_2_ColumnHeader_8 As System.Windows.Forms.ColumnHeader
	Public WithEvents __lvLog_2_ColumnHeader_9 As System.Windows.Forms.ColumnHeader
	Public WithEvents __lvLog_2_ColumnHeader_10 As System.Windows.Forms.ColumnHeader
	Public WithEvents __lvLog_2_ColumnHeader_11 As System.Windows.Forms.ColumnHeader
	Public WithEvents __lvLog_2_ColumnHeader_12 As System.Windows.Forms.ColumnHeader
	Public WithEvents __lvLog_2_ColumnHeader_13 As System.Windows.Forms.ColumnHeader
	Public WithEvents __lvLog_2_ColumnHeader_14 As System.Windows.Forms.ColumnHeader
	Public WithEvents __lvLog_2_ColumnHeader_15 As System.Windows.Forms.ColumnHeader
	Public WithEvents __lvLog_2_ColumnHeader_16 As System.Windows.Forms.ColumnHeader
	Public WithEvents __lvLog_2_ColumnHeader_17 As System.Windows.Forms.ColumnHeader
	Public WithEvents __lvLog_2_ColumnHeader_18 As System.Windows.Forms.ColumnHeader
	Public WithEvents __lvLog_2_ColumnHeader_19 As System.Windows.Forms.ColumnHeader
	Public WithEvents __lvLog_2_ColumnHeader_20 As System.Windows.Forms.ColumnHeader
	Public WithEvents __lvLog_2_ColumnHeader_21 As System.Windows.Forms.ColumnHeader
	Public WithEvents __lvLog_2_ColumnHeader_22 As System.Windows.Forms.ColumnHeader
	Public WithEvents __lvLog_2_ColumnHeader_23 As System.Windows.Forms.ColumnHeader
	Public WithEvents __lvLog_2_ColumnHeader_24 As System.Windows.Forms.ColumnHeader
	Public WithEvents __lvLog_2_ColumnHeader_25 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvLog_2 As System.Windows.Forms.ListView
	Public WithEvents _txtOrigTel_2 As System.Windows.Forms.RichTextBox
	Public WithEvents _Tab1_TabPage2 As System.Windows.Forms.TabPage
	Public WithEvents Tab1 As System.Windows.Forms.TabControl
	Public WithEvents Label4 As System.Windows.Forms.Label
#End Region
End Class
