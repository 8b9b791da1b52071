Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmExpert
	Inherits System.Windows.Forms.Form
#Region "Windows Form-Designer generierter Code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
        InitControls()
        MdiParent = MymdiVC
		MymdiVC.Show()
	End Sub
	'Das Formular überschreibt den Löschvorgang der Basisklasse und reinigt die Komponentenliste.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Wird vom Windows Form-Designer benötigt.
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents chkZykl As System.Windows.Forms.CheckBox
    Public WithEvents cmdWrite As System.Windows.Forms.Button
    Public WithEvents cmdRead As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents cboReadParam As System.Windows.Forms.ComboBox
    Public WithEvents txtValue As System.Windows.Forms.TextBox
    Public WithEvents txtCommand As System.Windows.Forms.TextBox
    Public WithEvents lblReadParam As System.Windows.Forms.Label
    Public WithEvents lblMeldung As System.Windows.Forms.Label
    Public WithEvents lblWert As System.Windows.Forms.Label
    Public WithEvents lblBlocknummer As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.chkZykl = New System.Windows.Forms.CheckBox()
        Me.cmdWrite = New System.Windows.Forms.Button()
        Me.cmdRead = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.lblFehlermeldung = New System.Windows.Forms.Label()
        Me.lblMeldung = New System.Windows.Forms.Label()
        Me.cboCommand = New System.Windows.Forms.ComboBox()
        Me.cboReadParam = New System.Windows.Forms.ComboBox()
        Me.txtValue = New System.Windows.Forms.TextBox()
        Me.txtCommand = New System.Windows.Forms.TextBox()
        Me.lblReadParam = New System.Windows.Forms.Label()
        Me.lblWert = New System.Windows.Forms.Label()
        Me.lblBlocknummer = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'chkZykl
        '
        Me.chkZykl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkZykl.BackColor = System.Drawing.SystemColors.Control
        Me.chkZykl.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkZykl.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkZykl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkZykl.Location = New System.Drawing.Point(7, 189)
        Me.chkZykl.Name = "chkZykl"
        Me.chkZykl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkZykl.Size = New System.Drawing.Size(117, 25)
        Me.chkZykl.TabIndex = 5
        Me.chkZykl.Text = "Zyklisch"
        Me.chkZykl.UseVisualStyleBackColor = False
        '
        'cmdWrite
        '
        Me.cmdWrite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdWrite.BackColor = System.Drawing.SystemColors.Control
        Me.cmdWrite.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdWrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWrite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWrite.Location = New System.Drawing.Point(130, 184)
        Me.cmdWrite.Name = "cmdWrite"
        Me.cmdWrite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdWrite.Size = New System.Drawing.Size(137, 33)
        Me.cmdWrite.TabIndex = 6
        Me.cmdWrite.Text = "&Schreiben"
        Me.cmdWrite.UseVisualStyleBackColor = False
        '
        'cmdRead
        '
        Me.cmdRead.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRead.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRead.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRead.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRead.Location = New System.Drawing.Point(274, 184)
        Me.cmdRead.Name = "cmdRead"
        Me.cmdRead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRead.Size = New System.Drawing.Size(137, 33)
        Me.cmdRead.TabIndex = 7
        Me.cmdRead.Text = "&Lesen"
        Me.cmdRead.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(418, 184)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(137, 33)
        Me.Command1.TabIndex = 8
        Me.Command1.Text = "&Abbruch"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.lblFehlermeldung)
        Me.Frame1.Controls.Add(Me.lblMeldung)
        Me.Frame1.Controls.Add(Me.cboCommand)
        Me.Frame1.Controls.Add(Me.cboReadParam)
        Me.Frame1.Controls.Add(Me.txtValue)
        Me.Frame1.Controls.Add(Me.txtCommand)
        Me.Frame1.Controls.Add(Me.lblReadParam)
        Me.Frame1.Controls.Add(Me.lblWert)
        Me.Frame1.Controls.Add(Me.lblBlocknummer)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(0, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(555, 171)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Befehl"
        '
        'lblFehlermeldung
        '
        Me.lblFehlermeldung.AutoSize = True
        Me.lblFehlermeldung.Location = New System.Drawing.Point(12, 134)
        Me.lblFehlermeldung.Name = "lblFehlermeldung"
        Me.lblFehlermeldung.Size = New System.Drawing.Size(109, 18)
        Me.lblFehlermeldung.TabIndex = 17
        Me.lblFehlermeldung.Text = "Fehlermeldung:"
        Me.lblFehlermeldung.Visible = False
        '
        'lblMeldung
        '
        Me.lblMeldung.BackColor = System.Drawing.SystemColors.Control
        Me.lblMeldung.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMeldung.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMeldung.Location = New System.Drawing.Point(134, 134)
        Me.lblMeldung.Name = "lblMeldung"
        Me.lblMeldung.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMeldung.Size = New System.Drawing.Size(410, 25)
        Me.lblMeldung.TabIndex = 8
        '
        'cboCommand
        '
        Me.cboCommand.BackColor = System.Drawing.SystemColors.Window
        Me.cboCommand.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCommand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCommand.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCommand.Location = New System.Drawing.Point(12, 29)
        Me.cboCommand.Name = "cboCommand"
        Me.cboCommand.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCommand.Size = New System.Drawing.Size(533, 26)
        Me.cboCommand.Sorted = True
        Me.cboCommand.TabIndex = 1
        '
        'cboReadParam
        '
        Me.cboReadParam.BackColor = System.Drawing.SystemColors.Window
        Me.cboReadParam.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboReadParam.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboReadParam.Items.AddRange(New Object() {"Nur Lesen", "F - Taste", "-> - Taste", "+ - Taste", "K - Taste"})
        Me.cboReadParam.Location = New System.Drawing.Point(416, 68)
        Me.cboReadParam.Name = "cboReadParam"
        Me.cboReadParam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboReadParam.Size = New System.Drawing.Size(129, 26)
        Me.cboReadParam.TabIndex = 3
        Me.cboReadParam.Text = "Combo1"
        Me.cboReadParam.Visible = False
        '
        'txtValue
        '
        Me.txtValue.AcceptsReturn = True
        Me.txtValue.BackColor = System.Drawing.SystemColors.Window
        Me.txtValue.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtValue.Location = New System.Drawing.Point(135, 100)
        Me.txtValue.MaxLength = 0
        Me.txtValue.Name = "txtValue"
        Me.txtValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue.Size = New System.Drawing.Size(409, 24)
        Me.txtValue.TabIndex = 4
        '
        'txtCommand
        '
        Me.txtCommand.AcceptsReturn = True
        Me.txtCommand.BackColor = System.Drawing.SystemColors.Window
        Me.txtCommand.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCommand.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCommand.Location = New System.Drawing.Point(135, 68)
        Me.txtCommand.MaxLength = 0
        Me.txtCommand.Name = "txtCommand"
        Me.txtCommand.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCommand.Size = New System.Drawing.Size(122, 24)
        Me.txtCommand.TabIndex = 2
        '
        'lblReadParam
        '
        Me.lblReadParam.BackColor = System.Drawing.SystemColors.Control
        Me.lblReadParam.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReadParam.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblReadParam.Location = New System.Drawing.Point(282, 71)
        Me.lblReadParam.Name = "lblReadParam"
        Me.lblReadParam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblReadParam.Size = New System.Drawing.Size(153, 33)
        Me.lblReadParam.TabIndex = 11
        Me.lblReadParam.Text = "Lese-Parameter:"
        Me.lblReadParam.Visible = False
        '
        'lblWert
        '
        Me.lblWert.BackColor = System.Drawing.SystemColors.Control
        Me.lblWert.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWert.Location = New System.Drawing.Point(12, 103)
        Me.lblWert.Name = "lblWert"
        Me.lblWert.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWert.Size = New System.Drawing.Size(90, 25)
        Me.lblWert.TabIndex = 5
        Me.lblWert.Text = "Wert:"
        '
        'lblBlocknummer
        '
        Me.lblBlocknummer.BackColor = System.Drawing.SystemColors.Control
        Me.lblBlocknummer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBlocknummer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBlocknummer.Location = New System.Drawing.Point(13, 71)
        Me.lblBlocknummer.Name = "lblBlocknummer"
        Me.lblBlocknummer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBlocknummer.Size = New System.Drawing.Size(116, 33)
        Me.lblBlocknummer.TabIndex = 4
        Me.lblBlocknummer.Text = "Block-Nummer:"
        '
        'frmExpert
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(567, 229)
        Me.Controls.Add(Me.chkZykl)
        Me.Controls.Add(Me.cmdWrite)
        Me.Controls.Add(Me.cmdRead)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExpert"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Experten-Modus"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cboCommand As System.Windows.Forms.ComboBox
    Friend WithEvents lblFehlermeldung As System.Windows.Forms.Label
#End Region
End Class
