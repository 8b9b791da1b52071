/*
 * Decodes a fixed-layout binary reading of at least 100 bytes into typed properties. When a device
 * is given, it then asks that device to convert the main value and attaches a unit name. The
 * constructor drives the whole path: GetValueData resets every property through InitData and reads
 * each field at a fixed byte offset. Only if that succeeds does UpdateValueToUnit send the main
 * value, unit code and function port mode to the device as command 45, replace FValueMain with the
 * reply, and set FUnit. GetUnitFromCode picks one of seven unit-name tables by function port mode
 * and indexes it with the unit code.
 */
using System;
using System.Net.Sockets;
using System.Collections.Generic;
using System.Text;

namespace ZenriTec
{
    /// <summary>
    /// Holds one decoded reading. The properties are public and settable, so callers can change
    /// them after construction, but FUnit is not recomputed when they do.
    /// </summary>
    public class BeamexValue
    {
        /// <summary>
        /// pData must not be null, because GetValueData reads its Length directly. Conversion runs
        /// only after a successful parse, so a buffer shorter than 100 bytes leaves FUnit empty and
        /// FValueMain at NaN, with no device traffic.
        /// </summary>
        public BeamexValue(IUsbDevice pDevice, byte[] pData)
        {
            _pDevice = pDevice;
            if (GetValueData(pData))
            {
                UpdateValueToUnit(pDevice);
            }
        }

        //member fields
        private IUsbDevice _pDevice;

        /// <summary>
        /// Read from bytes 6 and 7 as a 16-bit integer. Any value other than zero leaves FValueMain
        /// and FValueBase at NaN.
        /// </summary>
        public short FMeasStatus
        {
            get;
            set;
        }
        /// <summary>
        /// Starts as the single-precision float at bytes 0 to 3, widened to double. It is then
        /// replaced by the value the device returns in UpdateValueToUnit, when that reply has at
        /// least four bytes.
        /// </summary>
        public double FValueMain
        {
            get;
            set;
        }
        /// <summary>
        /// Single-precision float from bytes 8 to 11. Unlike FValueMain, it is never sent to the
        /// device for conversion.
        /// </summary>
        public double FValueBase
        {
            get;
            set;
        }
        /// <summary>
        /// Byte 5 of the buffer. It indexes the unit table that FFunctionPortMode selects, and it
        /// is sent to the device as a four-byte unsigned value.
        /// </summary>
        public byte FUnitCode
        {
            get;
            set;
        }
        /// <summary>
        /// Stays empty when parsing failed, no device was given, the mode has no table, or the code
        /// is past the end of its table.
        /// </summary>
        public string FUnit
        {
            get;
            set;
        }
        /// <summary>
        /// One raw byte, byte 13, kept without interpretation.
        /// </summary>
        public byte[] FUnion_01
        {
            get;
            set;
        }
        /// <summary>
        /// Raw bytes 28 to 31 in order. The next four bytes, 32 to 35, are read separately as the
        /// float FUnion_03.
        /// </summary>
        public byte[] FUnion_02
        {
            get;
            set;
        }
        public float FUnion_03
        {
            get;
            set;
        }
        /// <summary>
        /// Raw bytes 36 to 39, copied in order.
        /// </summary>
        public byte[] FUnion_04
        {
            get;
            set;
        }
        /// <summary>
        /// Four 32-bit signed integers from bytes 40, 44, 48 and 52, widened to long. An Int32 can
        /// never equal long.MinValue, so an entry equal to long.MinValue always means the buffer
        /// was not parsed.
        /// </summary>
        public long[] FUIData
        {
            get;
            set;
        }
        /// <summary>
        /// Float at bytes 56 to 59.
        /// </summary>
        public float FRateOfChange
        {
            get;
            set;
        }
        /// <summary>
        /// Float at bytes 68 to 71, which lie after FMaxReading's bytes 60 to 63 in the buffer.
        /// </summary>
        public float FMinReading
        {
            get;
            set;
        }
        /// <summary>
        /// Float at bytes 60 to 63.
        /// </summary>
        public float FMaxReading
        {
            get;
            set;
        }
        /// <summary>
        /// Byte 65. FAlarmStatus and FPrevStep follow at bytes 66 and 67.
        /// </summary>
        public byte FReadingBits
        {
            get;
            set;
        }
        public byte FAlarmStatus
        {
            get;
            set;
        }
        /// <summary>
        /// Byte 81, while FAlarmStatus comes from byte 66.
        /// </summary>
        public byte FAlarmHistory
        {
            get;
            set;
        }
        public byte FPrevStep
        {
            get;
            set;
        }
        /// <summary>
        /// Byte 82, right after FAlarmHistory, while FPrevStep comes from byte 67.
        /// </summary>
        public byte FLastStep
        {
            get;
            set;
        }
        /// <summary>
        /// Bytes 73, 74 and 75 feed this property and the next two, in that order.
        /// </summary>
        public byte FFreqDutyCycle
        {
            get;
            set;
        }
        public byte FRJUnstability
        {
            get;
            set;
        }
        public byte FZeroReqCnt
        {
            get;
            set;
        }
        /// <summary>
        /// Float at bytes 76 to 79. FSwitchCloseVal is read from bytes 84 to 87.
        /// </summary>
        public float FSwitchOpenVal
        {
            get;
            set;
        }
        public float FSwitchCloseVal
        {
            get;
            set;
        }
        /// <summary>
        /// Int32 at bytes 92 to 95, cast to the enum with no range check. A number that matches no
        /// named member is kept as it is.
        /// </summary>
        public BeamexMeasurementModuleIndex FModule
        {
            get;
            set;
        }
        /// <summary>
        /// Int32 at bytes 96 to 99, cast to the enum. It selects the unit table in GetUnitFromCode,
        /// and its low byte is sent to the device.
        /// </summary>
        public BeamexFunctionPortMode FFunctionPortMode
        {
            get;
            set;
        }

