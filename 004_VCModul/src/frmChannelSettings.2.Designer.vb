Partial Class frmChannelSettings
    Inherits System.Windows.Forms.Form

    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents _cmdMask_3 As System.Windows.Forms.Button
    Public WithEvents _cboImpulsionValue_3 As System.Windows.Forms.ComboBox
    Public WithEvents _cmdMask_0 As System.Windows.Forms.Button
    Public WithEvents _lblOutputImpulsionValueUnit_3 As System.Windows.Forms.Label
    Public WithEvents _lblOutputImpulsionValueUnit_2 As System.Windows.Forms.Label
    Public WithEvents _lblOutputImpulsionValueUnit_1 As System.Windows.Forms.Label
    Public WithEvents _lblOutputImpulsionValueUnit_0 As System.Windows.Forms.Label
    Public WithEvents lblOutputChannel4 As System.Windows.Forms.Label
    Public WithEvents lblOutputChannel3 As System.Windows.Forms.Label
    Public WithEvents lblOutputChannel2 As System.Windows.Forms.Label
    Public WithEvents lblOutputChannel1 As System.Windows.Forms.Label
    Public WithEvents lblOutputImpulsionValue As System.Windows.Forms.Label
    Public WithEvents lblOutputKindOfImpulsion As System.Windows.Forms.Label
    Public WithEvents lblOutputChannel As System.Windows.Forms.Label
    Public WithEvents cntOutputChannel As System.Windows.Forms.GroupBox
End Class
