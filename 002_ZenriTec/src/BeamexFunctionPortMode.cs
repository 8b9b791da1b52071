#region Using

using System.CodeDom.Compiler;

#endregion

namespace ZenriTec
{
    /// <summary>
    /// Function port mode.
    /// </summary>
    /// <remarks>
    /// The Function port mode is the abstract way to communicate the mode of
    /// measurement ocassion.
    /// </remarks>
    public enum BeamexFunctionPortMode : byte
    {
        /// <summary>
        /// None specified.
        /// </summary>
        FPM_NONE_SPECIFIED,

        /// <summary>
        /// Entered value key.
        /// </summary>
        FPM_ENTERED_VALUE_KEY,

        /// <summary>
        /// Entered quantity value key.
        /// </summary>
        FPM_ENTERED_QUANTITY_VALUE_KEY,

        /// <summary>
        /// Measure absolute pressure internal 1 p.
        /// </summary>
        FPM_MEASURE_ABSOLUTE_PRESSURE_INT1_P = 5,

        /// <summary>
        /// Measure gauge pressure internal 1 p.
        /// </summary>
        FPM_MEASURE_GAUGE_PRESSURE_INT1_P,

        /// <summary>
        /// Measure diff pressure internal 1 p.
        /// </summary>
        FPM_MEASURE_DIFF_PRESSURE_INT1_P,

        /// <summary>
        /// Measure absolute pressure internal 2 p.
        /// </summary>
        FPM_MEASURE_ABSOLUTE_PRESSURE_INT2_P,

        /// <summary>
        /// Measure gauge pressure internal 2 p.
        /// </summary>
        FPM_MEASURE_GAUGE_PRESSURE_INT2_P,

        /// <summary>
        /// Measure diff pressure internal 2 p.
        /// </summary>
        FPM_MEASURE_DIFF_PRESSURE_INT2_P,

        /// <summary>
        /// Measure absolute pressure internal 3 p.
        /// </summary>
        FPM_MEASURE_ABSOLUTE_PRESSURE_INT3_P,

        /// <summary>
        /// Measure gauge pressure internal 3 p.
        /// </summary>
        FPM_MEASURE_GAUGE_PRESSURE_INT3_P,

        /// <summary>
        /// Measure diff pressure internal 3 p.
        /// </summary>
        FPM_MEASURE_DIFF_PRESSURE_INT3_P,

        /// <summary>
        /// Measure absolute pressure internal 4 p.
        /// </summary>
        FPM_MEASURE_ABSOLUTE_PRESSURE_INT4_P,

        /// <summary>
        /// Measure gauge pressure internal 4 p.
        /// </summary>
        FPM_MEASURE_GAUGE_PRESSURE_INT4_P,

        /// <summary>
        /// Measure diff pressure internal 4 p.
        /// </summary>
        FPM_MEASURE_DIFF_PRESSURE_INT4_P,

        /// <summary>
        /// Measure absolute pressure internal unused 1.
        /// </summary>
        FPM_MEASURE_ABSOLUTE_PRESSURE_INT_UNUSED_1,

        /// <summary>
        /// Measure gauge pressure internal unused 1.
        /// </summary>
        FPM_MEASURE_GAUGE_PRESSURE_INT_UNUSED_1,

        /// <summary>
        /// Measure diff pressure internal unused 1.
        /// </summary>
        FPM_MEASURE_DIFF_PRESSURE_INT_UNUSED_1,

        /// <summary>
        /// Measure absolute pressure internal unused 2.
        /// </summary>
        FPM_MEASURE_ABSOLUTE_PRESSURE_INT_UNUSED_2,

        /// <summary>
        /// Measure gauge pressure internal unused 2.
        /// </summary>
        FPM_MEASURE_GAUGE_PRESSURE_INT_UNUSED_2,

        /// <summary>
        /// Measure diff pressure internal unused 2.
        /// </summary>
        FPM_MEASURE_DIFF_PRESSURE_INT_UNUSED_2,

        /// <summary>
        /// Measure absolute pressure external 1 p.
        /// </summary>
        FPM_MEASURE_ABSOLUTE_PRESSURE_EXT1_P,

