<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManager
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        InitControls()
        Me.MdiParent = MymdiVC
        MymdiVC.Show()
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
    Public WithEvents lsvDevice As System.Windows.Forms.ListView
    Public WithEvents _lsvDevice_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lsvDevice_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lsvDevice_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lsvDevice_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lsvDevice_ColumnHeader_5 As System.Windows.Forms.ColumnHeader
    Public WithEvents fraDocType As System.Windows.Forms.GroupBox
    Public WithEvents optAuslesung As System.Windows.Forms.RadioButton
    Public WithEvents optStammdaten As System.Windows.Forms.RadioButton
    Public WithEvents optTagebuch As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Shared, because the export code in basDatabase reads it through the type name while the
    ''' export runs from a New instance.
    ''' </summary>
    Public Shared chkAnonym As System.Windows.Forms.CheckBox
    Public WithEvents pnlButtons As System.Windows.Forms.FlowLayoutPanel
    Public WithEvents cmdManagerCancel As System.Windows.Forms.Button
    Public WithEvents cmdManagerDelete As System.Windows.Forms.Button
    Public WithEvents cmdSelect As System.Windows.Forms.Button
    Public WithEvents cmdExport As System.Windows.Forms.Button
    Public WithEvents cmdDateSelect As System.Windows.Forms.Button
    Public WithEvents cmdFertigung As System.Windows.Forms.Button
    Public WithEvents lblCount As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lsvDevice = New System.Windows.Forms.ListView()
        Me._lsvDevice_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader()
        Me._lsvDevice_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader()
        Me._lsvDevice_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader()
        Me._lsvDevice_ColumnHeader_4 = New System.Windows.Forms.ColumnHeader()
        Me._lsvDevice_ColumnHeader_5 = New System.Windows.Forms.ColumnHeader()
        Me.fraDocType = New System.Windows.Forms.GroupBox()
        Me.optAuslesung = New System.Windows.Forms.RadioButton()
        Me.optStammdaten = New System.Windows.Forms.RadioButton()
        Me.optTagebuch = New System.Windows.Forms.RadioButton()
        chkAnonym = New System.Windows.Forms.CheckBox()
        Me.pnlButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdManagerCancel = New System.Windows.Forms.Button()
        Me.cmdManagerDelete = New System.Windows.Forms.Button()
        Me.cmdSelect = New System.Windows.Forms.Button()
        Me.cmdExport = New System.Windows.Forms.Button()
        Me.cmdDateSelect = New System.Windows.Forms.Button()
        Me.cmdFertigung = New System.Windows.Forms.Button()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.fraDocType.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'lsvDevice
        '
        Me.lsvDevice.BackColor = System.Drawing.SystemColors.Window
        Me.lsvDevice.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lsvDevice_ColumnHeader_1, Me._lsvDevice_ColumnHeader_2, Me._lsvDevice_ColumnHeader_3, Me._lsvDevice_ColumnHeader_4, Me._lsvDevice_ColumnHeader_5})
        Me.lsvDevice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvDevice.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsvDevice.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lsvDevice.FullRowSelect = True
        Me.lsvDevice.HideSelection = False
        Me.lsvDevice.Location = New System.Drawing.Point(10, 10)
        Me.lsvDevice.MultiSelect = False
        Me.lsvDevice.Name = "lsvDevice"
        Me.lsvDevice.Size = New System.Drawing.Size(744, 356)
        Me.lsvDevice.TabIndex = 0
        Me.lsvDevice.UseCompatibleStateImageBehavior = False
        Me.lsvDevice.View = System.Windows.Forms.View.Details
        '
        '_lsvDevice_ColumnHeader_1
        '
        Me._lsvDevice_ColumnHeader_1.Text = "Fabriknummer"
        Me._lsvDevice_ColumnHeader_1.Width = 130
        '
        '_lsvDevice_ColumnHeader_2
        '
        Me._lsvDevice_ColumnHeader_2.Text = "Vom (Datum, Uhrzeit)"
        Me._lsvDevice_ColumnHeader_2.Width = 180
        '
        '_lsvDevice_ColumnHeader_3
        '
        Me._lsvDevice_ColumnHeader_3.Text = "Art"
        Me._lsvDevice_ColumnHeader_3.Width = 140
        '
        '_lsvDevice_ColumnHeader_4
        '
        Me._lsvDevice_ColumnHeader_4.Text = "Kundennummer"
        Me._lsvDevice_ColumnHeader_4.Width = 130
        '
        '_lsvDevice_ColumnHeader_5
        '
        Me._lsvDevice_ColumnHeader_5.Text = "Messstelle"
        Me._lsvDevice_ColumnHeader_5.Width = 150
        '
        'fraDocType
        '
        Me.fraDocType.Controls.Add(Me.optAuslesung)
        Me.fraDocType.Controls.Add(Me.optStammdaten)
        Me.fraDocType.Controls.Add(Me.optTagebuch)
        Me.fraDocType.Controls.Add(chkAnonym)
        Me.fraDocType.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.fraDocType.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDocType.Location = New System.Drawing.Point(10, 366)
        Me.fraDocType.Name = "fraDocType"
        Me.fraDocType.Size = New System.Drawing.Size(744, 52)
        Me.fraDocType.TabIndex = 1
        Me.fraDocType.TabStop = False
        Me.fraDocType.Text = "Protokolle:"
        '
        'optAuslesung
        '
        Me.optAuslesung.AutoSize = True
        Me.optAuslesung.Checked = True
        Me.optAuslesung.Location = New System.Drawing.Point(12, 22)
        Me.optAuslesung.Name = "optAuslesung"
        Me.optAuslesung.Size = New System.Drawing.Size(95, 21)
        Me.optAuslesung.TabIndex = 0
        Me.optAuslesung.TabStop = True
        Me.optAuslesung.Text = "Auslesung"
        '
        'optStammdaten
        '
        Me.optStammdaten.AutoSize = True
        Me.optStammdaten.Location = New System.Drawing.Point(160, 22)
        Me.optStammdaten.Name = "optStammdaten"
        Me.optStammdaten.Size = New System.Drawing.Size(110, 21)
        Me.optStammdaten.TabIndex = 1
        Me.optStammdaten.Text = "Stammdaten"
        '
        'optTagebuch
        '
        Me.optTagebuch.AutoSize = True
        Me.optTagebuch.Location = New System.Drawing.Point(320, 22)
        Me.optTagebuch.Name = "optTagebuch"
        Me.optTagebuch.Size = New System.Drawing.Size(140, 21)
        Me.optTagebuch.TabIndex = 2
        Me.optTagebuch.Text = "Betriebstagebuch"
        '
        'chkAnonym
        '
        chkAnonym.AutoSize = True
        chkAnonym.Location = New System.Drawing.Point(560, 22)
        chkAnonym.Name = "chkAnonym"
        chkAnonym.Size = New System.Drawing.Size(80, 21)
        chkAnonym.TabIndex = 3
        chkAnonym.Text = "anonym"
        chkAnonym.Visible = False
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.cmdManagerCancel)
        Me.pnlButtons.Controls.Add(Me.cmdManagerDelete)
        Me.pnlButtons.Controls.Add(Me.cmdSelect)
        Me.pnlButtons.Controls.Add(Me.cmdExport)
        Me.pnlButtons.Controls.Add(Me.cmdDateSelect)
        Me.pnlButtons.Controls.Add(Me.cmdFertigung)
        Me.pnlButtons.Controls.Add(Me.lblCount)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.pnlButtons.Location = New System.Drawing.Point(10, 418)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.pnlButtons.Size = New System.Drawing.Size(744, 48)
        Me.pnlButtons.TabIndex = 2
        '
        'cmdManagerCancel
        '
        Me.cmdManagerCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdManagerCancel.Name = "cmdManagerCancel"
        Me.cmdManagerCancel.Size = New System.Drawing.Size(120, 35)
        Me.cmdManagerCancel.TabIndex = 6
        Me.cmdManagerCancel.Tag = "CLR"
        Me.cmdManagerCancel.Text = "&Schließen"
        Me.cmdManagerCancel.UseVisualStyleBackColor = False
        '
        'cmdManagerDelete
        '
        Me.cmdManagerDelete.Enabled = False
        Me.cmdManagerDelete.Name = "cmdManagerDelete"
        Me.cmdManagerDelete.Size = New System.Drawing.Size(120, 35)
        Me.cmdManagerDelete.TabIndex = 5
        Me.cmdManagerDelete.Tag = "CLR"
        Me.cmdManagerDelete.Text = "&Löschen"
        Me.cmdManagerDelete.UseVisualStyleBackColor = False
        '
        'cmdSelect
        '
        Me.cmdSelect.Enabled = False
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.Size = New System.Drawing.Size(120, 35)
        Me.cmdSelect.TabIndex = 4
        Me.cmdSelect.Tag = "CLR"
        Me.cmdSelect.Text = "Aus&wählen"
        Me.cmdSelect.UseVisualStyleBackColor = False
        '
        'cmdExport
        '
        Me.cmdExport.Enabled = False
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(120, 35)
        Me.cmdExport.TabIndex = 3
        Me.cmdExport.Tag = "CLR"
        Me.cmdExport.Text = "&Exportieren"
        Me.cmdExport.UseVisualStyleBackColor = False
        Me.cmdExport.Visible = False
        '
        'cmdDateSelect
        '
        Me.cmdDateSelect.Name = "cmdDateSelect"
        Me.cmdDateSelect.Size = New System.Drawing.Size(120, 35)
        Me.cmdDateSelect.TabIndex = 2
        Me.cmdDateSelect.Tag = "CLR"
        Me.cmdDateSelect.Text = "&Zeitraum"
        Me.cmdDateSelect.UseVisualStyleBackColor = False
        Me.cmdDateSelect.Visible = False
        '
        'cmdFertigung
        '
        Me.cmdFertigung.Enabled = False
        Me.cmdFertigung.Name = "cmdFertigung"
        Me.cmdFertigung.Size = New System.Drawing.Size(120, 35)
        Me.cmdFertigung.TabIndex = 1
        Me.cmdFertigung.Tag = "CLR"
        Me.cmdFertigung.Text = "&Fertigung"
        Me.cmdFertigung.UseVisualStyleBackColor = False
        Me.cmdFertigung.Visible = False
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(16, 17)
        Me.lblCount.TabIndex = 0
        Me.lblCount.Text = "0"
        '
        'frmManager
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdManagerCancel
        Me.ClientSize = New System.Drawing.Size(764, 476)
        Me.Controls.Add(Me.lsvDevice)
        Me.Controls.Add(Me.fraDocType)
        Me.Controls.Add(Me.pnlButtons)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimizeBox = False
        Me.Name = "frmManager"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.Text = "Manager"
        Me.fraDocType.ResumeLayout(False)
        Me.fraDocType.PerformLayout()
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlButtons.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
