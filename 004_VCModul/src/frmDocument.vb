Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic
Imports System.Xml.XPath


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' The designer controls are created first, so they already exist when InitControls runs.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        InitControls()
        ' The form becomes an MDI child of MymdiVC, and the parent window is shown so that the
        ' child has a visible container.
        MdiParent = MymdiVC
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
    ''' <summary>
    ''' This browser control shows the protocol, and both printing paths in cmdPrint_Click go
    ''' through it.
    ''' </summary>
    Public WithEvents htmldocument As System.Windows.Forms.WebBrowser
    Public DialogSave As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' cmdSave starts hidden, as set in InitializeComponent, so saving is only offered once the
    ''' button is made visible.
    ''' </summary>
    Public WithEvents cmdSave As System.Windows.Forms.Button
    ''' <summary>
    ''' cmdCancel is also the form's CancelButton, so pressing Escape closes the window through the
    ''' same path as a click.
    ''' </summary>
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdPrint As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.htmldocument = New System.Windows.Forms.WebBrowser()
        Me.DialogSave = New System.Windows.Forms.SaveFileDialog()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.pnlBtn = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlBtn.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'htmldocument
        '
        Me.htmldocument.Dock = System.Windows.Forms.DockStyle.Fill
        Me.htmldocument.Location = New System.Drawing.Point(0, 0)
        Me.htmldocument.Name = "htmldocument"
        Me.htmldocument.Size = New System.Drawing.Size(984, 660)
        Me.htmldocument.TabIndex = 3
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(0, 0)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(200, 35)
        Me.cmdSave.TabIndex = 2
        Me.cmdSave.Text = "&Speichern"
        Me.cmdSave.UseVisualStyleBackColor = False
        Me.cmdSave.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(788, 10)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(200, 35)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "&Abbrechen"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Location = New System.Drawing.Point(0, 0)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(200, 35)
        Me.cmdPrint.TabIndex = 0
        Me.cmdPrint.Text = "&Drucken"
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'pnlBtn
        '
        Me.pnlBtn.Controls.Add(Me.Panel3)
        Me.pnlBtn.Controls.Add(Me.Panel2)
        Me.pnlBtn.Controls.Add(Me.cmdCancel)
        Me.pnlBtn.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBtn.Location = New System.Drawing.Point(10, 674)
        Me.pnlBtn.Name = "pnlBtn"
        Me.pnlBtn.Padding = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.pnlBtn.Size = New System.Drawing.Size(988, 45)
        Me.pnlBtn.TabIndex = 4
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.cmdSave)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(368, 10)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.Panel3.Size = New System.Drawing.Size(210, 35)
        Me.Panel3.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cmdPrint)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(578, 10)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.Panel2.Size = New System.Drawing.Size(210, 35)
        Me.Panel2.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.htmldocument)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(10, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(988, 664)
        Me.Panel1.TabIndex = 5
        '
        'frmDocument
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlBtn)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "frmDocument"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Protokoll"
        Me.pnlBtn.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBtn As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel2 As Panel