        /// <summary>
        /// Measure gauge pressure external 1 p.
        /// </summary>
        FPM_MEASURE_GAUGE_PRESSURE_EXT1_P,

        /// <summary>
        /// Measure diff pressure external 1 p.
        /// </summary>
        FPM_MEASURE_DIFF_PRESSURE_EXT1_P,

        /// <summary>
        /// Measure absolute pressure external 2 p.
        /// </summary>
        FPM_MEASURE_ABSOLUTE_PRESSURE_EXT2_P,

        /// <summary>
        /// Measure gauge pressure external 2 p.
        /// </summary>
        FPM_MEASURE_GAUGE_PRESSURE_EXT2_P,

        /// <summary>
        /// Measure diff pressure external 2 p.
        /// </summary>
        FPM_MEASURE_DIFF_PRESSURE_EXT2_P,

        /// <summary>
        /// Measure absolute pressure external 3 p.
        /// </summary>
        FPM_MEASURE_ABSOLUTE_PRESSURE_EXT3_P,

        /// <summary>
        /// Measure gauge pressure external 3 p.
        /// </summary>
        FPM_MEASURE_GAUGE_PRESSURE_EXT3_P,

        /// <summary>
        /// Measure diff pressure external 3 p.
        /// </summary>
        FPM_MEASURE_DIFF_PRESSURE_EXT3_P,

        /// <summary>
        /// Measure absolute pressure external 4 p.
        /// </summary>
        FPM_MEASURE_ABSOLUTE_PRESSURE_EXT4_P,

        /// <summary>
        /// Measure gauge pressure external 4 p.
        /// </summary>
        FPM_MEASURE_GAUGE_PRESSURE_EXT4_P,

        /// <summary>
        /// Measure diff pressure external 4 p.
        /// </summary>
        FPM_MEASURE_DIFF_PRESSURE_EXT4_P,

        /// <summary>
        /// Measure absolute pressure external 5 p.
        /// </summary>
        FPM_MEASURE_ABSOLUTE_PRESSURE_EXT5_P,

        /// <summary>
        /// Measure gauge pressure external 5 p.
        /// </summary>
        FPM_MEASURE_GAUGE_PRESSURE_EXT5_P,

        /// <summary>
        /// Measure diff pressure external 5 p.
        /// </summary>
        FPM_MEASURE_DIFF_PRESSURE_EXT5_P,

        /// <summary>
        /// Measure absolute pressure external 6 p.
        /// </summary>
        FPM_MEASURE_ABSOLUTE_PRESSURE_EXT6_P,

        /// <summary>
        /// Measure gauge pressure external 6 p.
        /// </summary>
        FPM_MEASURE_GAUGE_PRESSURE_EXT6_P,

        /// <summary>
        /// Measure diff pressure external 6 p.
        /// </summary>
        FPM_MEASURE_DIFF_PRESSURE_EXT6_P,

        /// <summary>
        /// Measure absolute pressure external 7 p.
        /// </summary>
        FPM_MEASURE_ABSOLUTE_PRESSURE_EXT7_P,

        /// <summary>
        /// Measure gauge pressure external 7 p.
        /// </summary>
        FPM_MEASURE_GAUGE_PRESSURE_EXT7_P,

        /// <summary>
        /// Measure diff pressure external 7 p.
        /// </summary>
        FPM_MEASURE_DIFF_PRESSURE_EXT7_P,

        /// <summary>
        /// Measure absolute pressure external 8 p.
        /// </summary>
        FPM_MEASURE_ABSOLUTE_PRESSURE_EXT8_P,

        /// <summary>
        /// Measure gauge pressure external 8 p.
        /// </summary>
        FPM_MEASURE_GAUGE_PRESSURE_EXT8_P,

        /// <summary>
        /// Measure diff pressure external 8 p.
        /// </summary>
        FPM_MEASURE_DIFF_PRESSURE_EXT8_P,

        /// <summary>
        /// Measure absolute pressure external 9 p.
        /// </summary>
        FPM_MEASURE_ABSOLUTE_PRESSURE_EXT9_P,

        /// <summary>
        /// Measure gauge pressure external 9 p.
        /// </summary>
        FPM_MEASURE_GAUGE_PRESSURE_EXT9_P,

