Partial Class frmSerTest
    Inherits System.Windows.Forms.Form

    Public WithEvents lblTestVerw As Label
    Public WithEvents cntTestLatestValues As GroupBox
End Class
