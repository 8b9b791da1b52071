Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
''' <summary>
''' Beamex MC5 als Normal über die serielle Schnittstelle (Gerätetyp 3 in device&lt;n&gt;.ini).
''' Schnittstelle aus [General] Interface/Baud/Parity/DataBits/StopBits (oder per Init),
''' Korrekturtabelle wie beim dpi620 ([General] KorrTab, Bereich*, Korr*, Check).
''' Abfrage (ASCII, CR): Normal 1 "MEAS:BARO?", 2 "MEAS:PRES?", 3 "MEAS:TEMP?";
''' Antwort "&lt;Wert&gt;[ &lt;Einheit&gt;]" mit CR/LF, Dezimalpunkt. Ergebnis in mbar (1), bar (2), °C (3).
''' </summary>
Friend Class frmBeamex
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Normal selects both the query in Read and the target unit in ConvertAnswer. Any value other
    ''' than 1, 2 or 3 makes Read return at once, with Ready True and Success False.
    ''' </summary>
    Public Normal As Short
    Public Result As Single
    ''' <summary>
    ''' Ready and Success are the caller's handshake. Ready turns True once Read has ended for any
    ''' reason, or when the user cancels. Only Success tells whether Result holds a new value.
    ''' </summary>
    Public Ready As Boolean
    Public Success As Boolean
    Public sDevice As String
    Public ComPort As Short

    ''' <summary>
    ''' Init builds this as "baud,parity,databits,stopbits", for example "9600,n,8,1" from the
    ''' defaults. Read passes it to FComm1.SetSettings, so Init must run before Read.
    ''' </summary>
    Private ComSettings As String
    ''' <summary>
    ''' Bereiche is filled by FillRange only when KorrTab is on. korrValue then hands it to
    ''' CorrectValue.
    ''' </summary>
    Private Bereiche() As TRange
    Private KorrTab As Boolean

    Private _comm_1 As MySerialCom = Nothing

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        InitControls()
    End Sub

    ''' <summary>
    ''' iComPort 0 nimmt die Schnittstelle aus der ini-Datei des Normals.
    ''' </summary>
    Public Sub Init(ByRef sDeviceName As String, ByVal iComPort As Short)
        Dim sIniFile As String
        Dim tmp As String
        Dim PruefString As String = ""

        sDevice = sDeviceName
        sIniFile = DataDir & "\" & sDevice & ".ini"
        Ready = False
        Success = False

        If iComPort > 0 Then
            ComPort = iComPort
        Else
            ' "COM3" ergibt 3
            tmp = ReadPrivateProfileString(sIniFile, "General", "Interface", "COM1", True)
            ' Mid from position 4 skips the "COM" prefix, so "COM3" gives 3. Text that does not
            ' continue with digits gives port 0.
            ComPort = CShort(Val(Mid(tmp, 4)))
        End If
        ComSettings = ReadPrivateProfileString(sIniFile, "General", "Baud", "9600", True)
        ComSettings = ComSettings & "," & ReadPrivateProfileString(sIniFile, "General", "Parity", "n", True)
        ComSettings = ComSettings & "," & ReadPrivateProfileString(sIniFile, "General", "DataBits", "8", True)
        ComSettings = ComSettings & "," & ReadPrivateProfileString(sIniFile, "General", "StopBits", "1", True)

        ' The correction table is switched on only by the exact text "1".
        KorrTab = ReadPrivateProfileString(sIniFile, "General", "KorrTab", "0", True) = "1"
        If KorrTab Then
            FillRange(PruefString, sDevice, Bereiche)
            ' A checksum mismatch only shows a message. KorrTab stays True, so the table is still
            ' used for correction.
            If ReadPrivateProfileString(sIniFile, "General", "Check", "", True) <> GeneriereBCC2(PruefString) Then
                MsgBox(FLanguageUtils.GetItem(3897, "Prüfsumme falsch", ""))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Liest das Normal (Normal = 1, 2, 3); danach sind Ready und Success gesetzt.
    ''' </summary>
    Public Sub Read()
        Dim sRequest As String
        Dim sAnswer As String
        Dim MyVal As Single

        Ready = False
        Success = False
        Select Case Normal
            Case 1 : sRequest = "MEAS:BARO?"
            Case 2 : sRequest = "MEAS:PRES?"
            Case 3 : sRequest = "MEAS:TEMP?"
            Case Else
                Ready = True
                Exit Sub
        End Select

        ' The port is opened for each read and closed right after the answer. An exception here is
        ' only logged, and the PortIsOpen check below decides whether to go on.
        Try
            FComm1.SetSettings(ComSettings)
            FComm1.OpenPort(ComPort)
        Catch ex As Exception
            MyLogging.WriteExceptionLog(ex)
        End Try
        If Not FComm1.PortIsOpen Then
            MsgBox(FLanguageUtils.GetItem(3959, "Schnittstelle konnte nicht geöffnet werden! Bitte überprüfen Sie die Einstellungen.", ""))
            Ready = True
            Exit Sub
        End If

        ' After the timeout GetAnswer returns whatever arrived, which may be empty or partial. An
        ' empty answer fails the parse in ConvertAnswer, which leads to the "cannot be contacted"
        ' message.
        sAnswer = GetAnswer(sRequest)
        FComm1.ClosePort()
        txtAnswer.Text = sAnswer

        ' When the answer cannot be parsed, korrValue is skipped, so Success stays False and
        ' Result keeps its old value.
        If ConvertAnswer(sAnswer, MyVal) Then
            korrValue(MyVal)
        Else
            MsgBox(FLanguageUtils.GetItem(8237, "Normal kann nicht kontaktiert werden", ""))
        End If
        Ready = True
    End Sub

    ''' <summary>
    ''' Sendet die Anfrage und wartet bis zu 3 s (60 x 50 ms) auf CR oder LF.
    ''' </summary>
    Private Function GetAnswer(ByVal Request As String) As String
        Dim InASC As String = ""
        Dim isr As Short = 0

        FComm1.WriteData(Request & vbCr)
        Do
            Kernel32.Sleep(50)
            ' Each pass sleeps before it reads, and DoEvents keeps the form painted while the loop
            ' waits for the line end.
            InASC = InASC & FComm1.ReadData
            System.Windows.Forms.Application.DoEvents()
            isr = isr + 1
        Loop Until (VB.InStr(InASC, vbCr) > 0) Or (VB.InStr(InASC, vbLf) > 0) Or (isr > 60)

        ' CR and LF are removed wherever they occur, so any text that arrived after the line end
        ' in the same read stays joined to the answer.
        Return Trim(VB.Replace(VB.Replace(InASC, vbCr, ""), vbLf, ""))
    End Function

    ''' <summary>
    ''' "1013.25 mbar" -> 1013.25; Einheit wird auf mbar (Normal 1), bar (2) bzw. °C (3) umgerechnet.
    ''' </summary>
    Private Function ConvertAnswer(ByVal sAnswer As String, ByRef MyVal As Single) As Boolean
        ' Parts are split on single spaces and the unit is taken from the last part. For an empty
        ' answer, aParts(0) is "" and TryParse fails.
        Dim aParts() As String = Split(Trim(sAnswer), " ")
        Dim dValue As Double
        Dim sUnit As String = ""

        ' The invariant culture with NumberStyles.Float accepts only a decimal point. An answer
        ' such as "1,5" is rejected.
        If Not Double.TryParse(aParts(0), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, dValue) Then Return False
        If UBound(aParts) > 0 Then sUnit = LCase(Trim(aParts(UBound(aParts))))

        Select Case Normal
            Case 1
                Select Case sUnit
                    ' For example, "1.01325 bar" gives 1013.25 mbar. "hpa", "mbar", no unit or an
                    ' unknown unit leave the number unchanged.
                    Case "bar" : dValue = dValue * 1000
                    Case "kpa" : dValue = dValue * 10
                    Case "pa" : dValue = dValue / 100
                End Select
            Case 2
                Select Case sUnit
                    ' For example, "2500 mbar" gives 2.5 bar. No unit or an unknown unit leaves
                    ' the number as read.
                    Case "mbar", "hpa" : dValue = dValue / 1000
                    Case "kpa" : dValue = dValue / 100
                    Case "mpa" : dValue = dValue * 10
                    Case "pa" : dValue = dValue / 100000
                End Select
            Case 3
                ' For example, "293.15 K" gives 20 °C. Any other unit is taken as °C unchanged.
                If sUnit = "k" Then dValue = dValue - 273.15
        End Select
        MyVal = CSng(dValue)
        Return True
    End Function

    Private Sub korrValue(ByVal MyVal As Single)
        If KorrTab Then
            ' With the table on, Success comes from CorrectValue, which also receives Normal. The
            ' corrected value is shown only when the correction succeeded.
            Success = CorrectValue(MyVal, Bereiche, Normal, Result)
            If Success Then txtKorrAnswer.Text = CStr(Result)
        Else
            Result = MyVal
            Success = True
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Success = False
        Ready = True
        Close()
    End Sub

    Private Sub InitControls()
        DoubleBuffered = MyHelper.InitThisForm(Me, False)
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        UpdateLanguage()
    End Sub

    Public Sub UpdateLanguage()
        cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        Label2.Text = FLanguageUtils.GetItem(3967, "Werte der Normale werden eingelesen - Bitte warten!", "")
        Label3.Text = FLanguageUtils.GetItem(3971, "Antwort:", "")
        Label1.Text = FLanguageUtils.GetItem(3973, "Antwort korrig.:", "")
        Me.Text = FLanguageUtils.GetItem(3966, "Kontrollanzeige", "") & " Beamex MC5"
    End Sub

    Public Property FComm1() As MySerialCom
        Get
            If _comm_1 Is Nothing Then
                ' The port object is created on first use with 9600 baud, 8N1 on COM1. Read
                ' replaces these values through SetSettings and OpenPort(ComPort) before every
                ' query.
                _comm_1 = New MySerialCom(9600, System.IO.Ports.Parity.None,
                                          System.IO.Ports.StopBits.One, 8, "COM1")
                _comm_1.RtsEnable = False
                _comm_1.FSerialCOM.Handshake = IO.Ports.Handshake.None
            End If
            Return _comm_1
        End Get
        Set(value As MySerialCom)
            _comm_1 = value
        End Set
    End Property

    Private Sub frmBeamex_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The port is closed and the reference is dropped, so the next FComm1 access builds a
        ' fresh port object.
        _comm_1?.ClosePort()
        _comm_1 = Nothing
    End Sub
End Class