        /// <summary>
        /// Measure diff pressure external 9 p.
        /// </summary>
        FPM_MEASURE_DIFF_PRESSURE_EXT9_P,

        /// <summary>
        /// Measure absolute pressure external 10 p.
        /// </summary>
        FPM_MEASURE_ABSOLUTE_PRESSURE_EXT10_P,

        /// <summary>
        /// Measure gauge pressure external 10 p.
        /// </summary>
        FPM_MEASURE_GAUGE_PRESSURE_EXT10_P,

        /// <summary>
        /// Measure diff pressure external 10 p.
        /// </summary>
        FPM_MEASURE_DIFF_PRESSURE_EXT10_P,

        /// <summary>
        /// Measure absolute pressure external 11 p.
        /// </summary>
        FPM_MEASURE_ABSOLUTE_PRESSURE_EXT11_P,

        /// <summary>
        /// Measure gauge pressure external 11 p.
        /// </summary>
        FPM_MEASURE_GAUGE_PRESSURE_EXT11_P,

        /// <summary>
        /// Measure diff pressure external 11 p.
        /// </summary>
        FPM_MEASURE_DIFF_PRESSURE_EXT11_P,

        /// <summary>
        /// Measure absolute pressure external 12 p.
        /// </summary>
        FPM_MEASURE_ABSOLUTE_PRESSURE_EXT12_P,

        /// <summary>
        /// Measure gauge pressure external 12 p.
        /// </summary>
        FPM_MEASURE_GAUGE_PRESSURE_EXT12_P,

        /// <summary>
        /// Measure diff pressure external 12 p.
        /// </summary>
        FPM_MEASURE_DIFF_PRESSURE_EXT12_P,

        /// <summary>
        /// Measure voltage.
        /// </summary>
        FPM_MEASURE_VOLTAGE_E = 64,

        /// <summary>
        /// Sense switch normal state.
        /// </summary>
        FPM_SENSE_SWITCH_NORMAL_STATE_E,

        /// <summary>
        /// Sense switch inverted state.
        /// </summary>
        FPM_SENSE_SWITCH_INVERTED_STATE_E,

        /// <summary>
        /// Measure frequency.
        /// </summary>
        FPM_MEASURE_FREQUENCY_E,

        /// <summary>
        /// Measure cycle period.
        /// </summary>
        FPM_MEASURE_CYCLE_PERIOD_E,

        /// <summary>
        /// Count rising pulses.
        /// </summary>
        FPM_COUNT_RISING_PULSES_E,

        /// <summary>
        /// Count falling pulses.
        /// </summary>
        FPM_COUNT_FALLING_PULSES_E,

        /// <summary>
        /// Measure current 24 v off.
        /// </summary>
        FPM_MEASURE_CURRENT_24V_OFF_E,

        /// <summary>
        /// Measure current 24 v on.
        /// </summary>
        FPM_MEASURE_CURRENT_24V_ON_E,

        /// <summary>
        /// Measure current 24 v hart.
        /// </summary>
        FPM_MEASURE_CURRENT_24V_HART_E,

        /// <summary>
        /// Measure current 24 v fieldbus.
        /// </summary>
        FPM_MEASURE_CURRENT_24V_FIELDBUS_E,

        /// <summary>
        /// Digital fieldbus h 124 v off.
        /// </summary>
        FPM_DIGITAL_FIELDBUS_H1_24V_OFF_E = 80,

        /// <summary>
        /// Digital fieldbus h 124 v on term.
        /// </summary>
        FPM_DIGITAL_FIELDBUS_H1_24V_ON_TERM_E,

        /// <summary>
        /// Digital profibus pa 24 v off.
        /// </summary>
        FPM_DIGITAL_PROFIBUS_PA_24V_OFF_E,

        /// <summary>
        /// Digital profibus pa 24 v on term.
        /// </summary>
        FPM_DIGITAL_PROFIBUS_PA_24V_ON_TERM_E,

        /// <summary>
        /// Digital hart 24 v off.
        /// </summary>
        FPM_DIGITAL_HART_24V_OFF_E,