        /// <summary>
        /// Puts every property into its no-data state before parsing, so a short buffer never
        /// leaves values from an earlier call. Floating values start as NaN rather than zero, which
        /// lets a caller tell a missing reading from a real 0. The byte arrays start zero-filled at
        /// the lengths the parser later uses.
        /// </summary>
        private void InitData()
        {
            FMeasStatus = 0;
            FValueMain = double.NaN;
            FValueBase = double.NaN;
            FUnitCode = 0;
            FUnit = "";
            FUnion_01 = new byte[1];
            FUnion_02 = new byte[4];
            FUnion_03 = float.NaN;
            FUnion_04 = new byte[4];
            FUIData = new long[] { long.MinValue, long.MinValue, long.MinValue, long.MinValue };
            FRateOfChange = float.NaN;
            FMinReading = float.NaN;
            FMaxReading = float.NaN;
            FReadingBits = 0;
            FAlarmStatus = 0;
            FAlarmHistory = 0;
            FPrevStep = 0;
            FLastStep = 0;
            FFreqDutyCycle = 0;
            FRJUnstability = 0;
            FZeroReqCnt = 0;
            FSwitchOpenVal = float.NaN;
            FSwitchCloseVal = float.NaN;
            FModule = BeamexMeasurementModuleIndex.MM_NO_MODULE;
            FFunctionPortMode = BeamexFunctionPortMode.FPM_NONE_SPECIFIED;
        }

