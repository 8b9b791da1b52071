Partial Class frmChannelSettings
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        'Add Any initialization after the InitializeComponent() call.
        InitControls()

        Me.MdiParent = MymdiVC
        MymdiVC.Show()

    End Sub
    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents cboEncAccessRate As System.Windows.Forms.ComboBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents fraEncoderAccessRate As System.Windows.Forms.Panel
    Public WithEvents cboInputTypeVRef As System.Windows.Forms.ComboBox
    Public WithEvents cboInputTypeVB As System.Windows.Forms.ComboBox
    Public WithEvents optHex As System.Windows.Forms.RadioButton
    Public WithEvents optDec As System.Windows.Forms.RadioButton
    Public WithEvents txtCRCOffset As System.Windows.Forms.TextBox
    Public WithEvents lblCRCOffset As System.Windows.Forms.Label
    Public WithEvents fraCRCOffset As System.Windows.Forms.Panel
    Public WithEvents txtVrefDebounceTime As System.Windows.Forms.TextBox
    Public WithEvents txtCounterVref As System.Windows.Forms.TextBox
    Public WithEvents cboInputVref As System.Windows.Forms.ComboBox
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents fraIGVref As System.Windows.Forms.Panel
    Public WithEvents txtQMaxVRef As System.Windows.Forms.TextBox
    Public WithEvents txtVRefTimeOut As System.Windows.Forms.TextBox
    Public WithEvents lblEinhQMaxVRef As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents lblQMaxVRef As System.Windows.Forms.Label
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents cboInputVb As System.Windows.Forms.ComboBox
    Public WithEvents txtCounterVb As System.Windows.Forms.TextBox
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents lblInputVbUnit As System.Windows.Forms.Label
    Public WithEvents lblCounterTypVb As System.Windows.Forms.Label
    Public WithEvents lblInputKindOfImpulsion As System.Windows.Forms.Label
    Public WithEvents lblCounterTypMax As System.Windows.Forms.Label
    Public WithEvents fraIGVb As System.Windows.Forms.Panel
    Public WithEvents txtQMaxVb As System.Windows.Forms.TextBox
    Public WithEvents txtVbTimeOut As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lblTimeOut As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblKanal2 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents lblInputType As System.Windows.Forms.Label
    Public WithEvents cntInputChannel As System.Windows.Forms.GroupBox
    Public WithEvents cmdChannelSettingsCancel As System.Windows.Forms.Button
    Public WithEvents cmdChannelSettingsOK As System.Windows.Forms.Button
    Public WithEvents txtZmax As System.Windows.Forms.TextBox
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents cntZmax As System.Windows.Forms.Panel
    Public WithEvents _cmdMask_1 As System.Windows.Forms.Button
    Public WithEvents _cmdMask_2 As System.Windows.Forms.Button
    Public WithEvents _cboImpulsionValue_2 As System.Windows.Forms.ComboBox
    Public WithEvents _cboImpulsionValue_1 As System.Windows.Forms.ComboBox
    Public WithEvents _cboImpulsionFunction_3 As System.Windows.Forms.ComboBox
    Public WithEvents _cboImpulsionFunction_2 As System.Windows.Forms.ComboBox
    Public WithEvents _cboImpulsionFunction_1 As System.Windows.Forms.ComboBox
    Public WithEvents _cboImpulsionValue_0 As System.Windows.Forms.ComboBox
    Public WithEvents _cboImpulsionFunction_0 As System.Windows.Forms.ComboBox
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
End Class
