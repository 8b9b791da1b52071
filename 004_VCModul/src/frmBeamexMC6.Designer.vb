<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBeamexMC6
    Inherits System.Windows.Forms.Form

    'Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            Static fTerminateCalled As Boolean
            If Not fTerminateCalled Then
                Form_Terminate_Renamed()
                fTerminateCalled = True
            End If
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents TextInASC As System.Windows.Forms.TextBox
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents txtKorrektur As System.Windows.Forms.TextBox
    Public WithEvents txtAbwDiff As System.Windows.Forms.TextBox
    Public WithEvents txtKorrAnswer As System.Windows.Forms.TextBox
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents txtRequest As System.Windows.Forms.TextBox
    Public WithEvents txtAnswer As System.Windows.Forms.TextBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBeamexMC6))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TextInASC = New System.Windows.Forms.TextBox()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.txtKorrektur = New System.Windows.Forms.TextBox()
        Me.txtAbwDiff = New System.Windows.Forms.TextBox()
        Me.txtKorrAnswer = New System.Windows.Forms.TextBox()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.txtRequest = New System.Windows.Forms.TextBox()
        Me.txtAnswer = New System.Windows.Forms.TextBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TextInASC
        '
        Me.TextInASC.AcceptsReturn = True
        Me.TextInASC.BackColor = System.Drawing.SystemColors.Window
        Me.TextInASC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextInASC.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TextInASC, "TextInASC")
        Me.TextInASC.Name = "TextInASC"
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Command3, "Command3")
        Me.Command3.Name = "Command3"
        Me.Command3.UseVisualStyleBackColor = False
        '
        'txtKorrektur
        '
        Me.txtKorrektur.AcceptsReturn = True
        Me.txtKorrektur.BackColor = System.Drawing.SystemColors.Window
        Me.txtKorrektur.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKorrektur.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.txtKorrektur, "txtKorrektur")
        Me.txtKorrektur.Name = "txtKorrektur"
        '
        'txtAbwDiff
        '
        Me.txtAbwDiff.AcceptsReturn = True
        Me.txtAbwDiff.BackColor = System.Drawing.SystemColors.Window
        Me.txtAbwDiff.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAbwDiff.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.txtAbwDiff, "txtAbwDiff")
        Me.txtAbwDiff.Name = "txtAbwDiff"
        '
        'txtKorrAnswer
        '
        Me.txtKorrAnswer.AcceptsReturn = True
        Me.txtKorrAnswer.BackColor = System.Drawing.SystemColors.Window
        Me.txtKorrAnswer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKorrAnswer.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.txtKorrAnswer, "txtKorrAnswer")
        Me.txtKorrAnswer.Name = "txtKorrAnswer"
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Command2, "Command2")
        Me.Command2.Name = "Command2"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Command1, "Command1")
        Me.Command1.Name = "Command1"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'txtRequest
        '
        Me.txtRequest.AcceptsReturn = True
        Me.txtRequest.BackColor = System.Drawing.SystemColors.Window
        Me.txtRequest.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRequest.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.txtRequest, "txtRequest")
        Me.txtRequest.Name = "txtRequest"
        '
        'txtAnswer
        '
        Me.txtAnswer.AcceptsReturn = True
        Me.txtAnswer.BackColor = System.Drawing.SystemColors.Window
        Me.txtAnswer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAnswer.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.txtAnswer, "txtAnswer")
        Me.txtAnswer.Name = "txtAnswer"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.cmdOK, "cmdOK")
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'frmBeamexMC6
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TextInASC)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.txtKorrektur)
        Me.Controls.Add(Me.txtAbwDiff)
        Me.Controls.Add(Me.txtKorrAnswer)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.txtRequest)
        Me.Controls.Add(Me.txtAnswer)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBeamexMC6"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