        /// <summary>
        /// Returns true only when the buffer has at least 100 bytes. The last field read is the
        /// Int32 at offset 96, which ends at byte 99, so this check keeps every fixed offset in
        /// range. On false, every property keeps its InitData default. Calling this directly,
        /// rather than through the constructor, re-parses the buffer without contacting the device,
        /// so FUnit ends up empty and FValueMain keeps the raw buffer value.
        /// </summary>
        public bool GetValueData(byte[] pData)
        {
            InitData();
            if (pData.Length >= 100)
            {
                // BitConverter reads in the host machine's byte order, so every multi-byte field
                // here assumes the buffer uses that same order.
                FMeasStatus = BitConverter.ToInt16(pData, 6);
                // A nonzero status skips both readings, which stay NaN. The constructor then sends
                // NaN to the device as the main value.
                if (FMeasStatus == 0)
                {
                    FValueMain = BitConverter.ToSingle(pData, 0);
                    FValueBase = BitConverter.ToSingle(pData, 8);
                }
                FUnitCode = pData[5];
                FUnion_01 = new byte[] { pData[13] };
                FUnion_02 = new byte[] { pData[28], pData[29], pData[30], pData[31] };
                FUnion_03 = BitConverter.ToSingle(pData, 32);
                FUnion_04 = new byte[] { pData[36], pData[37], pData[38], pData[39] };
                // Each Int32 is widened to long with its sign kept. For example, bytes FF FF FF FF
                // at offset 40 give -1.
                FUIData = new long[] { BitConverter.ToInt32(pData, 40), BitConverter.ToInt32(pData, 44), BitConverter.ToInt32(pData, 48), BitConverter.ToInt32(pData, 52) };
                FRateOfChange = BitConverter.ToSingle(pData, 56);
                FMinReading = BitConverter.ToSingle(pData, 68);
                FMaxReading = BitConverter.ToSingle(pData, 60);
                FReadingBits = pData[65];
                FAlarmStatus = pData[66];
                FAlarmHistory = pData[81];
                FPrevStep = pData[67];
                FLastStep = pData[82];
                FFreqDutyCycle = pData[73];
                FRJUnstability = pData[74];
                FZeroReqCnt = pData[75];
                FSwitchOpenVal = BitConverter.ToSingle(pData, 76);
                FSwitchCloseVal = BitConverter.ToSingle(pData, 84);
                // Both enum fields are cast straight from 32-bit integers. These are the last
                // reads, and they set the 100-byte minimum.
                FModule = (BeamexMeasurementModuleIndex)BitConverter.ToInt32(pData, 92);
                FFunctionPortMode = (BeamexFunctionPortMode)BitConverter.ToInt32(pData, 96);
                return true;
            }
            return false;
        }

        /// <summary>
        /// Asks the device to convert the main reading, then names its unit. A null device returns
        /// at once, leaving FValueMain raw and FUnit empty. The request payload is 12 bytes: the
        /// main value as a 4-byte float, the unit code as a 4-byte unsigned integer, and the mode
        /// as another 4-byte unsigned integer.
        /// </summary>
        private void UpdateValueToUnit(IUsbDevice pDevice)
        {
            if (pDevice == null)
            {
                return;
            }

            string strError = "";
            List<byte> lsData = new List<byte>();
            // FValueMain is narrowed back to float so that it fills exactly four bytes, matching
            // how it was read.
            lsData.AddRange(BitConverter.GetBytes((float)FValueMain));
            lsData.AddRange(BitConverter.GetBytes((uint)FUnitCode));
            // The cast to byte keeps only the low eight bits of the mode before widening. For
            // example, a mode value of 0x0105 goes out as 5.
            lsData.AddRange(BitConverter.GetBytes((uint)(byte)FFunctionPortMode));
            // Command number 45 carries the 12-byte payload. The first four bytes of the reply, if
            // present, are taken as the converted main value.
            byte[] pBytes = MyBeamexUtils.SendReceiveData(45, lsData.ToArray(), pDevice, ref strError);
            // A reply shorter than four bytes leaves FValueMain at its parsed value instead of
            // failing.
            if (pBytes.Length >= 4)
            {
                FValueMain = BitConverter.ToSingle(pBytes, 0);
            }
            // The unit is looked up from the parsed code and mode whatever the reply held, so
            // FUnit is set even when the conversion returned nothing.
            FUnit = GetUnitFromCode(FUnitCode, FFunctionPortMode);
        }

