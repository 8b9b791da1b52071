<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKunden
#Region "Windows Form Designer generated code "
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
    Public WithEvents lvKunden As System.Windows.Forms.ListView
    Public WithEvents pnlTop As System.Windows.Forms.Panel
    Public WithEvents lblFilter As System.Windows.Forms.Label
    Public WithEvents txtFilter As System.Windows.Forms.TextBox
    Public WithEvents chkMarkAll As System.Windows.Forms.CheckBox
    Public WithEvents lblAnzahl As System.Windows.Forms.Label
    Public WithEvents lblCount As System.Windows.Forms.Label
    Public WithEvents pnlButtons As System.Windows.Forms.FlowLayoutPanel
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdPrint As System.Windows.Forms.Button
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents cmdEdit As System.Windows.Forms.Button
    Public WithEvents cmdNew As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lvKunden = New System.Windows.Forms.ListView()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblFilter = New System.Windows.Forms.Label()
        Me.txtFilter = New System.Windows.Forms.TextBox()
        Me.chkMarkAll = New System.Windows.Forms.CheckBox()
        Me.lblAnzahl = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.pnlButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.pnlTop.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvKunden
        '
        Me.lvKunden.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvKunden.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvKunden.Location = New System.Drawing.Point(10, 46)
        Me.lvKunden.Name = "lvKunden"
        Me.lvKunden.Size = New System.Drawing.Size(764, 360)
        Me.lvKunden.TabIndex = 1
        Me.lvKunden.UseCompatibleStateImageBehavior = False
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lblFilter)
        Me.pnlTop.Controls.Add(Me.txtFilter)
        Me.pnlTop.Controls.Add(Me.chkMarkAll)
        Me.pnlTop.Controls.Add(Me.lblAnzahl)
        Me.pnlTop.Controls.Add(Me.lblCount)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(10, 10)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(764, 36)
        Me.pnlTop.TabIndex = 0
        '
        'lblFilter
        '
        Me.lblFilter.AutoSize = True
        Me.lblFilter.Location = New System.Drawing.Point(0, 8)
        Me.lblFilter.Name = "lblFilter"
        Me.lblFilter.Size = New System.Drawing.Size(44, 18)
        Me.lblFilter.TabIndex = 0
        Me.lblFilter.Text = "Filter:"
        '
        'txtFilter
        '
        Me.txtFilter.Location = New System.Drawing.Point(60, 5)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(200, 24)
        Me.txtFilter.TabIndex = 1
        '
        'chkMarkAll
        '
        Me.chkMarkAll.AutoSize = True
        Me.chkMarkAll.Location = New System.Drawing.Point(290, 7)
        Me.chkMarkAll.Name = "chkMarkAll"
        Me.chkMarkAll.Size = New System.Drawing.Size(130, 22)
        Me.chkMarkAll.TabIndex = 2
        Me.chkMarkAll.Text = "Alle markieren"
        '
        'lblAnzahl
        '
        Me.lblAnzahl.AutoSize = True
        Me.lblAnzahl.Location = New System.Drawing.Point(600, 8)
        Me.lblAnzahl.Name = "lblAnzahl"
        Me.lblAnzahl.Size = New System.Drawing.Size(60, 18)
        Me.lblAnzahl.TabIndex = 3
        Me.lblAnzahl.Text = "Anzahl:"
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.Location = New System.Drawing.Point(680, 8)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(16, 18)
        Me.lblCount.TabIndex = 4
        Me.lblCount.Text = "0"
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.cmdCancel)
        Me.pnlButtons.Controls.Add(Me.cmdOK)
        Me.pnlButtons.Controls.Add(Me.cmdPrint)
        Me.pnlButtons.Controls.Add(Me.cmdDelete)
        Me.pnlButtons.Controls.Add(Me.cmdEdit)
        Me.pnlButtons.Controls.Add(Me.cmdNew)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.pnlButtons.Location = New System.Drawing.Point(10, 406)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.pnlButtons.Size = New System.Drawing.Size(764, 48)
        Me.pnlButtons.TabIndex = 2
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(115, 35)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Tag = "CLR"
        Me.cmdCancel.Text = "&Abbrechen"
        '
        'cmdOK
        '
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(115, 35)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Tag = "CLR"
        Me.cmdOK.Text = "&OK"
        '
        'cmdPrint
        '
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(115, 35)
        Me.cmdPrint.TabIndex = 3
        Me.cmdPrint.Tag = "CLR"
        Me.cmdPrint.Text = "&Drucken"
        '
        'cmdDelete
        '
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(115, 35)
        Me.cmdDelete.TabIndex = 2
        Me.cmdDelete.Tag = "CLR"
        Me.cmdDelete.Text = "&Löschen"
        '
        'cmdEdit
        '
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(115, 35)
        Me.cmdEdit.TabIndex = 1
        Me.cmdEdit.Tag = "CLR"
        Me.cmdEdit.Text = "&Bearbeiten"
        '
        'cmdNew
        '
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(115, 35)
        Me.cmdNew.TabIndex = 0
        Me.cmdNew.Tag = "CLR"
        Me.cmdNew.Text = "&Neu"
        '
        'FrmKunden
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(784, 464)
        Me.Controls.Add(Me.lvKunden)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlButtons)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimizeBox = False
        Me.Name = "FrmKunden"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.ShowInTaskbar = False
        Me.Text = "Kundenliste"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
