' A trace-log window that collects messages and shows them newest first in a list box, with
' repeats removed and an optional filter by kind. WriteTraceLog stores each message under a lock
' on the raw list and calls ShowLogData. ShowLogData moves to the UI thread, rebuilds the
' distinct, non-blank view and passes it to FilterList. Freeze stops these refreshes while
' messages keep arriving. Save writes the full raw list rather than the filtered view.
Imports System.IO

Friend Class frmCommLog
    Private _sDataDir As String = ""
    ''' <summary>
    ''' Raw messages in arrival order, duplicates included; it is also the lock object used when
    ''' adding, rebuilding and saving.
    ''' </summary>
    Private _pAllLines As List(Of String)
    ''' <summary>
    ''' The view that FilterList works from: non-blank lines with repeats removed, each kept at its
    ''' first position.
    ''' </summary>
    Private _pLines As List(Of String)
    Private _bIsFreeze As Boolean = False
    Private _bDoHide As Boolean = True
    Private _bShowSteuerzeichen As Boolean = True
    ''' <summary>
    ''' Height to restore when the window is expanded again; it is captured just before collapsing
    ''' to 70.
    ''' </summary>
    Private _iHeight As Integer = 380
    Private _typeFilter As FilterType = FilterType.None

    Public Enum FilterType
        None
        RxTx
        Info
        Connection
    End Enum

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
        InitControls()
    End Sub

    Private Sub frmCommLog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        pnlCloseBtn.Visible = False 'wird über einen versteckten Button realisiert
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
        Me.ControlBox = False
        Me.Text = ""

        _pAllLines = New List(Of String)
        _pLines = New List(Of String)
        ' Running this on the empty lists disables Save and Delete until the first message
        ' arrives.
        Me.ShowLogData()
        Me.UpdateLanguage()
    End Sub

    Public Sub CanHide(ByVal bHide As Boolean)
        _bDoHide = bHide
    End Sub

    ''' <summary>
    ''' Only a right-button release acts here, hiding or closing as CanHide decided; a normal click
    ''' is handled by btnMinMax_Click.
    ''' </summary>
    Private Sub CloseWindow(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMinMax.MouseUp
        If e.Button = MouseButtons.Right Then
            If _bDoHide Then
                Me.Hide()
            Else
                Me.Close()
            End If
        End If
    End Sub
    Private Sub CloseCommLog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Friend Sub ShowThis(ByVal frmParent As Form, ByVal sDataDir As String)
        _sDataDir = sDataDir
        ' With a parent given, that form becomes an MDI container and this window docks along its
        ' bottom edge.
        If frmParent IsNot Nothing Then
            frmParent.IsMdiContainer = True
            Me.MdiParent = frmParent
            Me.Dock = DockStyle.Bottom
            Me.Padding = New Windows.Forms.Padding(10)
        End If
        Me.Show()
    End Sub

    Friend Sub WriteTraceLog(ByVal sMsg As String)
        If sMsg = "" Then Exit Sub
        ' Trims before adding, so the list holds at most 10001 lines; with 10001 stored, one is
        ' dropped and the new one makes 10001 again.
        ' Lines come from the ports' reader threads too, so the list is changed and read under a lock.
        SyncLock _pAllLines
            While _pAllLines.Count > 10000
                _pAllLines.RemoveAt(0)
            End While
            _pAllLines.Add(sMsg)
        End SyncLock
        Me.ShowLogData()
    End Sub

    Private Sub ShowLogData()
        If _bIsFreeze Then Exit Sub
        ' Invoke is synchronous, so a reader thread calling WriteTraceLog waits until the list box
        ' has been refreshed.
        Me.Invoke(Sub()
                      SyncLock _pAllLines
                          ' Distinct keeps the first occurrence; for example, lines A, B, A become
                          ' A, B, so a repeated message does not show again at the top.
                          Me._pLines = Me._pAllLines.Where(Function(s) Not String.IsNullOrWhiteSpace(s)).Distinct.ToList()
                      End SyncLock
                      Me.btnSave.Enabled = _pLines.Count > 0
                      Me.btnDel.Enabled = _pLines.Count > 0
                      Me.FilterList()
                  End Sub)
    End Sub

    Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
    End Sub
    Sub UpdateLanguage()
        Dim lu As New LanguageUtils(False)
        Me.lCommunication.Text = lu.GetItem("Communication", "Kommunikation", "")

        If _bIsFreeze Then 'wenn friert ein, dann heisst der button "Aktualisieren"
            Me.btnFreeze.Text = lu.GetItem("Update", "Aktualisieren", "")
        Else
            Me.btnFreeze.Text = lu.GetItem("Freeze", "Einfrieren", "")
        End If
        Me.btnSave.Text = lu.GetItem(1966, "Speichern", "")
        Me.btnDel.Text = lu.GetItem(3915, "Löschen", "")
    End Sub

    Private Sub btnMinMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMinMax.Click
        ' With ImageIndex 0, a click stores the current height, switches to 1, shrinks to 70 and
        ' hides the log panel; the next click restores the stored height and the panel.
        Dim bIsLarge = (btnMinMax.ImageIndex = 1)
        If Not bIsLarge Then _iHeight = Me.Height
        btnMinMax.ImageIndex = If(bIsLarge, 0, 1) 'Large = 0
        Me.Height = If(bIsLarge, _iHeight, 70)
        pnlLog.Visible = bIsLarge
        Me.Refresh()
    End Sub
    Private Sub SaveLogFile(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Falls back to My Documents when no data directory was given or it no longer exists.
        Dim sPath = If(_sDataDir <> "" AndAlso System.IO.Directory.Exists(_sDataDir), _sDataDir, My.Computer.FileSystem.SpecialDirectories.MyDocuments)
        Dim Savefilename As String = String.Format("LOG_{0}.TXT", Format(Now, "yyyyMMddHHmmss"))
        Dim dlg As New SaveFileDialog
        dlg.Filter = "TXT|*.txt"
        dlg.Title = "Save Logfile"
        dlg.InitialDirectory = sPath
        dlg.FileName = Path.Combine(sPath, Savefilename)
        If dlg.ShowDialog() = DialogResult.OK Then
            Dim sFile = dlg.FileName
            ' The chosen folder becomes the starting folder for the next save.
            _sDataDir = Path.GetDirectoryName(sFile)
            SyncLock _pAllLines
                ' Neither freeze nor the active filter affects what is written.
                File.WriteAllLines(sFile, _pAllLines, System.Text.Encoding.UTF8)
            End SyncLock
            If File.Exists(sFile) Then
                MyHelper.StartShell(sFile)
            End If
        End If
    End Sub

    Private Sub FreezeLogging(sender As Object, e As EventArgs) Handles btnFreeze.Click
        ' Unfreezing rebuilds the view at once from every line collected while frozen.
        _bIsFreeze = Not _bIsFreeze

        Me.UpdateLanguage()
        ShowLogData()
    End Sub

    Private Sub DeleteLogFile(sender As Object, e As EventArgs) Handles btnDel.Click
        ' A bound list box cannot have its items cleared, so the binding is removed first.
        lbTraceLog.DataSource = Nothing
        lbTraceLog.Items.Clear()
        _pAllLines = New List(Of String)
        _pLines = New List(Of String)
    End Sub

    Private Sub FilterList()

        Dim pFiltered = _pLines
        If pFiltered IsNot Nothing AndAlso pFiltered.Count > 0 Then
            Select Case _typeFilter
                ' These matches are case-sensitive substrings, while the Connection filter
                ' upper-cases each line first, so it ignores case.
                Case FilterType.RxTx : pFiltered = pFiltered.Where(Function(s) s.Contains("TX") OrElse s.Contains("RX")).ToList
                Case FilterType.Info : pFiltered = pFiltered.Where(Function(s) s.Contains("INFO") OrElse s.Contains("WARNING") OrElse s.Contains("ERROR")).ToList
                Case FilterType.Connection : pFiltered = pFiltered.Where(Function(s) s.ToUpper.Contains("VERBINDUNG")).ToList
            End Select
        End If
        ' Reversing puts the newest line at the top; with no filter, or an empty list, _pLines is
        ' shown unchanged apart from the order.
        lbTraceLog.DataSource = pFiltered.AsEnumerable().Reverse().ToList ' enumerable
    End Sub

    Private Sub SetListFilter(sender As Object, e As EventArgs) Handles btnFilterComm.Click, btnFilterInfo.Click, btnFilterRxTx.Click, btnFilterClear.Click
        ' The clicked filter button is disabled to mark the active filter; the clear button is
        ' never disabled here.
        Me.btnFilterRxTx.Enabled = Not btnFilterRxTx Is sender
        Me.btnFilterInfo.Enabled = Not btnFilterInfo Is sender
        Me.btnFilterComm.Enabled = Not btnFilterComm Is sender

        If sender Is btnFilterRxTx Then
            _typeFilter = FilterType.RxTx
        ElseIf sender Is btnFilterInfo Then
            _typeFilter = FilterType.Info
        ElseIf sender Is btnFilterComm Then
            _typeFilter = FilterType.Connection
        Else
            _typeFilter = FilterType.None
        End If
        Me.FilterList()
    End Sub
End Class