        /// <summary>
        /// Maps a function port mode to a unit family, then maps the code to a name within that
        /// family: pressure, temperature, voltage, current, resistance, frequency or pulse. Any
        /// mode not listed, including FPM_NONE_SPECIFIED, falls to the default and gives an empty
        /// string, so a new mode needs its own case to show a unit. For example, a gauge pressure
        /// mode with code 7 gives psi, and a thermocouple measure mode with code 1 gives °F.
        /// </summary>
        private string GetUnitFromCode(byte iUnitCode, BeamexFunctionPortMode eFPM)
        {
            switch (eFPM)
            {
                case BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_INT1_P:
                case BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_INT1_P:
                case BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_INT1_P:
                case BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_INT2_P:
                case BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_INT2_P:
                case BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_INT2_P:
                case BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_INT3_P:
                case BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_INT3_P:
                case BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_INT3_P:
                case BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_INT4_P:
                case BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_INT4_P:
                case BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_INT4_P:
                case BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_INT_UNUSED_1:
                case BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_INT_UNUSED_1:
                case BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_INT_UNUSED_1:
                case BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_INT_UNUSED_2:
                case BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_INT_UNUSED_2:
                case BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_INT_UNUSED_2:
                case BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT1_P:
                case BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT1_P:
                case BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_EXT1_P:
                case BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT2_P:
                case BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT2_P:
                case BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_EXT2_P:
                case BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT3_P:
                case BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT3_P:
                case BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_EXT3_P:
                case BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT4_P:
                case BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT4_P:
                case BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_EXT4_P:
                case BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT5_P:
                case BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT5_P:
                case BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_EXT5_P:
                case BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT6_P:
                case BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT6_P:
                case BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_EXT6_P:
                case BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT7_P:
                case BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT7_P:
                case BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_EXT7_P:
                case BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT8_P:
                case BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT8_P:
                case BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_EXT8_P:
                case BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT9_P:
                case BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT9_P:
                case BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_EXT9_P:
                case BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT10_P:
                case BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT10_P:
                case BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_EXT10_P:
                case BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT11_P:
                case BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT11_P:
                case BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_EXT11_P:
                case BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT12_P:
                case BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT12_P:
                case BeamexFunctionPortMode.FPM_MEASURE_DIFF_PRESSURE_EXT12_P:
                case BeamexFunctionPortMode.FPM_MEASURE_ENVIRONMENT_BAROMETER_ENV:
                case BeamexFunctionPortMode.FPM_ONLY_MEASURE_ABSOLUTE_PRESSURE_CTRL1:
                case BeamexFunctionPortMode.FPM_ONLY_MEASURE_GAUGE_PRESSURE_CTRL1:
                case BeamexFunctionPortMode.FPM_ONLY_MEASURE_DIFF_PRESSURE_CTRL1:
                case BeamexFunctionPortMode.FPM_CONTROL_MEASURE_ABSOLUTE_PRESSURE_CTRL1:
                case BeamexFunctionPortMode.FPM_CONTROL_MEASURE_GAUGE_PRESSURE_CTRL1:
                case BeamexFunctionPortMode.FPM_CONTROL_MEASURE_DIFF_PRESSURE_CTRL1:
                case BeamexFunctionPortMode.FPM_ONLY_MEASURE_ABSOLUTE_PRESSURE_CTRL2:
                case BeamexFunctionPortMode.FPM_ONLY_MEASURE_GAUGE_PRESSURE_CTRL2:
                case BeamexFunctionPortMode.FPM_ONLY_MEASURE_DIFF_PRESSURE_CTRL2:
                case BeamexFunctionPortMode.FPM_CONTROL_MEASURE_ABSOLUTE_PRESSURE_CTRL2:
                case BeamexFunctionPortMode.FPM_CONTROL_MEASURE_GAUGE_PRESSURE_CTRL2:
                case BeamexFunctionPortMode.FPM_CONTROL_MEASURE_DIFF_PRESSURE_CTRL2:
                case BeamexFunctionPortMode.FPM_ONLY_MEASURE_ABSOLUTE_PRESSURE_CTRL3:
                case BeamexFunctionPortMode.FPM_ONLY_MEASURE_GAUGE_PRESSURE_CTRL3:
                case BeamexFunctionPortMode.FPM_ONLY_MEASURE_DIFF_PRESSURE_CTRL3:
                case BeamexFunctionPortMode.FPM_CONTROL_MEASURE_ABSOLUTE_PRESSURE_CTRL3:
                case BeamexFunctionPortMode.FPM_CONTROL_MEASURE_GAUGE_PRESSURE_CTRL3:
                case BeamexFunctionPortMode.FPM_CONTROL_MEASURE_DIFF_PRESSURE_CTRL3:
                case BeamexFunctionPortMode.FPM_ONLY_MEASURE_ABSOLUTE_PRESSURE_CTRL4:
                case BeamexFunctionPortMode.FPM_ONLY_MEASURE_GAUGE_PRESSURE_CTRL4:
                case BeamexFunctionPortMode.FPM_ONLY_MEASURE_DIFF_PRESSURE_CTRL4:
                case BeamexFunctionPortMode.FPM_CONTROL_MEASURE_ABSOLUTE_PRESSURE_CTRL4:
                case BeamexFunctionPortMode.FPM_CONTROL_MEASURE_GAUGE_PRESSURE_CTRL4:
                case BeamexFunctionPortMode.FPM_CONTROL_MEASURE_DIFF_PRESSURE_CTRL4:
                    // All pressure modes share one table: internal, external, barometer and
                    // controller modes alike.
                    return GetPressureUnit(iUnitCode);
                case BeamexFunctionPortMode.FPM_SIMULATE_RTD_CH1_ET:
                case BeamexFunctionPortMode.FPM_SIMULATE_TC1_0C_RJ_ET:
                case BeamexFunctionPortMode.FPM_SIMULATE_TC1_INT_RJ_ET:
                case BeamexFunctionPortMode.FPM_SIMULATE_TC1_MAN_RJ_ET:
                case BeamexFunctionPortMode.FPM_SIMULATE_TC1_EXT_RTD1_RJ_ET:
                case BeamexFunctionPortMode.FPM_SIMULATE_TC1_EXT_RTD2_RJ_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_TC1_0C_RJ_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_TC1_INT_RJ_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_TC1_MAN_RJ_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_TC1_EXT_RTD1_RJ_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_TC1_EXT_RTD2_RJ_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_TC2_0C_RJ_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_TC2_INT_RJ_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_TC2_MAN_RJ_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_TC2_EXT_RTD1_RJ_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_TC2_EXT_RTD2_RJ_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_RTD_CH1_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_MUXPORT1_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_MUXPORT2_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_MUXPORT3_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_MUXPORT4_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_MUXPORT5_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_MUXPORT6_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_MUXPORT7_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_MUXPORT8_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_ENVIRONMENT_TEMP_ENV:
                case BeamexFunctionPortMode.FPM_ONLY_MEASURE_TEMPERATURE_CTRL1:
                case BeamexFunctionPortMode.FPM_CONTROL_MEASURE_TEMPERATURE_CTRL1:
                case BeamexFunctionPortMode.FPM_ONLY_MEASURE_TEMPERATURE_CTRL2:
                case BeamexFunctionPortMode.FPM_CONTROL_MEASURE_TEMPERATURE_CTRL2:
                case BeamexFunctionPortMode.FPM_ONLY_MEASURE_TEMPERATURE_CTRL3:
                case BeamexFunctionPortMode.FPM_CONTROL_MEASURE_TEMPERATURE_CTRL3:
                case BeamexFunctionPortMode.FPM_ONLY_MEASURE_TEMPERATURE_CTRL4:
                case BeamexFunctionPortMode.FPM_CONTROL_MEASURE_TEMPERATURE_CTRL4:
                    // Thermocouple, RTD, environment and controller temperature modes all use the
                    // temperature table, including the simulate modes.
                    return GetTemperatureUnit(iUnitCode);
                case BeamexFunctionPortMode.FPM_MEASURE_VOLTAGE_E:
                case BeamexFunctionPortMode.FPM_GENERATE_VOLTAGE_ET:
                case BeamexFunctionPortMode.FPM_GENERATE_LOW_VOLTAGE_TC1_0C_RJ_ET:
                case BeamexFunctionPortMode.FPM_GENERATE_LOW_VOLTAGE_TC1_INT_RJ_ET:
                case BeamexFunctionPortMode.FPM_GENERATE_LOW_VOLTAGE_TC1_MAN_RJ_ET:
                case BeamexFunctionPortMode.FPM_GENERATE_LOW_VOLTAGE_TC1_EXT_RTD1_RJ_ET:
                case BeamexFunctionPortMode.FPM_GENERATE_LOW_VOLTAGE_TC1_EXT_RTD2_RJ_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_LOW_VOLTAGE_TC1_0C_RJ_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_LOW_VOLTAGE_TC1_INT_RJ_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_LOW_VOLTAGE_TC1_MAN_RJ_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_LOW_VOLTAGE_TC1_EXT_RTD1_RJ_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_LOW_VOLTAGE_TC1_EXT_RTD2_RJ_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_LOW_VOLTAGE_TC2_0C_RJ_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_LOW_VOLTAGE_TC2_INT_RJ_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_LOW_VOLTAGE_TC2_MAN_RJ_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_LOW_VOLTAGE_TC2_EXT_RTD1_RJ_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_LOW_VOLTAGE_TC2_EXT_RTD2_RJ_ET:
                    // The low-voltage thermocouple modes look up their unit in the voltage table,
                    // not the temperature one.
                    return GetVoltageUnit(iUnitCode);
                case BeamexFunctionPortMode.FPM_MEASURE_CURRENT_24V_OFF_E:
                case BeamexFunctionPortMode.FPM_MEASURE_CURRENT_24V_ON_E:
                case BeamexFunctionPortMode.FPM_MEASURE_CURRENT_24V_HART_E:
                case BeamexFunctionPortMode.FPM_MEASURE_CURRENT_24V_FIELDBUS_E:
                case BeamexFunctionPortMode.FPM_GENERATE_CURRENT_SOURCE_ET:
                case BeamexFunctionPortMode.FPM_GENERATE_CURRENT_SINK_ET:
                    return GetCurrentUnit(iUnitCode);
                case BeamexFunctionPortMode.FPM_SIMULATE_RESISTANCE_CH1_ET:
                case BeamexFunctionPortMode.FPM_SIMULATE_OTHER_SENSOR_OHMS_CH1_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_RESISTANCE_CH1_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_RESISTANCE_CH2_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_RESISTANCE_CH2_MUXPORT1_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_RESISTANCE_CH2_MUXPORT2_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_RESISTANCE_CH2_MUXPORT3_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_RESISTANCE_CH2_MUXPORT4_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_RESISTANCE_CH2_MUXPORT5_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_RESISTANCE_CH2_MUXPORT6_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_RESISTANCE_CH2_MUXPORT7_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_RESISTANCE_CH2_MUXPORT8_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_OTHER_SENSOR_OHMS_CH1_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_OTHER_SENSOR_OHMS_CH2_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_OTHER_SENSOR_OHMS_CH2_MUXPORT1_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_OTHER_SENSOR_OHMS_CH2_MUXPORT2_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_OTHER_SENSOR_OHMS_CH2_MUXPORT3_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_OTHER_SENSOR_OHMS_CH2_MUXPORT4_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_OTHER_SENSOR_OHMS_CH2_MUXPORT5_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_OTHER_SENSOR_OHMS_CH2_MUXPORT6_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_OTHER_SENSOR_OHMS_CH2_MUXPORT7_ET:
                case BeamexFunctionPortMode.FPM_MEASURE_OTHER_SENSOR_OHMS_CH2_MUXPORT8_ET:
                    // Plain resistance modes and other-sensor ohm modes share the two-entry
                    // resistance table.
                    return GetResistanceUnit(iUnitCode);
                case BeamexFunctionPortMode.FPM_MEASURE_FREQUENCY_E:
                case BeamexFunctionPortMode.FPM_GENERATE_SYMMETRIC_FREQUENCY_ET:
                case BeamexFunctionPortMode.FPM_GENERATE_POSITIVE_FREQUENCY_ET:
                    return GetFrequencyUnit(iUnitCode);
                case BeamexFunctionPortMode.FPM_COUNT_RISING_PULSES_E:
                case BeamexFunctionPortMode.FPM_COUNT_FALLING_PULSES_E:
                case BeamexFunctionPortMode.FPM_GENERATE_SYMMETRIC_PULSES_ET:
                case BeamexFunctionPortMode.FPM_GENERATE_POSITIVE_PULSES_ET:
                    // Pulse counting and pulse generation use a one-entry table, so only code 0
                    // yields a name.
                    return GetPulseUnit(iUnitCode);
                default:
                    return "";
            }
        }

