<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommLog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommLog))
        Me.pnlLog = New System.Windows.Forms.Panel()
        Me.lbTraceLog = New System.Windows.Forms.ListBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.btnFilterComm = New System.Windows.Forms.Button()
        Me.iList = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.btnFilterInfo = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.btnFilterRxTx = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.btnFilterClear = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnFreeze = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lCommunication = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.btnMinMax = New System.Windows.Forms.Button()
        Me.pnlCloseBtn = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlLog.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.pnlCloseBtn.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlLog
        '
        Me.pnlLog.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlLog.Controls.Add(Me.lbTraceLog)
        Me.pnlLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLog.Location = New System.Drawing.Point(200, 0)
        Me.pnlLog.Name = "pnlLog"
        Me.pnlLog.Size = New System.Drawing.Size(320, 400)
        Me.pnlLog.TabIndex = 12
        '
        'lbTraceLog
        '
        Me.lbTraceLog.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbTraceLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbTraceLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.lbTraceLog.FormattingEnabled = True
        Me.lbTraceLog.ItemHeight = 16
        Me.lbTraceLog.Location = New System.Drawing.Point(0, 0)
        Me.lbTraceLog.Name = "lbTraceLog"
        Me.lbTraceLog.Size = New System.Drawing.Size(316, 396)
        Me.lbTraceLog.TabIndex = 7
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel6)
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(200, 400)
        Me.Panel2.TabIndex = 8
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Panel10)
        Me.Panel6.Controls.Add(Me.Panel9)
        Me.Panel6.Controls.Add(Me.Panel8)
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 159)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Padding = New System.Windows.Forms.Padding(15, 5, 5, 5)
        Me.Panel6.Size = New System.Drawing.Size(200, 40)
        Me.Panel6.TabIndex = 5
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.btnFilterComm)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel10.Location = New System.Drawing.Point(135, 5)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Panel10.Size = New System.Drawing.Size(40, 30)
        Me.Panel10.TabIndex = 3
        '
        'btnFilterComm
        '
        Me.btnFilterComm.BackColor = System.Drawing.Color.Transparent
        Me.btnFilterComm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnFilterComm.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnFilterComm.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnFilterComm.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.btnFilterComm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFilterComm.ImageIndex = 5
        Me.btnFilterComm.ImageList = Me.iList
        Me.btnFilterComm.Location = New System.Drawing.Point(5, 0)
        Me.btnFilterComm.Name = "btnFilterComm"
        Me.btnFilterComm.Size = New System.Drawing.Size(30, 30)
        Me.btnFilterComm.TabIndex = 1
        Me.btnFilterComm.UseVisualStyleBackColor = False
        '
        'iList
        '
        Me.iList.ImageStream = CType(resources.GetObject("iList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iList.TransparentColor = System.Drawing.Color.Transparent
        Me.iList.Images.SetKeyName(0, "Minimize.png")
        Me.iList.Images.SetKeyName(1, "Maximize.png")
        Me.iList.Images.SetKeyName(2, "Filter_Cancel.png")
        Me.iList.Images.SetKeyName(3, "Filter_RxTx.png")
        Me.iList.Images.SetKeyName(4, "Filter_Info.png")
        Me.iList.Images.SetKeyName(5, "Filter_Communication.png")
        Me.iList.Images.SetKeyName(6, "_CloseWin.png")
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.btnFilterInfo)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel9.Location = New System.Drawing.Point(95, 5)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Panel9.Size = New System.Drawing.Size(40, 30)
        Me.Panel9.TabIndex = 2
        '
        'btnFilterInfo
        '
        Me.btnFilterInfo.BackColor = System.Drawing.Color.Transparent
        Me.btnFilterInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnFilterInfo.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnFilterInfo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnFilterInfo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.btnFilterInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFilterInfo.ImageIndex = 4
        Me.btnFilterInfo.ImageList = Me.iList
        Me.btnFilterInfo.Location = New System.Drawing.Point(5, 0)
        Me.btnFilterInfo.Name = "btnFilterInfo"
        Me.btnFilterInfo.Size = New System.Drawing.Size(30, 30)
        Me.btnFilterInfo.TabIndex = 1
        Me.btnFilterInfo.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.btnFilterRxTx)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel8.Location = New System.Drawing.Point(55, 5)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Panel8.Size = New System.Drawing.Size(40, 30)
        Me.Panel8.TabIndex = 1
        '
        'btnFilterRxTx
        '
        Me.btnFilterRxTx.BackColor = System.Drawing.Color.Transparent
        Me.btnFilterRxTx.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnFilterRxTx.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnFilterRxTx.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnFilterRxTx.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.btnFilterRxTx.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFilterRxTx.ImageIndex = 3
        Me.btnFilterRxTx.ImageList = Me.iList
        Me.btnFilterRxTx.Location = New System.Drawing.Point(5, 0)
        Me.btnFilterRxTx.Name = "btnFilterRxTx"
        Me.btnFilterRxTx.Size = New System.Drawing.Size(30, 30)
        Me.btnFilterRxTx.TabIndex = 1
        Me.btnFilterRxTx.UseVisualStyleBackColor = False
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.btnFilterClear)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel7.Location = New System.Drawing.Point(15, 5)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Panel7.Size = New System.Drawing.Size(40, 30)
        Me.Panel7.TabIndex = 0
        '
        'btnFilterClear
        '
        Me.btnFilterClear.BackColor = System.Drawing.Color.Transparent
        Me.btnFilterClear.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnFilterClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFilterClear.ImageIndex = 2
        Me.btnFilterClear.ImageList = Me.iList
        Me.btnFilterClear.Location = New System.Drawing.Point(5, 0)
        Me.btnFilterClear.Name = "btnFilterClear"
        Me.btnFilterClear.Size = New System.Drawing.Size(30, 30)
        Me.btnFilterClear.TabIndex = 1
        Me.btnFilterClear.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.AutoSize = True
        Me.Panel5.Controls.Add(Me.btnDel)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 116)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        Me.Panel5.Size = New System.Drawing.Size(200, 43)
        Me.Panel5.TabIndex = 4
        '
        'btnDel
        '
        Me.btnDel.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnDel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.btnDel.Location = New System.Drawing.Point(0, 5)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(195, 33)
        Me.btnDel.TabIndex = 1
        Me.btnDel.Text = "Löschen"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.AutoSize = True
        Me.Panel4.Controls.Add(Me.btnFreeze)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 73)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        Me.Panel4.Size = New System.Drawing.Size(200, 43)
        Me.Panel4.TabIndex = 3
        '
        'btnFreeze
        '
        Me.btnFreeze.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnFreeze.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.btnFreeze.Location = New System.Drawing.Point(0, 5)
        Me.btnFreeze.Name = "btnFreeze"
        Me.btnFreeze.Size = New System.Drawing.Size(195, 33)
        Me.btnFreeze.TabIndex = 1
        Me.btnFreeze.Text = "Einfrieren"
        Me.btnFreeze.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 30)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        Me.Panel1.Size = New System.Drawing.Size(200, 43)
        Me.Panel1.TabIndex = 2
        '
        'btnSave
        '
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.btnSave.Location = New System.Drawing.Point(0, 5)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(195, 33)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "Speichern"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lCommunication)
        Me.Panel3.Controls.Add(Me.Panel12)
        Me.Panel3.Controls.Add(Me.pnlCloseBtn)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(200, 30)
        Me.Panel3.TabIndex = 0
        '
        'lCommunication
        '
        Me.lCommunication.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lCommunication.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lCommunication.Location = New System.Drawing.Point(70, 0)
        Me.lCommunication.Name = "lCommunication"
        Me.lCommunication.Size = New System.Drawing.Size(130, 30)
        Me.lCommunication.TabIndex = 1
        Me.lCommunication.Text = "Kommunikation"
        Me.lCommunication.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.btnMinMax)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel12.Location = New System.Drawing.Point(35, 0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.Panel12.Size = New System.Drawing.Size(35, 30)
        Me.Panel12.TabIndex = 5
        '
        'btnMinMax
        '
        Me.btnMinMax.BackColor = System.Drawing.Color.Transparent
        Me.btnMinMax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMinMax.FlatAppearance.BorderSize = 0
        Me.btnMinMax.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnMinMax.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnMinMax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMinMax.ImageIndex = 0
        Me.btnMinMax.ImageList = Me.iList
        Me.btnMinMax.Location = New System.Drawing.Point(0, 0)
        Me.btnMinMax.Name = "btnMinMax"
        Me.btnMinMax.Padding = New System.Windows.Forms.Padding(2)
        Me.btnMinMax.Size = New System.Drawing.Size(30, 30)
        Me.btnMinMax.TabIndex = 0
        Me.btnMinMax.UseVisualStyleBackColor = False
        '
        'pnlCloseBtn
        '
        Me.pnlCloseBtn.Controls.Add(Me.btnClose)
        Me.pnlCloseBtn.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlCloseBtn.Location = New System.Drawing.Point(0, 0)
        Me.pnlCloseBtn.Name = "pnlCloseBtn"
        Me.pnlCloseBtn.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.pnlCloseBtn.Size = New System.Drawing.Size(35, 30)
        Me.pnlCloseBtn.TabIndex = 4
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ImageIndex = 6
        Me.btnClose.ImageList = Me.iList
        Me.btnClose.Location = New System.Drawing.Point(0, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Padding = New System.Windows.Forms.Padding(2)
        Me.btnClose.Size = New System.Drawing.Size(30, 30)
        Me.btnClose.TabIndex = 2
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'frmCommLog
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(520, 400)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlLog)
        Me.Controls.Add(Me.Panel2)
        Me.Location = New System.Drawing.Point(107, 175)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCommLog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.pnlLog.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.pnlCloseBtn.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbTraceLog As System.Windows.Forms.ListBox
    Friend WithEvents pnlLog As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lCommunication As System.Windows.Forms.Label
    Friend WithEvents btnMinMax As System.Windows.Forms.Button
    Friend WithEvents iList As System.Windows.Forms.ImageList
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents btnFilterComm As System.Windows.Forms.Button
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents btnFilterInfo As System.Windows.Forms.Button
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents btnFilterRxTx As System.Windows.Forms.Button
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents btnFilterClear As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnFreeze As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Panel12 As Windows.Forms.Panel
    Friend WithEvents pnlCloseBtn As Windows.Forms.Panel
End Class
