''' <summary>
''' Reads a device through a shared job list and returns its answers by name through the default
''' property. ReadIDData, Read and Fetch each clear gaJobList, queue commands between a power-up and
''' VCPowerDown, run them by showing frmSend modally, and set the cancel flag from VCCommOK.
''' ReadKennung instead takes the identifier from an frmIECCom receive buffer. Read sets calcAverage
''' and Fetch clears it, and that flag decides whether temperature, pressure, K and Z come from the
''' four sampled rounds Read queues or from a single reading. MyTransactionActive is True only while
''' a dialog runs.
''' </summary>
Friend Class CFTLKomm
    Implements _CBaseKomm

    Private MyKennung As String
    Private MyCancel As Boolean
    Private MyTransactionActive As Boolean
    Private FactoryNumber As String
    Private VCFields() As TFieldDescription

    ''' <summary>
    ''' Set True before Read's dialog and False after Fetch's, so lookups made after Read return
    ''' averages and counters divided by 1000, and lookups made after Fetch return single readings.
    ''' </summary>
    Private calcAverage As Boolean
    ''' <summary>
    ''' Used both as the number of sampling rounds CreateJobList queues and as the divisor in the
    ''' default property, so the two always stay in step.
    ''' </summary>
    Private Const AVGFactor As Short = 4
    ''' <summary>
    ''' These hold running sums, not means, until the default property divides them by AVGFactor.
    ''' </summary>
    Private TemperatureAvg As Double
    Private PressureAvg As Double
    Private KValueAvg As Double
    Private ZValueAvg As Double

    Private ReadOnly Property BCC As Boolean Implements _CBaseKomm.BCC
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Matching compares each sFunction with the upper-cased Name, so the lookup ignores the case
    ''' of Name; if no entry matches, the result stays Nothing.
    ''' </summary>
    Default Public ReadOnly Property CBaseKomm_Field(ByVal Name As String) As Object Implements _CBaseKomm.Item
        Get
            Dim i As Short
            Dim Value As Object = Nothing

            ' The sums are rebuilt from the whole list on every lookup, so without this reset each
            ' call would add the same samples again.
            ResetAverage()

            ' The list is scanned from index 1, and when several plain entries match, the last one
            ' wins.
            For i = 1 To UBound(gaJobList)
                If gaJobList(i).sFunction = UCase(Name) Then
                    If gaJobList(i).sDataType <> "" And gaJobList(i).sParameter <> "AVG" Then
                        If gaJobList(i).sDataType = "FLOAT" Then
                            Value = CDbl(VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType))
                        Else
                            Value = VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType)
                        End If
                    End If
                End If
                ' Every AVG-marked entry is summed whatever Name was asked for, and matching AVG
                ' entries never set Value directly.
                If gaJobList(i).sDataType <> "" And gaJobList(i).sParameter = "AVG" Then
                    AddAverage(gaJobList(i).sFunction, VCGetValue(gaJobList(i).sRealAnswer, gaJobList(i).sDataType))
                End If
            Next

            If calcAverage Then
                ' calculate Averag and other stuff
                Select Case UCase(Name)
                    Case "VB", "VN", "ENERGY", "ENERGYST" ' durch 1000 teilen
                        Value /= 1000
                    Case "TEMPERATURE"
                        ' Four samples of 293.15 give 4*293.15 - 4*273.15 = 80 after AddAverage,
                        ' and 80 / 4 = 20.
                        Value = TemperatureAvg / AVGFactor
                    Case "PRESSURE"
                        Value = PressureAvg / AVGFactor
                    Case "KVALUE"
                        Value = KValueAvg / AVGFactor
                    Case "ZVALUE"
                        Value = ZValueAvg / AVGFactor

                    Case "GERG"
                        Value = gVCPCState.VCCode.fGERGIsUsed
                    Case "KCALC"
                        ' If the flag is a Boolean, CInt gives -1 for True, and Abs turns that
                        ' into 1.
                        Value = Math.Abs(CInt(gVCPCState.VCCode.fGERGIsUsed))
                End Select

            Else
                ' <FTL-304_V2_08_?> zieht 273,15 von der Temperatur vor Übergabe ab
                Select Case UCase(Name)
                    Case "TEMPERATURE"
                        ' A reading of 293.15 is returned as 20.
                        Value -= 273.15
                End Select
            End If

            Return Value
        End Get
    End Property

    Private ReadOnly Property Cancel As Boolean Implements _CBaseKomm.Cancel
        Get
            Return MyCancel
        End Get
    End Property

    Private ReadOnly Property transactionActive As Boolean Implements _CBaseKomm.transactionActive
        Get
            Return MyTransactionActive
        End Get
    End Property

    Private ReadOnly Property Kennung() As String Implements _CBaseKomm.Kennung
        Get
            Return MyKennung
        End Get
    End Property

    Private ReadOnly Property Kennung5() As String Implements _CBaseKomm.Kennung5
        Get
            Return MyKennung
        End Get
    End Property

    Private Sub ReadIDData() Implements _CBaseKomm.ReadIDData
        Dim X As New frmSend

        MyTransactionActive = True

        ' The shared list and its counter are cleared first, so jobs from an earlier transaction
        ' are not run again.
        gaJobList = Nothing
        gVCPCState.lngNumberOfJobCommands = 0

        AddCommand("POWERUP", "R", "POWERUP")
        VCIDDATA()
        VCPowerDown()

        ' The dialog is modal, so VCCommOK and the list answers are read only after the queued
        ' jobs have finished.
        X.ShowDialog()
        MyCancel = Not VCCommOK

        ' Goes through the default property, where FIRMWARE falls under no scaling case, so the
        ' raw answer is cut to three characters.
        MyKennung = Left(Me("FIRMWARE"), 3)

        MyTransactionActive = False
    End Sub

    Private Sub Read(Optional ByRef TelNr As String = "") Implements _CBaseKomm.Read
        Dim X As New frmSend

        calcAverage = True

        MyTransactionActive = True
        CreateJobList()
        X.ShowDialog()
        MyCancel = Not VCCommOK
        MyTransactionActive = False
    End Sub

    Private Sub ReadKennung() Implements _CBaseKomm.ReadKennung
        Dim X As New frmIECCom
        Dim posStr As Integer

        gVCPCState.VCCode.fIECfix = True
        MyCancel = False
        X.TelNr = "23"
        X.ShowDialog()
        If Not X.Cancel Then
            ' For a buffer "/FTL-304..." posStr is 1 and Mid starts at 6, which gives "304"; if
            ' the marker is missing, posStr is 0 and Mid starts at 5.
            posStr = InStr(X.ReceiveBuf, "/FTL")
            MyKennung = Mid(X.ReceiveBuf, posStr + 5, 3)
        Else
            MyCancel = True
        End If

        X.Close()
    End Sub

    'Berechnet aus den Daten angereicherden JOBCommands die finale
    Private Sub CreateJobList()
        gaJobList = Nothing
        gVCPCState.lngNumberOfJobCommands = 0

        AddCommand("POWERUP", "R", "POWERUP")
        VCIDDATA()

        AddCommand("FACTORYYEAR", "R", "JOBWORK")   ' reread factory year

        'Impulswertigkeit
        AddCommand("IMPULSIONVALUEVB", "R", "JOBWORK")   ' reread impulsionvaluevb

        'Messfühlerdaten
        AddCommand("PSENSID", "R", "JOBWORK")
        AddCommand("PRANGE", "R", "JOBWORK")
        AddCommand("PMIN", "R", "JOBWORK")
        AddCommand("PMAX", "R", "JOBWORK")

        AddCommand("TSENSID", "R", "JOBWORK")
        AddCommand("TMIN", "R", "JOBWORK")
        AddCommand("TMAX", "R", "JOBWORK")
        AddCommand("TRANGE", "R", "JOBWORK")

        'Gasdaten
        AddCommand("HON", "R", "JOBWORK")
        AddCommand("RHON", "R", "JOBWORK")

        'Brennwertdaten
        AddCommand("CO2", "R", "JOBWORK")
        AddCommand("H2", "R", "JOBWORK")

        'Zählerstände
        AddCommand("VB", "R", "JOBWORK")
        AddCommand("VN", "R", "JOBWORK")
        AddCommand("ENERGY", "R", "JOBWORK")
        AddCommand("ENERGYST", "R", "JOBWORK")

        'Norm- bzw- Messbedingungen
        AddCommand("TNORM", "R", "JOBWORK")
        AddCommand("PNORM", "R", "JOBWORK")

        ' The flag is on only while the four sampling rounds are queued, so it marks just those
        ' commands.
        gVCPCState.bAverage = True
        For i As Short = 1 To AVGFactor
            ' Each round starts with a DELAY, which spaces the four samples apart instead of
            ' reading them back to back.
            AddCommand("DELAY", "", "")

            'Multiplikatoren
            AddCommand("ZVALUE", "R", "JOBWORK")
            AddCommand("TEMPERATURE", "R", "JOBWORK")
            AddCommand("PRESSURE", "R", "JOBWORK")
            AddCommand("KVALUE", "R", "JOBWORK")
        Next
        gVCPCState.bAverage = False

        'Messbrückendaten
        AddCommand("BRIDGEOUTPUTVOLTAGE", "R", "JOBWORK")   ' this is only for PT1000 and not ST1000
        AddCommand("BRIDGERESISTANCE", "R", "JOBWORK")
        AddCommand("PT1000RESISTANCE", "R", "JOBWORK")
        AddCommand("TEMPPSENSOR", "R", "JOBWORK")

        AddCommand("HEATINGVALUE", "R", "JOBWORK")
        AddCommand("INPUTTYPEVREF", "R", "JOBWORK")   ' test on correct Vref
        ' Queued last, so power-down runs after every reading.
        VCPowerDown()
    End Sub

    'Berechnet aus den Daten angereicherden JOBCommands die finale
    Private Sub CreateFetchJobList()
        ' Queues single readings only, so after Fetch the default property falls into its
        ' non-average branch.
        gaJobList = Nothing
        gVCPCState.lngNumberOfJobCommands = 0

        AddCommand("POWERUP", "R", "POWERUP")
        VCIDDATA()

        'Zählerstände
        AddCommand("VB", "R", "JOBWORK")
        AddCommand("VN", "R", "JOBWORK")
        AddCommand("ENERGY", "R", "JOBWORK")

        'Momentanwerte
        AddCommand("ZVALUE", "R", "JOBWORK")
        AddCommand("TEMPERATURE", "R", "JOBWORK")
        AddCommand("PRESSURE", "R", "JOBWORK")
        AddCommand("KVALUE", "R", "JOBWORK")
        VCPowerDown()
    End Sub

    Private Sub Fetch(Optional ByRef TelNr As String = "") Implements _CBaseKomm.Fetch
        Dim X As New frmSend

        MyTransactionActive = True
        CreateFetchJobList()
        X.ShowDialog()
        MyCancel = Not VCCommOK
        MyTransactionActive = False

        ' Cleared only after the dialog, so the flag keeps its earlier value while frmSend runs.
        calcAverage = False

    End Sub

    Private Sub ResetAverage()
        TemperatureAvg = 0
        PressureAvg = 0
        KValueAvg = 0
        ZValueAvg = 0
    End Sub


    Private Sub AddAverage(ByRef identifier As String, ByVal value As Double)

        Select Case identifier
            Case "TEMPERATURE"
                ' 273.15 is subtracted once per sample, so dividing the sum by AVGFactor gives the
                ' mean minus 273.15.
                TemperatureAvg -= 273.15
                TemperatureAvg += value
            Case "PRESSURE"
                PressureAvg += value
            Case "KVALUE"
                KValueAvg += value
            Case "ZVALUE"
                ZValueAvg += value
        End Select

    End Sub

    ''' <summary>
    ''' Gives an empty string for any sDEA and queries nothing.
    ''' </summary>
    Public Function ReadParameter(ByVal sDEA As String) As String Implements _CBaseKomm.ReadParameter
        Return ""
    End Function
End Class