        /// <summary>
        /// The position in the array is the unit code, so entries may only be appended: inserting
        /// or reordering changes the name shown for every later code. The table has 40 names for
        /// codes 0 to 39. For example, code 4 gives bar and code 39 gives inH2O, while code 40 or
        /// more gives an empty string.
        /// </summary>
        private string GetPressureUnit(int iUnitCode)
        {
            string[] sUnitStr = { "Pa", "hPa", "mbar", "kPa", "bar", "MPa", "lbf/ft2", "psi", "gf/cm2", "kgf/m2", "kgf/cm2",
     "kp/cm2", "at", "mmH2O", "cmH2O", "mH2O", "iwc", "ftH2O", "mmHg", "cmHg", "mHg", "inHg", "mmHg @0°C",
     "inHg @0°C", "mmH2O @4°C", "inH2O @4°C", "ftH2O @4°C", "inH2O @60°F", "mmH2O @68°F", "inH2O @68°F",
     "ftH2O @68°F", "torr", "atm", "osi", "cmH2O @4°C", "mmH2O @60°F", "cmH2O @60°F", "ftH2O @60°F", "cmH2O @68°F", "inH2O"};
            // The lower-bound check only matters for int callers, since a byte unit code from
            // GetUnitFromCode is never negative.
            if (sUnitStr.Length > iUnitCode && iUnitCode >= 0)
            {
                return sUnitStr[iUnitCode];
            }
            return "";
        }

