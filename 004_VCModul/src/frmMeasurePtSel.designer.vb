<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMeasurePtSel
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		'Add any initialization after the InitializeComponent() call.
		InitControls()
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
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents txtComment As System.Windows.Forms.TextBox
	Public WithEvents _lvMPSelect_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvMPSelect_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvMPSelect_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvMPSelect_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvMPSelect_ColumnHeader_5 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvMPSelect_ColumnHeader_6 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvMPSelect_ColumnHeader_7 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvMPSelect_ColumnHeader_8 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvMPSelect_ColumnHeader_9 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvMPSelect_ColumnHeader_10 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvMPSelect_ColumnHeader_11 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvMPSelect_ColumnHeader_12 As System.Windows.Forms.ColumnHeader
    Public WithEvents lvMPSelect As System.Windows.Forms.ListView
    Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents lblComment As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.txtComment = New System.Windows.Forms.TextBox
        Me.lvMPSelect = New System.Windows.Forms.ListView
		Me._lvMPSelect_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
		Me._lvMPSelect_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
		Me._lvMPSelect_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader
		Me._lvMPSelect_ColumnHeader_4 = New System.Windows.Forms.ColumnHeader
		Me._lvMPSelect_ColumnHeader_5 = New System.Windows.Forms.ColumnHeader
		Me._lvMPSelect_ColumnHeader_6 = New System.Windows.Forms.ColumnHeader
		Me._lvMPSelect_ColumnHeader_7 = New System.Windows.Forms.ColumnHeader
		Me._lvMPSelect_ColumnHeader_8 = New System.Windows.Forms.ColumnHeader
		Me._lvMPSelect_ColumnHeader_9 = New System.Windows.Forms.ColumnHeader
		Me._lvMPSelect_ColumnHeader_10 = New System.Windows.Forms.ColumnHeader
		Me._lvMPSelect_ColumnHeader_11 = New System.Windows.Forms.ColumnHeader
		Me._lvMPSelect_ColumnHeader_12 = New System.Windows.Forms.ColumnHeader
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.lblComment = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.txtComment.AcceptsReturn = True
		Me.txtComment.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.txtComment.BackColor = System.Drawing.SystemColors.Window
		Me.txtComment.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtComment.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtComment.Location = New System.Drawing.Point(202, 274)
		Me.txtComment.MaxLength = 0
		Me.txtComment.Multiline = True
		Me.txtComment.Name = "txtComment"
		Me.txtComment.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtComment.Size = New System.Drawing.Size(593, 73)
		Me.txtComment.TabIndex = 3
		Me.lvMPSelect.Alignment = System.Windows.Forms.ListViewAlignment.[Left]
		Me.lvMPSelect.BackColor = System.Drawing.SystemColors.Window
		Me.lvMPSelect.CheckBoxes = true
		Me.lvMPSelect.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvMPSelect_ColumnHeader_1, Me._lvMPSelect_ColumnHeader_2, Me._lvMPSelect_ColumnHeader_3, Me._lvMPSelect_ColumnHeader_4, Me._lvMPSelect_ColumnHeader_5, Me._lvMPSelect_ColumnHeader_6, Me._lvMPSelect_ColumnHeader_7, Me._lvMPSelect_ColumnHeader_8, Me._lvMPSelect_ColumnHeader_9, Me._lvMPSelect_ColumnHeader_10, Me._lvMPSelect_ColumnHeader_11, Me._lvMPSelect_ColumnHeader_12})
		Me.lvMPSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lvMPSelect.ForeColor = System.Drawing.Color.Blue
		Me.lvMPSelect.FullRowSelect = true
		Me.lvMPSelect.GridLines = true
		Me.lvMPSelect.HideSelection = false
		Me.lvMPSelect.Location = New System.Drawing.Point(3, 12)
		Me.lvMPSelect.Name = "lvMPSelect"
		Me.lvMPSelect.Size = New System.Drawing.Size(791, 256)
		Me.lvMPSelect.TabIndex = 2
		Me.lvMPSelect.UseCompatibleStateImageBehavior = false
		Me.lvMPSelect.View = System.Windows.Forms.View.Details
		Me._lvMPSelect_ColumnHeader_1.Text = "Select"
		Me._lvMPSelect_ColumnHeader_1.Width = 45
		Me._lvMPSelect_ColumnHeader_2.Text = "Nr"
		Me._lvMPSelect_ColumnHeader_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lvMPSelect_ColumnHeader_2.Width = 45
		Me._lvMPSelect_ColumnHeader_3.Text = "Zeit"
		Me._lvMPSelect_ColumnHeader_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lvMPSelect_ColumnHeader_3.Width = 102
		Me._lvMPSelect_ColumnHeader_4.Text = "P-Soll"
		Me._lvMPSelect_ColumnHeader_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lvMPSelect_ColumnHeader_4.Width = 66
		Me._lvMPSelect_ColumnHeader_5.Text = "Fehler"
		Me._lvMPSelect_ColumnHeader_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lvMPSelect_ColumnHeader_5.Width = 66
		Me._lvMPSelect_ColumnHeader_6.Text = "T-Soll"
		Me._lvMPSelect_ColumnHeader_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lvMPSelect_ColumnHeader_6.Width = 66
		Me._lvMPSelect_ColumnHeader_7.Text = "Fehler"
		Me._lvMPSelect_ColumnHeader_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lvMPSelect_ColumnHeader_7.Width = 66
		Me._lvMPSelect_ColumnHeader_8.Text = "K-Soll"
		Me._lvMPSelect_ColumnHeader_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lvMPSelect_ColumnHeader_8.Width = 66
		Me._lvMPSelect_ColumnHeader_9.Text = "Fehler"
		Me._lvMPSelect_ColumnHeader_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lvMPSelect_ColumnHeader_9.Width = 66
		Me._lvMPSelect_ColumnHeader_10.Text = "Z-Soll"
		Me._lvMPSelect_ColumnHeader_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lvMPSelect_ColumnHeader_10.Width = 66
		Me._lvMPSelect_ColumnHeader_11.Text = "Z-Ist"
		Me._lvMPSelect_ColumnHeader_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lvMPSelect_ColumnHeader_11.Width = 66
		Me._lvMPSelect_ColumnHeader_12.Text = "Fehler"
		Me._lvMPSelect_ColumnHeader_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lvMPSelect_ColumnHeader_12.Width = 66
		Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(562, 356)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(113, 33)
		Me.cmdOK.TabIndex = 0
		Me.cmdOK.Text = "&OK"
		Me.cmdOK.UseVisualStyleBackColor = false
		Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(681, 356)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(113, 33)
		Me.cmdCancel.TabIndex = 1
		Me.cmdCancel.Text = "&Abbrechen"
		Me.cmdCancel.UseVisualStyleBackColor = false
		Me.lblComment.BackColor = System.Drawing.SystemColors.Control
		Me.lblComment.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblComment.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblComment.Location = New System.Drawing.Point(16, 274)
		Me.lblComment.Name = "lblComment"
		Me.lblComment.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblComment.Size = New System.Drawing.Size(169, 33)
		Me.lblComment.TabIndex = 4
		Me.lblComment.Text = "Kommentar:"
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(802, 398)
		Me.Controls.Add(txtComment)
        Me.Controls.Add(Me.lvMPSelect)
		Me.Controls.Add(cmdOK)
		Me.Controls.Add(cmdCancel)
		Me.Controls.Add(lblComment)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(-332, 30)
		Me.MaximizeBox = false
		Me.Name = "frmMeasurePtSel"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.Text = "Auswahl der Messpunkte für den Umwerter "
		Me.ResumeLayout(false)
		Me.PerformLayout
	End Sub
#End Region 
End Class
