' Reads values from a serial measuring device, called a Normal here, and can correct them against
' a table. On load, the port and serial settings come from the device's ini file in DataDir unless
' ComPort and ComSettings were set first, and KorrTab in that file switches correction on.
' Command1, Command2 and Command3 each set Normal to 1, 2 or 3, check that the device answers,
' read through GetBaro, GetPressure or GetTemperature, pass the number through korrValue and store
' it in PLuft, PSoll or TSoll. StartBatch and Timer1 step Normal through Flags one second apart,
' and the shared success flag ends the run on the first failure.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class frmdpi620
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Selects the reading in Read and korrValue; during a batch it is also the 1-based position in
    ''' Flags.
    ''' </summary>
    Public Normal As Short
    Public Result As Single
    Public PLuft As Single
    Public PUeber As Single
    Public PSoll As Single
    Public PressureType As Short
    Public TSoll As Single
    Public Ready As Boolean
    ''' <summary>
    ''' One character per Normal; ReadBatch reads Normal n only when character n is "1".
    ''' </summary>
    Public Flags As String 'Variable to perform check of Flags
    Public Done As Boolean
    ''' <summary>
    ''' Set True on load, cleared by any failed step, and checked by Timer1_Tick and ReadBatch to
    ''' decide whether the batch goes on.
    ''' </summary>
    Public success As Boolean
    Public sDevice As String
    ''' <summary>
    ''' Zero means the port number is read from the ini file on load.
    ''' </summary>
    Public ComPort As Short
    Public ComSettings As String
    Public deviceID As String
    Private sInput As String

    ''' <summary>
    ''' Filled by FillRange on load when KorrTab is set; korrValue searches it from index 1.
    ''' </summary>
    Private Bereiche() As TRange
    Private KorrTab As Boolean

    Const AreaPSensor1 As String = "15"
    Const AreaPSensor2 As String = "16"
    Const ChannelPSensor1 As String = "2"
    Const ChannelPSensor2 As String = "3"

    ''' <summary>
    ''' Set to "2" or "3" by GetPressure and read by getPressureType, so GetPressure must run first.
    ''' </summary>
    Private activeChannel As String

    Private _comm_1 As MySerialCom = Nothing
	
	Public Sub New ()
		MyBase.New()
		InitializeComponent()
		' Runs after InitializeComponent because it sets properties and texts of the controls that
		' call creates.
		InitControls()
	End Sub
	
	Private Sub frmdpi620_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
		Dim tmp As String
		
		Dim MyFile, MySection, MyKey, MyDefault As String
		
		Dim Init As String = ""
		Dim PruefString As String ' Prüfsummenberechnung und Vergleich
		
		success = True
		
		' An error in any statement from here to OpenPort, including a bad ini value, is left for
		' the Err check below.
		On Error Resume Next
		If ComPort = 0 Then
			MyFile = DataDir & "\" & sDevice & ".ini"
			MySection = "General"
			MyKey = "Interface"
			MyDefault = "COM1"
			tmp = ReadPrivateProfileString(MyFile, MySection, MyKey, MyDefault, True)
			' Keeps the text after the first three characters, so "COM3" gives 3.
			ComPort = CShort(Mid(tmp, 4, Len(tmp) - 3))
		End If
		If ComSettings = "" Then
			MyFile = DataDir & "\" & sDevice & ".ini"
			MySection = "General"
			MyKey = "Baud"
			MyDefault = "19200"
			tmp = ReadPrivateProfileString(MyFile, MySection, MyKey, MyDefault, True)
			' With all defaults the settings string is "19200,n,8,1".
			tmp = tmp & "," & ReadPrivateProfileString(MyFile, MySection, "Parity", "n", True)
			tmp = tmp & "," & ReadPrivateProfileString(MyFile, MySection, "DataBits", "8", True)
			tmp = tmp & "," & ReadPrivateProfileString(MyFile, MySection, "StopBits", "1", True)
			FComm1.SetSettings(tmp)
		Else
			FComm1.SetSettings(ComSettings)
		End If
		FComm1.OpenPort(ComPort)

		If Err.Number > 0 Then
			MsgBox(FLanguageUtils.GetItem(3959, "Schnittstelle konnte nicht geöffnet werden! Bitte überprüfen Sie die Einstellungen.", ""))
			Ready = False
			success = False
			Exit Sub ' Form_Load
		End If
		
		On Error GoTo 0
		' Only the exact value "1" switches the correction table on.
		KorrTab = ReadPrivateProfileString(DataDir & "\" & sDevice & ".ini", "General", "KorrTab", "0", True) = "1"
		If KorrTab Then
			' FillRange fills Init and Bereiche; Init is then checksummed with GeneriereBCC2 and
			' compared with the Check key.
			FillRange(Init, sDevice, Bereiche)
			
			PruefString = ReadPrivateProfileString(DataDir & "\" & sDevice & ".ini", "General", "Check", "", True)
			' ist Prüfsumme im Korrekturfile 32766 String falsch, dann wurde noch keine eingelesen
			If PruefString <> GeneriereBCC2(Init) Then
				' A mismatch only warns; the table stays in use.
				MsgBox(FLanguageUtils.GetItem(3897, "Prüfsumme falsch", ""))
			End If
		End If
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Dim Answer As String
		Dim Value As String
        Answer = ""
        Normal = 1
        deviceID = getNormal()
        If deviceID > "" Then
            Value = GetBaro()
            ' GetBaro returns "" on failure, so correction is skipped and the previous Result and
            ' PLuft stay.
            If IsNumeric(Value) Then
                korrValue(ConvertDecimalSeparator(Value), Normal, Result)
                Me.txtAnswer.Text = Result
                PLuft = Result
            End If
        Else
            success = False
            MsgBox(FLanguageUtils.GetItem(8237, "Normal kann nicht kontaktiert werden", ""))
        End If
    End Sub
	
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        Dim value As String
        Normal = 2
        deviceID = getNormal()

        If deviceID > "" Then
            value = ConvertDecimalSeparator(GetPressure())
            If IsNumeric(value) Then
                Dim Min As Single
                Dim Max As Single
                Dim [Type] As Short

                ' Must follow GetPressure, which set activeChannel; Min and Max pick the matching
                ' correction range in korrValue.
                getPressureType(Min, Max, [Type])
                korrValue(ConvertDecimalSeparator(value), Normal, Result, Min, Max)
                PSoll = Result
                Me.txtAnswer.Text = Result
            End If
        Else
            success = False
            MsgBox(FLanguageUtils.GetItem(8237, "Normal kann nicht kontaktiert werden", ""))
        End If
    End Sub
	
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		Dim Value As String
        Normal = 3
        deviceID = getNormal()
        If deviceID > "" Then
            Value = GetTemperature()
            If IsNumeric(Value) Then
                ' Only this handler resets success before correcting; the other two leave it as
                ' the reading left it.
                success = True
                korrValue(ConvertDecimalSeparator(Value), Normal, Result)
                Me.txtAnswer.Text = Result
                TSoll = Result
            End If
        Else
            success = False
            MsgBox(FLanguageUtils.GetItem(8237, "Normal kann nicht kontaktiert werden", ""))
        End If
    End Sub

	''' <summary>
	''' The first Timer1 tick, one second later, runs ReadBatch for Normal 1.
	''' </summary>
	Public Sub StartBatch()
		Normal = 1
		Timer1.Interval = 1000
		Timer1.Enabled = True
	End Sub
	
	''' <summary>
	''' Each call either ends the batch or advances Normal and re-arms Timer1. With Flags "101" it
	''' reads 1, skips 2, reads 3 and sets Done when Normal reaches 4.
	''' </summary>
	Public Sub ReadBatch()
		
		' Cancel sets Ready rather than Done and does not re-arm the timer.
		If gVCPCState.bCancel = True Then
			Ready = True
			success = False
			Exit Sub
		End If
		If Normal > Len(Flags) Then
			Done = True
			Exit Sub
		End If
		If Mid(Flags, Normal, 1) = "1" Then
			Read() 'Read this Channel
			If success Then
				Normal = Normal + 1
				Timer1.Interval = 1000
				Timer1.Enabled = True
			Else
				' A failed read ends the batch without re-arming the timer.
				Done = True
				Exit Sub
			End If
		Else
			Normal = Normal + 1
			Timer1.Interval = 1000
			Timer1.Enabled = True
		End If
	End Sub
	
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		' Disabled first so no nested tick starts while GetAnswer calls DoEvents during a reading.
		Timer1.Enabled = False
		If success = True Then
			Debug.Print("Batch-Timer: Ready")
			ReadBatch()
		Else
			Debug.Print("Batch-Timer: NOT Ready")
            ' Closing errors are ignored so Done is still set.
            On Error Resume Next
            FComm1.ClosePort()
            Done = True
		End If
	End Sub
	
	Public Sub Read()
        Debug.Print("Read!")
		' Values outside 1 to 3 read nothing but still send the closing command.
		Select Case Normal
			Case 1
                Command1_Click(Command1, New System.EventArgs())
            Case 2
                Command2_Click(Command2, New System.EventArgs())
            Case 3
                Command3_Click(Command3, New System.EventArgs())
        End Select
        ' Sent after every read, following the #KM=R that getNormal sends first.
        FComm1.WriteData("#KM=L" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Sends #KM=R, waits 500 ms, and returns the RI? and SN? replies joined by "-", or "" when the
    ''' first RI? reply is empty; RI? is asked twice.
    ''' </summary>
    Private Function getNormal() As String

        Dim Answer As String
        Dim Check As String
        Answer = ""

        FComm1.WriteData("#KM=R" & vbCrLf)
        Kernel32.Sleep(500)
        Check = GetAnswer("RI?")
        If Check > "" Then
            Answer = GetAnswer("RI?") & "-" & GetAnswer("SN?")
        End If

        getNormal = Answer
    End Function

    Private Function GetBaro() As String
        Dim ErrorCode As String
        Dim Value As String
        ErrorCode = ""

        GetBaro = ""

        ' Channel 2 with value 15, the same as ChannelPSensor1 and AreaPSensor1.
        FComm1.WriteData("#SF2=15,0" & vbCrLf)
        GetAnswer("IS2?") ' Quit Autoscan status
        GetAnswer("PI2?") ' Quit Autoscan reply
        If isReady(ErrorCode) Then
            Value = GetAnswer("IV2?", ErrorCode)
            ' The code is the RE? reply that GetAnswer fetches because ErrorCode is passed; 0
            ' means the reading is used.
            If CShort(ErrorCode) = 0 Then
                GetBaro = Value
            Else
                success = False
            End If
        Else
            ' Reached when SG0? never returned "1"; isReady has already shown its own message.
            MsgBox(FLanguageUtils.GetItem(3959, "Schnittstelle konnte nicht geöffnet werden! Bitte überprüfen Sie die Einstellungen.", ""))
            success = False
            Exit Function
        End If
    End Function
	
	Private Function GetPressure() As String
		Dim ErrorCode As String
		Dim Value, Answer As String
		Dim Channel As Short
		ErrorCode = ""
		
		GetPressure = ""
		
		' Get Pressure Channel
		FComm1.WriteData("#SF3=16,0" & vbCrLf)
		Answer = GetAnswer("PI3?")
		' Takes the first comma-separated field; the appended "," makes a reply without a comma
		' work too, so "1,0" and "1" both give 1.
		Channel = CShort(Val(Mid(Answer, 1, VB.InStr(Answer & ",", ",") - 1)))
		' Channel 3 is tried first; channel 2 only when 3 did not report 1.
		If Channel = 1 Then
			activeChannel = "3"
		Else
			FComm1.WriteData("#SF2=15,0" & vbCrLf)
            Answer = GetAnswer("PI2?")
			Channel = CShort(Val(Mid(Answer, 1, VB.InStr(Answer & ",", ",") - 1)))
			If Channel = 1 Then
				activeChannel = "2"
			Else
				MsgBox(FLanguageUtils.GetItem(8256, "Kein Drucksensor aktiv!", ""))
				success = False
			End If
		End If
		
		' success must still be True from earlier steps; otherwise nothing is read.
		If success Then
            FComm1.WriteData("#SU" & activeChannel & "=1" & vbCrLf)
            If isReady(ErrorCode) Then
                Value = GetAnswer("IV" & activeChannel & "?", ErrorCode)
                If CShort(ErrorCode) = 0 Then
                    GetPressure = Value
                Else
                    MsgBox(FLanguageUtils.GetItem(8259, "Fehlercode vom", "") & " dpi602G: " & ErrorCode)
                    success = False
                End If
            End If
        End If
    End Function

    Private Function GetTemperature() As String
        Dim ErrorCode As String
        Dim Value As String
        ErrorCode = ""

        GetTemperature = ""

        ' Sets up channel 0 before polling readiness; the value comes from IV0,0?.
        FComm1.WriteData("#SF0=8,0" & vbCrLf)
        FComm1.WriteData("#SR=4" & vbCrLf)
        FComm1.WriteData("#SU=0" & vbCrLf)
        If isReady(ErrorCode) Then
            Value = GetAnswer("IV0,0?", ErrorCode)
            If CShort(ErrorCode) = 0 Then
                GetTemperature = Value
            Else
                success = False
            End If
        Else
            success = False
        End If
    End Function

    Private Sub getPressureType(ByRef Min As Single, ByRef Max As Single, ByRef PType As Short)
        Dim Buffer As String
        Buffer = GetAnswer("IS" & activeChannel & "?")
        Min = CSng(ConvertDecimalSeparator(Mid(Buffer, 1, InStr(Buffer, ",") - 1)))
        Buffer = Mid(Buffer, InStr(Buffer, ",") + 1)
        Max = CSng(ConvertDecimalSeparator(Mid(Buffer, 1, InStr(Buffer, ",") - 1)))
        Buffer = Mid(Buffer, InStr(Buffer, ",") + 1)
        ' A reply of "0,2000,1" gives Min 0, Max 2000 and type 1. Min and Max go through
        ' ConvertDecimalSeparator.
        PType = CShort(Buffer)
        ' Stored in both the ByRef parameter and the PressureType field.
        PressureType = CShort(Buffer)
    End Sub

    ' Is unit ready
    Private Function isReady(ByRef ErrorCode As String) As Boolean
        Dim DeviceReady As Boolean

        Dim Errors As Short
        Errors = 0
        ' Each poll also fills ErrorCode from RE?, because ErrorCode is passed to GetAnswer.
        Do
            Errors = Errors + 1
            Kernel32.Sleep(50)
            DeviceReady = (GetAnswer("SG0?", ErrorCode) = "1")
        Loop Until DeviceReady Or (Errors > 3)

        ' DeviceReady means "1" was received within the four polls.
        If Not DeviceReady Then
            MsgBox("Device not ready!")
            ' Callers then get a nonzero code as well as False.
            ErrorCode = "1"
        End If

        isReady = DeviceReady
    End Function

	''' <summary>
	''' Sends "#" &amp; Request and collects input every 50 ms until a CRLF arrives or 21 polls
	''' pass. The text after the first "=" is returned, so "IV2=1013.2" plus CRLF gives "1013.2";
	''' without CRLF or "=" the result is "".
	''' </summary>
	Public Function GetAnswer(ByRef Request As String, Optional ByRef ErrorCode As String = Nothing) As String
		Dim isr As Short
		Dim Answer, InASC As String
        Answer = ""

        FComm1.WriteData("#" & Request & vbCrLf)
		isr = 0
		InASC = ""
		Do 
			Kernel32.Sleep(50)
            InASC = InASC & FComm1.ReadData
            System.Windows.Forms.Application.DoEvents()
			isr = isr + 1
		Loop Until (VB.InStr(InASC, vbCrLf) > 0) Or (isr > 20)
		LogPrint("Request, Counter, Answer: " & Request & ", " & isr & ", " & InASC, False)
		
		' Passing ErrorCode costs a second exchange with RE?; excluding RE? itself stops the
		' recursion.
		If Not IsNothing(ErrorCode) And Request <> "RE?" Then
			ErrorCode = GetAnswer("RE?")
		End If
		
		If VB.InStr(InASC, vbCrLf) > 0 Then
            ' Drops the last two characters as the CRLF.
            InASC = VB.Left(InASC, VB.Len(InASC) - 2)
			If VB.InStr(InASC, "=") > 0 Then
				Answer = Mid(InASC, VB.InStr(InASC, "=") + 1)
			End If
		End If
		
		GetAnswer = Answer
	End Function
	
	''' <summary>
	''' Without KorrTab the value passes through unchanged. With it, a nonzero Min or Max selects
	''' the one entry with exactly those bounds and this Normal; otherwise CorrectValue gets the
	''' whole table. Result and success return to the caller.
	''' </summary>
	Private Sub korrValue(ByRef MyVal As Single, ByRef Normal As Short, ByRef Result As Single, Optional ByRef Min As Single = 0, Optional ByRef Max As Single = 0)
		Dim b As Short
		Dim Found As Boolean
		Dim Bereich(1) As TRange
		
		If KorrTab Then
			If Min <> 0 Or Max <> 0 Then
				' Index 0 is skipped; the search covers 1 to UBound.
				b = 1
				Do 
					Found = ((Bereiche(b).Von = Min) And (Bereiche(b).Bis = Max) And (Bereiche(b).Normal = Normal))
					b = b + 1
				Loop Until Found Or (b > UBound(Bereiche))
				If Found Then
					' b was advanced past the match, so the entry is at b - 1; it goes into slot
					' 1, matching the 1-based use of Bereiche.
					Bereich(1) = Bereiche(b - 1)
					success = CorrectValue(MyVal, Bereich, Normal, Result)
				Else
					' Yes keeps the raw value; No leaves success False and Result unchanged.
					success = (MsgBox(FLanguageUtils.GetItem(8270, "Keine Korrekturtabelle mit passendem Wertebereich gefunden!", "") & vbCr & FLanguageUtils.GetItem(4293, "Wert trotzdem verwenden?", ""), MsgBoxStyle.YesNo) = MsgBoxResult.Yes)
					If success Then
						Result = MyVal
					End If
				End If
			Else
				success = CorrectValue(MyVal, Bereiche, Normal, Result)
			End If
			
			If success Then
				Me.txtKorrAnswer.Text = CStr(Result)
			End If
		Else
			Result = MyVal
		End If
		
	End Sub
	' Make the form visible unless frmSend or frmIECCom is open
	Private Sub makeFormVisibleIfNeccessary()
		Dim i As Short
		Dim visFlag As Boolean
		
		visFlag = False
		For i = 0 To System.Windows.Forms.Application.OpenForms.Count - 1
			If System.Windows.Forms.Application.OpenForms.Item(i).Name = "frmSend" Or System.Windows.Forms.Application.OpenForms.Item(i).Name = "frmIECCom" Then
				visFlag = True
			End If
		Next 
		If Not visFlag Then
			Me.Visible = True
		End If
	End Sub
	
    Private Sub InitControls()
        DoubleBuffered = MyHelper.InitThisForm(Me, False)
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        UpdateLanguage()
    End Sub
	
	Public Sub UpdateLanguage()
        cmdCancel.Text = FLanguageUtils.GetItem(677, "&Abbrechen", "")
        cmdOK.Text = "&OK"
        Label2.Text = FLanguageUtils.GetItem(3967, "Werte der Normale werden eingelesen - Bitte warten!", "")
        Label6.Text = FLanguageUtils.GetItem(3968, "Korrektur", "")
        Label5.Text = FLanguageUtils.GetItem(3969, "AbweichDiff", "")
        Label3.Text = FLanguageUtils.GetItem(3971, "Antwort:", "")
        Label1.Text = FLanguageUtils.GetItem(3973, "Antwort korrig.:", "")
        Me.Text = FLanguageUtils.GetItem(3966, "Kontrollanzeige", "") & " dpi620G"
    End Sub

    Public Property FComm1() As MySerialCom
        Get
            If _comm_1 Is Nothing Then
                ' Used until Load calls SetSettings and OpenPort with the ini or ComSettings
                ' values.
                _comm_1 = New MySerialCom(9600, System.IO.Ports.Parity.Space,
                                          System.IO.Ports.StopBits.One, 7, "COM1")
                _comm_1.RtsEnable = False
                ' 63 is the ASCII code of "?", which replaces bytes received with a parity error.
                _comm_1.FSerialCOM.ParityReplace = 63
                _comm_1.FSerialCOM.Handshake = IO.Ports.Handshake.None
            End If
            Return _comm_1
        End Get
        Set(value As MySerialCom)
            _comm_1 = value
        End Set
    End Property

    Private Sub frmdpi620_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Clearing the field makes a later FComm1 access build a new port object.
        _comm_1?.ClosePort()
        _comm_1 = Nothing
    End Sub

End Class
