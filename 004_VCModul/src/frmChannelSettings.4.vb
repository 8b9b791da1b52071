' Channel settings form that lets the user enter a CRC offset in hex or decimal, checks several
' input fields and fills its combo boxes and captions. The iCRCOffset field is shared state: the
' text box's TextChanged handler parses into it, and the radio-button handlers rewrite the text
' from it in the newly selected base. InitControls must run before UpdateLanguage, because the
' language step loops over the cmdMask array that InitControls builds.
Partial Class frmChannelSettings
    Inherits System.Windows.Forms.Form

#Region "Windows Form-Designer generierter Code "
    'Control array for Output Channel
#End Region

    ''' <summary>
    ''' Rewrites the text from the stored offset in decimal, so 255 shows as "255". Setting Text
    ''' fires TextChanged, which parses the new text again using the current radio state.
    ''' </summary>
    Private Sub optDec_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDec.CheckedChanged
        If eventSender.Checked Then
            If optDec.Checked Then txtCRCOffset.Text = CStr(CInt(iCRCOffset))
        End If
    End Sub

    ''' <summary>
    ''' optHex.Checked is already True when this runs, so the TextChanged raised here reads "FF"
    ''' back as hex and iCRCOffset stays 255.
    ''' </summary>
    Private Sub optHex_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optHex.CheckedChanged
        If eventSender.Checked Then
            txtCRCOffset.Text = Hex(iCRCOffset)
        End If
    End Sub

    ''' <summary>
    ''' Val reads leading digits and returns 0 for empty text. Clamping to the Short range before
    ''' CShort avoids an overflow, so decimal "99999" becomes 32767. The Validating handler then
    ''' rejects that value because it is above 4095.
    ''' </summary>
    Private Sub txtCRCOffset_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCRCOffset.TextChanged
        If optHex.Checked Then
            iCRCOffset = CShort(Math.Min(Math.Max(Val("&H" & txtCRCOffset.Text), Short.MinValue), Short.MaxValue))
        Else
            iCRCOffset = CShort(Math.Min(Math.Max(Val(txtCRCOffset.Text), Short.MinValue), Short.MaxValue))
        End If
    End Sub

    ''' <summary>
    ''' Only digits and backspace are accepted, plus A–F in hex mode. InStr compares
    ''' case-sensitively by default, so lowercase a–f are rejected. A rejected key is zeroed and
    ''' marked Handled, so nothing is inserted.
    ''' </summary>
    Private Sub txtCRCOffset_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCRCOffset.KeyPress
        Dim keyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        Dim allowedChars As String = "1234567890"
        If optHex.Checked Then allowedChars &= "ABCDEF"
        If InStr(allowedChars & vbBack, CStr(Chr(keyAscii))) = 0 Then
            keyAscii = 0
            Beep()
        End If
        eventArgs.KeyChar = Chr(keyAscii)
        If keyAscii = 0 Then eventArgs.Handled = True
    End Sub

    ''' <summary>
    ''' Holds focus in the box while the offset is outside 0..4095, and keeps any Cancel already
    ''' set. In hex mode "FFF" (4095) passes and "1000" (4096) is refused.
    ''' </summary>
    Private Sub txtCRCOffset_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCRCOffset.Validating
        Dim keepCancel As Boolean = eventArgs.Cancel
        If iCRCOffset > 4095 Or iCRCOffset < 0 Then
            Beep()
            keepCancel = True
        End If
        eventArgs.Cancel = keepCancel
    End Sub

    ''' <summary>
    ''' This handler never sets Cancel itself, so focus can still leave. Empty, non-numeric or small
    ''' values are replaced with "200", so "150" becomes "200". OrElse stops CDbl from running on
    ''' text that IsNumeric rejected.
    ''' </summary>
    Private Sub txtQMaxVb_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtQMaxVb.Validating
        Dim keepCancel As Boolean = eventArgs.Cancel
        If Not IsNumeric(txtQMaxVb.Text) OrElse CDbl(txtQMaxVb.Text) < 200 Then
            Beep()
            txtQMaxVb.Text = "200"
        End If
        eventArgs.Cancel = keepCancel
    End Sub

    ''' <summary>
    ''' Applies the same 200 floor as txtQMaxVb to the reference channel's field.
    ''' </summary>
    Private Sub txtQMaxVref_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtQMaxVRef.Validating
        Dim keepCancel As Boolean = eventArgs.Cancel
        If Not IsNumeric(txtQMaxVRef.Text) OrElse CDbl(txtQMaxVRef.Text) < 200 Then
            Beep()
            txtQMaxVRef.Text = "200"
        End If
        eventArgs.Cancel = keepCancel
    End Sub

    ''' <summary>
    ''' Groups the numbered designer controls into arrays so that later code can reach them by
    ''' index. All impulse-function combos share one SelectedIndexChanged handler, and all mask
    ''' buttons share one Click handler.
    ''' </summary>
    Private Sub InitControls()
        ' The return value of InitThisForm decides whether double buffering is switched on.
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        MaximizeBox = False
        cboImpulsionFunction = New System.Windows.Forms.ComboBox() {_cboImpulsionFunction_0, _cboImpulsionFunction_1, _cboImpulsionFunction_2, _cboImpulsionFunction_3}
        For Each cbo As System.Windows.Forms.ComboBox In cboImpulsionFunction
            AddHandler cbo.SelectedIndexChanged, AddressOf cboImpulsionFunction_SelectedIndexChanged
        Next
        cboImpulsionValue = New System.Windows.Forms.ComboBox() {_cboImpulsionValue_0, _cboImpulsionValue_1, _cboImpulsionValue_2, _cboImpulsionValue_3}
        lblOutputImpulsionValueUnit = New System.Windows.Forms.Label() {_lblOutputImpulsionValueUnit_0, _lblOutputImpulsionValueUnit_1, _lblOutputImpulsionValueUnit_2, _lblOutputImpulsionValueUnit_3}
        cmdMask = New System.Windows.Forms.Button() {_cmdMask_0, _cmdMask_1, _cmdMask_2, _cmdMask_3}
        For Each btn As System.Windows.Forms.Button In cmdMask
            AddHandler btn.Click, AddressOf cmdMask_Click
        Next
        UpdateItemData()
        UpdateLanguage()
        UpdateTabIndex()
    End Sub

    ''' <summary>
    ''' Each item pairs a shown text with a Short code, and DisplayMember and ValueMember must match
    ''' ComboItem's property names. The codes do not follow the list position: the encoder access
    ''' rate "6" carries 5, and cboInputTypeVB skips codes 3 and 4, so "SCR-Encoder" sits at index 3
    ''' but carries 5.
    ''' </summary>
    Private Sub UpdateItemData()
        With cboEncAccessRate
            .Items.Add(New ComboItem("6", 5))
            .Items.Add(New ComboItem("10", 6))
            .Items.Add(New ComboItem("12", 7))
            .Items.Add(New ComboItem("15", 8))
            .Items.Add(New ComboItem("20", 9))
            .Items.Add(New ComboItem("30", 10))
        End With
        cboEncAccessRate.DisplayMember = "DisplayString"
        cboEncAccessRate.ValueMember = "ItemData"
        With cboInputTypeVRef
            .Items.Add(New ComboItem("Reed IG", 0))
            .Items.Add(New ComboItem("Namur IG", 1))
            .Items.Add(New ComboItem("Encoder", 2))
            .Items.Add(New ComboItem("Ho.n", 3))
            .Items.Add(New ComboItem("Ho.n + rho.n", 4))
            .Items.Add(New ComboItem("SCR-Encoder", 5))
        End With
        cboInputTypeVRef.DisplayMember = "DisplayString"
        cboInputTypeVRef.ValueMember = "ItemData"
        With cboInputTypeVB
            .Items.Add(New ComboItem("Reed IG", 0))
            .Items.Add(New ComboItem("Namur IG", 1))
            .Items.Add(New ComboItem("Encoder", 2))
            .Items.Add(New ComboItem("SCR-Encoder", 5))
        End With
        cboInputTypeVB.DisplayMember = "DisplayString"
        cboInputTypeVB.ValueMember = "ItemData"
    End Sub

    ''' <summary>
    ''' Each caption is looked up by a numeric key with a fallback text. Several labels reuse the
    ''' same key, for example 755 three times, and some captions are fixed strings that are not
    ''' looked up.
    ''' </summary>
    Public Sub UpdateLanguage()
        cntInputChannel.Text = basConstants.FLanguageUtils.GetItem(761, "Eingangskanäle ", "")
        Label6.Text = basConstants.FLanguageUtils.GetItem(7568, "Stellenzahl der Encoder", "") & ":"
        Label2.Text = basConstants.FLanguageUtils.GetItem(6068, "Leserate für Encoder", "") & ":"
        optHex.Text = "Hex"
        optDec.Text = basConstants.FLanguageUtils.GetItem(7210, "Dezimal", "")
        lblCRCOffset.Text = "CRC-Offset:"
        Label28.Text = basConstants.FLanguageUtils.GetItem(6439, "Entprellzeit", "")
        Label16.Text = basConstants.FLanguageUtils.GetItem(767, "Max. Zählergröße", "")
        Label15.Text = basConstants.FLanguageUtils.GetItem(755, "Impulswertigkeit", "")
        Label9.Text = "Timeout:"
        lblQMaxVRef.Text = basConstants.FLanguageUtils.GetItem(6434, "Maximaler Durchfluss", "") & ":"
        Label29.Text = basConstants.FLanguageUtils.GetItem(6439, "Entprellzeit", "")
        lblInputKindOfImpulsion.Text = basConstants.FLanguageUtils.GetItem(755, "Impulswertigkeit", "")
        lblCounterTypMax.Text = basConstants.FLanguageUtils.GetItem(767, "Max. Zählergröße", "")
        Label5.Text = basConstants.FLanguageUtils.GetItem(6434, "Maximaler Durchfluss", "") & ":"
        lblTimeOut.Text = "Timeout:"
        lblKanal2.Text = "E2"
        Label11.Text = basConstants.FLanguageUtils.GetItem(775, "Vb", "")
        Label10.Text = basConstants.FLanguageUtils.GetItem(759, "Kanal", "")
        lblInputType.Text = basConstants.FLanguageUtils.GetItem(3407, "Typ", "")
        cmdChannelSettingsCancel.Text = basConstants.FLanguageUtils.GetItem(677, "&Abbrechen", "")
        cmdChannelSettingsOK.Text = basConstants.FLanguageUtils.GetItem(2593, "&Übertragen", "")
        Label27.Text = "ZMax:"
        cntOutputChannel.Text = basConstants.FLanguageUtils.GetItem(715, "Ausgangskanäle ", "")
        Label22.Text = basConstants.FLanguageUtils.GetItem(6497, "Aus-Dauer", "")
        Label17.Text = basConstants.FLanguageUtils.GetItem(6130, "Ein-Dauer", "")
        For Each btn As System.Windows.Forms.Button In cmdMask
            btn.Text = basConstants.FLanguageUtils.GetItem(7569, "Maske", "")
        Next
        lblOutputImpulsionValue.Text = basConstants.FLanguageUtils.GetItem(755, "Impulswertigkeit", "")
        lblOutputKindOfImpulsion.Text = basConstants.FLanguageUtils.GetItem(757, "Impulsart", "")
        lblOutputChannel.Text = basConstants.FLanguageUtils.GetItem(759, "Kanal", "")
        Text = basConstants.FLanguageUtils.GetItem(707, "Impulswertigkeiten und Kanalbelegung", "")
    End Sub

    ''' <summary>
    ''' Tab indices are given in reverse of the order FindAllControls fills the list. With three
    ''' controls the first gets 2 and the last gets 0. Every control is made a tab stop.
    ''' </summary>
    Private Sub UpdateTabIndex()
        Dim ctrlList As New List(Of System.Windows.Forms.Control)
        MyHelper.FindAllControls(ctrlList, Me)
        Dim tabIdx As Integer = ctrlList.Count - 1
        For Each ctrl As System.Windows.Forms.Control In ctrlList
            ctrl.TabStop = True
            ctrl.TabIndex = tabIdx
            tabIdx -= 1
        Next
    End Sub

    ''' <summary>
    ''' ItemData is 0 when the constructor is called without it.
    ''' </summary>
    Private Class ComboItem
        Public Property DisplayString As String
        Public Property ItemData As Short

        Public Sub New(ByVal DisplayString As String, Optional ByVal ItemData As Short = 0)
            Me.DisplayString = DisplayString
            Me.ItemData = ItemData
        End Sub
    End Class
End Class
