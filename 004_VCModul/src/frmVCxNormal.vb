' Reads one measured value from a reference instrument over a serial line and, when that
' instrument's settings ask for it, corrects the value through a correction table. The caller sets
' Normal, and optionally ComPort and ComSettings, then calls Read. Read builds the port, loads the
' device's ini settings and correction ranges, and polls the device for a telegram. It then takes
' pressure or temperature from the telegram, passes it through korrValue and leaves it in Result
' plus PSoll or TSoll. The Load handler must run before Read, because it creates the communication
' object the polling uses.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO.Ports
Imports basPrfConst
Friend Class frmVCxNormal
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Selects the quantity Read takes. 1 only shows a message, 2 takes pressure and 3 takes
	''' temperature. The value is also the range number matched in korrValue.
	''' </summary>
	Public Normal As Short
	''' <summary>
	''' A value of 0 makes buildSettings take the port number from the device ini.
	''' </summary>
	Public ComPort As Short
	''' <summary>
	''' An empty string makes buildSettings assemble the settings from the device ini.
	''' </summary>
	Public ComSettings As String
	''' <summary>
	''' Holds the last value after korrValue. PSoll or TSoll receives a copy, depending on which
	''' quantity was read.
	''' </summary>
	Public Result As Single
	Public PSoll As Single
	Public TSoll As Single
	Public deviceID As String
	
	Public Done As Boolean
	''' <summary>
	''' False when the correction failed or the user declined an uncorrected value. Only
	''' Command2_Click resets it before a read.
	''' </summary>
	Public success As Boolean
	
	Dim sInput As String
	
	''' <summary>
	''' Correction ranges filled by FillRange. korrValue searches them starting at index 1.
	''' </summary>
	Dim Bereiche() As TRange

    Private KorrTab As Boolean, ComError As Boolean
    ''' <summary>
    ''' Upper bound on poll attempts in ReadTel.
    ''' </summary>
    Const MaxTries As Short = 2
    Private sDevice As String
    Private Komm As _CBaseKomm
    Private IECKomm As CIECKomm

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		'Add any initialization after the InitializeComponent() call.
		InitControls()
	End Sub

    ''' <summary>
    ''' Komm and IECKomm refer to the same object, so the flags ReadTel sets on IECKomm govern the
    ''' reads made through Komm.
    ''' </summary>
    Private Sub frmVCxNormal_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.success = True
        IECKomm = New CIECKomm
        Komm = IECKomm

    End Sub

    '===================================================================================================
    '****************************************************************************************************
    '***                About: SERVICEROUTINES
    '****************************************************************************************************
    '===================================================================================================

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Raised on the serial port's background thread. Incoming text is forwarded only while a
    ''' handler delegate is assigned, so it is dropped otherwise.
    ''' </summary>
    Private Sub ComVCNormal_OnComm(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim sInput As String

        If Not IsNothing(_HandleVCNormal) Then
            If ComVCNormal.DataCount > 0 Then
                sInput = ComVCNormal.ReadData
                _HandleVCNormal.Invoke(sInput)

            End If
        End If
    End Sub

    Private Sub buildCOMVC()
        ' These fixed line parameters are replaced by the settings string applied in buildSettings
        ' before the port is opened.
        ComVCNormal = New MySerialCom(9600, Parity.None, StopBits.One, 8, "COM1")
        ComVCNormal.RtsEnable = True
        ' Sets the byte that stands in for characters received with a parity error.
        ComVCNormal.FSerialCOM.ParityReplace = 63
        AddHandler ComVCNormal.FSerialCOM.DataReceived, AddressOf ComVCNormal_OnComm
    End Sub

    Private Sub buildSettings(ByRef Normal As Short)
        Dim sValue As String, sIniFile As String, Text As String
        Dim Found As Boolean
        Dim Checksum As String, sTempNormal As String
        Dim sStandard As String

        Checksum = ""
        sTempNormal = GetVCIniFile()
        ' Maps the standard number to a device name, which then names that device's own ini file.
        sDevice = ReadPrivateProfileString(sTempNormal, "Zuordnung", "Normal" & Normal, "", True)
        ' From here on, errors are skipped. A malformed Interface entry therefore leaves ComPort
        ' unchanged instead of aborting.
        On Error Resume Next

        sIniFile = DataDir & "\" & sDevice & ".ini"
        If ComPort = 0 Then
            sValue = ReadPrivateProfileString(sIniFile, "General", "Interface", "", True)
            ' Strips a three-letter prefix, so "COM3" becomes 3 through implicit conversion.
            ComPort = VB.Mid(sValue, 4, Len(sValue) - 3)
        End If
        If ComSettings = "" Then
            ' With no entries in the ini, the result is "4800,e,7,1".
            sValue = ReadPrivateProfileString(sIniFile, "General", "Baud", "4800", True)
            sValue = sValue & "," & ReadPrivateProfileString(sIniFile, "General", "Parity", "e", True)
            sValue = sValue & "," & ReadPrivateProfileString(sIniFile, "General", "DataBits", "7", True)
            sValue = sValue & "," & ReadPrivateProfileString(sIniFile, "General", "StopBits", "1", True)
            ComVCNormal.SetSettings(sValue)
        Else
            ComVCNormal.SetSettings(ComSettings)
        End If

        If ReadPrivateProfileString(sIniFile, "General", "KorrTab", "0", True) = "1" Then
            KorrTab = True
        Else
            KorrTab = False
        End If

        ' A checksum mismatch only warns the user. The correction table is still used afterwards.
        If KorrTab Then 'Überprüfen ob Korrekturdatei nicht zerstört
            FillRange(Checksum, sDevice, Bereiche)
            sStandard = ReadPrivateProfileString(sIniFile, "General", "Check", "", True)
            If sStandard <> GeneriereBCC2(Checksum) Then
                MsgBox(FLanguageUtils.GetItem(3897, "Prüfsumme falsch", ""))
            End If
        End If
        ComVCNormal.OpenPort(ComPort)
    End Sub
    ''' <summary>
    ''' The indicator goes yellow while polling, lime on a telegram with a valid block check and red
    ''' on failure. It retries until success, cancellation or MaxTries attempts.
    ''' </summary>
    Private Sub ReadTel()
        shpComm.FillColor = Color.Yellow
        IECKomm.NoMessage = True
        IECKomm.NoShow = True
        IECKomm.ReadNormal = True
        Dim Tries As Short
        Do
            Komm.Read("05")
            ' A cancelled read counts as a communication error, so Read then skips evaluating the
            ' value.
            If Not Komm.Cancel And Komm.BCC Then
                Me.deviceID = Komm.Item("FACTORYNUMBER")
                ComError = False
                shpComm.FillColor = Color.Lime
            Else
                ComError = True
                shpComm.FillColor = Color.Red
            End If
            Tries = Tries + 1
        Loop Until Not ComError Or Tries = MaxTries Or Komm.Cancel
        ' Tries reaches 2 only when the first attempt failed.
        If Tries > 1 Then Debug.Print("Mehr als ein Leseversuch vom VC-Normal")
    End Sub
    '----------------------------------------------------------------------------
    'lblPressure_Change: Ändern der Anzeigegenauigkeit
    '                    Ergebnis: Formatierung auf 4 Nachkommastellen
    '----------------------------------------------------------------------------
    Private Sub lblPressure_Change()
        'Parameter: Keine
        'Rückgabewert: Keiner
        lblPressure.Text = CDbl(lblPressure.Text).ToString("0.0000")
    End Sub
    '----------------------------------------------------------------------------
    'lblTemperature_Change: Ändern der Anzeigegenauigkeit
    '                       Ergebnis: Formatierung auf 2 Nachkommastellen
    '----------------------------------------------------------------------------
    Private Sub lblTemperature_Change()
        'Parameter: Keine
        'Rückgabewert: Keiner
        lblTemperature.Text = CDbl(lblTemperature.Text).ToString("0.00")
    End Sub
    Private Sub Command1_Click()

        MsgBox("Normal nicht verfügbar!")

    End Sub



    Private Sub Command2_Click()
        Dim sInput As String
        Dim MyVal As Single

        ' Takes the value from the telegram already read by ReadTel. No new request is sent here.
        sInput = Komm.Item("PRESSURE")
        MyVal = basSystem.ConvertDecimalSeparator(sInput)
        success = True
        ' Passes no Min or Max, so korrValue searches every range for standard 2.
        Call Me.korrValue(MyVal, 2, Result)
        PSoll = Result
        lblPressure.Text = Result

    End Sub

    Private Sub Command3_Click()
        Dim sInput As String
        Dim MyVal As Single

        sInput = Komm.Item("TEMPERATURE")
        MyVal = basSystem.ConvertDecimalSeparator(sInput)
        ' Unlike the pressure path, success is not reset here. Without a correction table it keeps
        ' its earlier value.
        Call Me.korrValue(MyVal, 3, Result)
        lblTemperature.Text = Result
        TSoll = Result

    End Sub


    Public Sub Read()
        buildCOMVC()
        buildSettings(Normal)
        ReadTel()
        If Not ComError Then
            Select Case Normal
                Case 1 'Luftdruck
                    MsgBox("Luftdruck kann von diesem Normal nicht geliefert werden.")
                Case 2
                    Call Command2_Click()
                Case 3
                    Call Command3_Click()
            End Select
        End If
        ' Closes the port whether or not the read succeeded.
        ComVCNormal.ClosePort()
    End Sub
    ''' <summary>
    ''' Returns the factory number from the last telegram, or whatever Komm yields when none was
    ''' read.
    ''' </summary>
    Private Function getNormal() As String
        Dim sInput As String
        sInput = ""
        sInput = Komm.Item("FACTORYNUMBER")
        Return sInput
    End Function

    '******************************************************************************************************************
    '******************************************************************************************************************
    '*** Rutinen aus Normal übernommen
    '******************************************************************************************************************
    '******************************************************************************************************************

    '------------------------------------------------------------------------------
    'korrValue: Korrektur eines Messwertes
    'Eingabeparameter: <Val> - einzustellender Wert (Vorlauf Korrektur)
    '                  <Bereich> 1: absoluter Druck  2: rel. Druck  3: Temperatur
    '------------------------------------------------------------------------------
    Private Sub korrValue(ByRef MyVal As Single, ByRef Normal As Short, ByRef Result As Single, Optional ByRef Min As Single = Nothing, Optional ByRef Max As Single = Nothing)
        Dim bGefunden As Boolean, i As Short
        ' Only slot 1 is filled, so CorrectValue sees exactly one range when a matching range is
        ' found.
        Dim Bereich(1) As TRange

        If KorrTab Then 'Korrektur notwendig
            'Normal suchen, um Bereich zu kennen
            If Min <> 0 Or Max <> 0 Then
                i = 1
                Do
                    ' A range matches only when its bounds and its standard number all equal the
                    ' arguments. The loop stops at the first match.
                    bGefunden = (Bereiche(i).Von = Min And Bereiche(i).Bis = Max And Bereiche(i).Normal = Normal)
                    i = i + 1
                Loop Until bGefunden Or i > UBound(Bereiche)
                If bGefunden Then   'Normal gefunden
                    Bereich(1) = Bereiche(i - 1)
                    success = CorrectValue(MyVal, Bereich, Normal, Result)
                Else
                    ' With no matching range the user decides. Yes keeps the raw value, No leaves
                    ' Result untouched and success False.
                    success = MsgBox("Keine Korrekturtabelle mit passendem Wertebereich gefunden!" & vbCr & FLanguageUtils.GetItem(4293, "Wert trotzdem verwenden?", ""), MsgBoxStyle.YesNo) = MsgBoxResult.Yes
                    If success Then Result = MyVal
                End If
            Else
                'Alle Werte durchsuchen(z.B. bei T)
                success = CorrectValue(MyVal, Bereiche, Normal, Result)
            End If
            If success Then
                lblKorr.Text = Result
            End If
        Else 'Zielbereich ist Normalbereich
            ' Without a correction table the raw value passes through, and success is left as it
            ' was.
            Result = MyVal
        End If
    End Sub

    Private Sub Timer_Renamed_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles myTimer.Tick
        ' Stopping on the first tick makes the timer a one-shot delay.
        myTimer.Stop()
        myTimer.Enabled = False
    End Sub

    Private Sub InitControls()
        ' The double-buffer setting is whatever MyHelper.InitThisForm returns.
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)

        Me.StartPosition = FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Call UpdateLanguage()

    End Sub

    Public Sub UpdateLanguage()
        ' Each caption comes from the language table by ID, with the German text as fallback.
        ' "Batch" is fixed and not translated.
        cmdBatch.Text = "Batch"
        cmdTemperature.Text = FLanguageUtils.GetItem(1769, "Temperatur", "")
        cmdPressure.Text = FLanguageUtils.GetItem(1210, "Druck", "")
        cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        Label1.Text = FLanguageUtils.GetItem(1433, "Fabriknummer", "") & ":"
        lblKorr.Text = FLanguageUtils.GetItem(3968, "Korrektur", "")
        lblTemperatur.Text = FLanguageUtils.GetItem(13, "Temperatur:", "")
        lblP.Text = FLanguageUtils.GetItem(1558, "Druck:", "")
        Label74.Text = FLanguageUtils.GetItem(8136, "Verbindung:", "")

    End Sub

End Class
