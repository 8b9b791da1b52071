''' <summary>
''' The protocol rules the device jobs rest on, through the program's own functions: the VC block
''' protocol's checksum and block-state checks and its value coding (basCommProt), the answers that
''' set the device state (FIRMWARE, RIGHTS, MELDLIST), and the IEC block check character
''' (basMain.GeneriereBCC).
''' </summary>
Public Class ProtocolTests

    ''' <summary>
    ''' The checksum is the sum of the character codes plus 13, five digits before the final CR; the
    ''' frame the program sends and the answer it accepts follow the same rule.
    ''' </summary>
    <Fact>
    Public Sub Checksum_SumPlus13_SentAndChecked()
        Assert.Equal(317S, basCommProt.iCalculateCRC("042NL"))
        Assert.True(basCommProt.fCheckCRC("80000165" & vbCr))
        Assert.True(basCommProt.fCheckCRC("00526081501      NL00915" & vbCr))
        ' one character changed, the checksum no longer fits
        Assert.False(basCommProt.fCheckCRC("00526081502      NL00915" & vbCr))
        Assert.False(basCommProt.fCheckCRC("00526081501      NL00914" & vbCr))
        ' too short to hold block, checksum and CR
        Assert.False(basCommProt.fCheckCRC("800165" & vbCr))
    End Sub

    ''' <summary>
    ''' An answer is taken when its block state is the expected one; 800/809/820/821 stand for "no
    ''' messages" only on MELDLIST, any other code is the device's error.
    ''' </summary>
    <Fact>
    Public Sub BlocState_ExpectedCode_OrNoMessagesOnMeldlist()
        Try
            Erase basConstants.gaJobList
            basConstants.gVCPCState.lngNumberOfJobCommands = 0
            basCommProt.AddCommand("FACTORYNUMBER", "R", "IDDATA")
            basCommProt.AddCommand("MELDLIST", "R", "JOBWORK")

            basConstants.gVCPCState.lngCommandNumber = 1
            basConstants.gaJobList(1).sSupposedAnswer = "005"
            basConstants.gaJobList(1).sRealAnswer = "00526081501      NL00915" & vbCr
            Assert.True(basCommProt.BlocstateOK())
            basConstants.gaJobList(1).sRealAnswer = "800NL00319" & vbCr
            Assert.False(basCommProt.BlocstateOK())
            basConstants.gaJobList(1).sRealAnswer = "805" & vbCr
            Assert.False(basCommProt.BlocstateOK())

            basConstants.gVCPCState.lngCommandNumber = 2
            basConstants.gaJobList(2).sSupposedAnswer = "097"
            basConstants.gaJobList(2).sRealAnswer = "800NL00319" & vbCr
            Assert.True(basCommProt.BlocstateOK())
            basConstants.gaJobList(2).sRealAnswer = "821" & vbCr
            Assert.True(basCommProt.BlocstateOK())
            basConstants.gaJobList(2).sRealAnswer = "801" & vbCr
            Assert.False(basCommProt.BlocstateOK())
        Finally
            Erase basConstants.gaJobList
            basConstants.gVCPCState.lngNumberOfJobCommands = 0
            basConstants.gVCPCState.lngCommandNumber = 1
        End Try
    End Sub

    ''' <summary>
    ''' The value is what stands between the block number and the last "N", decoded by the row's
    ''' data type; what mclVCPutValue writes for a type is read back as the same value.
    ''' </summary>
    <Fact>
    Public Sub Values_DecodedByDataType_AsWritten()
        Using guard As New MsgBoxGuard()
            Assert.Equal("25", basCommProt.VCGetValue("00800025NL00566" & vbCr, "INTEGER"))
            Assert.Equal("26081501", basCommProt.VCGetValue("00526081501      NL00915" & vbCr, "STRING"))
            Assert.Equal(3.6, CDbl(basCommProt.VCGetValue("189+3.600000e+00NL01003" & vbCr, "FLOAT")), 6)
            ' packed date: day bits 0-4, month 5-8, year - 1980 9-15; packed time: seconds / 2, minutes, hours
            Assert.Equal("15.03.2024", basCommProt.VCGetValue("05522639NL00000" & vbCr, "DATE"))
            Assert.Equal("13:45:30", basCommProt.VCGetValue("05528079NL00000" & vbCr, "TIME"))
            Assert.Equal("15.03.2024  13:45:30", basCommProt.VCGetValue("0551483697583NL00000" & vbCr, "DATETIME"))
            ' date << 16 | time: a time after 16:00 must not carry into the date
            Assert.Equal("29.02.2028  23:59:58", basCommProt.VCGetValue("0551616756605NL00000" & vbCr, "DATETIME"))

            For Each pCase As String() In {({"INTEGER", "4711"}), ({"BYTE", "7"}), ({"LONGINT", "123456789"}),
                                           ({"STRING", "Rheinau"}), ({"STRING20", "Messort Sued"})}
                Dim sPut As String = basCommProt.mclVCPutValue(pCase(1), pCase(0))
                Assert.EndsWith("NS", sPut)
                Dim sAnswer As String = "123" & Left(sPut, Len(sPut) - 2) & "NL"
                Assert.Equal(pCase(1), basCommProt.VCGetValue(sAnswer & basCommProt.iCalculateCRC(sAnswer).ToString("00000") & vbCr, pCase(0)))
            Next
            Dim sFloat As String = basCommProt.mclVCPutValue("1.2345", "FLOAT")
            Assert.Equal(1.2345, CDbl(basCommProt.VCGetValue("123" & Left(sFloat, Len(sFloat) - 2) & "NL00000" & vbCr, "FLOAT")), 6)
            Assert.Empty(guard.Shown)
        End Using
    End Sub

    ''' <summary>
    ''' FIRMWARE gives the version from value characters 7-8 and 10-11 and selects the newest
    ''' firmware table not above it; RIGHTS gives the right bits, bit 4 set being the closed
    ''' calibration switch; MELDLIST gives one code per comma-ended entry.
    ''' </summary>
    <Fact>
    Public Sub DeviceAnswers_SetFirmwareRightsAndMessages()
        TestData.NewDataDir()
        Using guard As New MsgBoxGuard()
            basMain.MymdiVC = New mdivc()
            Try
                basConstants.gCInit()
                Assert.True(basDatabase.InitFirmwareDB())
                Erase basConstants.gaJobList
                basConstants.gVCPCState.lngNumberOfJobCommands = 0
                basCommProt.AddCommand("FIRMWARE", "R", "IDDATA")
                basConstants.gVCPCState.lngCommandNumber = 1
                basConstants.gVCPCState.iIndexFirmware = -1

                basCommProt.mclVCGetFirmware("003VC3 V 01.00         NL01195" & vbCr)
                Assert.Equal(100, CInt(basConstants.gVCPCState.iFirmware))
                Assert.Equal("100", basConstants.gcVCPC.DB.Firmware(basConstants.gVCPCState.iIndexFirmware).sVersion)

                basCommProt.mclVCGetRights("82015NL00000" & vbCr)
                Assert.True(basConstants.gVCPCState.Rights.fCustomerSupplier)
                Assert.True(basConstants.gVCPCState.Rights.fFTL)
                Assert.True(basConstants.gVCPCState.Rights.fEichschalter)
                basCommProt.mclVCGetRights("82016NL00000" & vbCr)
                Assert.False(basConstants.gVCPCState.Rights.fFTL)
                Assert.False(basConstants.gVCPCState.Rights.fEichschalter)

                Dim codes As TMeldCodes = basCommProt.GetMeldListCodes("097011223951135850000000000,000323951135850000000000,NL00000" & vbCr)
                Assert.Equal(2, codes.Counter)
                Assert.Equal("011223951135850000000000", codes.Codes(1))
                Assert.Equal("000323951135850000000000", codes.Codes(2))
                Assert.Equal(0, basCommProt.GetMeldListCodes("800NL00319" & vbCr).Counter)
            Finally
                Erase basConstants.gaJobList
                basConstants.gVCPCState.lngNumberOfJobCommands = 0
                basMain.MymdiVC.Dispose()
                basMain.MymdiVC = Nothing
            End Try
            Assert.Empty(guard.Shown)
        End Using
    End Sub

    ''' <summary>
    ''' The IEC block check character is the XOR of every character after the first SOH or STX up to
    ''' and including ETX; without either, of the whole text.
    ''' </summary>
    <Fact>
    Public Sub IecBcc_XorAfterSohOrStx()
        Dim sBody As String = "R1" & Chr(2) & "0.0.(1)" & Chr(3)
        Dim iXor As Integer = 0
        For Each c As Char In sBody
            iXor = iXor Xor AscW(c)
        Next
        Assert.Equal(Chr(iXor), basMain.GeneriereBCC(Chr(1) & sBody))
        Assert.Equal(Chr(iXor), basMain.GeneriereBCC("xyz" & Chr(1) & sBody))

        Dim sData As String = "0.0.(Rheinau)" & vbCrLf & "!" & vbCrLf & Chr(3)
        iXor = 0
        For Each c As Char In sData
            iXor = iXor Xor AscW(c)
        Next
        Assert.Equal(Chr(iXor), basMain.GeneriereBCC(Chr(2) & sData))
        Assert.Equal(Chr(iXor Xor AscW("/"c)), basMain.GeneriereBCC("/" & sData))
    End Sub

End Class
