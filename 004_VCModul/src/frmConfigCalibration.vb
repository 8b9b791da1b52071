' Edits two calibration settings kept in the Eichung section of the module's INI file. The Load
' handler fetches the file path once and fills both text boxes from it. OK writes both values back
' under the same keys and then closes, while Cancel closes without writing anything.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Friend Class frmConfigCalibration

    ''' <summary>
    ''' Path of the INI file, set by the Load handler; cmdOK_Click writes to this path.
    ''' </summary>
    Dim _sIniFile As String

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Close()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' Uses the same section and keys that the Load handler reads, so the next opening of the
        ' form shows these values.
        Kernel32.WritePrivateProfileString("Eichung", "Eichamt", txtEichamt.Text, _sIniFile)
        Kernel32.WritePrivateProfileString("Eichung", "Eichbeamter", txtEichbeamter.Text, _sIniFile)

        Close()
    End Sub

    Private Sub frmConfigCalibration_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        _sIniFile = basMain.GetVCIniFile

        ' An absent key falls back to an empty box.
        txtEichamt.Text = ReadPrivateProfileString(_sIniFile, "Eichung", "Eichamt", "", True)
        txtEichbeamter.Text = ReadPrivateProfileString(_sIniFile, "Eichung", "Eichbeamter", "", True)
    End Sub

    Private Sub InitControls()

        ' The helper's return value becomes the form's double-buffering state.
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False

        Me.UpdateLanguage()

    End Sub


    Public Sub UpdateLanguage()
        cmdOK.Text = "&OK"
        cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")

        lblPruefstelle.Text = FLanguageUtils.GetItem(3187, "Prüfort:", "")
        ' The colon is added after the lookup, so the text for this item carries no colon of its
        ' own.
        lblPers.Text = FLanguageUtils.GetItem(3173, "Prüfpersonal", "") + ":"

        lblEichamt.Text = FLanguageUtils.GetItem(3169, "Eichamt/Prüfstelle:", "")

        Me.Text = FLanguageUtils.GetItem(3183, "Parameter für Eichung", "")
    End Sub


End Class