#End Region

    ''' <summary>
    ''' FactoryNumber, MeasureDate, MeasurePlace and DocumentChar make up the default file name in
    ''' cmdSave_Click, and key names the protocol file that gets copied.
    ''' </summary>
    Public FactoryNumber As String
    Public MeasureDate As String
    Public DocumentType As String
    Public DocumentChar As String
    Public CustomerCode As String
    Public MeasurePlace As String
    Public key As String
    Public Eichzertifikat As Boolean
    Private ReadOnly InputTypes() As String = {"Reed IG", "Namur IG", "Encoder", "Ho.n", "Ho.n + rho.n", "SCR-Encoder"}


    ''' <summary>
    ''' Closing raises FormClosed, which lowers the manager's document count.
    ''' </summary>
    Private Sub cmdCancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdPrint_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdPrint.Click
        Dim RegUser As RegistryKey
        Dim RegPath As String
        Dim RegHeader, RegFooter As String
        Dim Header, Footer As Object

        ' Internet Explorer's page-setup header and footer are blanked here before printing and
        ' restored afterwards, so the printout has no browser header or footer.
        RegUser = Microsoft.Win32.Registry.CurrentUser
        RegPath = "Software\Microsoft\Internet Explorer\PageSetup"
        RegHeader = "header"
        RegFooter = "footer"

        ' A value that could not be read comes back as Nothing, and every later step skips it.
        Header = RegistryUtils.GetRegValue(RegUser, RegPath, RegHeader)
        Footer = RegistryUtils.GetRegValue(RegUser, RegPath, RegFooter)

        ' Only a non-empty value is blanked. A value that could not be read stays untouched and is
        ' not restored later.
        If Not Header Is Nothing Then
            If Header.ToString <> "" Then
                RegistryUtils.SetRegValue(RegUser, RegPath, RegHeader, "")
            End If
        End If
        If Not Footer Is Nothing Then
            If Footer.ToString <> "" Then
                Call RegistryUtils.SetRegValue(RegUser, RegPath, RegFooter, "")
            End If
        End If
        ' From here, errors are skipped, so the restore below still runs if printing fails.
        On Error Resume Next
        ' The print mode is read from the program's ini file, in section Einstellungen.
        Dim sPrintPreview As String = basMain.GetVCIniFile()
        ' If PrintPrompt is missing, the default "1" shows the print preview instead of printing
        ' directly.
        If basSystem.ReadPrivateProfileString(sPrintPreview, "Einstellungen", "PrintPrompt", "1", True) = "1" Then
            htmldocument.ShowPrintPreviewDialog()
        Else
            htmldocument.Print()
        End If

        ' Writes back the values read before printing.
        If Not Header Is Nothing Then
            ' On Error Resume Next is still active here, so a failing restore is skipped silently.
            ' A value that was already empty is written back unchanged.
            Call RegistryUtils.SetRegValue(RegUser, RegPath, RegHeader, Header)
        End If
        If Not Footer Is Nothing Then
            Call RegistryUtils.SetRegValue(RegUser, RegPath, RegFooter, Footer)
        End If

    End Sub


    Private Sub cmdSave_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdSave.Click

        ' The dialog opens in DataDir. For MeasureDate, any characters after the 16th are dropped
        ' too, and a shorter MeasureDate just gives fewer characters because Mid returns only what
        ' exists.
        DialogSave.InitialDirectory = DataDir
        ' Keeps characters 1 to 13 and 15 to 16 of MeasureDate and drops the 14th.
        DialogSave.FileName = FactoryNumber & "_" & Mid(MeasureDate, 1, 13) & Mid(MeasureDate, 15, 2) & "_" & MeasurePlace & "_" & DocumentChar & ".htm"
        DialogSave.OverwritePrompt = True

        On Error Resume Next
        ' Cancelling the dialog clears the name, so nothing is copied.
        If DialogSave.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            DialogSave.FileName = ""
        End If
        ' A failing dialog clears the name, so no copy is attempted.
        If Err.Number > 0 Then
            DialogSave.FileName = ""
        End If
        ' Normal error handling is restored here, so a FileCopy failure, such as a missing
        ' key.htm, raises an error instead of being skipped.
        On Error GoTo 0
        If DialogSave.FileName <> "" Then
            ' The saved file is a copy of the protocol stored as key.htm in ProtDir.
            FileCopy(ProtDir & "\" & key & ".htm", DialogSave.FileName)
        End If

    End Sub

    Private Sub frmDocument_FormClosed(eventSender As Object, eventArgs As FormClosedEventArgs) Handles Me.FormClosed
        ' Keeps the manager's count of open documents in step when this window closes.
        frmManager.iDocCount = frmManager.iDocCount - 1
    End Sub

    Private Function sKindofImp(ByRef VCIndex As Short) As String
        Dim i As Short

        ' Only entries 1 to 13 are searched. An ID with no match gives an empty string.
        For i = 1 To 13
            ' The first matching entry wins, so if an ID appears more than once, the name at the
            ' lowest index is returned.
            If VCIndex = ChannelSettings.sOutputKindOfImpulsion(i).iParameterID Then
                sKindofImp = ChannelSettings.sOutputKindOfImpulsion(i).sName
                Exit Function
            End If
        Next i
        sKindofImp = ""

    End Function
    Public Function Auslesung(ByRef sUID As String) As String
        Dim Fir As String

        ' After a successful FindRec, the record is read from ADODatenDB.grsData, and the same
        ' recordset is passed to the chosen readout function.
        If ADODatenDB.FindRec("Auslesungen", sUID, Nothing, True) Then

            ' The readout format is chosen from the first three characters of FIRMWARE. Any value
            ' other than "VC2" uses the VC3 readout.
            Fir = Mid(ADODatenDB.grsData.Fields("FIRMWARE").Value, 1, 3)
            ' For a FIRMWARE value that starts with VC21, the first three characters are VC2 and
            ' VC2Auslesung runs. For a value such as VC30, or one shorter than three characters,
            ' VC3Auslesung runs.
            Select Case Fir
                Case "VC2"
                    Auslesung = VC2Auslesung(sUID, ADODatenDB.grsData)
                Case Else
                    Auslesung = VC3Auslesung(sUID, ADODatenDB.grsData)

            End Select

        Else
            ' No readout record for sUID gives an empty string.
            Auslesung = ""
        End If

    End Function

End Class