        /// <summary>
        /// Digital hart 24 v on term.
        /// </summary>
        FPM_DIGITAL_HART_24V_ON_TERM_E,

        /// <summary>
        /// Generate symmetric frequency.
        /// </summary>
        FPM_GENERATE_SYMMETRIC_FREQUENCY_ET = 112,

        /// <summary>
        /// Generate positive frequency.
        /// </summary>
        FPM_GENERATE_POSITIVE_FREQUENCY_ET,

        /// <summary>
        /// Generate symmetric cycle period.
        /// </summary>
        FPM_GENERATE_SYMMETRIC_CYCLE_PERIOD_ET,

        /// <summary>
        /// Generate positive cycle period.
        /// </summary>
        FPM_GENERATE_POSITIVE_CYCLE_PERIOD_ET,

        /// <summary>
        /// Generate symmetric pulses.
        /// </summary>
        FPM_GENERATE_SYMMETRIC_PULSES_ET,

        /// <summary>
        /// Generate positive pulses.
        /// </summary>
        FPM_GENERATE_POSITIVE_PULSES_ET,

        /// <summary>
        /// Simulate RT d C h1.
        /// </summary>
        FPM_SIMULATE_RTD_CH1_ET,

        /// <summary>
        /// Simulate resistance ch1.
        /// </summary>
        FPM_SIMULATE_RESISTANCE_CH1_ET,

        /// <summary>
        /// Generate voltage.
        /// </summary>
        FPM_GENERATE_VOLTAGE_ET,

        /// <summary>
        /// Generate current source.
        /// </summary>
        FPM_GENERATE_CURRENT_SOURCE_ET,

        /// <summary>
        /// Generate current sink.
        /// </summary>
        FPM_GENERATE_CURRENT_SINK_ET,

        /// <summary>
        /// Simulate other sensor r j t c1.
        /// </summary>
        FPM_SIMULATE_OTHER_SENSOR_RJ_TC1_ET,

        /// <summary>
        /// Simulate other sensor ohms ch1.
        /// </summary>
        FPM_SIMULATE_OTHER_SENSOR_OHMS_CH1_ET,

        /// <summary>
        /// Generate low voltage t c1 0 c r j.
        /// </summary>
        FPM_GENERATE_LOW_VOLTAGE_TC1_0C_RJ_ET,

        /// <summary>
        /// Generate low voltage t c1 in t r j.
        /// </summary>
        FPM_GENERATE_LOW_VOLTAGE_TC1_INT_RJ_ET,

        /// <summary>
        /// Generate low voltage t c1 man r j.
        /// </summary>
        FPM_GENERATE_LOW_VOLTAGE_TC1_MAN_RJ_ET,

        /// <summary>
        /// Generate low voltage t c1 ext RT d1 r j.
        /// </summary>
        FPM_GENERATE_LOW_VOLTAGE_TC1_EXT_RTD1_RJ_ET,

        /// <summary>
        /// Generate low voltage t c1 ext RT d2 r j.
        /// </summary>
        FPM_GENERATE_LOW_VOLTAGE_TC1_EXT_RTD2_RJ_ET,

        /// <summary>
        /// Simulate t c1 0 c r j.
        /// </summary>
        FPM_SIMULATE_TC1_0C_RJ_ET,

        /// <summary>
        /// Simulate t c1 in t r j.
        /// </summary>
        FPM_SIMULATE_TC1_INT_RJ_ET,

        /// <summary>
        /// Simulate t c1 man r j.
        /// </summary>
        FPM_SIMULATE_TC1_MAN_RJ_ET,

        /// <summary>
        /// Simulate t c1 ext RT d1 r j.
        /// </summary>
        FPM_SIMULATE_TC1_EXT_RTD1_RJ_ET,

        /// <summary>
        /// Simulate t c1 ext RT d2 r j.
        /// </summary>
        FPM_SIMULATE_TC1_EXT_RTD2_RJ_ET,

        /// <summary>
        /// Measure low voltage t c1 0 c r j.
        /// </summary>
        FPM_MEASURE_LOW_VOLTAGE_TC1_0C_RJ_ET,

