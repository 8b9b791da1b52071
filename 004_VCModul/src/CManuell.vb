' Manual-entry counterpart of the _CBaseKomm device interface, where values come from user
' dialogs. The constructor shows the header dialog modally, then derives the cancel flag and the
' five-character identifier from it. Read shows the measurement dialog modally. Item later answers
' named queries from the controls and properties of both forms, which are kept as fields. Header
' queries therefore reflect the constructor's dialog, while measurement queries such as PRESSURE
' reflect the last Read. MyTransactionActive is set only while a dialog is open.
Imports System.Globalization
Imports ES_Reporting


Partial Friend Class CManuell
    Implements _CBaseKomm

    Private MyFirmware As String
    Private MyKennung5 As String
    Private MyCancel As Boolean
    Private MyTransactionActive As Boolean

    Private MyFactoryNumber As String

    Private HeaderDatafrm As frmHeaderData

    Private MPenterfrm As frmMPEnter

    ''' <summary>
    ''' Always reports true; nothing here computes a check value.
    ''' </summary>
    Private ReadOnly Property _CBaseKomm_BCC() As Boolean Implements _CBaseKomm.BCC
        Get
            Return True
        End Get
    End Property


    ''' <summary>
    ''' Name is matched case-insensitively; a name without a dedicated case falls through to a
    ''' search by control Tag.
    ''' </summary>
    Private ReadOnly Property _CBaseKomm_Item(ByVal Name As String) As Object Implements _CBaseKomm.Item
        Get

            Dim ReturnValue As Object = Nothing

            Select Case UCase(Name)

                Case "KCALC"
                    ReturnValue = HeaderDatafrm.cboKCalc.Items(HeaderDatafrm.cboKCalc.SelectedIndex).itemdata

                Case "IMPULSIONVALUEVB"
                    ReturnValue = HeaderDatafrm.cboImpulsionValueVB.SelectedIndex

                Case "TRANGE"
                    ReturnValue = 5

                Case "PRANGE"
                    ReturnValue = 8

                Case "TMIN"
                    ' The entry plus 273.15 is returned as a Double, so 20 entered gives 293.15.
                    ReturnValue = CDbl(ConvertDecimalSeparator(HeaderDatafrm.txtTMin.Text)) + 273.15

                Case "TMAX"
                    ReturnValue = CDbl(ConvertDecimalSeparator(HeaderDatafrm.txtTMax.Text)) + 273.15

                Case "PMIN"
                    ReturnValue = ConvertDecimalSeparator(HeaderDatafrm.txtPMin.Text)

                Case "PMAX"
                    ReturnValue = ConvertDecimalSeparator(HeaderDatafrm.txtPMax.Text)

                Case "PRESSURE"
                    ReturnValue = MPenterfrm.PAbs

                Case "TEMPERATURE"
                    ReturnValue = MPenterfrm.TGas

                Case "KVALUE"
                    ReturnValue = MPenterfrm.KZahl

                Case "ZVALUE"
                    ReturnValue = MPenterfrm.ZZahl

                Case "VB"
                    ReturnValue = MPenterfrm.VB

                Case "VN"
                    ReturnValue = MPenterfrm.VN

                Case "ENERGY"
                    ReturnValue = MPenterfrm.Energy

                Case "FACTORYNUMBER"
                    ' Padding to 17 spaces, cutting at 17 and trimming the right makes short
                    ' numbers come back unchanged and longer ones cut to their first 17
                    ' characters.
                    ReturnValue = RTrim(Microsoft.VisualBasic.Left(HeaderDatafrm.txtFactoryNumber.Text + New String(" "c, 17), 17))

                Case "FIRMWARE"
                    ReturnValue = Microsoft.VisualBasic.Left(HeaderDatafrm.cboTyp.Text + New String(" "c, 5), 5)
                    ReturnValue = ReturnValue & Mid(HeaderDatafrm.txtVersion.Text & New String(" "c, 7), 1, 7)
                    ReturnValue = ReturnValue & New String(" "c, 42)
                    ReturnValue = ReturnValue & Mid(HeaderDatafrm.txtHerst.Text & New String(" "c, 16), 1, 16)
                    ReturnValue = ReturnValue & Mid(HeaderDatafrm.txtComment.Text & New String(" "c, 30), 1, 30)
                    ' The value returned is the four texts joined with a trailing bar after each,
                    ' e.g. type "AB", version "1.0", maker "X", empty comment gives "AB|1.0|X||".
                    ReturnValue = String.Format("{0}|{1}|{2}|{3}|", HeaderDatafrm.cboTyp.Text, HeaderDatafrm.txtVersion.Text, HeaderDatafrm.txtHerst.Text, HeaderDatafrm.txtComment.Text)

                Case "DEVICETYPE"
                    ReturnValue = HeaderDatafrm.cboTyp.SelectedIndex

                Case Else
                    ' Every control under the header form is checked, with no early exit, so the
                    ' last control whose Tag matches wins. With no match the result is Nothing.
                    Dim ControlList As New List(Of Control)
                    MyHelper.FindAllControls(ControlList, Me.HeaderDatafrm)
                    For Each ctl As Control In ControlList
                        If UCase(ctl.Tag) = UCase(Name) Then
                            ' Numeric text is returned as the converted string, not as a number.
                            If IsNumeric(ConvertDecimalSeparator(ctl.Text)) Then
                                ReturnValue = ConvertDecimalSeparator(ctl.Text)
                            Else
                                If ctl.Name = "dtpFactoryYear" Then
                                    ' The date picker is formatted with the invariant culture, so
                                    ' the result does not depend on the machine's regional
                                    ' settings.
                                    ReturnValue = CType(ctl, DateTimePicker).Value.ToString(basConstants.C_DTFormat_FactoryYear, System.Globalization.CultureInfo.InvariantCulture)
                                Else
                                    ReturnValue = ctl.Text
                                End If
                            End If
                        End If
                    Next

            End Select
            Return ReturnValue
        End Get
    End Property

    Private ReadOnly Property _CBaseKomm_Cancel() As Boolean Implements _CBaseKomm.Cancel
        Get
            Return MyCancel
        End Get
    End Property

    Private ReadOnly Property _CBaseKomm_transactionActive() As Boolean Implements _CBaseKomm.transactionActive
        Get
            Return (MyTransactionActive)
        End Get
    End Property

    Private ReadOnly Property _CBaseKomm_Kennung() As String Implements _CBaseKomm.Kennung
        Get
            ' The first three characters of the padded five-character identifier.
            Return Microsoft.VisualBasic.Left(MyKennung5, 3)
        End Get
    End Property

    Private ReadOnly Property _CBaseKomm_Kennung5() As String Implements _CBaseKomm.Kennung5
        Get
            Return MyKennung5
        End Get
    End Property

    Private Sub _CBaseKomm_ReadIDData() Implements _CBaseKomm.ReadIDData

    End Sub

    Private Sub Class_Init()

        Me.HeaderDatafrm = New frmHeaderData
        Me.MPenterfrm = New frmMPEnter
        ' Kept true only while the modal dialog blocks, then reset after it closes.
        Me.MyTransactionActive = True

        Me.HeaderDatafrm.ShowDialog()

        ' A ButtonPressed value of 2 sets Cancel; any other value clears it.
        Me.MyCancel = (Me.HeaderDatafrm.ButtonPressed = 2)

        ' Padding before cutting keeps the identifier exactly five characters, so "AB" becomes
        ' "AB" followed by three spaces.
        Me.MyKennung5 = Microsoft.VisualBasic.Left(HeaderDatafrm.cboTyp.Text & New String(" "c, 5), 5)

        Me.MyTransactionActive = False

    End Sub

    Public Sub New()
        Class_Init()
    End Sub

    Private Sub _CBaseKomm_Read(Optional ByRef TelNr As String = "") Implements _CBaseKomm.Read

        Me.MyTransactionActive = True

        Me.MPenterfrm.ShowDialog()

        ' Overwrites Cancel on every Read, so it reflects only the latest measurement dialog.
        Me.MyCancel = Me.MPenterfrm.ButtonPressed = 2

        Me.MyTransactionActive = False

    End Sub

    Private Sub _CBaseKomm_ReadKennung() Implements _CBaseKomm.ReadKennung
        'In this Modul, there is nothing to do, cause ReadKennung is an optional Method.
    End Sub

    Private Sub _CBaseKomm_Fetch(Optional ByRef TelNr As String = "") Implements _CBaseKomm.Fetch
        Dim listNr As String = ""
        ' A local empty string is passed, so the caller's TelNr is neither forwarded nor changed.
        _CBaseKomm_Read(listNr)
    End Sub

    Public Function ReadParameter(ByVal sDEA As String) As String Implements _CBaseKomm.ReadParameter
        ' Returns an empty string for any sDEA.
        Return ""
    End Function

End Class
