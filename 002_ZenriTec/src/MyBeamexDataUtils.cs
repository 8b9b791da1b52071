//CSharp

using System;
using System.Collections.Generic;
using System.Linq;

namespace ZenriTec
{
    /// <summary>
    /// Intern. Datenabfrage und Datenmanipulationen über die Beamex-DLL
    /// </summary>
    public static class MyBeamexDataUtils
    {
        /// <summary>
        /// Ermittelt den Namen des Calibrators
        /// </summary>
        /// <param name="pDevice">Beamex-Device-Info</param>
        /// <param name="sCalibrator">Calibrator/ Error-Msg</param>
        /// <returns>Name des Calibrators</returns>
        public static string GetCalibratorInfo(IUsbDevice pDevice, out string sCalibrator, out string sManufacturer, out string sModelNo, out string sVersion)
        {
            // Collects any error text from the request, but the method never passes it back to the
            // caller.
            string sErrorMsg = "";
            // The device's own name is the return value when the calibrator reply is too short to
            // parse; with a null device it is null.
            string sDeviceName = pDevice?.GetName();

            // All four outputs start empty, so a short or failed reply leaves them empty rather
            // than unassigned.
            sCalibrator = "";
            sManufacturer = "";
            sModelNo = "";
            sVersion = "";
            // The info request has an empty payload; a reply of at least 59 bytes is parsed,
            // although the fields below only read bytes 0 to 47.
            byte[] pData = MyBeamexUtils.SendReceiveData(12, new byte[0], pDevice, ref sErrorMsg);
            if (pData.Length >= 59)
            {
                // Bytes 0 to 15 hold the calibrator name; UTF-8 decoding keeps any trailing zero
                // bytes as '\0' characters in the string.
                byte[] pTemp = new byte[16];
                for (int i = 0; i <= 16 - 1; i++)
                {
                    pTemp[i] = pData[i];
                }

                sCalibrator = System.Text.Encoding.UTF8.GetString(pTemp);

                // Bytes 16 to 31 are decoded the same way into the manufacturer text, again with
                // any zero padding kept.
                pTemp = new byte[16];
                for (int i = 16; i <= 32 - 1; i++)
                {
                    pTemp[i - 16] = pData[i];
                }
                sManufacturer = System.Text.Encoding.UTF8.GetString(pTemp);

                // Bytes 46 and 47 are read as an unsigned 16-bit number in host byte order; on a
                // little-endian machine 0x10 0x27 gives model number 10000.
                pTemp = new byte[2];
                pTemp[0] = pData[46];
                pTemp[1] = pData[47];
                sModelNo = BitConverter.ToUInt16(pTemp, 0).ToString();
                // Bytes 40, 41 and 43 form the version, with the middle part padded to two digits:
                // bytes 2, 5 and 1 give "2.05.1"; byte 42 is skipped.
                sVersion = string.Format("{0}.{1:D2}.{2}", pData[40], pData[41], pData[43]);

                return sCalibrator;
            }
            // On a short reply the outputs stay empty and only the device name comes back, so
            // callers can't tell from the return value alone whether parsing worked.
            return sDeviceName;
        }
        /// <summary>
        /// Ermittelt die Seriennummer des Calibrators
        /// </summary>
        /// <param name="pDevice">Device</param>
        /// <param name="sErrorMsg">return-Infos/ Error-Msg</param>
        /// <returns>Seriennummer</returns>
        public static string GetSerialNumber(IUsbDevice pDevice, out string sErrorMsg)
        {
            sErrorMsg = "";
            // Any reply longer than three bytes counts as a serial number; shorter replies give
            // "?" with whatever error text SendReceiveData wrote.
            byte[] pData = MyBeamexUtils.SendReceiveData(BeamexMessageIDs.ID_GET_SERIAL_NO_5, new byte[0], pDevice, ref sErrorMsg);
            if (pData.Length > 3)
            {
                // The first four reply bytes go into an eight-byte buffer whose upper half stays
                // zero. On a little-endian machine the result is the 32-bit value: 01 02 00 00
                // gives "513".
                byte[] pTemp = new byte[8];
                for (int i = 0; i <= 4 - 1; i++)
                {
                    pTemp[i] = pData[i];
                }
                ulong iSER_NO = BitConverter.ToUInt64(pTemp, 0);
                return iSER_NO.ToString();
            }
            return ("?");

        }
        /// <summary>
        /// Ermittelt die Systemzeit des Calibrators
        /// </summary>
        /// <param name="pDevice">Device</param>
        /// <returns>Systemzeit</returns>
        public static DateTime GetDateTime(IUsbDevice pDevice)
        {
            string sErrorMsg = "";
            // DateTime.MinValue marks "no time available" both for an empty reply and for a zero
            // timestamp.
            DateTime tDateTime = DateTime.MinValue;

            byte[] pData = MyBeamexUtils.SendReceiveData(BeamexMessageIDs.ID_GET_SYSTEM_TIME_1, new byte[0], pDevice, ref sErrorMsg);
            if (pData.Length != 0)
            {
                // The first four bytes are read as an unsigned count of seconds in host byte
                // order.
                UInt32 iTimestamp = BitConverter.ToUInt32(pData, 0);

                if (iTimestamp > 0)
                {
                    // The count is added to the Unix epoch, so 86400 gives one day after the
                    // epoch; the result has DateTimeKind.Unspecified and no time-zone conversion.
                    DateTime pEpoch = new DateTime(1970, 1, 1);
                    tDateTime = pEpoch.AddSeconds(iTimestamp);
                }
            }
            return tDateTime;
        }
        /// <summary>
        /// Ermittelt die SW-Version des Calibrators
        /// </summary>
        /// <param name="pDevice">Device</param>
        /// <param name="sErrorMsg">return-Infos/ Error-Msg</param>
        /// <returns>SW-Version</returns>
        public static string GetSWVersion(IUsbDevice pDevice, out string sErrorMsg)
        {
            sErrorMsg = "";
            byte[] pData = MyBeamexUtils.SendReceiveData(BeamexMessageIDs.ID_GET_APPLICATION_VERSION_329, new byte[0], pDevice, ref sErrorMsg);
            // Only a reply of exactly 32 bytes is accepted; any other length gives "?".
            if (pData.Length == 32)
            {
                // The version bytes are read in reverse order: byte 10 is the major part, byte 9
                // the zero-padded minor part and byte 8 the last part, so 3, 7 and 2 give
                // "3.07.2".
                return string.Format("{0}.{1:D2}.{2}", pData[10], pData[9], pData[8]);
            }
            return ("?");

        }
        public static void SetChannelUnit(IUsbDevice pDevice, BeamexMsgFunction eChannel, byte iUnitCode)
        {
            string sErrMsg = "";

            // The channel and the unit code are each widened to a four-byte unsigned integer,
            // giving an eight-byte payload in host byte order; the send result and error text are
            // discarded.
            byte[] pData = new uint[] { (uint)eChannel, iUnitCode }.SelectMany(BitConverter.GetBytes).ToArray();
            MyBeamexUtils.SendData(BeamexMessageIDs.ID_SELECT_READING_UNIT_61, pData, pDevice, ref sErrMsg);
        }
        /// <summary>
        /// Ermittelt den Messwert der ausgewählten Anzeige-
        /// </summary>
        internal static BeamexValue GetDisplayedValue(IUsbDevice pDevice, int iDisplay)
        {
            // Display numbers 1 to 10 map to the channel of the same number; any other number,
            // including 0 or negatives, falls back to channel 1.
            switch (iDisplay)
            {
                case 1:
                    return GetChannelValue(pDevice, BeamexMsgFunction.MGS_CHANNEL_1);
                case 2:
                    return GetChannelValue(pDevice, BeamexMsgFunction.MGS_CHANNEL_2);
                case 3:
                    return GetChannelValue(pDevice, BeamexMsgFunction.MGS_CHANNEL_3);
                case 4:
                    return GetChannelValue(pDevice, BeamexMsgFunction.MGS_CHANNEL_4);
                case 5:
                    return GetChannelValue(pDevice, BeamexMsgFunction.MGS_CHANNEL_5);
                case 6:
                    return GetChannelValue(pDevice, BeamexMsgFunction.MGS_CHANNEL_6);
                case 7:
                    return GetChannelValue(pDevice, BeamexMsgFunction.MGS_CHANNEL_7);
                case 8:
                    return GetChannelValue(pDevice, BeamexMsgFunction.MGS_CHANNEL_8);
                case 9:
                    return GetChannelValue(pDevice, BeamexMsgFunction.MGS_CHANNEL_9);
                case 10:
                    return GetChannelValue(pDevice, BeamexMsgFunction.MGS_CHANNEL_10);
                default:
                    return GetChannelValue(pDevice, BeamexMsgFunction.MGS_CHANNEL_1);
            }
        }
        /// <summary>
        /// Ermittelt den Messwert
        /// </summary>
        /// <param name="pDevice">Device</param>
        /// <param name="eChannel"> Kanal</param>
        public static BeamexValue GetChannelValue(IUsbDevice pDevice, BeamexMsgFunction eChannel)
        {
            if (pDevice == null)
            {
                return null;
            }

            // 0xff is sent in the unit field of the read request. The same value is reused below
            // as the minimum reply length.
            uint iUnitCode = 0xff;

            // Kanal und Einheit auswählen
            List<byte> pDataToSend = new List<byte>();
            pDataToSend.AddRange(BitConverter.GetBytes((uint)eChannel));
            pDataToSend.AddRange(BitConverter.GetBytes(iUnitCode));

            byte[] pData = null;
            // NaN as the start value forces at least one request; the cast to float in the loop
            // test lets float.IsNaN check the double.
            double dValue = float.NaN;

            DateTime tStart = DateTime.UtcNow;
            while (dValue == float.MinValue || float.IsNaN((float)dValue))
            {
                string sErrMsg = "";
                // Each attempt waits 100 ms before the request, so even a first good reading takes
                // at least that long.
                System.Threading.Thread.Sleep(100);
                pData = MyBeamexUtils.SendReceiveData(BeamexMessageIDs.ID_READ_ID_READING_62, pDataToSend.ToArray(), pDevice, ref sErrMsg);
                if (pData.Length != 0)
                {
                    // An empty reply leaves the previous value, so the loop keeps polling until a
                    // reading that is neither NaN nor float.MinValue arrives.
                    dValue = BitConverter.ToSingle(pData, 0);
                }
                // After five seconds the loop stops. The last reply is still checked below even if
                // its value was never valid.
                if (tStart.AddSeconds(5) < DateTime.UtcNow)
                {
                    break;
                }
            }
            // A reading object is built only from a reply of at least 255 bytes, since iUnitCode
            // is 0xff here; shorter replies and a timeout with no reply give null.
            if (pData != null && pData.Length >= iUnitCode)
            {
                return new BeamexValue(pDevice, pData);
            }
            return null;
        }
        /// <summary>
        /// Ermittelt den aktuellen Messwert des ausgewählten Kanals.
        /// </summary>
        /// <param name="pDevice">Device</param>
        /// <param name="eChannel">Messkanal</param>
        /// <param name="dValue">Messwert</param>
        /// <param name="iUnitCode">Einheit</param>
        /// <param name="sDataInfo">Zusätzliche Infos</param>
        /// <param name="sErrorMsg">Fehler-Info</param>
        /// <returns>Erfolgreich?</returns>
        public static bool ReadChannelValue(IUsbDevice pDevice, BeamexMsgFunction eChannel, out double dValue, out byte iUnitCode, out string sDataInfo, ref string sErrorMsg)
        {
            // float.MinValue is the "no reading yet" marker for the polling loop and stays the
            // output value if no reply ever arrives.
            dValue = float.MinValue;
            iUnitCode = 0xff;
            sDataInfo = "";

            byte[] pData = null;

            // Kanal und Einheit auswählen
            byte[] pDataToSend = new uint[] { (uint)eChannel, 0xff }.SelectMany(BitConverter.GetBytes).ToArray();

            DateTime tStart = DateTime.UtcNow;
            // Polls every 100 ms until a reading that is neither float.MinValue nor NaN arrives,
            // or three seconds pass. Errors from each attempt go into the caller's sErrorMsg.
            while (dValue == float.MinValue || float.IsNaN((float)dValue))
            {
                System.Threading.Thread.Sleep(100);
                pData = MyBeamexUtils.SendReceiveData(BeamexMessageIDs.ID_READ_ID_READING_62, pDataToSend, pDevice, ref sErrorMsg);
                if (pData.Length != 0)
                {
                    dValue = BitConverter.ToSingle(pData, 0);
                }
                if (tStart.AddSeconds(3) < DateTime.UtcNow)
                {
                    break;
                }
            }
            // "?" stays the info text whenever the reply is shorter than 255 bytes, and the method
            // then returns false even if the loop saw a valid value.
            sDataInfo = "?";
            // The reading is re-read from bytes 0 to 3 of the last reply, so a timed-out loop
            // still reports that reply's value if it is long enough.
            if (pData != null && pData.Length >= 255)
            {
                dValue = BitConverter.ToSingle(pData, 0);
                sDataInfo = string.Format("Messwert: {0}{1}", dValue.ToString(), " / ");
                // Byte 5 is the unit code that callers pass to the pressure and temperature
                // converters; byte 4 is not read.
                iUnitCode = pData[5];
                sDataInfo += string.Format("Einheit: {0}{1}", iUnitCode.ToString(), " / ");

                // Bytes 6 and 7 are a signed 16-bit status, then bytes 8 to 11 a second float.
                // Each field is appended to sDataInfo with a " / " separator.
                Int16 iTemp16 = BitConverter.ToInt16(pData, 6);
                sDataInfo += string.Format("Status: {0}{1}", iTemp16.ToString(), " / ");

                sDataInfo += string.Format("no_special_main_meas_rdg: {0}{1}", BitConverter.ToSingle(pData, 8).ToString(), " / ");

                // The mode field at offset 25 and the time at offset 27 are unaligned;
                // BitConverter reads them regardless of alignment.
                iTemp16 = BitConverter.ToInt16(pData, 25);
                sDataInfo += string.Format("special_measurement_mode: {0}{1}", iTemp16.ToString(), " / ");

                // A nonzero value at offset 27 is passed to DateTime as a tick count and formatted
                // by DivUtils.DateTimeToIso; zero skips the field.
                var iTemp32 = BitConverter.ToUInt32(pData, 27);
                if (iTemp32 > 0)
                {
                    DateTime pEpoch = new DateTime((System.Int64)iTemp32);
                    sDataInfo += string.Format("measuring_time: {0}{1}", DivUtils.DateTimeToIso(pEpoch), " / ");
                }

                // Four 32-bit values sit back to back at offsets 50, 54, 58 and 62, and the module
                // number at offset 102.
                iTemp32 = BitConverter.ToUInt32(pData, 50);
                sDataInfo += string.Format("ui_data1: {0}{1}", iTemp32.ToString(), " / ");
                iTemp32 = BitConverter.ToUInt32(pData, 54);
                sDataInfo += string.Format("ui_data2: {0}{1}", iTemp32.ToString(), " / ");
                iTemp32 = BitConverter.ToUInt32(pData, 58);
                sDataInfo += string.Format("ui_data3: {0}{1}", iTemp32.ToString(), " / ");
                iTemp32 = BitConverter.ToUInt32(pData, 62);
                sDataInfo += string.Format("ui_data4: {0}{1}", iTemp32.ToString(), " / ");

                iTemp32 = BitConverter.ToUInt32(pData, 102);
                sDataInfo += string.Format("module: {0}{1}", iTemp32.ToString(), " / ");

                return true;
            }
            return false;
        }
        /// <summary>
        /// Converts a value the code treats as kilopascal into the unit named by the code and sets
        /// its label. Codes that match no case leave the value unchanged and label it "kPa".
        /// </summary>
        private static void GetPressureValueAndUnit(byte iUnitCode, ref double dValue, out string sUnit)
        {
            sUnit = "kPa";

            switch (iUnitCode)
            {
                case (byte)BeamexUnit_Pressure.P_UNIT_kPa:
                    sUnit = "kPa";
                    break;
                case (byte)BeamexUnit_Pressure.P_UNIT_Pa:
                    sUnit = "Pa";
                    dValue *= 1e3;
                    break;
                case (byte)BeamexUnit_Pressure.P_UNIT_hPa:
                    sUnit = "hPa";
                    dValue *= 1e1;
                    break;
                case (byte)BeamexUnit_Pressure.P_UNIT_mbar:
                    sUnit = "mbar";
                    dValue *= 1e1;
                    break;
                // Example: 101.325 kPa times 1e-2 gives 1.01325 bar; hPa and mbar both use a
                // factor of 10.
                case (byte)BeamexUnit_Pressure.P_UNIT_bar:
                    sUnit = "bar";
                    dValue *= 1e-2;
                    break;
                case (byte)BeamexUnit_Pressure.P_UNIT_MPa:
                    sUnit = "MPa";
                    dValue *= 1e-3;
                    break;
                // Example: 100 kPa times 0.14503774 gives about 14.5038 psi; the other imperial
                // and water-column units use fixed factors from kPa in the same way.
                case (byte)BeamexUnit_Pressure.P_UNIT_psi:
                    sUnit = "psi";
                    dValue *= 0.14503774;
                    break;
                case (byte)BeamexUnit_Pressure.P_UNIT_at:
                    sUnit = "at";
                    dValue *= 0.010197162;
                    break;
                case (byte)BeamexUnit_Pressure.P_UNIT_mH2O:
                    sUnit = "mH2O";
                    dValue *= 0.10197162;
                    break;
                case (byte)BeamexUnit_Pressure.P_UNIT_ftH2O:
                    sUnit = "ftH2O";
                    dValue *= 0.33455256;
                    break;
                case (byte)BeamexUnit_Pressure.P_UNIT_mmHg:
                    sUnit = "mmHg";
                    dValue *= 7.5006168;
                    break;
                case (byte)BeamexUnit_Pressure.P_UNIT_inHg:
                    sUnit = "inHg";
                    dValue *= 0.29529987;
                    break;
            }
        }
        /// <summary>
        /// Converts a value the code treats as degrees Celsius into the unit named by the code.
        /// Unmatched codes leave the value unchanged and labelled "°C".
        /// </summary>
        private static void GetTemperatureValueAndUnit(byte iUnitCode, ref double dValue, out string sUnit)
        {
            sUnit = "°C";

            switch (iUnitCode)
            {
                case (byte)BeamexUnit_Temperature.T_UNIT_DEG_C:
                    sUnit = "°C";
                    break;
                case (byte)BeamexUnit_Temperature.T_UNIT_DEG_F:
                    sUnit = "°F";
                    // Example: 25 °C gives 25 × 9 / 5 + 32 = 77 °F.
                    dValue = dValue * 9 / 5;
                    dValue += 32;
                    break;
                case (byte)BeamexUnit_Temperature.T_UNIT_K:
                    sUnit = "K";
                    dValue += 273.15;
                    break;
                case (byte)BeamexUnit_Temperature.T_UNIT_DEG_REAMUR:
                    sUnit = "°R";
                    // Example: 25 °C gives 20 °R on the Réaumur scale, while the Rankine case
                    // below gives 25 × 9 / 5 + 491.67 = 536.67 R.
                    dValue = dValue * 4 / 5;
                    break;
                case (byte)BeamexUnit_Temperature.T_UNIT_RANKINE:
                    sUnit = "R";
                    dValue = dValue * 9 / 5;
                    dValue += 491.67;
                    break;
            }
        }

