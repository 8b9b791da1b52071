<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectionDlg
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'Wird vom Windows Form-Designer benötigt.
        InitializeComponent()

        InitControls()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.pnlBottom = New System.Windows.Forms.TableLayoutPanel()
        Me.lSelect = New System.Windows.Forms.Label()
        Me.pnlClient = New System.Windows.Forms.TableLayoutPanel()
        Me.cbItems = New System.Windows.Forms.ComboBox()
        Me.pnlBottom.SuspendLayout()
        Me.pnlClient.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCancel.Location = New System.Drawing.Point(180, 8)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 24)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Abbrechen"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOk.Location = New System.Drawing.Point(24, 8)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(100, 24)
        Me.btnOk.TabIndex = 0
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.Transparent
        Me.pnlBottom.ColumnCount = 3
        Me.pnlBottom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.pnlBottom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.pnlBottom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.pnlBottom.Controls.Add(Me.btnCancel, 2, 0)
        Me.pnlBottom.Controls.Add(Me.btnOk, 0, 0)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 81)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlBottom.RowCount = 1
        Me.pnlBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.pnlBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.pnlBottom.Size = New System.Drawing.Size(304, 40)
        Me.pnlBottom.TabIndex = 1
        '
        'lSelect
        '
        Me.lSelect.Dock = System.Windows.Forms.DockStyle.Top
        Me.lSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lSelect.Location = New System.Drawing.Point(8, 9)
        Me.lSelect.Name = "lSelect"
        Me.lSelect.Size = New System.Drawing.Size(288, 20)
        Me.lSelect.TabIndex = 2
        Me.lSelect.Text = "Auswahl:"
        Me.lSelect.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlClient
        '
        Me.pnlClient.BackColor = System.Drawing.Color.Transparent
        Me.pnlClient.ColumnCount = 1
        Me.pnlClient.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.pnlClient.Controls.Add(Me.cbItems, 0, 2)
        Me.pnlClient.Controls.Add(Me.lSelect, 0, 1)
        Me.pnlClient.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlClient.Location = New System.Drawing.Point(0, 0)
        Me.pnlClient.Name = "pnlClient"
        Me.pnlClient.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlClient.RowCount = 4
        Me.pnlClient.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.pnlClient.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.pnlClient.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlClient.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.pnlClient.Size = New System.Drawing.Size(304, 81)
        Me.pnlClient.TabIndex = 3
        '
        'cbItems
        '
        Me.cbItems.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbItems.FormattingEnabled = True
        Me.cbItems.Location = New System.Drawing.Point(8, 37)
        Me.cbItems.Name = "cbItems"
        Me.cbItems.Size = New System.Drawing.Size(288, 21)
        Me.cbItems.TabIndex = 3
        '
        'frmSelectionDlg
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(304, 121)
        Me.Controls.Add(Me.pnlClient)
        Me.Controls.Add(Me.pnlBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmSelectionDlg"
        Me.Text = "frmSelectionDlg"
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlClient.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnOk As Button
    Friend WithEvents pnlBottom As TableLayoutPanel
    Friend WithEvents lSelect As Label
    Friend WithEvents pnlClient As TableLayoutPanel
    Friend WithEvents cbItems As ComboBox
End Class
