Imports System.Drawing.Drawing2D

''' <summary>
''' Gemeinsame Hilfen der Fenster: Steuerelemente suchen, Index in Steuerelement-Feldern,
''' Grundeinstellung eines Fensters, Mail/Homepage öffnen und die Zeichenroutinen für den
''' Farbverlauf und die runde Statusanzeige.
''' </summary>
Module MyHelper

    ''' <summary>
    ''' Adds every control below pParent to pList, depth first (children right after their
    ''' container). pParent itself is not added.
    ''' </summary>
    Public Sub FindAllControls(ByVal pList As List(Of Control), ByVal pParent As Control)
        If pList Is Nothing OrElse pParent Is Nothing Then Exit Sub
        For Each ctl As Control In pParent.Controls
            pList.Add(ctl)
            FindAllControls(pList, ctl)
        Next
    End Sub

    ''' <summary>
    ''' Position of the event sender in a control array (the former VB6 control index), -1 when it
    ''' is not in the array.
    ''' </summary>
    Public Function GetIndexOfSender(ByVal aControls As Array, ByVal oSender As Object) As Short
        If aControls Is Nothing Then Return -1
        Return CShort(Array.IndexOf(aControls, oSender))
    End Function

    ''' <summary>
    ''' Grundeinstellung eines Fensters beim Aufbau: gesperrte Eingabefelder bekommen die Farben
    ''' gcVCPC.InputControlBackColor/InputControlForeColor.Disabled, außer bKeepColors ist gesetzt;
    ''' freigegebene behalten die Farben des Designers. Die Texte setzt jedes Fenster selbst
    ''' (UpdateLanguage). Die Rückgabe ist der Wert für DoubleBuffered: die Fenster werden doppelt
    ''' gepuffert gezeichnet.
    ''' </summary>
    Public Function InitThisForm(ByVal frm As Form, ByVal bKeepColors As Boolean) As Boolean
        If frm Is Nothing Then Return False
        ' Ein mit ShowDialog gezeigtes Fenster (auch eine MsgBox) bleibt unfreigegeben mit seinem Besitzer
        ' verknüpft. Monos Finalizer (Form.Dispose(False)) löst die Verknüpfung und ordnet dabei ein
        ' Fenster neu an; GDI+ scheitert dort und beendet das Programm. Wie unter Windows wird ein Fenster
        ' daher nur eingesammelt, und was es besitzt, wird beim Schließen von ihm gelöst.
        GC.SuppressFinalize(frm)
        AddHandler frm.FormClosed, Sub()
                                       For Each fOwned As Form In frm.OwnedForms
                                           fOwned.Owner = Nothing
                                       Next
                                   End Sub

        If Not bKeepColors Then
            Dim pControls As New List(Of Control)
            FindAllControls(pControls, frm)
            For Each ctl As Control In pControls
                If Not ctl.Enabled AndAlso (TypeOf ctl Is TextBox OrElse TypeOf ctl Is ComboBox OrElse TypeOf ctl Is NumericUpDown) Then
                    SetDisabledColors(ctl)
                End If
            Next
        End If

        Return True
    End Function

    Private Sub SetDisabledColors(ByVal ctl As Control)
        Dim cBack As Color = gcVCPC.InputControlBackColor.Disabled
        Dim cFore As Color = gcVCPC.InputControlForeColor.Disabled
        ' Solange gCInit die Farben nicht gesetzt hat, bleiben die Farben des Designers.
        If Not cBack.IsEmpty Then ctl.BackColor = cBack
        If Not cFore.IsEmpty Then ctl.ForeColor = cFore
    End Sub

    ''' <summary>
    ''' Snapshot of Application.OpenForms, so the caller may open or close forms while it loops.
    ''' </summary>
    Public Function GetOpenForms() As List(Of Form)
        Dim pForms As New List(Of Form)
        For Each frm As Form In Application.OpenForms
            pForms.Add(frm)
        Next
        Return pForms
    End Function

    ''' <summary>
    ''' Opens the default mail program with a new mail to sAddress.
    ''' </summary>
    Public Sub OpenMail(ByVal sAddress As String)
        If String.IsNullOrEmpty(sAddress) Then Exit Sub
        If Not sAddress.StartsWith("mailto:", StringComparison.OrdinalIgnoreCase) Then sAddress = "mailto:" & sAddress
        StartShell(sAddress)
    End Sub

    ''' <summary>
    ''' Opens sUrl in the default browser; an address without scheme gets "http://".
    ''' </summary>
    Public Sub VisitHomepage(ByVal sUrl As String)
        If String.IsNullOrEmpty(sUrl) Then Exit Sub
        If Not sUrl.Contains("://") Then sUrl = "http://" & sUrl
        StartShell(sUrl)
    End Sub

    ''' <summary>
    ''' Under Mono, libgdiplus draws text on a printer page 100/72 times too large and too far from
    ''' the page corner (it takes the page's display units for points). Scaling the page by 72/100
    ''' puts text where and as large as the program measured it. For pages that draw text only.
    ''' </summary>
    Friend Sub PreparePrintPage(ByVal g As Graphics)
        If Type.GetType("Mono.Runtime") IsNot Nothing Then g.ScaleTransform(0.72!, 0.72!)
    End Sub

    ''' <summary>
    ''' Opens a file or address with the desktop's program for it. Mono's shell execute does not
    ''' reach the desktop's opener on Linux; there xdg-open (Debian xdg-utils) is called.
    ''' </summary>
    Friend Sub StartShell(ByVal sTarget As String)
        Try
            If Type.GetType("Mono.Runtime") IsNot Nothing Then
                Process.Start(New ProcessStartInfo("xdg-open", """" & sTarget & """") With {.UseShellExecute = False})
            Else
                Process.Start(New ProcessStartInfo(sTarget) With {.UseShellExecute = True})
            End If
        Catch ex As Exception
            MyLogging.WriteExceptionLog(ex)
            MsgBox(ex.Message & vbCr & sTarget, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Paint handler: fills the control's client area with a vertical gradient (MDI background,
    ''' tab pages).
    ''' </summary>
    Public Sub PaintGradient(ByVal sender As Object, ByVal e As PaintEventArgs)
        Dim ctl As Control = TryCast(sender, Control)
        If ctl Is Nothing Then Exit Sub
        Dim rect As Rectangle = ctl.ClientRectangle
        If rect.Width <= 0 OrElse rect.Height <= 0 Then Exit Sub

        Using br As New LinearGradientBrush(rect, Color.White, Color.LightSteelBlue, LinearGradientMode.Vertical)
            e.Graphics.FillRectangle(br, rect)
        End Using
    End Sub

    ''' <summary>
    ''' Draws a filled circle in the panel (inside its padding) as status lamp, in cColor.
    ''' </summary>
    Public Sub PaintOvalShape(ByVal pnl As Panel, ByVal cColor As Color)
        If pnl Is Nothing Then Exit Sub
        Dim rect As Rectangle = pnl.DisplayRectangle
        rect.Width -= 1
        rect.Height -= 1
        If rect.Width <= 0 OrElse rect.Height <= 0 Then Exit Sub

        Using g As Graphics = pnl.CreateGraphics()
            g.SmoothingMode = SmoothingMode.AntiAlias
            Using br As New SolidBrush(cColor)
                g.FillEllipse(br, rect)
            End Using
            g.DrawEllipse(Pens.DimGray, rect)
        End Using
    End Sub

End Module