        /// <summary>
        /// Selects a simple function on a port, reads the channel, sends that reading back as the
        /// output value and returns it as pressure text. An empty string means a null device or a
        /// failed send or read.
        /// </summary>
        internal static string SelectSimpleFunction(IUsbDevice pDevice, BeamexMsgFunction pMsgFunction, BeamexFunctionPortMode pFPM)
        {
            if (pDevice == null)
            {
                return "";
            }

            string sErrMsg = "";

            // The first request is eight bytes: function and port mode, each as a four-byte
            // unsigned integer.
            List<byte> pDataToSend = new List<byte>();
            pDataToSend.AddRange(BitConverter.GetBytes((uint)pMsgFunction).ToList());
            pDataToSend.AddRange(BitConverter.GetBytes((uint)pFPM).ToList());

            if (MyBeamexUtils.SendData(BeamexMessageIDs.ID_SET_SIMPLE_FUNCTION_SELECT_90, pDataToSend.ToArray(), pDevice, ref sErrMsg))
            {
                // The 500 ms pause gives the device time to switch before the channel is read; the
                // read then polls for up to three more seconds.
                System.Threading.Thread.Sleep(500);

                double dValue;
                byte iUnitCode;
                string sDataInfo;
                if (ReadChannelValue(pDevice, pMsgFunction, out dValue, out iUnitCode, out sDataInfo, ref sErrMsg))
                {
                    // The output request is twelve bytes: the reading as a four-byte float, the
                    // unit code widened to four bytes and the port mode.
                    pDataToSend = BitConverter.GetBytes((float)dValue).ToList();
                    pDataToSend.AddRange(BitConverter.GetBytes((uint)iUnitCode).ToList());
                    pDataToSend.AddRange(BitConverter.GetBytes((uint)pFPM).ToList());
                    byte[] pData = MyBeamexUtils.SendReceiveData(BeamexMessageIDs.ID_CHANGE_OUTPUT_44, pDataToSend.ToArray(), pDevice, ref sErrMsg);
                    // If the device echoes a value, its first four bytes replace the reading; an
                    // empty reply keeps the value that was read.
                    if (pData.Length != 0)
                    {
                        dValue = BitConverter.ToSingle(pData, 0);
                    }

                    string sUnit;
                    // Pressure conversion is applied whatever function was selected, and the
                    // result is formatted with five decimals, such as "1.01325 bar".
                    GetPressureValueAndUnit(iUnitCode, ref dValue, out sUnit);
                    sDataInfo = string.Format("{0:N5} {1}", dValue, sUnit);
                    return sDataInfo;
                }
            }

            return "";
        }
        /// <summary>
        /// Ermittelt den Druck
        /// </summary>
        public static bool GetPressure(
            IUsbDevice pDevice,
            BeamexMeasurementModuleIndex eModule,
            BeamexPressureTypes eType,
            BeamexUnit_Pressure eUnit,
            BeamexMsgFunction pMsgFunction,
            ref double dValue,
            ref string sUnit,
            out string sDataInfo,
            out string sErrorMsg)
        {
            sErrorMsg = "";

            sDataInfo = "";
            // Module and type follow the function in a twelve-byte request made of three four-byte
            // unsigned integers.
            UInt32 iModule = (UInt32)eModule;
            UInt32 iType = (uint)eType;

            byte[] pData = new uint[] { (uint)pMsgFunction, iModule, iType }.SelectMany(BitConverter.GetBytes).ToArray();

            // The order is: switch the pressure output, request the unit, wait 500 ms, then poll
            // the channel. dValue is overwritten by the read even when it fails, but sUnit changes
            // only on success.
            if (MyBeamexUtils.SendData(BeamexMessageIDs.ID_CHANGE_PRESSURE_OUTPUT_100, pData, pDevice, ref sErrorMsg))
            {
                SetChannelUnit(pDevice, pMsgFunction, (byte)eUnit);
                System.Threading.Thread.Sleep(500);
                byte iUnitCode;
                if (ReadChannelValue(pDevice, pMsgFunction, out dValue, out iUnitCode, out sDataInfo, ref sErrorMsg))
                {
                    // The returned unit byte, not eUnit, chooses the conversion, and sDataInfo
                    // ends as the formatted value alone, replacing the detailed reading text.
                    GetPressureValueAndUnit(iUnitCode, ref dValue, out sUnit);
                    sDataInfo = string.Format("{0:N5} {1}", dValue, sUnit);
                    return true;
                }

            }
            return false;
        }
        /// <summary>
        /// Ermittelt die Liste der Temperatursensoren
        /// </summary>
        internal static List<string> GetTempSensors(IUsbDevice pDevice, bool bRTDSensors, bool bTCSensors, out string sErrorMsg)
        {
            sErrorMsg = "";
            List<string> pSensors = new List<string>();
            // A null device gives an empty list, with no error text.
            if (pDevice == null)
            {
                return pSensors;
            }

            byte[] pData;

            // RTD Sensoren
            if (bRTDSensors)
            {
                pData = new byte[0];
                // The count reply is read as a list of sensor numbers, two bytes each.
                byte[] pResult = MyBeamexUtils.SendReceiveData(BeamexMessageIDs.ID_COUNT_RTD_170, pData, pDevice, ref sErrorMsg);
                // je 2 Byte
                if (pResult.Length != 0)
                {
                    int iArraySize = 2;
                    int i = 0;

                    // The counter i gives each byte the group index i / 2, so a six-byte reply
                    // splits into three pairs, and each pair becomes one unsigned 16-bit sensor
                    // number.
                    foreach (var pItem in pResult.GroupBy(p => i++ / iArraySize).Select(g => g.ToArray()).ToArray())
                    {
                        UInt16 iNumber = BitConverter.ToUInt16(pItem, 0);
                        // Aktuellen Namen des RDT-Sensor anfordern...
                        pData = new uint[] { iNumber }.SelectMany(BitConverter.GetBytes).ToArray();

                        byte[] pResult2 = MyBeamexUtils.SendReceiveData(BeamexMessageIDs.ID_GET_ACTUAL_RTD_NAME_173, pData, pDevice, ref sErrorMsg);
                        if (pResult2.Length != 0)
                        {
                            // Entries look like "RTD-3 (name)". GetTemperatureValue parses this
                            // form back, so changing the prefix or the space breaks it. A sensor
                            // whose name reply is empty is left out.
                            pSensors.Add($"RTD-{iNumber} ({System.Text.Encoding.UTF8.GetString(pResult2)})");
                        }
                    }
                }
            }

            // Termocouple Sensoren
            if (bTCSensors)
            {
                pData = new byte[0];
                byte[] pResult = MyBeamexUtils.SendReceiveData(BeamexMessageIDs.ID_COUNT_TC_171, pData, pDevice, ref sErrorMsg);
                // je 2 Byte
                if (pResult.Length != 0)
                {
                    int iArraySize = 2;
                    int i = 0;
                    // Thermocouple numbers are split into pairs the same way, and each sensor's
                    // name is requested before the entry is added with the "TC-" prefix.
                    foreach (var pItem in pResult.GroupBy(p => i++ / iArraySize).Select(g => g.ToArray()).ToArray())
                    {
                        UInt16 iNumber = BitConverter.ToUInt16(pItem, 0);
                        // Aktuellen Namen des RDT-Sensor anfordern...
                        pData = new uint[] { iNumber }.SelectMany(BitConverter.GetBytes).ToArray();

                        byte[] pResult2 = MyBeamexUtils.SendReceiveData(BeamexMessageIDs.ID_GET_ACTUAL_RTD_NAME_173, pData, pDevice, ref sErrorMsg);
                        if (pResult2.Length != 0)
                        {
                            pSensors.Add($"TC-{iNumber} ({System.Text.Encoding.UTF8.GetString(pResult2)})");
                        }
                    }
                }
            }

            return pSensors;
        }
        /// <summary>
        /// Ermittelt einen Temperaturwert
        /// </summary>
        public static bool GetTemperatureValue(IUsbDevice pDevice, string sSensorInfo, BeamexFunctionPortMode pFPM, BeamexUnit_Temperature eUnit, ref double dValue, ref string sUnit, out string sDataInfo, out string sErrorMsg)
        {
            sErrorMsg = "";
            sDataInfo = "";
            // Only the first space-separated token is used, so "RTD-3 (name with spaces)" yields
            // "RTD-3" and the sensor number 3.
            var sTokens = sSensorInfo.Split(' ');
            string sType = sTokens[0];
            bool bRTD = sType.StartsWith("RTD-");
            bool bTC = sType.StartsWith("TC-");

            // Both prefixes are stripped; text that is not a plain unsigned number fails TryParse,
            // and the method returns false without contacting the device.
            var sNum = sType.Replace("RTD-", "").Replace("TC-", "");

            byte iType2_IPI1;
            byte iType3_IPI2;

            // Every temperature reading goes through channel 1.
            BeamexMsgFunction iMsgFunction = BeamexMsgFunction.MGS_CHANNEL_1;
            UInt32 iNumber;
            if (UInt32.TryParse(sNum, out iNumber))
            {
                List<byte> pDataToSend = new List<byte>();
                if (bRTD)
                {
                    // The RTD request is eight bytes: the channel as four bytes, the sensor number
                    // truncated to two bytes, the port mode as one byte and a zero byte.
                    pDataToSend.AddRange(BitConverter.GetBytes((uint)iMsgFunction).ToList());
                    pDataToSend.AddRange(BitConverter.GetBytes((UInt16)iNumber).ToList());
                    iType2_IPI1 = (byte)pFPM;
                    iType3_IPI2 = 0;
                    pDataToSend.Add((byte)iType2_IPI1);
                    pDataToSend.Add((byte)iType3_IPI2);

                    // On success the unit is requested, the method waits 500 ms and the channel is
                    // polled. The returned unit byte drives the Celsius conversion, and the text
                    // is formatted with three decimals.
                    if (MyBeamexUtils.SendData(BeamexMessageIDs.ID_SET_RTD_INT_OUTPUT_130, pDataToSend.ToArray(), pDevice, ref sErrorMsg))
                    {
                        SetChannelUnit(pDevice, iMsgFunction, (byte)eUnit);
                        System.Threading.Thread.Sleep(500);
                        byte iUnitCode;
                        if (ReadChannelValue(pDevice, iMsgFunction, out dValue, out iUnitCode, out sDataInfo, ref sErrorMsg))
                        {
                            GetTemperatureValueAndUnit(iUnitCode, ref dValue, out sUnit);
                            sDataInfo = string.Format("{0:N3} {1}", dValue, sUnit);
                            return true;
                        }
                    }
                }
                else if (bTC)
                {
                    // The thermocouple request is ten bytes: channel, two-byte sensor number, two
                    // zero bytes, the port mode byte and a final zero byte.
                    pDataToSend.AddRange(BitConverter.GetBytes((uint)iMsgFunction).ToList());
                    pDataToSend.AddRange(BitConverter.GetBytes((UInt16)iNumber).ToList());
                    iType2_IPI1 = 0;
                    iType3_IPI2 = 0;
                    pDataToSend.Add(iType2_IPI1);
                    pDataToSend.Add(iType3_IPI2);
                    pDataToSend.Add((byte)pFPM);
                    pDataToSend.Add(0);

                    if (MyBeamexUtils.SendData(BeamexMessageIDs.ID_SET_TC_FIXED_OUTPUT_131, pDataToSend.ToArray(), pDevice, ref sErrorMsg))
                    {
                        SetChannelUnit(pDevice, iMsgFunction, (byte)eUnit);
                        System.Threading.Thread.Sleep(500);
                        byte iUnitCode;
                        if (ReadChannelValue(pDevice, iMsgFunction, out dValue, out iUnitCode, out sDataInfo, ref sErrorMsg))
                        {
                            GetTemperatureValueAndUnit(iUnitCode, ref dValue, out sUnit);
                            sDataInfo = string.Format("{0:N3} {1}", dValue, sUnit);
                            return true;
                        }
                    }
                }
            }
            // Reached for an unparsable number, a token with neither prefix, or a failed send or
            // read; dValue may have been overwritten by a failed read.
            return false;
        }
        /// <summary>
        /// Ermittelt die Temperatur
        /// </summary>
        public static string GetTemperature(IUsbDevice pDevice, out string sErrorMsg)
        {
            // Reads RTD sensor 1 on channel 1 without selecting a unit or converting, and adds a
            // unit label from the returned code.
            sErrorMsg = "";
            BeamexMsgFunction iMsgFunction = BeamexMsgFunction.MGS_CHANNEL_1;
            UInt16 iNumber = 1;
            byte iIPI1_Type2 = 0;
            byte iIPI2_Type3 = 0;

            // Ten-byte layout: bytes 0 to 3 hold the channel, 4 to 5 the sensor number, 6 to 7 and
            // 8 to 9 the two zero fields.
            byte[] pDataToSend = new byte[10];
            for (int i = 0; i <= 4 - 1; i++)
            {
                pDataToSend[i] = BitConverter.GetBytes((uint)iMsgFunction)[i];
            }
            for (int i = 0; i <= 2 - 1; i++)
            {
                pDataToSend[4 + i] = BitConverter.GetBytes(iNumber)[i];
            }
            for (int i = 0; i <= 2 - 1; i++)
            {
                // BitConverter has no byte overload, so each byte field is widened to a two-byte
                // short, which fills its two-byte slot.
                pDataToSend[6 + i] = BitConverter.GetBytes(iIPI1_Type2)[i];
            }
            for (int i = 0; i <= 2 - 1; i++)
            {
                pDataToSend[8 + i] = BitConverter.GetBytes(iIPI2_Type3)[i];
            }

            string sTemp = "?";
            if (MyBeamexUtils.SendData(BeamexMessageIDs.ID_SET_RTD_INT_OUTPUT_130, pDataToSend, pDevice, ref sErrorMsg))
            {
                System.Threading.Thread.Sleep(500);

                double dValue;
                byte iUnitCode;
                string sDataInfo;
                if (ReadChannelValue(pDevice, iMsgFunction, out dValue, out iUnitCode, out sDataInfo, ref sErrorMsg))
                {
                    sTemp = dValue.ToString();
                    // Unit codes 0 to 4 get °C, °F, K, °R and R; any other code returns the bare
                    // number with no label.
                    switch (iUnitCode)
                    {
                        case 0:
                            return sTemp + "°C";
                        case 1:
                            return sTemp + "°F";
                        case 2:
                            return sTemp + "K";
                        case 3:
                            return sTemp + "°R";
                        case 4:
                            return sTemp + "R";
                        default:
                            break;
                    }
                }
            }
            // "?" means the send or the read failed.
            return sTemp;
        }
        /// <summary>
        /// Builds a debug text from a raw reading: the first four bytes in hex and as a float, the
        /// unit byte and the status, then the whole reply in hex.
        /// </summary>
        private static string ConvertReadingData(byte[] pData)
        {
            string sResult = "";
            if (pData.Length > 4) { sResult += string.Format("Reading (0...4): {0}", BitConverter.ToString(pData, 0, 4)); }
            sResult += " = ";
            float fValue = System.BitConverter.ToSingle(pData, 0);
            sResult += fValue.ToString();
            sResult += " / ";
            if (pData.Length > 5) { sResult += string.Format("Unit (Byte 5): {0}", pData[5].ToString()); }
            sResult += " / ";
            if (pData.Length > 7) { sResult += string.Format("Status (Byte 6...7): {0}", System.BitConverter.ToInt16(pData, 6).ToString()); }
            // When more than 34 bytes are present, the text built so far is replaced by the float
            // at offset 31 before the hex dump is added.
            if (pData.Length > 34)
            {
                sResult = System.BitConverter.ToSingle(pData, 31).ToString();
                sResult += " / ";
            }

            sResult += BitConverter.ToString(pData);
            return sResult;
        }
        /// <summary>
        /// Daten auslesen ...
        /// </summary>
        public static byte[] GetActiveUISettings(IUsbDevice pDevice, out string sErrorMsg)
        {
            sErrorMsg = "";
            // Returns the raw settings reply unparsed; its layout is left to the caller, who can
            // send it back through SetActiveUISettings.
            return MyBeamexUtils.SendReceiveData(BeamexMessageIDs.ID_GET_ACTIVE_UI_SETTINGS_23, new byte[0], pDevice, ref sErrorMsg);
        }
        /// <summary>
        /// Daten senden 
        /// </summary>
        public static void SetActiveUISettings(IUsbDevice pDevice, byte[] pData, out string sErrorMsg)
        {
            sErrorMsg = "";
            // The payload is sent as given, and the send result is discarded; only sErrorMsg shows
            // a failure.
            MyBeamexUtils.SendData(BeamexMessageIDs.ID_SET_ACTIVE_UI_SETTINGS_25, pData, pDevice, ref sErrorMsg);
        }
    }
}
