''' <summary>
''' Adjusts a device's pressure and temperature sensors from stored measurement points. It reads the
''' current sensor registers, fits offset and gain corrections, shows the statistics, writes new
''' registers and appends the result to sensor files. Registers travel either through a job list run
''' by frmSend (CommType "FTL") or through CIECKomm telegrams (CommType "IEC"), and both paths fill
''' the same SensorPar, TOffset and TGain slots with OldValue. ReadKorrekturPunkte loads the flagged
''' rows for key, Berechnen fits them and Statistik turns the fit into editable text boxes, so these
''' three run in that order. cmdJustage_Click derives NewValue from the text boxes, sends it,
''' rereads the device into OldValue, compares the two and writes the PMD and TMD files when they
''' agree, then unflags the points.
''' </summary>
Friend Class frmJustage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Record key of the measurement: ReadKorrekturPunkte, ResetKorrekturPunkte and the point
    ''' selector all look up "Messpunkte" rows by it, and InitJustage does nothing while it is
    ''' empty.
    ''' </summary>
    Public key As String
    ''' <summary>
    ''' Device type text. "KMU" always unlocks the temperature gain, fits temperatures in Celsius
    ''' terms and limits the offset search to -3.00 to 3.00. "VC3" and "VCC" show the gain box only
    ''' when TGAIN is not write locked.
    ''' </summary>
    Public Kennung As String
    ''' <summary>
    ''' Set to "FTL" by a successful InitVC and to "IEC" by InitIECDevice; cmdStart_Click and
    ''' cmdJustage_Click choose the transfer path from it, and any value other than "FTL" goes the
    ''' IEC way.
    ''' </summary>
    Private CommType As String
    ''' <summary>
    ''' Transfer dialog for IEC writes, created fresh on each adjustment; FillIECParams fills its
    ''' StoreValues from index 1 and CheckIECAccept checks them afterwards.
    ''' </summary>
    Private IECExtfrm As frmIECComExt

    ''' <summary>
    ''' One register: Param is the job-list name, DEA the IEC identifier, OldValue the value last
    ''' read from the device and NewValue the value the adjustment will send.
    ''' </summary>
    Private Structure TDataElement
        Dim Param As String
        Dim DEA As String
        Dim OldValue As Double
        Dim NewValue As Double
    End Structure

    ''' <summary>
    ''' Slots 1 to 24 in fixed order: PSENSB00 to PSENSB33 in 1 to 16, PSENSY0 to PSENSY3 in 17 to
    ''' 20 and PSENSZ0 to PSENSZ3 in 21 to 24, with slot 0 unused. FillSensDatVC relies on the read
    ''' jobs arriving in this order, and FillIECParams sends slots 1 to 16 only.
    ''' </summary>
    Private SensorPar(24) As TDataElement
    ''' <summary>
    ''' Number of points flagged PVerw. Zero skips the pressure fit, the PSENSB writes and the PMD
    ''' file.
    ''' </summary>
    Private PPoints As Short
    ''' <summary>
    ''' Pressure fit result used as intercept and slope of the deviation over Soll; Statistik shows
    ''' -offset*1000 in txtOffset and 1 - gain in txtGain.
    ''' </summary>
    Private offset As Double
    Private gain As Double

    ''' <summary>
    ''' Number of points flagged TVerw; Temperatures holds them in Kelvin from index 1.
    ''' </summary>
    Private TPoints As Short
    Private Temperatures() As TValues
    ''' <summary>
    ''' Pressure points from index 1 with Soll, Ist and PCTime, plus Korr, which Berechnen or the
    ''' pressure graph sets.
    ''' </summary>
    Private PValues() As TValues

    ''' <summary>
    ''' Temperature fit result from TFitReg. Berechnen negates offsetT after the search, so
    ''' Statistik shows -offsetT in txtTOffset and gainT in txtTGain.
    ''' </summary>
    Private offsetT As Double
    Private gainT As Double
    ''' <summary>
    ''' TOffset carries register TSENSORADJUST and TGain carries TGAIN; they are read and written
    ''' alongside SensorPar.
    ''' </summary>
    Private TOffset As TDataElement
    Private TGain As TDataElement

    ''' <summary>
    ''' Set in InitJustage: true when TGAIN is not write locked or the device is KMU. TFitReg
    ''' searches gains only when it is true; otherwise the gain stays 1.
    ''' </summary>
    Private UseTGain As Boolean

    ''' <summary>
    ''' IEC identifiers for header and range values. GetValue matches incoming names against their
    ''' DEA fields, so InitIECDevice must set these first.
    ''' </summary>
    Private FactoryNrElem As TDataElement
    Private Eichebene As TDataElement
    Private MeasurePlaceElem As TDataElement
    Private CustomerCodeElem As TDataElement
    Private TSensorID As TDataElement
    Private TMax As TDataElement
    Private TMin As TDataElement
    Private PSensorID As TDataElement
    Private PMax As TDataElement
    Private PMin As TDataElement


    ''' <summary>
    ''' Set when the VC read fails or the user declines a point-spread warning; while it is true,
    ''' Statistik skips the temperature part. Only a confirmed point selection sets it back to
    ''' false.
    ''' </summary>
    Private Cancel As Boolean

    ''' <summary>
    ''' Range indices from the device. iTRange 5 means fTMin and fTMax come from the device's own
    ''' limits; any other value picks the pair from gcVCPC.aTRange. An iPRange below 8 makes the
    ''' pressure graph use gcVCPC.aPRange, otherwise fPMax.
    ''' </summary>
    Private iPRange As Short
    ''' <summary>
    ''' Filled from PMAX/PMIN or the IEC values. CheckPitchP uses their difference, and fPMax also
    ''' goes into a generated PMD header.
    ''' </summary>
    Private fPMax As Single
    Private fPMin As Single
    Private iTRange As Short
    Private fTMin As Single
    Private fTMax As Single

    Private MRS As ADODB.Recordset = New ADODB.Recordset
    ''' <summary>
    ''' Rows of table "Messpunkte" for key, filled by ADODatenDB.SeekRecSet and reused for both
    ''' reading and resetting the flags.
    ''' </summary>
    Private MPRS As ADODB.Recordset = New ADODB.Recordset
    'Database MessungsRecordSet
    Private ID As Integer
    ''' <summary>
    ''' Created anew by each InitIECDevice. cmdJustage_Click reuses it for the reread, so the IEC
    ''' path needs an earlier InitIECDevice.
    ''' </summary>
    Private IECKomm As CIECKomm
    ''' <summary>
    ''' Same object as IECKomm, used through the base type for Read and Cancel, while OrigTel is
    ''' taken from IECKomm.
    ''' </summary>
    Private Komm As _CBaseKomm

    ''' <summary>
    ''' Button array built in InitControls: index 0 selects pressure points, index 1 temperature
    ''' points.
    ''' </summary>
    Public cmdSelectMeasurePts() As System.Windows.Forms.Button

    Private Sub frmJustage_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Gain 1 and offset 0 are neutral: they leave every register unchanged in CalcNewParams
        ' until Statistik or a graph dialog replaces them.
        txtDate.Text = Now.ToString("dd.MM.yyyy ")
        txtTime.Text = Now.ToString("HH:mm:ss ")
        txtOffset.Text = 0
        txtGain.Text = 1
    End Sub

    'Als erstes Messungen auswählen und
    Private Sub frmJustage_Shown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Shown
        InitJustage()
    End Sub

    Private Sub InitJustage()
        ' Runs when the form is first shown and after Neu lesen, so closing a graph or message
        ' keeps the values in the text boxes. Nothing happens while the Eichschalter is closed or
        ' key is empty.
        If gVCPCState.Rights.fEichschalter = False Then
            txtMeldung.Text = FLanguageUtils.GetItem(1389, "Bitte Eichschalter öffnen!")
            cmdStart.Text = "&" + FLanguageUtils.GetItem(1390, "Neu lesen")
            Exit Sub
        End If

        If key = "" Then Exit Sub

        'Informationen über Messpunkte aus der DB einlesen
        ReadKorrekturPunkte()

        ' Fitting runs only when some points are flagged. UseTGain is set before Berechnen because
        ' TFitReg reads it.
        If PPoints <> 0 Or TPoints <> 0 Then
            cmdStart.Visible = False
            cmdJustage.Enabled = True
            'CHECK Gain Freisschaltung
            UseTGain = Not WriteLocked("TGAIN") Or Kennung = "KMU"
            'Berechnungen
            Berechnen()
        End If
        ' The graph buttons appear only for quantities that have points; Statistik then enables or
        ' disables them.
        If PPoints > 0 Then cmdShowGrafik.Visible = True
        If TPoints > 0 Then cmdShowTGrafik.Visible = True

        'Statistik-Anzeige füllen
        Statistik()

    End Sub

    Private Sub cmdStart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStart.Click
        ' Until InitVC has succeeded once, CommType is not "FTL", so this button reads over IEC.
        ' After the read, InitJustage refits with the fresh device values.
        If CommType = "FTL" Then
            InitVC()
        Else
            InitIECDevice()
        End If

        InitJustage()
    End Sub

    Public Sub InitVC()
        'VC-Init( als Sende-Funktion mit fenster
        Dim sendDialog As New frmSend
        ' The job list must exist before frmSend is shown; FillHeaderVC and FillSensDatVC then
        ' pick the answers out of gaJobList.
        CreateJobList()
        sendDialog.ShowDialog()

        ' On failure CommType stays as it was, and Cancel suppresses the temperature statistics
        ' until new points are chosen.
        If VCCommOK Then
            FillHeaderVC()
            FillSensDatVC()
            CommType = "FTL"
        Else
            Cancel = True
        End If
    End Sub

    Public Sub InitIECDevice()
        ' Each call makes a new CIECKomm and reassigns every identifier, so repeated reads start
        ' from the same mapping.
        IECKomm = New CIECKomm()
        CommType = "IEC"

        FactoryNrElem.DEA = "abc"
        Eichebene.DEA = "adf"
        MeasurePlaceElem.DEA = "zada"
        CustomerCodeElem.DEA = "zaa"

        TSensorID.DEA = "zjcb"
        TMax.DEA = "zjcc"
        TMin.DEA = "zjcd"
        PSensorID.DEA = "zjbb"
        PMax.DEA = "zjbc"
        PMin.DEA = "Zjbd"

        ' Slots follow the VC job-list order, so CheckPParameter and WritePMDFile treat both paths
        ' alike.
        SensorPar(1).DEA = "zjbga" : SensorPar(1).Param = "PSENSB00"
        SensorPar(2).DEA = "zjbgb" : SensorPar(2).Param = "PSENSB01"
        SensorPar(3).DEA = "zjbgc" : SensorPar(3).Param = "PSENSB02"
        SensorPar(4).DEA = "zjbgd" : SensorPar(4).Param = "PSENSB03"
        SensorPar(5).DEA = "zjbge" : SensorPar(5).Param = "PSENSB10"
        SensorPar(6).DEA = "zjbgf" : SensorPar(6).Param = "PSENSB11"
        SensorPar(7).DEA = "zjbgg" : SensorPar(7).Param = "PSENSB12"
        SensorPar(8).DEA = "zjbgh" : SensorPar(8).Param = "PSENSB13"
        SensorPar(9).DEA = "zjbgi" : SensorPar(9).Param = "PSENSB20"
        SensorPar(10).DEA = "zjbgj" : SensorPar(10).Param = "PSENSB21"
        SensorPar(11).DEA = "zjbgk" : SensorPar(11).Param = "PSENSB22"
        SensorPar(12).DEA = "zjbgl" : SensorPar(12).Param = "PSENSB23"
        SensorPar(13).DEA = "zjbgm" : SensorPar(13).Param = "PSENSB30"
        SensorPar(14).DEA = "zjbgn" : SensorPar(14).Param = "PSENSB31"
        SensorPar(15).DEA = "zjbgo" : SensorPar(15).Param = "PSENSB32"
        SensorPar(16).DEA = "zjbgp" : SensorPar(16).Param = "PSENSB33"
        ' PSENSY and PSENSZ carry no identifier here. CalcNewParams copies their OldValue to
        ' NewValue, and FillIECParams sends only slots 1 to 16.
        SensorPar(17).Param = "PSENSY0"
        SensorPar(18).Param = "PSENSY1"
        SensorPar(19).Param = "PSENSY2"
        SensorPar(20).Param = "PSENSY3"
        SensorPar(21).Param = "PSENSZ0"
        SensorPar(22).Param = "PSENSZ1"
        SensorPar(23).Param = "PSENSZ2"
        SensorPar(24).Param = "PSENSZ3"

        TOffset.DEA = "zjce" : TGain.DEA = "zjcf"

        'Parameterabfrage IEC
        Komm = IECKomm

        ' If the read is cancelled nothing is parsed: the OldValues keep what they held before
        ' (zero on first use) and the range indices keep their earlier values.
        Komm.Read(21)
        If (Komm.Cancel = False) Then
            getDEValues(IECKomm.OrigTel)
        End If

        For Each Para As TDataElement In SensorPar
            Debug.Print(Para.OldValue)
        Next

    End Sub

    ''' <summary>
    ''' Parses a telegram of entries of the form name(value), starting after the first Chr(2). After
    ''' each closing bracket it skips that bracket plus two more characters before the next name. It
    ''' stops once no "(" or no ")" follows.
    ''' </summary>
    Private Sub getDEValues(ByVal Tel As String)
        Dim pos As Integer
        Dim DEA As String
        Dim Value As String
        Dim SOX As String

        SOX = Chr(2)

        pos = InStr(1, Tel, SOX) + 1
        ' Trace for Chr(2)+"A(1.5)xyB(2)": pos 2 gives name "A" and value "1.5", and pos jumps
        ' from the ")" at 7 to 10. The next pass gives "B" and "2", and pos becomes 16, past every
        ' bracket, so the loop ends. With no Chr(2), InStr returns 0 and parsing starts at 1.
        Do
            DEA = Mid(Tel, pos, InStr(pos, Tel, "(") - pos)
            pos = InStr(pos, Tel, "(") + 1
            Value = Mid(Tel, pos, InStr(pos, Tel, ")") - pos)
            GetValue(DEA, Value)
            pos = InStr(pos, Tel, ")") + 3
            ' The test runs after each entry, so the first entry is always parsed. A telegram with
            ' no "(" after pos gives Mid a negative length, which throws.
            If (InStr(pos, Tel, "(") = 0 Or InStr(pos, Tel, ")") = 0) Then Exit Do
        Loop

        ' Fixed after every IEC parse: iTRange 5 makes WriteTMDFile write fTMin..fTMax, and
        ' iPRange 8 makes the pressure graph scale to fPMax.
        iTRange = 5
        iPRange = 8 '0,1bar

    End Sub

    Public Function FPValue(ByVal sValue As String) As Double
        ' Every numeric IEC value in GetValue goes through this conversion.
        FPValue = ConvertDecimalSeparator(sValue)
    End Function

    Private Sub GetValue(ByVal DEA As String, ByVal Value As String)
        Dim i As Integer
        ' Names are compared with the DEA fields in Case order, so the first matching field wins.
        ' Names matching no field fall through to the SensorPar search, and names matching nothing
        ' are ignored.
        Select Case DEA
            Case TOffset.DEA
                TOffset.OldValue = FPValue(Value)
            Case TGain.DEA
                TGain.OldValue = FPValue(Value)
            Case FactoryNrElem.DEA
                FactoryNumber.Text = Value
            Case Eichebene.DEA
                ' CType from a string to Boolean accepts True/False or a number (nonzero is True)
                ' and throws on other text. The result is the switch state that InitJustage and
                ' cmdSelectMeasurePts_Click test.
                gVCPCState.Rights.fEichschalter = CType(Value, Boolean)
            Case MeasurePlaceElem.DEA
                MeasurePlace.Text = Value
            Case CustomerCodeElem.DEA
                CustomerCode.Text = Value
            Case TSensorID.DEA
                TSensID.Text = Value
            Case TMax.DEA
                fTMax = FPValue(Value)
            Case TMin.DEA
                fTMin = FPValue(Value)

            Case PSensorID.DEA
                PSensID.Text = Value
            Case PMax.DEA
                fPMax = FPValue(Value)
            Case PMin.DEA
                fPMin = FPValue(Value)
            Case Else
                ' Every slot with a matching identifier is updated, not just the first.
                For i = 1 To UBound(SensorPar)
                    If SensorPar(i).DEA = DEA Then
                        SensorPar(i).OldValue = FPValue(Value)
                    End If
                Next
        End Select
    End Sub

    'Inhalte der Module mit VC-Infos füllen
    Private Sub FillSensDatVC()
        Dim i As Short
        Dim Cnt As Short
        Cnt = 0
        ' Only read jobs count. Each PSENSB, PSENSY or PSENSZ answer goes to the next slot and
        ' overwrites its Param, so slot numbers follow job order rather than register names. After
        ' CreateJobListWrite only the 16 PSENSB reads exist, so slots 1 to 16 are refreshed and 17
        ' to 24 keep their values.
        For i = 1 To UBound(gaJobList)
            If gaJobList(i).sRW = "R" Then
                ' An answer VCGetValue cannot convert is skipped. Cnt has already advanced at that
                ' point, so that slot keeps its previous OldValue.
                Try
                    Select Case Mid(gaJobList(i).sFunction, 1, 6)
                        Case "PSENSB", "PSENSY", "PSENSZ"
                            Cnt = Cnt + 1
                            SensorPar(Cnt).Param = gaJobList(i).sFunction
                            SensorPar(Cnt).OldValue = VCGetValue(gaJobList(i).sRealAnswer, "FLOAT")
                    End Select

                    If gaJobList(i).sFunction = "TSENSORADJUST" Then
                        TOffset.OldValue = VCGetValue(gaJobList(i).sRealAnswer, "FLOAT")
                    End If

                    If gaJobList(i).sFunction = "TGAIN" Then
                        TGain.OldValue = VCGetValue(gaJobList(i).sRealAnswer, "FLOAT")
                    End If

                Catch ex As Exception
                End Try
            End If
        Next i
    End Sub

    Private Sub CreateJobList()

        ' Clearing gaJobList and the command counter keeps jobs from an earlier run out of the new
        ' list.
        gaJobList = Nothing
        gVCPCState.lngNumberOfJobCommands = 0

        ' POWERUP comes first and VCPowerDown last. TRANGE must stay before TMAX and TMIN, because
        ' FillHeaderVC decides from iTRange whether those answers are used. The PSENS reads must
        ' stay in SensorPar slot order.
        AddCommand("POWERUP", "R", "POWERUP")
        VCIDDATA()
        AddCommand("PSENSID", "R", "JOBWORK")
        AddCommand("PRANGE", "R", "JOBWORK")
        AddCommand("PMAX", "R", "JOBWORK")
        AddCommand("PMIN", "R", "JOBWORK")
        AddCommand("TSENSID", "R", "JOBWORK")
        AddCommand("TRANGE", "R", "JOBWORK")
        AddCommand("PSENSB00", "R", "JOBWORK")
        AddCommand("PSENSB01", "R", "JOBWORK")
        AddCommand("PSENSB02", "R", "JOBWORK")
        AddCommand("PSENSB03", "R", "JOBWORK")
        AddCommand("PSENSB10", "R", "JOBWORK")
        AddCommand("PSENSB11", "R", "JOBWORK")
        AddCommand("PSENSB12", "R", "JOBWORK")
        AddCommand("PSENSB13", "R", "JOBWORK")
        AddCommand("PSENSB20", "R", "JOBWORK")
        AddCommand("PSENSB21", "R", "JOBWORK")
        AddCommand("PSENSB22", "R", "JOBWORK")
        AddCommand("PSENSB23", "R", "JOBWORK")
        AddCommand("PSENSB30", "R", "JOBWORK")
        AddCommand("PSENSB31", "R", "JOBWORK")
        AddCommand("PSENSB32", "R", "JOBWORK")
        AddCommand("PSENSB33", "R", "JOBWORK")
        AddCommand("PSENSY0", "R", "JOBWORK")
        AddCommand("PSENSY1", "R", "JOBWORK")
        AddCommand("PSENSY2", "R", "JOBWORK")
        AddCommand("PSENSY3", "R", "JOBWORK")
        AddCommand("PSENSZ0", "R", "JOBWORK")
        AddCommand("PSENSZ1", "R", "JOBWORK")
        AddCommand("PSENSZ2", "R", "JOBWORK")
        AddCommand("PSENSZ3", "R", "JOBWORK")
        AddCommand("TSENSORADJUST", "R", "JOBWORK")
        AddCommand("TGAIN", "R", "JOBWORK")
        AddCommand("TMAX", "R", "JOBWORK")
        AddCommand("TMIN", "R", "JOBWORK")
        VCPowerDown()
    End Sub

    'Erzeugen einer Liste von Jobs zum Schreiben 
    Private Sub CreateJobListWrite()

        ' Each PSENSB register is written and then read back, so FillSensDatVC can put what the
        ' device now holds into OldValue for CheckPParameter. PSENSY and PSENSZ are written with
        ' NewValue, which CalcNewParams keeps equal to OldValue. The temperature registers are
        ' written and read back the same way for CheckTParameter.
        gaJobList = Nothing
        gVCPCState.lngNumberOfJobCommands = 0

        AddCommand("POWERUP", "R", "POWERUP")
        VCIDDATA()
        AddCommand("PSENSID", "R", "JOBWORK")
        AddCommand("PRANGE", "R", "JOBWORK")
        AddCommand("TSENSID", "R", "JOBWORK")
        AddCommand("TRANGE", "R", "JOBWORK")

        ' Without pressure points no PSENSB job is added, so FillSensDatVC finds no pressure
        ' answers, and cmdJustage_Click skips CheckPParameter and the PMD file.
        If PPoints > 0 Then
            AddCommand("PSENSB00", "W", "JOBWORK")
            AddCommand("PSENSB01", "W", "JOBWORK")
            AddCommand("PSENSB02", "W", "JOBWORK")
            AddCommand("PSENSB03", "W", "JOBWORK")
            AddCommand("PSENSB10", "W", "JOBWORK")
            AddCommand("PSENSB11", "W", "JOBWORK")
            AddCommand("PSENSB12", "W", "JOBWORK")
            AddCommand("PSENSB13", "W", "JOBWORK")
            AddCommand("PSENSB20", "W", "JOBWORK")
            AddCommand("PSENSB21", "W", "JOBWORK")
            AddCommand("PSENSB22", "W", "JOBWORK")
            AddCommand("PSENSB23", "W", "JOBWORK")
            AddCommand("PSENSB30", "W", "JOBWORK")
            AddCommand("PSENSB31", "W", "JOBWORK")
            AddCommand("PSENSB32", "W", "JOBWORK")
            AddCommand("PSENSB33", "W", "JOBWORK")

            AddCommand("PSENSB00", "R", "JOBWORK")
            AddCommand("PSENSB01", "R", "JOBWORK")
            AddCommand("PSENSB02", "R", "JOBWORK")
            AddCommand("PSENSB03", "R", "JOBWORK")
            AddCommand("PSENSB10", "R", "JOBWORK")
            AddCommand("PSENSB11", "R", "JOBWORK")
            AddCommand("PSENSB12", "R", "JOBWORK")
            AddCommand("PSENSB13", "R", "JOBWORK")
            AddCommand("PSENSB20", "R", "JOBWORK")
            AddCommand("PSENSB21", "R", "JOBWORK")
            AddCommand("PSENSB22", "R", "JOBWORK")
            AddCommand("PSENSB23", "R", "JOBWORK")
            AddCommand("PSENSB30", "R", "JOBWORK")
            AddCommand("PSENSB31", "R", "JOBWORK")
            AddCommand("PSENSB32", "R", "JOBWORK")
            AddCommand("PSENSB33", "R", "JOBWORK")
        End If

        AddCommand("PSENSY0", "W", "JOBWORK")
        AddCommand("PSENSY1", "W", "JOBWORK")
        AddCommand("PSENSY2", "W", "JOBWORK")
        AddCommand("PSENSY3", "W", "JOBWORK")
        AddCommand("PSENSZ0", "W", "JOBWORK")
        AddCommand("PSENSZ1", "W", "JOBWORK")
        AddCommand("PSENSZ2", "W", "JOBWORK")
        AddCommand("PSENSZ3", "W", "JOBWORK")

        ' Without temperature points TSENSORADJUST and TGAIN are neither written nor read back.
        If TPoints > 0 Then
            AddCommand("TSENSORADJUST", "W", "JOBWORK")
            AddCommand("TGAIN", "W", "JOBWORK")
            AddCommand("TSENSORADJUST", "R", "JOBWORK")
            AddCommand("TGAIN", "R", "JOBWORK")
        End If

        VCPowerDown()

    End Sub

    Private Sub cmdEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEnd.Click
        Me.Close()
    End Sub

    Private Function CheckPParameter() As Boolean
        Dim i As Short
        Dim Err_Renamed As Double
        Dim Accept As Boolean

        Accept = True
        ' All 24 slots are compared with an absolute tolerance of 0.0001, and each mismatch raises
        ' its own message. Example: -12.345678 sent over IEC arrives as the 9-character text
        ' -12.34567, a difference of 0.000008, which passes.
        For i = 1 To UBound(SensorPar)
            Err_Renamed = System.Math.Abs(0.0001)
            If System.Math.Abs(SensorPar(i).OldValue - SensorPar(i).NewValue) > Err_Renamed Then
                MsgBox(FLanguageUtils.GetItem(4453, "Übertragungsfehler bei Parameter:") & SensorPar(i).Param, MsgBoxStyle.Exclamation)
                Accept = False
            End If
        Next
        CheckPParameter = Accept
    End Function

    Private Function CheckTParameter() As Boolean
        Dim Err_Renamed As Double
        Dim Accept As Boolean

        Accept = True
        ' Tolerances are relative to the value read back: 2 % for the offset and 10 % for the
        ' gain. Example: a read-back offset of 1.00 allows 0.02. A read-back of 0 allows nothing,
        ' so any nonzero NewValue is reported.
        Err_Renamed = System.Math.Abs(TOffset.OldValue / 50)

        If System.Math.Abs(TOffset.OldValue - TOffset.NewValue) > Err_Renamed Then
            MsgBox(FLanguageUtils.GetItem(4453, "Übertragungsfehler bei Parameter: ") & "TSENSORADJUST: " & TOffset.NewValue, MsgBoxStyle.Exclamation)
            Accept = False
        End If

        Err_Renamed = System.Math.Abs(TGain.OldValue / 10)
        If System.Math.Abs(TGain.OldValue - TGain.NewValue) > Err_Renamed Then
            MsgBox(FLanguageUtils.GetItem(4453, "Übertragungsfehler bei Parameter:") & "TGAIN: " & TGain.NewValue, MsgBoxStyle.Exclamation)
            Accept = False
        End If
        CheckTParameter = Accept
    End Function

    Private Function CheckIECAccept(ByVal storevalues() As frmIECComExt.TStoreElement) As Boolean
        Dim i As Short
        Dim accept As Boolean

        accept = True
        ' StoreValues index 0 is never filled, so the loop starts at 1. With no entries beyond 0
        ' the result is true.
        For i = 1 To UBound(storevalues)
            If Not storevalues(i).OK Then
                MsgBox(FLanguageUtils.GetItem(4453, "Übertragungsfehler bei Parameter:") & storevalues(i).DEA, MsgBoxStyle.Exclamation)
                accept = False
            End If
        Next
        CheckIECAccept = accept

    End Function

    Private Sub CalcNewParams()
        Dim i As Short

        'Register fuer die Justage berechnen Mod:Gain + Offset
        For i = 1 To UBound(SensorPar)
            Try
                If SensorPar(i).Param = "PSENSB00" Then
                    SensorPar(i).NewValue = System.Math.Round(SensorPar(i).OldValue * CDbl(txtGain.Text) + CDbl(txtOffset.Text) / 1000, 6) 'OldGain + Mod Offset
                Else
                    If Mid(SensorPar(i).Param, 1, 6) = "PSENSB" Then
                        SensorPar(i).NewValue = System.Math.Round(SensorPar(i).OldValue * CDbl(txtGain.Text), 6) 'OldGain + Mod Gain
                    Else
                        SensorPar(i).NewValue = SensorPar(i).OldValue
                    End If
                End If
            Catch ex As Exception
                Debug.Print(ex.Message)
            End Try
        Next

        ' The temperature offset is added to OldValue while the gain is multiplied. The gain is
        ' recomputed only when TGAIN may be written; otherwise TGain.NewValue keeps what Berechnen
        ' set.
        If TPoints > 0 Then
            TOffset.NewValue = System.Math.Round(TOffset.OldValue + CDbl(txtTOffset.Text), 6)
            If Not WriteLocked("TGAIN") Or Kennung = "KMU" Then
                TGain.NewValue = TGain.OldValue * System.Math.Round(CDbl(txtTGain.Text), 6)
            End If
        End If
    End Sub

    Private Sub cmdJustage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdJustage.Click
        Dim sendDialog As New frmSend

        ' NewValue is recomputed from the text boxes first, so edits made in the graph dialogs are
        ' what gets sent.
        CalcNewParams()

        'Je nach Kommunikationstyp verfahren
        If CommType = "FTL" Then

            'Neue Joblist fuer das Schreiben und lesen der Register

            CreateJobListWrite()

            ' FillFunctionValues only patches jobs already in gaJobList, so it must run after
            ' CreateJobListWrite.
            FillFunctionValues()
            sendDialog.ShowDialog()

            ' If the transfer failed, OldValue still holds the pre-adjustment values. The checks
            ' below then report every register whose NewValue differs from it, and the matching
            ' file is not written.
            If VCCommOK Then
                FillSensDatVC()
            End If

            'Parameter nochmal abfragen und kontrollieren
            If PPoints > 0 Then
                If CheckPParameter() Then WritePMDFile()
            End If
            If TPoints > 0 Then
                If CheckTParameter() Then WriteTMDFile()
            End If
        Else
            IECExtfrm = New frmIECComExt
            ' Index 0 stays empty; FillIECParams appends from index 1.
            ReDim IECExtfrm.StoreValues(0)

            FillIECParams()

            IECExtfrm.ShowDialog()
            ' A cancelled dialog or any refused value skips the reread and both files.
            If IECExtfrm.Cancel = False Then
                If CheckIECAccept(IECExtfrm.StoreValues) Then
                    ' The reread makes GetValue put the device values into OldValue before the
                    ' checks compare them with NewValue. It also sets iTRange back to 5 and
                    ' iPRange to 8. A cancelled reread leaves the values read before the transfer.
                    Komm.Read(21)
                    If Komm.Cancel = False Then getDEValues(IECKomm.OrigTel)
                    'init mit PMD-write
                    If PPoints > 0 Then
                        If CheckPParameter() Then WritePMDFile()
                    End If
                    If TPoints > 0 Then
                        If CheckTParameter() Then WriteTMDFile()
                    End If
                End If
            End If
        End If

        'Statistik-Felder löschen
        ResetKorrekturPunkte()
        ' The text boxes return to neutral and the Justage button is disabled whether or not the
        ' transfer succeeded. The points are unflagged as well, so another adjustment needs a new
        ' point selection.
        txtGain.Text = "1"
        txtOffset.Text = "0"
        txtTOffset.Text = "0"
        txtTGain.Text = "1"
        cmdJustage.Enabled = False
    End Sub

    'Eine PMD-Datei schreiben Versionsinfo in 1..ter String
    'der alte DOS Algo wird übernommen Spleenerweise hat das PMD-File keine Spaces am Anfang!

    Private Sub WritePMDFile()

        Dim i As Short
        Dim s(4) As String   'für Versionsinfo
        Dim bAbort As Boolean
        Dim formel As String
        Dim ex As Exception

        ' The file name is S or SN plus the pressure sensor ID in the sensor directory. An
        ' existing S file is used. Otherwise the SN file is read, and the append goes to S when
        ' the ID is longer than 6 characters, to SN otherwise.
        If FileExists(GetSensorDir() + "\S" + PSensID.Text + ".PMD") Then
            FileOpen(1, GetSensorDir() + "\S" + PSensID.Text + ".PMD", OpenMode.Input)
            formel = "\S"
        Else
            Try
                FileOpen(1, GetSensorDir() + "\SN" + PSensID.Text + ".PMD", OpenMode.Input)
            Catch ex
                MsgBox(ex.Message)
                bAbort = True
            End Try
            If Len(PSensID.Text) > 6 Then
                formel = "\S"
            Else
                formel = "\SN"
            End If
        End If

        If Not bAbort Then
            'ersten 4 Zeilen übernehmen
            For i = 1 To 4
                s(i) = LineInput(1)
            Next
            FileClose(1)
        End If

        ' Appending to the file just read means each adjustment adds a whole new block: the header
        ' again, the stored registers, the points, the fit, the new registers and the applied
        ' modification.
        FileOpen(1, GetSensorDir() + formel + PSensID.Text + ".PMD", OpenMode.Append)

        If bAbort Then
            PrintLine(1)
            PrintLine(1, PSensID.Text)
            PrintLine(1, "STS")
            PrintLine(1, fPMax.ToString("0"))
            PrintLine(1)
        Else
            For i = 1 To 4
                PrintLine(1, s(i))
            Next
        End If

        'die 4ogain und 4oOffset Werte schreiben
        For i = 1 To UBound(SensorPar)
            If Mid(SensorPar(i).Param, 1, 6) = "PSENSB" Then
                PrintLine(1, DotRight(SensorPar(i).Param, 3) + " = " + SensorPar(i).OldValue.ToString("0.00000000000"))
            Else
                PrintLine(1, DotRight(SensorPar(i).Param, 2) + " = " + SensorPar(i).OldValue.ToString("0.00000000000"))
            End If
        Next

        PrintLine(1)
        PrintLine(1, FLanguageUtils.GetItem(4454, "Parameter aus VC:") + " " + Now.ToString("dd.MM.yyyy ") + FLanguageUtils.GetItem(1035, " um ") + Now.ToString("HH:mm:ss ") + " " + FLanguageUtils.GetItem(1158, "Uhr"))

        'die KorrekturPunkte eintragen SOrt? messpunkte!
        For i = 1 To PPoints
            ' Each point line shows time, set and actual value, and the relative error (Ist -
            ' Soll)/Soll in percent.
            PrintLine(1, FLanguageUtils.GetItem(4457, "Messpunkte: Zeit") + ":" & PValues(i).PCTime + "  " + FLanguageUtils.GetItem(4458, "PSoll:") + " " & PValues(i).Soll & "  " + FLanguageUtils.GetItem(4459, "PIst:") + " " & PValues(i).Ist & "  Error%: " + ((PValues(i).Ist - PValues(i).Soll) / PValues(i).Soll * 100).ToString("0,000"))
        Next
        ' Logs the fit as Statistik first computed it: gain as 1 - gain like txtGain, but offset
        ' as +offset*1000, the opposite sign of the initial txtOffset.
        PrintLine(1, FLanguageUtils.GetItem(4461, "Berechnete Korrekturwerte: Gain:") + " " + (1 - gain).ToString("0.0000") + "  Offset: " + (offset * 1000).ToString("0.00"))

        PrintLine(1)

        'die 4ogain und 4oOffset Werte schreiben
        For i = 1 To UBound(SensorPar)
            If Mid(SensorPar(i).Param, 1, 6) = "PSENSB" Then
                PrintLine(1, DotRight(SensorPar(i).Param, 3) + " = " + SensorPar(i).NewValue.ToString("0.00000000000"))
            Else
                PrintLine(1, DotRight(SensorPar(i).Param, 2) + " = " + SensorPar(i).NewValue.ToString("0.00000000000"))
            End If
        Next

        PrintLine(1)
        ' The modification line after this timestamp converts the text boxes back to fit form:
        ' P-gain is 1 - txtGain and P-Offset is -txtOffset/1000. Example: 0.9980 and -2.00 give
        ' 0.002 and 0.002.
        PrintLine(1, FLanguageUtils.GetItem(1379, "Nachjustage am") + ": " + Now.ToString("dd.MM.yyyy ") + FLanguageUtils.GetItem(1035, " um ") + Now.ToString("HH:mm:ss ") + " " + FLanguageUtils.GetItem(1158, "Uhr"))
        'die Modification ins PMD Rein, oder besser nur die Zugrundl. Parameter?

        'Anscheinend hat man das Offset und den Gain Faktor Invertiert,
        'dies wurde jetzt wieder Invertiert

        PrintLine(1, FLanguageUtils.GetItem(1382, "Modifikationen: P-gain") + " " + (-CDbl(txtGain.Text) + 1).ToString("0.00000000000") + " " + FLanguageUtils.GetItem(1383, "P-Offset") + " " + (-CDbl(txtOffset.Text) / 1000).ToString("0.00000000000"))

        PrintLine(1)
        FileClose(1)

    End Sub

    'write the TMD File
    Private Sub WriteTMDFile()
        Dim sTSensID As String
        Try
            sTSensID = TSensID.Text
            ' Only the first "/" is replaced so the ID fits a file name; the first line of the
            ' file still shows the ID unchanged.
            If InStr(sTSensID, "/") > 0 Then
                Mid(sTSensID, InStr(1, sTSensID, "/"), 1) = "_"
            End If
            ' Output mode replaces any earlier TMD file for this sensor.
            FileOpen(1, GetSensorDir() + "\TF" + sTSensID + ".TMD ", OpenMode.Output)
            PrintLine(1, TSensID.Text)
            If (iTRange = 5) Then
                PrintLine(1, fTMin & CStr("..") & fTMax)
            Else
                PrintLine(1, gcVCPC.aTRange(iTRange)(0) & CStr("..") & gcVCPC.aTRange(iTRange)(1))
            End If
            PrintLine(1, CStr(TOffset.NewValue))
            ' The gain line follows the same condition CalcNewParams uses to recompute the gain,
            ' so the file has 3 or 4 lines.
            If Not WriteLocked("TGAIN") Or Kennung = "KMU" Then
                PrintLine(1, CStr(TGain.NewValue))
            End If
            FileClose(1)
        Catch ex As Exception
            ' Failures are only logged; the user gets no message and cmdJustage_Click carries on
            ' to the reset.
            MyLogging.WriteExceptionLog(ex)
        End Try
    End Sub

    Private Sub FillIECParams()
        Dim storeIndex As Integer
        Dim i As Integer
        Dim StartCulture As Globalization.CultureInfo

        'save culture and switch to en-US
        StartCulture = System.Threading.Thread.CurrentThread.CurrentCulture
        System.Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.CreateSpecificCulture("en-US")

        storeIndex = 0
        'alle PSENSB-Par auffüllen
        If PPoints > 0 Then
            storeIndex = 16
            ' ReDim Preserve keeps index 0 and grows the array to exactly the entries written.
            ReDim Preserve IECExtfrm.StoreValues(storeIndex)
            For i = 1 To 16
                IECExtfrm.StoreValues(i).DEA = SensorPar(i).DEA
                ' Values are formatted to 6 decimals and then cut to 9 characters: 0.497 gives
                ' 0.497000, and -12.345678 gives -12.34567.
                IECExtfrm.StoreValues(i).Value = SensorPar(i).NewValue.ToString("0.000000")
                IECExtfrm.StoreValues(i).Value = Mid(IECExtfrm.StoreValues(i).Value, 1, 9)
            Next
        End If

        ' A KMU device with at least two temperature points sends offset and gain. Otherwise any
        ' temperature point sends the offset only, including a KMU device with a single point.
        If TPoints > 1 And Kennung = "KMU" Then
            storeIndex = storeIndex + 2
            ReDim Preserve IECExtfrm.StoreValues(storeIndex)
            'T-Justage KMU
            IECExtfrm.StoreValues(storeIndex - 1).DEA = TOffset.DEA
            IECExtfrm.StoreValues(storeIndex - 1).Value = TOffset.NewValue.ToString("0.00000")
            IECExtfrm.StoreValues(storeIndex).DEA = TGain.DEA
            IECExtfrm.StoreValues(storeIndex).Value = TGain.NewValue.ToString("0.00000")

        ElseIf TPoints > 0 Then
            storeIndex = storeIndex + 1
            ReDim Preserve IECExtfrm.StoreValues(storeIndex)
            'T-Justage (Offset)
            IECExtfrm.StoreValues(storeIndex).DEA = TOffset.DEA
            IECExtfrm.StoreValues(storeIndex).Value = TOffset.NewValue.ToString("0.00000")
        End If

        'restore culture
        System.Threading.Thread.CurrentThread.CurrentCulture = StartCulture

    End Sub

    Private Sub FillFunctionValues()
        'jobliste an neue parameter anpassen
        Dim i As Short
        Dim ii As Short
        ' Every job whose function name matches a slot's Param gets that slot's NewValue as text,
        ' read jobs included; CStr uses the current culture.
        For i = 1 To UBound(gaJobList)
            For ii = 1 To UBound(Me.SensorPar)
                If Me.SensorPar(ii).Param = gaJobList(i).sFunction Then
                    gaJobList(i).sSendValue = CStr(Me.SensorPar(ii).NewValue)
                End If
            Next ii
            If gaJobList(i).sFunction = "TSENSORADJUST" Then
                gaJobList(i).sSendValue = CStr(Me.TOffset.NewValue)
            End If
            If gaJobList(i).sFunction = "TGAIN" Then
                gaJobList(i).sSendValue = CStr(Me.TGain.NewValue)
            End If
        Next i
    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Same order InitJustage uses: points, fit, then display.
        ReadKorrekturPunkte()
        Berechnen()
        Statistik()
    End Sub

    Private Sub Berechnen()
        Dim i As Short
        Dim n As Integer

        'T-Aufbereiten.....aufbereiten
        If TPoints > 0 Then
            ReDim xvalues(TPoints)
            ReDim yvalues(TPoints)
            For i = 1 To TPoints
                xvalues(i) = Temperatures(i).Soll
                yvalues(i) = Temperatures(i).Ist - Temperatures(i).Soll
                sigvalues(i) = 1
            Next i

            'OLD Version
            basEichung.fit(xvalues, yvalues, sigvalues, TPoints, offsetT, gainT)

            TGain.NewValue = TGain.OldValue - gainT

            'NEW Version
            If Kennung = "KMU" Then
                n = 300
            Else
                n = 3000
            End If

            ' TFitReg replaces offsetT and gainT only when a candidate's squared sum is below
            ' 1000; otherwise they keep the values basEichung.fit left.
            TFitReg(n, xvalues, yvalues, TPoints, offsetT, gainT)

            'muss das voermzeichen invertiert werden?
            offsetT = -offsetT

            ' When TFitReg accepted a candidate with the gain locked, gainT is 1, so NewValue
            ' equals OldValue.
            TGain.NewValue = TGain.OldValue * gainT
        End If

        ' Without pressure points, offset, gain and PValues keep their previous values.
        If (PPoints > 0) Then 'nur fitten wenn Punkte vorhanden
            ReDim xvalues(PPoints)
            ReDim yvalues(PPoints)
            For i = 1 To PPoints
                xvalues(i) = PValues(i).Soll
                yvalues(i) = PValues(i).Ist - PValues(i).Soll
                sigvalues(i) = 1
            Next i

            basEichung.fit(xvalues, yvalues, sigvalues, PPoints, offset, gain)

            ' Removes offset + gain*Soll from each reading. Example: Soll 1.0 and Ist 1.004 with
            ' offset 0.002 and gain 0.002 give Korr 1.004 - 0.002 - 0.002 = 1.000.
            For i = 1 To PPoints
                PValues(i).Korr = PValues(i).Ist - offset - PValues(i).Soll * gain
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Signed two-decimal text with a space in place of the sign for zero, so the columns in
    ''' txtMeldung line up: 0.5 gives +0.50, 0 gives " 0.00" and -0.5 gives -0.50.
    ''' </summary>
    Function SigF(ByRef value As Double) As String
        If value > 0 Then
            Return value.ToString("\+0.00")
        ElseIf value = 0 Then
            Return value.ToString("\ 0.00")
        Else
            Return value.ToString("0.00")
        End If
    End Function

    Private Sub Statistik()
        Dim Index As Short
        Dim tempvalue As Double
        ' Rows are rebuilt from PValues on every call. Items.Add creates each row with only its
        ' first column, so the Insert branches add columns 1 to 5 in order: Ist, error times 1000,
        ' error in percent, corrected value and corrected error in percent.
        lvStat.Items.Clear()
        For Index = 1 To PPoints
            lvStat.Items.Add("#" & CStr(Index), "", "").Text = PValues(Index).Soll.ToString("0.0000")
            If lvStat.Items.Item(Index - 1).SubItems.Count > 1 Then
                lvStat.Items.Item(Index - 1).SubItems.Item(1).Text = PValues(Index).Ist.ToString("0.0000")
            Else
                lvStat.Items.Item(Index - 1).SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, PValues(Index).Ist.ToString("0.0000")))
            End If
            If lvStat.Items.Item(Index - 1).SubItems.Count > 2 Then
                lvStat.Items.Item(Index - 1).SubItems.Item(2).Text = ((PValues(Index).Ist - PValues(Index).Soll) * 1000).ToString("0.0000")
            Else
                lvStat.Items.Item(Index - 1).SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, ((PValues(Index).Ist - PValues(Index).Soll) * 1000).ToString("0.0000")))
            End If
            ' Relative errors divide by Soll, so a set value of 0 shows an infinite or NaN entry.
            tempvalue = ((PValues(Index).Ist - PValues(Index).Soll) / PValues(Index).Soll) * 100
            If lvStat.Items.Item(Index - 1).SubItems.Count > 3 Then
                lvStat.Items.Item(Index - 1).SubItems.Item(3).Text = tempvalue.ToString("0.00")
            Else
                lvStat.Items.Item(Index - 1).SubItems.Insert(3, New ListViewItem.ListViewSubItem(Nothing, tempvalue.ToString("0.00")))
            End If
            If lvStat.Items.Item(Index - 1).SubItems.Count > 4 Then
                lvStat.Items.Item(Index - 1).SubItems.Item(4).Text = PValues(Index).Korr.ToString("0.0000")
            Else
                lvStat.Items.Item(Index - 1).SubItems.Insert(4, New ListViewItem.ListViewSubItem(Nothing, PValues(Index).Korr.ToString("0.0000")))
            End If

            tempvalue = ((PValues(Index).Korr - PValues(Index).Soll) / PValues(Index).Soll) * 100

            If lvStat.Items.Item(Index - 1).SubItems.Count > 5 Then
                lvStat.Items.Item(Index - 1).SubItems.Item(5).Text = tempvalue.ToString("0.000")
            Else
                lvStat.Items.Item(Index - 1).SubItems.Insert(5, New ListViewItem.ListViewSubItem(Nothing, tempvalue.ToString("0.000")))
            End If
        Next
        lvStat.Visible = True

        ' The text boxes take the fit in the user's form, -offset*1000 and 1 - gain. Example:
        ' offset 0.002 and gain 0.002 show -2.00 and 0.9980.
        If PPoints > 0 Then
            txtOffset.Text = (-offset * 1000).ToString("0.00")
            txtGain.Text = (1 - gain).ToString("0.0000")
            lblPOffset.Text = FLanguageUtils.GetItem(1411, "P-Korrektur-Offset:")
            txtOffset.Visible = True
            txtGain.Visible = True
            lblmbar.Visible = True
            lblPStat.Visible = True
            cmdShowGrafik.Visible = True
            cmdShowGrafik.Enabled = True

            'Steigung Check P-Sensor
            If Not (CheckPitchP()) Then
                Cancel = True
            End If
        Else
            lblPOffset.Text = FLanguageUtils.GetItem(1386, "Keine P-Korrektur")
            txtOffset.Visible = False
            txtGain.Visible = False
            lblmbar.Visible = False
            lblPStat.Visible = False
            cmdShowGrafik.Enabled = False
        End If

        If Not Cancel Then
            If TPoints > 0 Then
                txtTOffset.Text = (-1 * offsetT).ToString("0.00")
                frTParams.Visible = True
                ' And binds tighter than Or, so the gain box shows for VC3 or VCC with TGAIN
                ' unlocked, and always for KMU.
                txtTGain.Visible = (Kennung = "VC3" Or Kennung = "VCC") And Not WriteLocked("TGAIN") Or Kennung = "KMU"
                lblTGain.Visible = txtTGain.Visible

                txtMeldung.Text = ""
                ' Korr depends on the device. KMU applies gainT to the Celsius value and then
                ' subtracts offsetT; a locked gain subtracts offsetT only; an open gain also
                ' removes (1 - gainT)*Soll. Example with a locked gain: Ist 293.45 and offsetT
                ' 0.40 give 293.05.
                For Index = 1 To TPoints
                    'Koorektur test ob temp in Kelvin oder Celsius und entsprechend bedienung (Short Circuit OR wenn falsch!)
                    If Kennung = "KMU" Then
                        'Welcher Wert ist bei KMU korrigiert
                        Temperatures(Index).Korr = ((Temperatures(Index).Ist - 273.15) * gainT) - offsetT + 273.15
                    Else
                        If WriteLocked("TGAIN") Then
                            Temperatures(Index).Korr = Temperatures(Index).Ist - offsetT
                        Else
                            Temperatures(Index).Korr = Temperatures(Index).Ist - Temperatures(Index).Soll * (1 - gainT) - offsetT
                        End If
                    End If
                    ' Each line shows the set value in Kelvin, the raw deviation and the corrected
                    ' deviation.
                    txtMeldung.Text = txtMeldung.Text & "T: " & SigF(Temperatures(Index).Soll) _
                        & "   F(T): " & SigF(Temperatures(Index).Ist - Temperatures(Index).Soll) & _
                     "   F(Tk) " & SigF(Temperatures(Index).Korr - Temperatures(Index).Soll) & vbNewLine
                Next Index
                ' txtTGain receives gainT at full precision; CalcNewParams rounds it to 6 places
                ' when it is used.
                txtTGain.Text = CStr(gainT)
                cmdShowTGrafik.Visible = True
                cmdShowTGrafik.Enabled = True
                ' A declined temperature warning also disables the Justage button, while the text
                ' boxes stay filled.
                If Not CheckPitchT() Then
                    Cancel = True
                    cmdJustage.Enabled = False
                End If
            Else
                txtMeldung.Text = FLanguageUtils.GetItem(1388, "Keine T-Korrektur")
                frTParams.Visible = False
                cmdShowTGrafik.Enabled = False
            End If
        End If
    End Sub

    Private Sub ReadKorrekturPunkte()
        ' If the seek fails, PPoints, TPoints and the arrays keep their previous contents.
        If Not ADODatenDB.SeekRecSet("Messpunkte", key, MPRS, Nothing, True) Then
            txtMeldung.Text = FLanguageUtils.GetItem(1391, "Keine Messung gefunden!")
            Exit Sub
        End If

        PPoints = 0
        TPoints = 0
        While Not MPRS.EOF
            ' PVerw and TVerw are independent, so one row can feed both lists.
            If MPRS.Fields("PVerw").Value Then
                PPoints = PPoints + 1
                ReDim Preserve PValues(PPoints)
                PValues(PPoints).Soll = MPRS.Fields("PSoll").Value
                PValues(PPoints).Ist = MPRS.Fields("PRESSURE").Value
                PValues(PPoints).PCTime = MPRS.Fields("PCTIME").Value
            End If
            If MPRS.Fields("TVerw").Value Then
                TPoints = TPoints + 1
                ReDim Preserve Temperatures(TPoints)
                ' Both temperatures are shifted by 273.15, and the rest of the form works in
                ' Kelvin.
                Temperatures(TPoints).Soll = MPRS.Fields("TSoll").Value + 273.15
                Temperatures(TPoints).Ist = MPRS.Fields("TEMPERATURE").Value + 273.15
            End If
            MPRS.MoveNext()
        End While
    End Sub

    'Punkte Freigeben
    Private Sub ResetKorrekturPunkte()
        If Not ADODatenDB.SeekRecSet("Messpunkte", key, MPRS, Nothing, True) Then
            txtMeldung.Text = FLanguageUtils.GetItem(1391, "Keine Messung gefunden!")
            Exit Sub
        End If

        ' Clears both flags on every row of the measurement and saves each row at once.
        While Not MPRS.EOF
            MPRS.Fields("PVerw").Value = False
            MPRS.Fields("TVerw").Value = False
            MPRS.Update()
            MPRS.MoveNext()
        End While
    End Sub

    'Infos aus dem Job-Array holen
    Private Sub FillHeaderVC()
        Dim i As Short
        Try
            ' Jobs without an answer are skipped. An exception ends the whole loop, so later
            ' fields keep their earlier values.
            For i = 1 To UBound(gaJobList)
                If Not String.IsNullOrEmpty(gaJobList(i).sRealAnswer) Then
                    Select Case gaJobList(i).sFunction
                        Case "FACTORYNUMBER"
                            FactoryNumber.Text = VCGetValue(gaJobList(i).sRealAnswer, "STRING")
                        Case "MEASUREPLACE"
                            MeasurePlace.Text = VCGetValue(gaJobList(i).sRealAnswer, "STRING")
                        Case "CUSTOMERCODE"
                            CustomerCode.Text = VCGetValue(gaJobList(i).sRealAnswer, "STRING")
                        Case "PSENSID"
                            PSensID.Text = VCGetValue(gaJobList(i).sRealAnswer, "STRING")
                        Case "TSENSID"
                            TSensID.Text = VCGetValue(gaJobList(i).sRealAnswer, "STRING")
                        Case "PRANGE"
                            iPRange = VCGetValue(gaJobList(i).sRealAnswer, "BYTE")
                        Case "PMAX"
                            fPMax = VCGetValue(gaJobList(i).sRealAnswer, "FLOAT")
                        Case "PMIN"
                            fPMin = VCGetValue(gaJobList(i).sRealAnswer, "FLOAT")
                        Case "TRANGE"
                            iTRange = VCGetValue(gaJobList(i).sRealAnswer, "BYTE")
                            ' For range 5, fTMin and fTMax stay unchanged until the TMIN and TMAX
                            ' answers arrive, which CreateJobList places after TRANGE.
                            If (Not iTRange = 5) Then
                                fTMin = gcVCPC.aTRange(iTRange)(0)
                                fTMax = gcVCPC.aTRange(iTRange)(1)
                            End If
                        Case "TMIN"
                            If (iTRange = 5) Then fTMin = TempUtils.GetCelsius(VCGetValue(gaJobList(i).sRealAnswer, "FLOAT"))
                        Case "TMAX"
                            If (iTRange = 5) Then fTMax = TempUtils.GetCelsius(VCGetValue(gaJobList(i).sRealAnswer, "FLOAT"))
                    End Select
                End If
            Next i

        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub

    'Maximale T-Abweichung zwischen Soll und T(Mess)-Offset(Gain=1!)
    Private Function MaxTFehler(ByRef TOffset As Double) As Double
        ' Inside this function TOffset is the Double parameter, not the TDataElement field. The
        ' result is the largest |Ist - Soll - TOffset|, or 0 with no points.
        Dim i As Short
        Dim max As Double
        For i = 1 To TPoints
            If System.Math.Abs(Temperatures(i).Ist - Temperatures(i).Soll - TOffset) > max Then max = System.Math.Abs(Temperatures(i).Ist - Temperatures(i).Soll - TOffset)
        Next
        MaxTFehler = max
    End Function

    'neue version mit regressionsrechnung
    Private Function TFit() As Double
        Dim tb As Double
        Dim fva As Double

        Dim i As Short
        Dim min As Double


        ' Tries offsets from -2.00 to 2.00 in steps of 0.01 and keeps the first with the smallest
        ' maximum error. Example: deviations 0.30 and 0.50 give 0.40, where both errors are 0.10.
        min = 1000
        For i = -200 To 200
            tb = i / 100
            If (MaxTFehler(tb) < min) Then
                min = MaxTFehler(tb)
                fva = tb
            End If
        Next i

        TFit = fva
    End Function

    ' berechnet den fehler bei der mehrdimensionalen regression für T ohne temperaturbegrenzung
    Function FSum(ByRef x() As Double, ByRef y() As Double, ByVal Offset As Double, ByVal Gain As Double, ByVal Points As Integer) As Double
        ' Sums (y + Offset + (Gain - 1)*x)^2 over points 1 to Points, with x taken in Celsius for
        ' KMU. The function name serves as the accumulator and starts at 0.
        Dim Incr As Integer, f As Double, error_Renamed As Double
        For Incr = 1 To Points
            If Kennung = "KMU" Then
                f = (Offset + Gain * (x(Incr) - 273.15)) - (x(Incr) - 273.15)
            Else
                f = (Offset + Gain * (x(Incr))) - x(Incr)
            End If
            error_Renamed = y(Incr) + f
            FSum += error_Renamed ^ 2
        Next
        FSum = Math.Abs(FSum)
    End Function


    ' berechnet die Offset und die Gain Werte mit dem Workarround für T (old version)
    Private Sub TFitReg(ByVal MaxTempScope As Integer, ByRef x() As Double, ByRef y() As Double, ByVal Points As Integer, ByRef Offset As Double, ByRef Gain As Double)
        Dim i As Short
        Dim Incr As Double
        Dim ToffT As Double
        Dim min As Double
        Dim m2 As Double
        min = 1000
        m2 = 1
        'Schleife Offset > -200 To 200
        For i = -MaxTempScope To MaxTempScope
            ToffT = i / 100
            If UseTGain Then
                'Schleife Gain von 0,9000 bis 1,1000
                For Incr = 9000 To 11000
                    m2 = Incr / 10000
                    If FSum(x, y, ToffT, m2, Points) < min Then
                        min = FSum(x, y, ToffT, m2, Points)
                        Gain = m2
                        Offset = ToffT
                    End If
                Next
            Else
                If FSum(x, y, ToffT, m2, Points) < min Then
                    min = FSum(x, y, ToffT, m2, Points)
                    Gain = m2
                    Offset = ToffT
                End If
            End If
        Next
    End Sub

    'Messpunkteauswahlliste aufrufen
    Private Sub cmdSelectMeasurePts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Short = MyHelper.GetIndexOfSender(cmdSelectMeasurePts, eventSender)
        Dim Messfrm As New frmMeasurePtSel

        Messfrm.key = key
        ' Index 0 marks pressure points (PVerw), index 1 temperature points (TVerw).
        If Index = 0 Then
            Messfrm.MarkField = "PVerw"
        Else
            Messfrm.MarkField = "TVerw"
        End If
        Messfrm.CheckedState = True
        Messfrm.ShowDialog()

        ' Only a confirmed selection refits: Cancel is cleared, the points are reread and the
        ' statistics redrawn. UseTGain keeps the value InitJustage set, and the Justage button is
        ' enabled only while the switch is open.
        If Messfrm.Buttonpressed = 1 Then
            Cancel = False
            ReadKorrekturPunkte()
            If PPoints <> 0 Or TPoints <> 0 Then Berechnen()
            If gVCPCState.Rights.fEichschalter = True Then
                cmdStart.Visible = False
                cmdJustage.Enabled = True
            Else
                txtMeldung.Text = FLanguageUtils.GetItem(1389, "Bitte Eichschalter öffnen!")
            End If
            Statistik()
        End If
    End Sub

    Function CheckPitchT() As Boolean
        Dim min As Double
        Dim max As Double
        Dim gSum As Double
        Dim i As Short

        ' Warns when the set points span less than half of fTMax - fTMin; a span is the same in
        ' Kelvin and Celsius, so it can be compared with that range. Example: range -20 to 60 is
        ' 80, and points at 293.15 and 313.15 span 20; 40 < 80, so the user is asked.
        gSum = fTMax - fTMin
        min = 333
        max = -273.15
        For i = 1 To TPoints
            If Temperatures(i).Soll < min Then min = Temperatures(i).Soll
            If Temperatures(i).Soll > max Then max = Temperatures(i).Soll
        Next i
        ' Checked only when the gain is editable and there are at least two points; answering No
        ' returns false.
        If txtTGain.Visible And TPoints > 1 Then
            If ((max - min) * 2) < gSum Then Return MsgBox(FLanguageUtils.GetItem(7786, "Achtung: T-Messpunkte zu nahe bei einander - Trotzdem justieren?"), MsgBoxStyle.YesNo) = MsgBoxResult.Yes
        End If
        Return True
    End Function

    Function CheckPitchP() As Boolean
        Dim min As Double
        Dim max As Double
        Dim gSum As Double
        Dim i As Short

        ' Same half-range test for pressure, whether or not a gain is shown. Example: fPMin 0 and
        ' fPMax 10 with points at 1 and 3 give 2*2 = 4 < 10, so the user is asked.
        gSum = fPMax - fPMin
        min = 1234
        max = 0
        For i = 1 To PPoints
            If PValues(i).Soll < min Then min = PValues(i).Soll
            If PValues(i).Soll > max Then max = PValues(i).Soll
        Next i
        If ((max - min) * 2) < gSum And PPoints > 1 Then Return MsgBox(FLanguageUtils.GetItem(7787, "Achtung: P-Messpunkte zu nahe bei einander - Trotzdem justieren?"), MsgBoxStyle.YesNo) = MsgBoxResult.Yes
        Return True
    End Function


    Private Sub cmdShowTGrafik_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShowTGrafik.Click
        Dim TGraph As New frmFitShow
        Dim i As Short

        ' The shared arrays are resized and Values is filled with the temperature points before
        ' the graph form is shown.
        ReDim yKorrvalues(TPoints)
        ReDim yvalues(TPoints)
        ReDim xvalues(TPoints)
        ReDim Values(TPoints)
        For i = 1 To TPoints
            Values(i) = Temperatures(i)
        Next

        TGraph.PtCount = TPoints
        TGraph.offset = CDbl(txtTOffset.Text)
        TGraph.NewGain = CDbl(txtTGain.Text)
        TGraph.OldGain = TGain.OldValue
        TGraph.xRangeMax = fTMax
        TGraph.xRangeMin = fTMin
        TGraph.Kennung = Kennung
        TGraph.NoGain = Not txtTGain.Visible
        TGraph.TEMPERATURE = True
        TGraph.ShowDialog()

        ' Only a confirmed dialog copies its offset and gain back; yellow marks values that came
        ' from the graph.
        If TGraph.Buttonpressed = 1 Then
            txtTOffset.Text = TGraph.offset.ToString("0.00")
            txtTOffset.BackColor = System.Drawing.Color.Yellow
            txtTGain.Text = TGraph.NewGain.ToString("0.0000")
            txtTGain.BackColor = System.Drawing.Color.Yellow
        End If

    End Sub

    Private Sub cmdShowGrafik_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShowGrafik.Click
        Dim PGraph As New frmFitShow
        Dim i As Short

        ' Korr is recomputed from the text boxes so edits show in the graph. Substituting offset =
        ' -txtOffset/1000 and gain = 1 - txtGain gives Berechnen's Ist - offset - gain*Soll.
        For i = 1 To PPoints
            PValues(i).Korr = PValues(i).Ist + CDbl(Me.txtOffset.Text) / 1000 - PValues(i).Soll * (1 - CDbl(Me.txtGain.Text))
        Next

        ReDim yKorrvalues(Me.PPoints)
        ReDim Values(Me.PPoints)
        ReDim yvalues(Me.PPoints)
        ReDim xvalues(Me.PPoints)
        For i = 1 To PPoints
            ' Graph values are relative errors in percent, before and after correction.
            yvalues(i) = ((PValues(i).Ist - PValues(i).Soll) / PValues(i).Soll) * 100
            yKorrvalues(i) = ((PValues(i).Korr - PValues(i).Soll) / PValues(i).Soll) * 100
            Values(i) = PValues(i)
        Next
        PGraph.PtCount = PPoints
        PGraph.offset = CDbl(txtOffset.Text)
        PGraph.NewGain = CDbl(txtGain.Text)

        ' bei Neues VC-Programm+Hardware der Vollausschlag aus der Tabelle nehmen
        If iPRange < 8 Then
            PGraph.xRangeMax = gcVCPC.aPRange(iPRange)(1)
        Else
            PGraph.xRangeMax = fPMax
        End If
        PGraph.TEMPERATURE = False

        PGraph.ShowDialog()

        If PGraph.Buttonpressed = 1 Then
            txtOffset.Text = PGraph.offset.ToString("0.00")
            txtOffset.BackColor = System.Drawing.Color.Yellow
            txtGain.Text = PGraph.NewGain.ToString("0.0000")
            txtGain.BackColor = System.Drawing.Color.Yellow
        End If
    End Sub

    Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)

        Me.StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False

        ' The two designer buttons become one array, so a single handler can tell them apart by
        ' index.
        cmdSelectMeasurePts = New System.Windows.Forms.Button() {_cmdSelectMeasurePts_0, _cmdSelectMeasurePts_1}
        AddHandler cmdSelectMeasurePts(0).Click, AddressOf cmdSelectMeasurePts_Click
        AddHandler cmdSelectMeasurePts(1).Click, AddressOf cmdSelectMeasurePts_Click

        UpdateLanguage()
    End Sub

    Public Sub UpdateLanguage()
        ' Each caption is looked up by number with the German text as fallback; an & prefix marks
        ' the button's access key.
        Frame2.Text = FLanguageUtils.GetItem(1402, "Druckkorrektur-Statistik")
        Me._lvStat_ColumnHeader_1.Text = FLanguageUtils.GetItem(1403, "P(Soll)")
        Me._lvStat_ColumnHeader_2.Text = FLanguageUtils.GetItem(1404, "P(Ist)")
        Me._lvStat_ColumnHeader_3.Text = FLanguageUtils.GetItem(1405, "Fehler (mbar)")
        Me._lvStat_ColumnHeader_4.Text = FLanguageUtils.GetItem(1406, "Fehler [%]")
        Me._lvStat_ColumnHeader_5.Text = FLanguageUtils.GetItem(1407, "P(Ist) korrigiert")
        Me._lvStat_ColumnHeader_6.Text = FLanguageUtils.GetItem(1408, "Fehler (korr) [%]")
        lblPStat.Text = FLanguageUtils.GetItem(1409, "Steigungsfaktor:")
        lblPOffset.Text = FLanguageUtils.GetItem(1411, "P-Korrektur-Offset:")
        Frame1.Text = FLanguageUtils.GetItem(1412, "Temperaturkorrektur-Statisktik")
        lblTKorr.Text = FLanguageUtils.GetItem(7656, "T-Korrektur-Offset") & ":"
        lblTGain.Text = FLanguageUtils.GetItem(1409, "Steigungsfaktor:")
        cmdShowTGrafik.Text = FLanguageUtils.GetItem(7657, "T-G&rafik")
        Me._cmdSelectMeasurePts_1.Text = FLanguageUtils.GetItem(4847, "&T-Messpunkte")
        Me._cmdSelectMeasurePts_0.Text = FLanguageUtils.GetItem(4848, "&P-Messpunkte")
        cmdEnd.Text = FLanguageUtils.GetItem(7956, "&Schließen")
        cmdStart.Text = "&" + FLanguageUtils.GetItem(1390, "Neu lesen")
        cmdJustage.Text = "&" + FLanguageUtils.GetItem(1401, "Justage")
        cmdShowGrafik.Text = FLanguageUtils.GetItem(7658, "P-&Grafik")
        frContext.Text = FLanguageUtils.GetItem(1423, "Rahmenbedingungen") & " "
        lblTsensID.Text = FLanguageUtils.GetItem(1425, "T-Sensor-ID")
        lbsSendID.Text = FLanguageUtils.GetItem(1427, "P-Sensor-ID")
        lblTestDate.Text = FLanguageUtils.GetItem(1429, "Datum:")
        lblTestTime.Text = FLanguageUtils.GetItem(3737, "Zeit") & ":"
        lblTestFactoryNumber.Text = FLanguageUtils.GetItem(1433, "Fabriknummer") & ":"
        lblTestMessurePlace.Text = FLanguageUtils.GetItem(970, "Messstelle:")
        lblTestCustomerNumber.Text = FLanguageUtils.GetItem(968, "Kundennummer:")
        Text = FLanguageUtils.GetItem(1401, "Justage")
    End Sub
End Class
