/*
 * Wraps one USB calibrator, found by its device path, around a device handle that opens on demand:
 * every query method calls Connect first and then hands the handle to MyBeamexUtils or
 * MyBeamexDataUtils. The constructor reads identity data right away (type, manufacturer, model,
 * version, serial), so the device is open once construction finishes. When asked, it also reads
 * the RTD and TC sensor lists. Sensor lists and per-function pressure and temperature FPM tables
 * are kept in private fields and filled on first property read. The handle stays open until
 * Disconnect or the finalizer releases it. When no device can be reached, the shown methods return
 * empty strings, empty lists, null or sentinel values.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace ZenriTec
{
    /// <summary>
    /// This is a class for a single calibrator
    /// </summary>
    public class BeamexDevice
    {
        #region "Declarations"
        /// <summary>
        /// Cached RTD sensor names; null means not fetched yet, so the FTempSensors_RTD getter
        /// queries the device on its next read. Assigning null through the setter forces a fresh
        /// query.
        /// </summary>
        private List<string> _pTempSensors_RTD = null;
        /// <summary>
        /// Cached TC sensor names, with the same null-means-unfetched rule as the RTD cache.
        /// </summary>
        private List<string> _pTempSensors_TC = null;
        /// <summary>
        /// Cached pressure FPM lists, one per function number 0 to 9; the FFPM_Pressure getter
        /// builds the whole array on first read.
        /// </summary>
        private List<BeamexFunctionPortMode>[] _pFPMPressure_ChannelLists = null;
        /// <summary>
        /// Cached temperature FPM lists, one per function number 0 to 9; the FFPM_Temperature
        /// getter builds the whole array on first read.
        /// </summary>
        private List<BeamexFunctionPortMode>[] _pFPMTemperature_ChannelLists = null;
        /// <summary>
        /// Open device handle, or null when not connected. Connect opens it only while it is null,
        /// and Disconnect closes it and resets it to null, so methods can call Connect before every
        /// operation without reopening.
        /// </summary>
        private IUsbDevice _pDevice;
        #endregion

        #region "Properties"
        /// <summary>
        /// Path that Connect passes to MyBeamexUtils.ConnectDevice; it must be set before anything
        /// connects.
        /// </summary>
        public string FDevicePath { set; get; }
        public BeamexUsbPids FDevType { set; get; }
        /// <summary>
        /// Holds the "type: serial" string that GetDeviceInfo builds, for example "- ? -: " when
        /// the device could not be reached.
        /// </summary>
        public string FDeviceInfo { set; get; }
        public string FDeviceName { set; get; }
        public string FManufacturer { set; get; }
        public string FModelNo { set; get; }
        public string FSerNo { set; get; }
        public string FVersion { set; get; }
        /// <summary>
        /// Lazily filled with GetDeviceTempSensors(true, false). When no device is open, that call
        /// returns an empty list rather than null, so the empty list is cached and not re-queried
        /// unless null is assigned.
        /// </summary>
        public List<string> FTempSensors_RTD
        {
            set
            {
                _pTempSensors_RTD = value;
            }
            get
            {
                if (_pTempSensors_RTD == null)
                {
                    _pTempSensors_RTD = GetDeviceTempSensors(true, false);
                }

                return _pTempSensors_RTD;
            }
        }
        /// <summary>
        /// Lazily filled with GetDeviceTempSensors(false, true). An empty list from an unreachable
        /// device is cached in the same way as for RTD.
        /// </summary>
        public List<string> FTempSensors_TC
        {
            set
            {
                _pTempSensors_TC = value;
            }
            get
            {
                if (_pTempSensors_TC == null)
                {
                    _pTempSensors_TC = GetDeviceTempSensors(false, true);
                }

                return _pTempSensors_TC;
            }
        }
        /// <summary>
        /// List for various pressure supports by function (index = Beamex function number, List = the supported pressure FPMs)
        /// </summary>
        public List<BeamexFunctionPortMode>[] FFPM_Pressure
        {
            get
            {
                if (_pFPMPressure_ChannelLists == null)
                {
                    // Ten slots, indexed by function number cast from 0 to 9. Each slot needs its
                    // own device query, so the first read makes ten GetDeviceFPM calls, and
                    // GetPressureFPMs builds its 48-entry candidate array again on each pass.
                    _pFPMPressure_ChannelLists = new List<BeamexFunctionPortMode>[10];

                    for (uint i = 0; i < 10u;i++ )
                    {
                        _pFPMPressure_ChannelLists[i] = GetDeviceFPM((BeamexMsgFunction)i, GetPressureFPMs());
                    }
                }

                return _pFPMPressure_ChannelLists;
            }
        }
        /// <summary>
        /// List for various temperature supports by function (index = Beamex function number, List = the supported temperature FPMs)
        /// </summary>
        public List<BeamexFunctionPortMode>[] FFPM_Temperature
        {
            get
            {
                if (_pFPMTemperature_ChannelLists == null)
                {
                    // Same ten-slot build as the pressure table, but each function is checked
                    // against the 20 temperature candidates from GetTemperatureFPMs.
                    _pFPMTemperature_ChannelLists = new List<BeamexFunctionPortMode>[10];

                    for (uint i = 0; i < 10u; i++)
                    {
                        _pFPMTemperature_ChannelLists[i] = GetDeviceFPM((BeamexMsgFunction)i, GetTemperatureFPMs());
                    }
                }

                return _pFPMTemperature_ChannelLists;
            }
        }
        #endregion

        #region "Constructors, destructors"
        /// <summary>
        /// Initializer
        /// </summary>
        /// <param name="sDevicePath">the USB device path</param>
        /// <param name="pType">device type</param>
        /// <param name="bGetAddData">fetch temp sensor data etc.</param>
        public BeamexDevice(string sDevicePath, BeamexUsbPids pType, bool bGetAddData)
        {
            // Set before GetDeviceInfo, because that call connects through FDevicePath.
            FDevicePath = sDevicePath;
            FDevType = pType;

            string sType, sManufacturer, sSerNo, sModelNo, sVersion;
            DateTime dt;
            // GetDeviceInfo connects (first inside GetDTInfo), so the handle stays open after
            // construction. The device time it returns in dt is discarded here.
            FDeviceInfo = GetDeviceInfo(out sType, out sManufacturer, out sSerNo, out sModelNo, out sVersion, out dt);
            FDeviceName = sType;
            FManufacturer = sManufacturer;
            FModelNo = sModelNo;
            FSerNo = sSerNo;
            FVersion = sVersion;

            // When true, both sensor caches are filled now. Otherwise the property getters fetch
            // them on first access.
            if (bGetAddData)
            {
                FTempSensors_RTD = GetDeviceTempSensors(true, false);
                FTempSensors_TC = GetDeviceTempSensors(false, true);
            }
        }
        /// <summary>
        /// Destructor
        /// </summary>
        ~BeamexDevice()
        {
            // Releases the handle if the caller never called Disconnect. It runs on the finalizer
            // thread at a time the garbage collector chooses, and any error text is dropped.
            Disconnect();
        }

        /// <summary>
        /// Returns an array of Beamex "pressure" FPMs
        /// </summary>
        /// <returns>an array of Beamex "pressure" FPMs</returns>
        private BeamexFunctionPortMode[] GetPressureFPMs()
        {
            // Returns a new 48-entry array: 4 internal and 12 external ports, each in absolute,
            // gauge and differential form (16 × 3 = 48).
            return new[] { 
                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_INT1_P, 
                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_INT1_P, 
                BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_INT1_P,
                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_INT2_P, 
                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_INT2_P, 
                BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_INT2_P,
                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_INT3_P, 
                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_INT3_P, 
                BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_INT3_P,
                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_INT4_P, 
                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_INT4_P, 
                BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_INT4_P,

                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT1_P, 
                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT1_P, 
                BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_EXT1_P,

                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT2_P, 
                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT2_P, 
                BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_EXT2_P,

                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT3_P, 
                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT3_P, 
                BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_EXT3_P,

                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT4_P, 
                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT4_P, 
                BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_EXT4_P,

                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT5_P, 
                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT5_P, 
                BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_EXT5_P,

                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT6_P, 
                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT6_P, 
                BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_EXT6_P,

                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT7_P, 
                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT7_P, 
                BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_EXT7_P,

                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT8_P, 
                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT8_P, 
                BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_EXT8_P,

                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT9_P, 
                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT9_P, 
                BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_EXT9_P,

                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT10_P, 
                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT10_P, 
                BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_EXT10_P,

                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT11_P, 
                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT11_P, 
                BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_EXT11_P,

                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT12_P, 
                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT12_P, 
                BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_EXT12_P};
        }

        /// <summary>
        /// Returns an array of Beamex "temperature" FPMs
        /// </summary>
        /// <returns>an array of Beamex "temperature" FPMs</returns>
        private BeamexFunctionPortMode[] GetTemperatureFPMs()
        {
            // Returns a new 20-entry array: five TC1 and five TC2 modes, plus RTD CH1, RTD CH2 and
            // CH2 mux ports 1 to 8.
            return new[] { 
                BeamexFunctionPortMode.FPM_MEASURE_TC1_0C_RJ_ET,
                BeamexFunctionPortMode.FPM_MEASURE_TC1_INT_RJ_ET,
                BeamexFunctionPortMode.FPM_MEASURE_TC1_MAN_RJ_ET,
                BeamexFunctionPortMode.FPM_MEASURE_TC1_EXT_RTD1_RJ_ET,
                BeamexFunctionPortMode.FPM_MEASURE_TC1_EXT_RTD2_RJ_ET,
                BeamexFunctionPortMode.FPM_MEASURE_TC2_0C_RJ_ET,
                BeamexFunctionPortMode.FPM_MEASURE_TC2_INT_RJ_ET,
                BeamexFunctionPortMode.FPM_MEASURE_TC2_MAN_RJ_ET,
                BeamexFunctionPortMode.FPM_MEASURE_TC2_EXT_RTD1_RJ_ET,
                BeamexFunctionPortMode.FPM_MEASURE_TC2_EXT_RTD2_RJ_ET,
                BeamexFunctionPortMode.FPM_MEASURE_RTD_CH1_ET,
                BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_ET,
                BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_MUXPORT1_ET,
                BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_MUXPORT2_ET,
                BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_MUXPORT3_ET,
                BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_MUXPORT4_ET,
                BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_MUXPORT5_ET,
                BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_MUXPORT6_ET,
                BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_MUXPORT7_ET,
                BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_MUXPORT8_ET,
            };
        }
        #endregion

        #region "Methods"
        /// <summary>
        /// Connect the device
        /// </summary>
        /// <returns>error, if any</returns>
        public string Connect()
        {
            string err = "";

            // Returns "" without calling out when a handle already exists. If ConnectDevice yields
            // null, the field stays null, so the next call tries again.
            if (_pDevice == null)
            {
                _pDevice = MyBeamexUtils.ConnectDevice(FDevicePath, out err);
            }

            return err;
        }
        /// <summary>
        /// Disconnect the device
        /// </summary>
        /// <returns>error, if any</returns>
        public string Disconnect()
        {
            string err = "";

            // Does nothing when not connected. The field is cleared even if DisconnectDevice
            // reports an error, so a second call will not try to close the same handle again.
            if (_pDevice != null)
            {
                MyBeamexUtils.DisconnectDevice(_pDevice, out err);
                _pDevice = null;
            }

            return err;
        }
        /// <summary>
        /// Gets generic device info
        /// </summary>
        /// <param name="sType">device type description</param>
        /// <param name="sManufacturer">device manufacturer</param>
        /// <param name="sSerNo">device serial number</param>
        /// <param name="sModelNo">device model number</param>
        /// <param name="sVersion">device version</param>
        /// <param name="dt">device internal time</param>
        /// <returns>device info description (everything in 1-line string)</returns>
        public string GetDeviceInfo(out string sType, out string sManufacturer,
            out string sSerNo, out string sModelNo, out string sVersion, out DateTime dt)
        {
            // defaults
            sType = "- ? -";
            // These defaults remain whenever no device is reachable, giving a return value of "- ?
            // -: ".
            sManufacturer = "";
            sSerNo = "";
            sModelNo = "";
            sVersion = "";

            // get DT info
            dt = GetDTInfo();

            // do the rest of asset data
            Connect();

            // GetDTInfo has already called Connect, so the Connect just above only repeats the
            // attempt when the first one failed.
            if (_pDevice != null)
            {
                MyBeamexDataUtils.GetCalibratorInfo(_pDevice, out sType, out sManufacturer,
                    out sModelNo, out sVersion);

                string err;
                
                // Any error text from the serial read is discarded; sSerNo takes whatever
                // GetSerialNumber returns.
                sSerNo = MyBeamexDataUtils.GetSerialNumber(_pDevice, out err);
            }

            // return 2 device identification strings aggregated for convenience
            return string.Format("{0}: {1}", sType, sSerNo);
        }
        /// <summary>
        /// Gets device internal time
        /// </summary>
        /// <returns>device internal time</returns>
        public DateTime GetDTInfo()
        {
            Connect();

            if (_pDevice != null)
            {
                return MyBeamexDataUtils.GetDateTime(_pDevice);
            }

            // DateTime.MinValue is the sentinel for an unreachable device; GetDeviceInfo passes it
            // on unchanged in dt.
            return DateTime.MinValue;
        }
        /// <summary>
        /// Gets currently displayed value
        /// </summary>
        /// <param name="iDisplay">Display to read</param>
        /// <returns>null in case of errors</returns>
        public BeamexValue GetDisplayedValue(int iDisplay=1)
        {
            // iDisplay goes to the utility unchanged, defaulting to 1. The result is null only
            // when no device is open, or whatever GetDisplayedValue itself returns.
            Connect();

            if (_pDevice != null)
            {
                return MyBeamexDataUtils.GetDisplayedValue(_pDevice, iDisplay);
            }

            return null;
        }
        /// <summary>
        /// Selects simple function type for display 1
        /// </summary>
        public string SelectSimpleFunction(BeamexMsgFunction eFunction, BeamexFunctionPortMode pFPM)
        {
            Connect();

            if (_pDevice != null)
            {
                // Returns the utility's string as is; when no device is open the result is "".
                return MyBeamexDataUtils.SelectSimpleFunction(_pDevice, eFunction, pFPM);
            }

            return "";
        }
        /// <summary>
        /// Gets a pressure value based on FPM mode and given units
        /// </summary>
        /// <param name="pFPM">Function Port Mode to open for measurement</param>
        /// <param name="eUnit">pressure units wanted</param>
        /// <param name="pMsgFunction">M01-M10, S01-S09, T01 etc.</param>
        /// <param name="dValue">numeric value read</param>
        /// <param name="sUnit">textual unit used</param>
        /// <returns>error, if any</returns>
        public string GetPressureValue(BeamexFunctionPortMode pFPM, BeamexUnit_Pressure eUnit,
            BeamexMsgFunction pMsgFunction, out double dValue, out string sUnit)
        {
            // float.MinValue (about -3.4e38) widened to double is the "no reading" sentinel, and
            // "?" is the matching unit.
            dValue = float.MinValue;
            sUnit = "?";

            // first need to match enumeration types: BeamexFunctionPortMode --> BeamexMeasurementModuleIndex 
            // or we can create two functions, one for one type, and one for the other. we go for two functions!
            Connect();

            if (_pDevice != null)
            {
                // Fallback for any FPM that no case matches, including every EXT pressure mode.
                // For example, FPM_MEASURE_GAUGE_PRESSURE_EXT1_P is read as MM_IPM1 with
                // PT_ABSOLUTE.
                BeamexMeasurementModuleIndex eModule=BeamexMeasurementModuleIndex.MM_IPM1;
                BeamexPressureTypes eType=BeamexPressureTypes.PT_ABSOLUTE;

                // Maps INTn to MM_IPMn, and ABSOLUTE, GAUGE and DIFF to PT_ABSOLUTE, PT_GAUGE and
                // PT_DIFFERENTIAL. For example, FPM_MEASURE_DIFF_PRESSURE_INT3_P gives MM_IPM3 and
                // PT_DIFFERENTIAL.
                switch (pFPM)
                {
                    case BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_INT1_P:
                        eModule = BeamexMeasurementModuleIndex.MM_IPM1;
                        eType = BeamexPressureTypes.PT_ABSOLUTE;
                        break;
                    case BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_INT1_P:
                        eModule = BeamexMeasurementModuleIndex.MM_IPM1;
                        eType = BeamexPressureTypes.PT_GAUGE;
                        break;
                    case BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_INT1_P:
                        eModule = BeamexMeasurementModuleIndex.MM_IPM1;
                        eType = BeamexPressureTypes.PT_DIFFERENTIAL;
                        break;

                    case BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_INT2_P:
                        eModule = BeamexMeasurementModuleIndex.MM_IPM2;
                        eType = BeamexPressureTypes.PT_ABSOLUTE;
                        break;
                    case BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_INT2_P:
                        eModule = BeamexMeasurementModuleIndex.MM_IPM2;
                        eType = BeamexPressureTypes.PT_GAUGE;
                        break;
                    case BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_INT2_P:
                        eModule = BeamexMeasurementModuleIndex.MM_IPM2;
                        eType = BeamexPressureTypes.PT_DIFFERENTIAL;
                        break;

                    case BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_INT3_P:
                        eModule = BeamexMeasurementModuleIndex.MM_IPM3;
                        eType = BeamexPressureTypes.PT_ABSOLUTE;
                        break;
                    case BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_INT3_P:
                        eModule = BeamexMeasurementModuleIndex.MM_IPM3;
                        eType = BeamexPressureTypes.PT_GAUGE;
                        break;
                    case BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_INT3_P:
                        eModule = BeamexMeasurementModuleIndex.MM_IPM3;
                        eType = BeamexPressureTypes.PT_DIFFERENTIAL;
                        break;

                    case BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_INT4_P:
                        eModule = BeamexMeasurementModuleIndex.MM_IPM4;
                        eType = BeamexPressureTypes.PT_ABSOLUTE;
                        break;
                    case BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_INT4_P:
                        eModule = BeamexMeasurementModuleIndex.MM_IPM4;
                        eType = BeamexPressureTypes.PT_GAUGE;
                        break;
                    case BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_INT4_P:
                        eModule = BeamexMeasurementModuleIndex.MM_IPM4;
                        eType = BeamexPressureTypes.PT_DIFFERENTIAL;
                        break;
                    default:
                        break;
                }

                // The overload calls Connect again, which is a no-op now that the handle exists,
                // and it sets dValue and sUnit itself.
                return GetPressureValue(eModule, eType, eUnit, pMsgFunction, out dValue, out sUnit);
            }

            // Reached only when no device is open; dValue and sUnit keep their sentinels.
            return "";
        }
        /// <summary>
        /// Gets a pressure value based on module, pressure type and given units
        /// </summary>
        /// <param name="eModule">Module to use for measurement</param>
        /// <param name="eType">Pressure type wanted (absolute, gauge or differential)</param>
        /// <param name="eUnit">pressure units wanted</param>
        /// <param name="pMsgFunction">M01-M10, S01-S09, T01 etc.</param>
        /// <param name="dValue">numeric value read</param>
        /// <param name="sUnit">textual unit used</param>
        /// <returns>error, if any</returns>
        public string GetPressureValue(BeamexMeasurementModuleIndex eModule, BeamexPressureTypes eType,
            BeamexUnit_Pressure eUnit, BeamexMsgFunction pMsgFunction, out double dValue, out string sUnit)
        {
            dValue = float.MinValue;
            sUnit = "?";

            // go on with method
            Connect();

            if (_pDevice != null)
            {
                string sDescription;
                string err;

                // dValue and sUnit are passed by ref, so they keep their sentinels unless
                // GetPressure writes them. On success the description is returned; on failure the
                // result is "" and err is dropped.
                if (MyBeamexDataUtils.GetPressure(_pDevice, eModule, eType, eUnit, pMsgFunction, ref dValue, ref sUnit, out sDescription, out err))
                {
                    return sDescription;
                }
            }

            return "";
        }
        /// <summary>
        /// List temperature sensor types the device has available
        /// </summary>
        /// <param name="bRTDSensors">true = RTD sensors wanted, false = not wanted</param>
        /// <param name="bTCSensors">true = TC sensors wanted, false = not wanted</param>
        /// <returns>list of temperature sensor types the device has</returns>
        public List<string> GetDeviceTempSensors(Boolean bRTDSensors, Boolean bTCSensors)
        {
            // Used both by the constructor and by the lazy sensor-list getters.
            Connect();

            if (_pDevice != null)
            {
                string err;

                return MyBeamexDataUtils.GetTempSensors(_pDevice, bRTDSensors, bTCSensors, out err);
            }

            // A new empty list, not null, so callers can enumerate it without a check. It also
            // means an unreachable device leaves a non-null value in the caches.
            return new List<string>();
        }
        /// <summary>
        /// Gets a temperature value based on FPM mode and given units
        /// </summary>
        /// <param name="pFPM">Function Port Mode to open for measurement</param>
        /// <param name="dValue">numeric value read</param>
        /// <param name="sUnit">textual unit used</param>
        /// <returns>error, if any</returns>
        public string GetTemperatureValue(BeamexFunctionPortMode pFPM, out double dValue, out string sUnit)
        {
            dValue = float.MinValue;
            sUnit = "?";

            Connect();

            return "";
        }
        /// <summary>
        /// Reads a temperature through the named sensor, FPM and unit. It follows the same pattern
        /// as the module-based pressure overload: sentinels first, ref outputs, the description on
        /// success and "" otherwise.
        /// </summary>
        public string GetTemperatureValue(string sSensorInfo, BeamexFunctionPortMode pFPM, BeamexUnit_Temperature eUnit, out double dValue, out string sUnit)
        {
            dValue = float.MinValue;
            sUnit = "?";

            // go on with method
            Connect();

            if (_pDevice != null)
            {
                string sDescription;
                string err;

                // dValue and sUnit go by ref, so the sentinels survive if the utility leaves them
                // unset; err is discarded.
                if (MyBeamexDataUtils.GetTemperatureValue(_pDevice, sSensorInfo, pFPM, eUnit, ref dValue, ref sUnit, 
                    out sDescription, out err))
                {
                    return sDescription;
                }
            }

            return "";
        }
        /// <summary>
        /// Asks the device which of pWantedFPMs it supports for eFunction. When not connected it
        /// returns an empty list, which the FFPM getters store in that function's slot.
        /// </summary>
        private List<BeamexFunctionPortMode> GetDeviceFPM(BeamexMsgFunction eFunction, BeamexFunctionPortMode[] pWantedFPMs)
        {
            Connect();

            if (_pDevice != null)
            {
                return MyBeamexUtils.GetSupportedFunctions(_pDevice, eFunction, pWantedFPMs);
            }

            return new List<BeamexFunctionPortMode>();
        }
        /// <summary>
        /// Gets a value from named channel
        /// </summary>
        /// <param name="eChannel">Channel ID like M01 etc.</param>
        /// <param name="dValue">numeric value</param>
        /// <param name="iUnitCode">the unit code from ASCII "functions.h" file</param>
        public string GetChannelValue(BeamexMsgFunction eChannel, out double dValue, out byte iUnitCode, out string sDataInfo)
        {
            // 255 is the "no unit" sentinel for iUnitCode, next to the float.MinValue value
            // sentinel.
            dValue = float.MinValue;
            iUnitCode = 255;
            sDataInfo = "";

            Connect();

            if (_pDevice != null)
            {
                string err="";

                // Because the outputs are passed as out arguments, ReadChannelValue must assign
                // them, so after this call the sentinels are replaced even when it returns false.
                // Only sDataInfo decides the return value.
                if (MyBeamexDataUtils.ReadChannelValue(_pDevice, eChannel, out dValue, out iUnitCode, out sDataInfo, ref err))
                {
                    return sDataInfo;
                }
            }

            // "" both when no device is open and when the read fails; err is not passed back.
            return "";
        }
        /// <summary>
        /// Returns the active UI settings as raw bytes, or null with an empty sErrInfo when no
        /// device is open.
        /// </summary>
        public byte[] GetDisplaySettings(out string sErrInfo)
        {
            sErrInfo = "";

            Connect();

            if (_pDevice != null)
            {
                // sErrInfo is whatever GetActiveUISettings reports.
                return MyBeamexDataUtils.GetActiveUISettings(_pDevice, out sErrInfo);
            }

            return null;
        }
        public void SetDisplaySettings(byte[] pSettingData, out string sErrInfo)
        {
            sErrInfo = "";
            
            // A null array returns before connecting, leaving sErrInfo as "".
            if(pSettingData==null)
            {
                return;
            }

            Connect();

            if (_pDevice != null)
            {
                // Writes the bytes as given, with no length or content checks here; only the
                // utility's error text comes back.
                MyBeamexDataUtils.SetActiveUISettings(_pDevice, pSettingData, out sErrInfo);
            }
        }
        #endregion
    }
}
