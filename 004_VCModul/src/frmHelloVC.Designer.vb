<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmHelloVC
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents RepeatTimer As System.Windows.Forms.Timer
    Public WithEvents ComTimer As System.Windows.Forms.Timer
    Public WithEvents _cmdHelloVC_1 As System.Windows.Forms.Button
    Public WithEvents txtHelloVCDisplay As System.Windows.Forms.TextBox
    Public WithEvents _cmdHelloVC_8 As System.Windows.Forms.Button
    Public WithEvents _cmdHelloVC_2 As System.Windows.Forms.Button
    Public WithEvents _cmdHelloVC_4 As System.Windows.Forms.Button
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHelloVC))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.RepeatTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ComTimer = New System.Windows.Forms.Timer(Me.components)
        Me._cmdHelloVC_1 = New System.Windows.Forms.Button()
        Me.txtHelloVCDisplay = New System.Windows.Forms.TextBox()
        Me._cmdHelloVC_8 = New System.Windows.Forms.Button()
        Me._cmdHelloVC_2 = New System.Windows.Forms.Button()
        Me._cmdHelloVC_4 = New System.Windows.Forms.Button()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RepeatTimer
        '
        Me.RepeatTimer.Interval = 3000
        '
        'ComTimer
        '
        Me.ComTimer.Interval = 3000
        '
        '_cmdHelloVC_1
        '
        Me._cmdHelloVC_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._cmdHelloVC_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdHelloVC_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdHelloVC_1.Image = CType(resources.GetObject("_cmdHelloVC_1.Image"), System.Drawing.Image)
        Me._cmdHelloVC_1.Location = New System.Drawing.Point(200, 328)
        Me._cmdHelloVC_1.Name = "_cmdHelloVC_1"
        Me._cmdHelloVC_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdHelloVC_1.Size = New System.Drawing.Size(73, 65)
        Me._cmdHelloVC_1.TabIndex = 4
        Me._cmdHelloVC_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._cmdHelloVC_1.UseVisualStyleBackColor = False
        '
        'txtHelloVCDisplay
        '
        Me.txtHelloVCDisplay.AcceptsReturn = True
        Me.txtHelloVCDisplay.BackColor = System.Drawing.Color.White
        Me.txtHelloVCDisplay.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtHelloVCDisplay.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHelloVCDisplay.Font = New System.Drawing.Font("Lucida Console", 16.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHelloVCDisplay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHelloVCDisplay.Location = New System.Drawing.Point(200, 240)
        Me.txtHelloVCDisplay.MaxLength = 0
        Me.txtHelloVCDisplay.Multiline = True
        Me.txtHelloVCDisplay.Name = "txtHelloVCDisplay"
        Me.txtHelloVCDisplay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHelloVCDisplay.Size = New System.Drawing.Size(289, 54)
        Me.txtHelloVCDisplay.TabIndex = 3
        Me.txtHelloVCDisplay.Text = "12345678901234567890" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ABCDEFGHIJKLMNOPQRST" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        '_cmdHelloVC_8
        '
        Me._cmdHelloVC_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._cmdHelloVC_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdHelloVC_8.Font = New System.Drawing.Font("Courier New", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdHelloVC_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdHelloVC_8.Image = CType(resources.GetObject("_cmdHelloVC_8.Image"), System.Drawing.Image)
        Me._cmdHelloVC_8.Location = New System.Drawing.Point(416, 328)
        Me._cmdHelloVC_8.Name = "_cmdHelloVC_8"
        Me._cmdHelloVC_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdHelloVC_8.Size = New System.Drawing.Size(73, 65)
        Me._cmdHelloVC_8.TabIndex = 2
        Me._cmdHelloVC_8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._cmdHelloVC_8.UseVisualStyleBackColor = False
        '
        '_cmdHelloVC_2
        '
        Me._cmdHelloVC_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._cmdHelloVC_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdHelloVC_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdHelloVC_2.Image = CType(resources.GetObject("_cmdHelloVC_2.Image"), System.Drawing.Image)
        Me._cmdHelloVC_2.Location = New System.Drawing.Point(344, 328)
        Me._cmdHelloVC_2.Name = "_cmdHelloVC_2"
        Me._cmdHelloVC_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdHelloVC_2.Size = New System.Drawing.Size(73, 65)
        Me._cmdHelloVC_2.TabIndex = 1
        Me._cmdHelloVC_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._cmdHelloVC_2.UseVisualStyleBackColor = False
        '
        '_cmdHelloVC_4
        '
        Me._cmdHelloVC_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._cmdHelloVC_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdHelloVC_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdHelloVC_4.Image = CType(resources.GetObject("_cmdHelloVC_4.Image"), System.Drawing.Image)
        Me._cmdHelloVC_4.Location = New System.Drawing.Point(272, 328)
        Me._cmdHelloVC_4.Name = "_cmdHelloVC_4"
        Me._cmdHelloVC_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdHelloVC_4.Size = New System.Drawing.Size(73, 65)
        Me._cmdHelloVC_4.TabIndex = 0
        Me._cmdHelloVC_4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._cmdHelloVC_4.UseVisualStyleBackColor = False
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.Color.White
        Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.Font = New System.Drawing.Font("Lucida Console", 16.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(191, 231)
        Me.Text1.MaxLength = 0
        Me.Text1.Multiline = True
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(298, 70)
        Me.Text1.TabIndex = 5
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(0, 0)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(681, 441)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image1.TabIndex = 6
        Me.Image1.TabStop = False
        '
        'frmHelloVC
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(681, 440)
        Me.Controls.Add(Me._cmdHelloVC_1)
        Me.Controls.Add(Me.txtHelloVCDisplay)
        Me.Controls.Add(Me._cmdHelloVC_8)
        Me.Controls.Add(Me._cmdHelloVC_2)
        Me.Controls.Add(Me._cmdHelloVC_4)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Image1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(17, 175)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHelloVC"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Hallo VC..."
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
