<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UsrCtrl_StammTree
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.FTree = New System.Windows.Forms.TreeView()
        Me.SuspendLayout()
        '
        'FTree
        '
        Me.FTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FTree.HideSelection = False
        Me.FTree.Location = New System.Drawing.Point(0, 0)
        Me.FTree.Name = "FTree"
        Me.FTree.Size = New System.Drawing.Size(413, 365)
        Me.FTree.TabIndex = 0
        '
        'UsrCtrl_StammTree
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.FTree)
        Me.Name = "UsrCtrl_StammTree"
        Me.Size = New System.Drawing.Size(413, 365)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FTree As System.Windows.Forms.TreeView

End Class
