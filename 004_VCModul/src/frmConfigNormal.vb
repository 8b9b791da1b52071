' Hosts a UsrCtrl_Normale editor inside the client panel and passes OK and Cancel through to it.
' InitControls must create the control before FDeviceName or FDevice is assigned, because both
' setters hand the value straight to it. The control reports through a callback whether its data
' can be saved, and that switches the OK button on or off. OK closes the form only when
' SaveChanges reports success.
Option Strict Off
Option Explicit On

Imports VBCallBacks

Friend Class frmConfigNormal

    Private _sDeviceName As String = ""
    Private _pDevice As Stamm_Pruefmittel = Nothing

    Public optPressureType() As RadioButton
    Public chkNormal() As CheckBox

    Private _pCtrlNormale As UsrCtrl_Normale = Nothing

    Public Property FDeviceName() As String
        Set(Value As String)
            _sDeviceName = Value
            ' Throws if it is set before InitControls creates the control, because the field
            ' starts as Nothing.
            _pCtrlNormale.LoadDeviceData(_sDeviceName)
        End Set
        Get
            Return _sDeviceName
        End Get
    End Property

    Public Property FDevice() As Stamm_Pruefmittel
        Set(Value As Stamm_Pruefmittel)
            _pDevice = Value
            _pCtrlNormale.LoadData(_pDevice)
        End Set
        Get
            Return _pDevice
        End Get
    End Property

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Close()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        ' If the save fails, the form stays open so the input can be corrected.
        If (_pCtrlNormale.SaveChanges()) Then
            Close()
        End If

    End Sub

    Private Sub frmConfigNormal_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Resets Passed on every close, whether it comes through OK, Cancel or the window's close
        ' box.
        Passed = False
    End Sub

    Private Sub InitControls()

        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False

        _pCtrlNormale = New UsrCtrl_Normale
        ' The control calls CanSaveChanges whenever it reports whether its current data can be
        ' saved.
        _pCtrlNormale.FCBCanSave = New CB_Boolean(AddressOf CanSaveChanges)

        _pCtrlNormale.Dock = DockStyle.Fill
        pnlClient.AutoScroll = True
        pnlClient.Controls.Add(_pCtrlNormale)

        Me.UpdateLanguage()

    End Sub

    Private Sub CanSaveChanges(ByVal bState As Boolean)

        cmdOK.Enabled = bState
        ' Pumps pending messages so the button repaints with its new state at once, even while the
        ' control is still busy.
        Application.DoEvents()

    End Sub

    Public Sub UpdateLanguage()
        cmdOK.Text = "&OK"
        cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")

        Me.Text = FLanguageUtils.GetItem(4099, "Einstellungen Normale", "")
    End Sub

End Class
