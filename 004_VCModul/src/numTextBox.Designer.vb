<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class numTextBox
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.origTextBox = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'origTextBox
        '
        Me.origTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.origTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.origTextBox.Location = New System.Drawing.Point(0, 0)
        Me.origTextBox.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.origTextBox.Name = "origTextBox"
        Me.origTextBox.Size = New System.Drawing.Size(153, 22)
        Me.origTextBox.TabIndex = 0
        Me.origTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numTextBox
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.origTextBox)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "numTextBox"
        Me.Size = New System.Drawing.Size(153, 22)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents origTextBox As TextBox
End Class
