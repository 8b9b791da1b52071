Public Class frmSelectionDlg

    Private _iIndex As Integer = -1
    Property FIndex As Integer
        Get
            Return _iIndex
        End Get
        Set(value As Integer)
            _iIndex = value
        End Set
    End Property

    Public Function ShowThis(sTitle As String, pItems As List(Of String)) As DialogResult
        Me.Text = sTitle
        Me.lSelect.Text = sTitle & ":"
        ' A null list returns Cancel without showing the form, so FIndex keeps its last value.
        If IsNothing(pItems) Then Return DialogResult.Cancel
        Me.cbItems.Items.Clear()
        For Each s As String In pItems
            ' Items replace any list from an earlier call on the same instance.
            Me.cbItems.Items.Add(s)
        Next
        Return Me.ShowDialog()
    End Function

    'Status of the combox is ignored, always return the index
    '-1 if dialog is cancelled
    Private Sub frmSelectionDlg_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Me.DialogResult = DialogResult.OK Then
            ' SelectedIndex is -1 when nothing was picked, even after OK.
            Me.FIndex = cbItems.SelectedIndex
        Else
            Me.FIndex = -1
        End If
    End Sub

    Private Sub InitControls()
        Me.DoubleBuffered = InitThisForm(Me, False)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        UpdateLanguage()
    End Sub

    Public Sub UpdateLanguage()
        With New LanguageUtils(False)
            btnOk.Text = .GetItem(5050, "&Übernehmen", "") ' Übernehmen
            btnCancel.Text = .GetItem(677, "&Abbrechen", "") ' Abbrechen
        End With

    End Sub

End Class