        /// <summary>
        /// Measure low voltage t c1 in t r j.
        /// </summary>
        FPM_MEASURE_LOW_VOLTAGE_TC1_INT_RJ_ET,

        /// <summary>
        /// Measure low voltage t c1 man r j.
        /// </summary>
        FPM_MEASURE_LOW_VOLTAGE_TC1_MAN_RJ_ET,

        /// <summary>
        /// Measure low voltage t c1 ext RT d1 r j.
        /// </summary>
        FPM_MEASURE_LOW_VOLTAGE_TC1_EXT_RTD1_RJ_ET,

        /// <summary>
        /// Measure low voltage t c1 ext RT d2 r j.
        /// </summary>
        FPM_MEASURE_LOW_VOLTAGE_TC1_EXT_RTD2_RJ_ET,

        /// <summary>
        /// Measure t c1 0 c r j.
        /// </summary>
        FPM_MEASURE_TC1_0C_RJ_ET,
        /// <summary>
        /// Implicit values continue from the explicitly numbered group start of 112, so this member
        /// is 141 and the rest of the thermocouple 1 block runs to 144. Inserting, removing or
        /// reordering any member above shifts every value after it up to the next explicit number.
        /// </summary>
        FPM_MEASURE_TC1_INT_RJ_ET,
        /// <summary>
        /// Manual reference junction on thermocouple 1 measure is 142.
        /// </summary>
        FPM_MEASURE_TC1_MAN_RJ_ET,
        FPM_MEASURE_TC1_EXT_RTD1_RJ_ET,
        FPM_MEASURE_TC1_EXT_RTD2_RJ_ET,
        /// <summary>
        /// Thermocouple 2 low voltage modes take 145 to 149, in the same five-step reference
        /// junction order (0C, INT, MAN, EXT_RTD1, EXT_RTD2) as the thermocouple 1 blocks. Code
        /// that derives one mode from another by offset depends on that order staying identical.
        /// </summary>
        FPM_MEASURE_LOW_VOLTAGE_TC2_0C_RJ_ET,
        /// <summary>
        /// Internal reference junction low voltage on thermocouple 2 is 146. That is 10 above the
        /// matching thermocouple 1 low voltage mode at 136.
        /// </summary>
        FPM_MEASURE_LOW_VOLTAGE_TC2_INT_RJ_ET,
        FPM_MEASURE_LOW_VOLTAGE_TC2_MAN_RJ_ET,
        FPM_MEASURE_LOW_VOLTAGE_TC2_EXT_RTD1_RJ_ET,
        FPM_MEASURE_LOW_VOLTAGE_TC2_EXT_RTD2_RJ_ET,
        /// <summary>
        /// Thermocouple 2 measure modes take 150 to 154.
        /// </summary>
        FPM_MEASURE_TC2_0C_RJ_ET,
        FPM_MEASURE_TC2_INT_RJ_ET,
        /// <summary>
        /// Manual reference junction on thermocouple 2 measure is 152. Each thermocouple 2 mode is
        /// 10 above the matching thermocouple 1 measure mode from 140 to 144.
        /// </summary>
        FPM_MEASURE_TC2_MAN_RJ_ET,
        FPM_MEASURE_TC2_EXT_RTD1_RJ_ET,
        FPM_MEASURE_TC2_EXT_RTD2_RJ_ET,
        /// <summary>
        /// RTD channel 1 is 155 and channel 2 is 156.
        /// </summary>
        FPM_MEASURE_RTD_CH1_ET,
        /// <summary>
        /// Channel 2 alone has multiplexer ports. Channel 1 has no multiplexed form in this
        /// enumeration.
        /// </summary>
        FPM_MEASURE_RTD_CH2_ET,
        /// <summary>
        /// The eight multiplexer ports of RTD channel 2 take 157 to 164, so port n is 156 + n. For
        /// example, MUXPORT5 is 161.
        /// </summary>
        FPM_MEASURE_RTD_CH2_MUXPORT1_ET,
        FPM_MEASURE_RTD_CH2_MUXPORT2_ET,
        FPM_MEASURE_RTD_CH2_MUXPORT3_ET,
        FPM_MEASURE_RTD_CH2_MUXPORT4_ET,
        FPM_MEASURE_RTD_CH2_MUXPORT5_ET,
        FPM_MEASURE_RTD_CH2_MUXPORT6_ET,
        FPM_MEASURE_RTD_CH2_MUXPORT7_ET,
        FPM_MEASURE_RTD_CH2_MUXPORT8_ET,
        /// <summary>
        /// Resistance channel 1 is 165 and channel 2 is 166. Their multiplexer ports follow as 167
        /// to 174, so port n is 166 + n.
        /// </summary>
        FPM_MEASURE_RESISTANCE_CH1_ET,
        FPM_MEASURE_RESISTANCE_CH2_ET,
        FPM_MEASURE_RESISTANCE_CH2_MUXPORT1_ET,
        FPM_MEASURE_RESISTANCE_CH2_MUXPORT2_ET,
        FPM_MEASURE_RESISTANCE_CH2_MUXPORT3_ET,
        FPM_MEASURE_RESISTANCE_CH2_MUXPORT4_ET,
        FPM_MEASURE_RESISTANCE_CH2_MUXPORT5_ET,
        FPM_MEASURE_RESISTANCE_CH2_MUXPORT6_ET,
        FPM_MEASURE_RESISTANCE_CH2_MUXPORT7_ET,
        FPM_MEASURE_RESISTANCE_CH2_MUXPORT8_ET,
        /// <summary>
        /// The other-sensor reference junction modes for thermocouples 1 and 2 are 175 and 176.
        /// </summary>
        FPM_MEASURE_OTHER_SENSOR_RJ_TC1_ET,
        FPM_MEASURE_OTHER_SENSOR_RJ_TC2_ET,
        /// <summary>
        /// Other-sensor ohms channel 1 is 177 and channel 2 is 178. Their eight multiplexer ports
        /// take 179 to 186. This is the last implicit value before the jump to 203.
        /// </summary>
        FPM_MEASURE_OTHER_SENSOR_OHMS_CH1_ET,
        FPM_MEASURE_OTHER_SENSOR_OHMS_CH2_ET,
        /// <summary>
        /// Port n of this multiplexer run is 178 + n. For example, MUXPORT8 is 186.
        /// </summary>
        FPM_MEASURE_OTHER_SENSOR_OHMS_CH2_MUXPORT1_ET,
        FPM_MEASURE_OTHER_SENSOR_OHMS_CH2_MUXPORT2_ET,
        FPM_MEASURE_OTHER_SENSOR_OHMS_CH2_MUXPORT3_ET,
        FPM_MEASURE_OTHER_SENSOR_OHMS_CH2_MUXPORT4_ET,
        FPM_MEASURE_OTHER_SENSOR_OHMS_CH2_MUXPORT5_ET,
        FPM_MEASURE_OTHER_SENSOR_OHMS_CH2_MUXPORT6_ET,
        FPM_MEASURE_OTHER_SENSOR_OHMS_CH2_MUXPORT7_ET,
        FPM_MEASURE_OTHER_SENSOR_OHMS_CH2_MUXPORT8_ET,
        /// <summary>
        /// The explicit 203 leaves 187 to 202 without a member. A byte in that range received from
        /// an instrument casts to this enum without error but matches no named mode.
        /// </summary>
        FPM_MEASURE_ENVIRONMENT_TEMP_ENV = 203,
        /// <summary>
        /// Humidity is 204 and barometer is 205. The values 206 and 207 have no member.
        /// </summary>
        FPM_MEASURE_ENVIRONMENT_HUMIDITY_ENV,
        FPM_MEASURE_ENVIRONMENT_BAROMETER_ENV,
        /// <summary>
        /// The controller modes form four blocks of eight, starting at 208. Each block keeps the
        /// same order: measure-only absolute, gauge and diff pressure, then control absolute, gauge
        /// and diff pressure, then measure-only temperature and control temperature. A value is
        /// therefore 208 + 8 × (controller − 1) + position. For example, control gauge pressure on
        /// controller 3 is 208 + 16 + 4 = 228.
        /// </summary>
        FPM_ONLY_MEASURE_ABSOLUTE_PRESSURE_CTRL1 = 208,
        FPM_ONLY_MEASURE_GAUGE_PRESSURE_CTRL1,
        FPM_ONLY_MEASURE_DIFF_PRESSURE_CTRL1,
        /// <summary>
        /// Control pressure modes on controller 1 are 211 to 213, three above the matching
        /// measure-only modes. Code that switches between measuring and controlling the same
        /// quantity can rely on that fixed distance of 3 only while the block order is kept.
        /// </summary>
        FPM_CONTROL_MEASURE_ABSOLUTE_PRESSURE_CTRL1,
        FPM_CONTROL_MEASURE_GAUGE_PRESSURE_CTRL1,
        FPM_CONTROL_MEASURE_DIFF_PRESSURE_CTRL1,
        /// <summary>
        /// For controller 1, measure-only temperature is 214 and control temperature is 215.
        /// </summary>
        FPM_ONLY_MEASURE_TEMPERATURE_CTRL1,
        FPM_CONTROL_MEASURE_TEMPERATURE_CTRL1,
        /// <summary>
        /// Controller 2 block takes 216 to 223.
        /// </summary>
        FPM_ONLY_MEASURE_ABSOLUTE_PRESSURE_CTRL2,
        FPM_ONLY_MEASURE_GAUGE_PRESSURE_CTRL2,
        FPM_ONLY_MEASURE_DIFF_PRESSURE_CTRL2,
        FPM_CONTROL_MEASURE_ABSOLUTE_PRESSURE_CTRL2,
        FPM_CONTROL_MEASURE_GAUGE_PRESSURE_CTRL2,
        FPM_CONTROL_MEASURE_DIFF_PRESSURE_CTRL2,
        FPM_ONLY_MEASURE_TEMPERATURE_CTRL2,
        FPM_CONTROL_MEASURE_TEMPERATURE_CTRL2,
        /// <summary>
        /// Controller 3 block takes 224 to 231.
        /// </summary>
        FPM_ONLY_MEASURE_ABSOLUTE_PRESSURE_CTRL3,
        FPM_ONLY_MEASURE_GAUGE_PRESSURE_CTRL3,
        FPM_ONLY_MEASURE_DIFF_PRESSURE_CTRL3,
        FPM_CONTROL_MEASURE_ABSOLUTE_PRESSURE_CTRL3,
        FPM_CONTROL_MEASURE_GAUGE_PRESSURE_CTRL3,
        FPM_CONTROL_MEASURE_DIFF_PRESSURE_CTRL3,
        FPM_ONLY_MEASURE_TEMPERATURE_CTRL3,
        FPM_CONTROL_MEASURE_TEMPERATURE_CTRL3,
        /// <summary>
        /// Controller 4 block takes 232 to 239.
        /// </summary>
        FPM_ONLY_MEASURE_ABSOLUTE_PRESSURE_CTRL4,
        FPM_ONLY_MEASURE_GAUGE_PRESSURE_CTRL4,
        FPM_ONLY_MEASURE_DIFF_PRESSURE_CTRL4,
        /// <summary>
        /// The control pressure modes of controller 4 are 235 to 237. They keep the same offsets 3
        /// to 5 within the block as on every other controller.
        /// </summary>
        FPM_CONTROL_MEASURE_ABSOLUTE_PRESSURE_CTRL4,
        FPM_CONTROL_MEASURE_GAUGE_PRESSURE_CTRL4,
        FPM_CONTROL_MEASURE_DIFF_PRESSURE_CTRL4,
        /// <summary>
        /// Measure-only temperature is always at offset 6 and control temperature at offset 7 of
        /// each controller block. Here that gives 238 and 239.
        /// </summary>
        FPM_ONLY_MEASURE_TEMPERATURE_CTRL4,
        /// <summary>
        /// This is the last implicit value, 239. The underlying type is byte, so any member added
        /// after it must stay below 255, where FPM_ANY_MODE sits. A value above 255 does not
        /// compile, and an implicit member after FPM_ANY_MODE would need 256.
        /// </summary>
        FPM_CONTROL_MEASURE_TEMPERATURE_CTRL4,

        /// <summary>
        /// Any mode.
        /// </summary>
        FPM_ANY_MODE = 255
    }
}