        private string GetTemperatureUnit(int iUnitCode)
        {
            // Five names for codes 0 to 4. Code 2 gives K, and code 5 gives an empty string.
            string[] sUnitStr = { "°C", "°F", "K", "°R", "R" };
            if (sUnitStr.Length > iUnitCode && iUnitCode >= 0)
            {
                return sUnitStr[iUnitCode];
            }
            return "";
        }

        private string GetVoltageUnit(int iUnitCode)
        {
            // Codes 0 to 2 map to µV, mV and V. Like the other tables, the array is rebuilt on
            // every call.
            string[] sUnitStr = { "µV", "mV", "V" };
            if (sUnitStr.Length > iUnitCode && iUnitCode >= 0)
            {
                return sUnitStr[iUnitCode];
            }
            return "";
        }

        private string GetCurrentUnit(int iUnitCode)
        {
            // Only codes 0 and 1 have names, so any larger code gives an empty string.
            string[] sUnitStr = { "µA", "mA" };
            if (sUnitStr.Length > iUnitCode && iUnitCode >= 0)
            {
                return sUnitStr[iUnitCode];
            }
            return "";
        }

        private string GetResistanceUnit(int iUnitCode)
        {
            // Codes 0 and 1 give Ohm and kOhm.
            string[] sUnitStr = { "Ohm", "kOhm" };
            if (sUnitStr.Length > iUnitCode && iUnitCode >= 0)
            {
                return sUnitStr[iUnitCode];
            }
            return "";
        }

        private string GetPulseUnit(int iUnitCode)
        {
            // Code 0 is the only valid index.
            string[] sUnitStr = { "Count" };
            if (sUnitStr.Length > iUnitCode && iUnitCode >= 0)
            {
                return sUnitStr[iUnitCode];
            }
            return "";
        }

        private string GetFrequencyUnit(int iUnitCode)
        {
            // Seven names for codes 0 to 6. For example, code 3 gives c/min.
            string[] sUnitStr = { "Hz", "kHz", "c/h", "c/min", "1/Hz", "1/kHz", "1/MHz" };
            if (sUnitStr.Length > iUnitCode && iUnitCode >= 0)
            {
                return sUnitStr[iUnitCode];
            }
            return "";
        }

    }
}
