namespace ZenriTec
{
	/// <summary>
	/// Channel, function, CMW and datalog numbers share this one enum, so many names have the same
	/// value, e.g. MGS_CHANNEL_1, MW_FUNCTION_1, CMW_INSTRUMENT_INPUT_WINDOW and DATALOG_CHANNEL_1
	/// are all 0. Enum.ToString on such a value may return any of the names that share it, so
	/// compare numbers rather than names.
	/// </summary>
	public enum BeamexMsgFunction
	{
		// Channels, functions and CMW references
		MGS_CHANNEL_1 = 0x00,
		MGS_CHANNEL_2 = 0x01,
		MGS_CHANNEL_3 = 0x02,
		MGS_CHANNEL_4 = 0x03,
		MGS_CHANNEL_5 = 0x04,
		MGS_CHANNEL_6 = 0x05,
		MGS_CHANNEL_7 = 0x06,
		MGS_CHANNEL_8 = 0x07,
		MGS_CHANNEL_9 = 0x08,
		MGS_CHANNEL_10 = 0x09,
		/// <summary>
		/// This is a count, not a channel: it is one past MGS_CHANNEL_10 (0x09), so valid channel
		/// indices are 0 to 9.
		/// </summary>
		MAXIMUM_MEAS_CHANNEL_COUNT = 10,

		MW_FUNCTION_1 = 0x00,
		MW_FUNCTION_1_SECONDARY = 0x01,
		MW_FUNCTION_1_CONTROLLER = 0x02,
		MW_FUNCTION_2 = 0x03,
		MW_FUNCTION_2_SECONDARY = 0x04,
		MW_FUNCTION_2_CONTROLLER = 0x05,
		MW_FUNCTION_3 = 0x06,
		MW_FUNCTION_4 = 0x07,
		MW_FUNCTION_PRESSURE_ELECTRICAL_GEN = 0x09,
		/// <summary>
		/// This is an exclusive bound on function numbers, one past
		/// MW_FUNCTION_PRESSURE_ELECTRICAL_GEN (0x09).
		/// </summary>
		MW_MAX_FUNCTION = 10,


		/// <summary>
		/// These reuse MW function numbers: input window = MW_FUNCTION_1, output window =
		/// MW_FUNCTION_2, sensor supply = MW_FUNCTION_PRESSURE_ELECTRICAL_GEN and controller =
		/// MW_FUNCTION_1_CONTROLLER. Their values must change together.
		/// </summary>
		CMW_INSTRUMENT_INPUT_WINDOW = 0x00,
		CMW_INSTRUMENT_OUTPUT_WINDOW = 0x03,
		CMW_INSTRUMENT_SENSOR_SUPPLY = 0x09,
		CMW_INSTRUMENT_CONTROLLER = 0x02,

		DATALOG_CHANNEL_1 = 0x00,
		DATALOG_CHANNEL_2 = 0x01,
		DATALOG_CHANNEL_3 = 0x02,
		DATALOG_CHANNEL_4 = 0x03,
		DATALOG_CHANNEL_5 = 0x04,
		DATALOG_CHANNEL_6 = 0x05,
		DATALOG_CHANNEL_7 = 0x06,
		DATALOG_CHANNEL_8 = 0x07,
		DATALOG_CHANNEL_9 = 0x08,
		DATALOG_CHANNEL_10 = 0x09,
		/// <summary>
		/// This is a count, so valid datalog channels are 0 to 9.
		/// </summary>
		DATALOG_MAX_CHANNEL_COUNT = 10,


		/// <summary>
		/// These values lie above every channel index (0 to 9) and the count of 10, so they cannot
		/// be mistaken for a real channel.
		/// </summary>
		MGS_CHANNEL_IGNORE_ALL = 0x0B,
		MGS_CHANNEL_NONE = 0x0C,

		// CMW enum sizer:
		MGS_ENUM_SIZER = 0x12345678
	} // enum VelleliaMsgFunction


	/// <summary>
	/// The enum is uint so UNKNOWN_PID can be 0xFFFFFFFF. Product PIDs fit in 16 bits.
	/// </summary>
	public enum BeamexUsbPids : uint
	{
		MC2PE_NORMAL_PID = 0x00000200, // MC2-PE normal USB PID
		MC2PE_BOOTBLOCK_PID = 0x00000201, // MC2-PE bootloader USB PID
		MC2MF_NORMAL_PID = 0x00000202, // MC2-MF normal USB PID
		MC2MF_BOOTBLOCK_PID = 0x00000203, // MC2-MF bootloader USB PID
		MC2_IS_NORMAL_PID = 0x00000212, // MC2-PI/S/M normal USB PID
		MC2_IS_BOOTBLOCK_PID = 0x00000213, // MC2-PI/S/M bootloader USB PID

		MC4PE_NORMAL_PID = 0x00000400, // MC4-PE normal USB PID
		MC4PE_BOOTBLOCK_PID = 0x00000401, // MC4-PE bootloader USB PID
		MC4MF_NORMAL_PID = 0x00000402, // MC4-MF normal USB PID
		MC4MF_BOOTBLOCK_PID = 0x00000403, // MC4-MF bootloader USB PID

		MC6_NORMAL_PID = 0x00000600, // MC6 normal USB PID
		MC6W_NORMAL_PID = 0x00000602, // MC6W normal USB PID
		MC6_T_NORMAL_PID = 0x00000604, // MC6-T normal USB PID
		MC6_EX_NORMAL_PID = 0x00000610, // MC6EX normal USB PID

		// The following PIDs are exclusively used by LaLinux to match the instrument
		MC2_FAMILY_NORMAL = 0x00200000, // MC2 normal USB PID
		MC2_FAMILY_BOOTBLOCK = 0x00210000, // MC2 bootloader USB PID
		MC4_FAMILY_NORMAL = 0x00400000, // MC4 normal USB PID
		MC4_FAMILY_BOOTBLOCK = 0x00410000, // MC4 bootloader USB PID
		MC6_FAMILY_NORMAL = 0x00600000, // MC6 normal USB PID

		/// <summary>
		/// This is the largest uint value, which no listed product or family PID uses.
		/// </summary>
		UNKNOWN_PID = 0xFFFFFFFF // Just an empty enum for unknown PIDs
	}


	#region Vellelia units

	/// <summary>
	/// In each unit enum below, the *_MAX member is the number of defined units and an exclusive
	/// upper bound, e.g. temperature codes run from 0 to 4.
	/// </summary>
	public enum BeamexUnit_Temperature : byte
	{
		T_UNIT_DEG_C = 0,
		T_UNIT_DEG_F = 1,
		T_UNIT_K = 2,
		T_UNIT_DEG_REAMUR = 3,
		T_UNIT_RANKINE = 4,

		T_UNIT_MAX = 5
	} // enum VelleliaUnit_Temperature


	public enum BeamexUnit_Pressure : byte
	{
		P_UNIT_Pa = 0,
		P_UNIT_hPa = 1,
		P_UNIT_mbar = 2,
		P_UNIT_kPa = 3,
		P_UNIT_bar = 4,
		P_UNIT_MPa = 5,
		P_UNIT_lbf_per_ft2 = 6,
		P_UNIT_psi = 7,
		P_UNIT_gf_per_cm2 = 8,
		P_UNIT_kgf_per_m2 = 9,
		P_UNIT_kgf_per_cm2 = 10,
		P_UNIT_kp_per_cm2 = 11,
		P_UNIT_at = 12,
		P_UNIT_mmH2O = 13,
		P_UNIT_cmH2O = 14,
		P_UNIT_mH2O = 15,
		P_UNIT_iwc = 16, // = in.wc.
		P_UNIT_ftH2O = 17,

		// Mercury:
		P_UNIT_mmHg = 18,
		P_UNIT_cmHg = 19,
		P_UNIT_mHg = 20,
		P_UNIT_inHg = 21,

		// Since v3.2 - reference temperatures.
		P_UNIT_mmHg_at_0_deg_C = 22,  // Torricelli
		P_UNIT_inHg_at_0_deg_C = 23,  // = in.Hg.
		P_UNIT_mmH2O_at_4_deg_C = 24, // international
		P_UNIT_inH2O_at_4_deg_C = 25, // international
		P_UNIT_ftH2O_at_4_deg_C = 26, // international
		P_UNIT_inH2O_at_60_deg_F = 27, // British Water Column, inch
		P_UNIT_mmH2O_at_68_deg_F = 28, // RUSSIAN DECIMAL
		P_UNIT_inH2O_at_68_deg_F = 29, // imperial, North American
		P_UNIT_ftH2O_at_68_deg_F = 30, // imperial, North American

		// Since v3.3
		P_UNIT_torr = 31,
		P_UNIT_atm = 32,
		P_UNIT_osi = 33,
		P_UNIT_cmH2O_at_4_deg_C = 34,
		P_UNIT_mmH2O_at_60_deg_F = 35, // British Water Column, milli
		P_UNIT_cmH2O_at_60_deg_F = 36, // British Water Column, centi
		P_UNIT_ftH2O_at_60_deg_F = 37, // British Water Column, feet
		P_UNIT_cmH2O_at_68_deg_F = 38, // RUSSIAN DECIMAL

		// Since v6.17
		P_UNIT_inH2O = 39, // in.W.C. (signifies 68deg Farenheit reference temperature)

		/// <summary>
		/// This is an exclusive end: fixed pressure units are codes 0 to 39. Codes 40 to 63 have no
		/// name here.
		/// </summary>
		P_UNIT_LAST_FIXED_UNIT_PLUS1 = 40,
		/// <summary>
		/// User-defined pressure units use codes 64 to 255, the rest of the byte range.
		/// </summary>
		P_UNIT_USER_DEF_FIRST = 64,
		P_UNIT_USER_DEF_MAX = 255,

		// Total count:
		P_UNIT_MAX = 0xFF
	} // enum VelleliaUnit_Pressure


	public enum VelleliaUnit_Voltage : byte
	{
		V_UNIT_uV = 0,
		V_UNIT_mV = 1,
		V_UNIT_V = 2,

		V_UNIT_MAX = 3
	} // enum VelleliaUnit_Voltage


	public enum VelleliaUnit_Current : byte
	{
		C_UNIT_uA = 0,
		C_UNIT_mA = 1,

		C_UNIT_MAX = 2
	} // enum VelleliaUnit_Current


	public enum VelleliaUnit_Resistance : byte
	{
		R_UNIT_Ohm = 0,
		R_UNIT_kOhm = 1,

		R_UNIT_MAX = 2
	} // enum VelleliaUnit_Resistance


	public enum VelleliaUnit_Frequency : byte
	{
		FQ_UNIT_Hz = 0,
		FQ_UNIT_kHz = 1,
		FQ_UNIT_cph = 2,
		FQ_UNIT_cpm = 3,
		FQ_UNIT_1_per_Hz = 4,
		FQ_UNIT_1_per_kHz = 5,
		FQ_UNIT_1_per_MHz = 6,

		FQ_UNIT_MAX = 7
	} // enum VelleliaUnit_Frequency


	public enum VelleliaUnit_PulseCount : byte
	{
		PC_UNIT_COUNT = 0,

		PC_UNIT_MAX = 1
	} // enum VelleliaUnit_PulseCount


	// Unknown, free, keyed etc. quantities:
	public enum VelleliaUnit_ManuallyEntered : byte
	{
		/// <summary>
		/// Manually entered units may use any byte value from 0 to 255.
		/// </summary>
		ME_UNIT_FIRST = 0,
		ME_UNIT_MAX = 0xFF
	} // enum VelleliaUnit_ManuallyEntered

	#endregion

	/// <summary>
	/// Message codes are 24-bit values written as six hex digits. The numbering has gaps, so
	/// unlisted codes in between are not defined here.
	/// </summary>
	public enum BeamexMsgType : uint
	{
		// General server messages:
		MSG_LOOPBACK = 0x000000,
		MSG_GET_DATE_TIME = 0x000001,
		MSG_SET_DATE_TIME = 0x000002,
		MSG_GET_FREE_DISK_DATA_SPACE = 0x000003,
		MSG_GET_SYSTEM_PERSONALITY_SETTINGS = 0x000004,
		MSG_GET_OPTIONS = 0x000005,
		MSG_GET_BATTERY_INFO = 0x000006,
		MSG_CAPTURE_DISPLAY = 0x000007,
		MSG_DISPLAY_STATUS_LINE_TEXT = 0x000008,

		// Reference instrument messages
		MSG_RESTART_CALIBRATOR = 0x000009,
		MSG_START_CALIBRATOR = 0x00000A,
		MSG_STOP_CALIBRATOR = 0x00000B,
		MSG_GET_CALIBRATOR_INFO = 0x00000C,
		MSG_GET_CALIBRATOR_MODEL_NAME_STRING = 0x00000D,

		// Speaker
		MSG_SPEAKER_SOUND = 0x00000E,

		// Event notifications
		MSG_SET_EVENT_NOTIFY_MASK_VALUE = 0x00000F,
		MSG_GET_EVENT_NOTIFY_MASK_VALUE = 0x000010,
		MSG_POLL_ALL_EVENTS = 0x000011,

		// HART communication
		MSG_REQUEST_HART_COMMUNICATION = 0x000014,
		MSG_RELEASE_HART_COMMUNICATION = 0x000015,
		MSG_SEND_HART_REQUEST_COMMAND = 0x000016,

		// Setup
		MSG_GET_ACTIVE_UI_SETUP = 0x000017,
		MSG_SET_TEMPORARY_UI_SETTINGS = 0x000018,
		MSG_SET_ACTIVE_UI_SETUP = 0x000019,

		// OEM settings
		MSG_SET_EASY_OEM_OPTIONS = 0x00001A,

		// Files
		MSG_REMOVE_DIRECTORY_TREE_RECURSE = 0x00001B,
		MSG_GET_DIRECTORY_LISTING = 0x00001C,
		MSG_GET_FILE_STATUS = 0x00001D,
		MSG_OPEN_FILE_HANDLE = 0x00001E,
		MSG_CLOSE_FILE_HANDLE = 0x00001F,
		MSG_READ_FILE_CONTENTS = 0x000020,
		MSG_READ_PART_OF_FILE_CONTENTS = 0x000021,
		MSG_WRITE_FILE_CONTENTS = 0x000022,
		MSG_REMOVE_FILE = 0x000023,
		MSG_REMOVE_DIRECTORY = 0x000024,
		MSG_CREATE_DIRECTORY = 0x000025,
		MSG_SET_FILENAME_BUFFER = 0x000026,

		// Windows file access specific messages
		MSG_SET_FILE_ATTRIBUTES = 0x000027,
		MSG_RENAME_FILE_TO_NAME = 0x000028,
		MSG_OPEN_FILE_HANDLE_FLAGS_MODE = 0x000029,	//!< a version of MSG_OPEN_FILE_HANDLE, which complies to Win32 flags and modes, and allows dirs to be opened also

		MSG_LIST_MODULES = 0x00002A,
		MSG_GET_MODULE_CONNECTION_STATUS = 0x00002B,

		// Unit and temperature conversions
		MSG_CONVERT_ANY_TO_BASE_UNIT = 0x00002C,
		MSG_CONVERT_BASE_TO_ANY_UNIT = 0x00002D,
		MSG_CONVERT_ANY_ABS_TEMP_TO_BASE_UNIT = 0x00002E,
		MSG_CONVERT_BASE_ABS_TEMP_TO_ANY_UNIT = 0x00002F,
		MSG_CONVERT_ANY_DIFF_TEMP_TO_BASE_UNIT = 0x000030,
		MSG_CONVERT_BASE_DIFF_TEMP_TO_ANY_UNIT = 0x000031,

		// Pressure unit conversions
		MSG_GET_PRESSURE_UNIT_CONVERSION_FACTOR = 0x000032,

		// Functions:
		MSG_IS_FUNCTION_AVAILABLE = 0x000034,
		MSG_GET_MODULE_CAPABILITIES = 0x000035,
		MSG_GET_FUNCTION_PORT_INFO_DATA = 0x000036,
		CHECK_IF_FUNCTION_PORT_MODE_IS_SUPPORTED = MSG_IS_FUNCTION_AVAILABLE,	// request: function, port mode; reply: 1 byte, 1 = supported
		GET_PORT_MODES = MSG_GET_MODULE_CAPABILITIES,	// request: function, module; reply: one port mode per byte
		MSG_SET_LINE_FREQUENCY_REJECTION	= 0x000037, // sets up rejection of 50-60-100-120 Hz (by using integration time of 20-16.666-10-8.3333 ms, or multiple of these) noise

		// Analog functions:
		MSG_STOP_ANALOG_FUNCTION = 0x00003C,
		MSG_SET_UNIT = 0x00003D,
		MSG_READING = 0x00003E,
		MSG_GET_SETUP = 0x00003F,

		// Function capabilities:
		MSG_FORCE_VALUE_UPDATE = 0x000040,
		MSG_RESET_MIN_MAX_RATE_OF_CHANGE = 0x000041,
		MSG_SET_MEASUREMENT_ALARM_LIMITS = 0x000042,
		MSG_SET_SPECIAL_FILTERING_FACTOR = 0x000043,
		MSG_STOP_SPECIAL_MEASUREMENT = 0x000044,
		MSG_GET_FUNCTION_VALUE_RESOLUTION = 0x000045,
		MSG_SET_OUTPUT_VALUE = 0x000046,
		MSG_GET_OUTPUT_VALUE_LIMITS = 0x000047,

		// Electrical calibration functions:
		MSG_SET_SPAN_TRUE_VALUE = 0x000050,
		MSG_SET_ZERO_TRUE_VALUE = 0x000051,
		MSG_CLEAR_TRIM_DATA = 0x000052,
		MSG_SAVE_MODULE_ADJUSTMENT_DATA = 0x000055,
		MSG_SET_MODULE_CALIBRATION_PERIOD = 0x000056,
		MSG_UPDATE_MODULE_CALIBRATION_LAB_NAME = 0x000057,
		MSG_AUTO_TRIM = 0x000059,

		// Electrical simple functions:
		MSG_SELECT_SIMPLE_ELECTRICAL_FUNCTION = 0x00005A,

		// Function specific messages
		// Keyed:
		MSG_START_KEYED_QUANTITY_VALUE = 0x00005E,
		MSG_START_KEYED_VALUE = 0x00005F,
		MSG_SET_KEYED_MODULE_TEMPERATURE = 0x000060,
		MSG_SET_KEYED_MODULE_RESULT = 0x000061,
		MSG_SET_KEYED_DISPLAY_UNIT_STRING = 0x000062,
		MSG_SET_KEYED_QUANTITY_CODE = 0x000063,
		// Pressure:
		MSG_SELECT_PRESSURE_MEASUREMENT = 0x000064,
		MSG_SELECT_PRESSURE_TYPE = 0x000065,
		MSG_SET_BAROMETRIC_PRESSURE_VALUE = 0x000066,
		MSG_ZERO_PRESSURE_MODULE = 0x000067,

		// Pulse counting:
		MSG_SELECT_PULSE_COUNTING = 0x00006E,
		MSG_CLEAR_PULSE_COUNTER = 0x00006F,
		MSG_SELECT_PULSE_TRIGGER_EDGE = 0x000070,

		// Frequency counting:
		MSG_SELECT_FREQUENCY_MEASUREMENT	= 0x000071,
		MSG_SELECT_SWITCH_STATE_SENSING		= 0x000072,
		MSG_SET_SWITCH_STATE_SENSING_SOUND	= 0x000073,
		MSG_SET_FREQUENCY_SWITCH_TRIGGER_LEVEL	= 0x000074,
		MSG_SELECT_FREQUENCY_GENERATION		= 0x000075,
		MSG_SELECT_PULSE_GENERATION			= 0x000076,
		MSG_SET_PULSE_GENERATION_FREQUENCY	= 0x000077,
		MSG_SET_FREQUENCY_PULSE_AMPLITUDE_AND_WAVEFORM = 0x000078,
		MSG_SET_FREQUENCY_PULSE_DUTY_CYCLE 	= 0x000079,

		// Temperature RTD resistance:
		MSG_SELECT_RTD_FUNCTION = 0x000082,

		// Low voltage:
		MSG_SELECT_LOW_VOLTAGE_FUNCTION = 0x000083,

		// Temperature TC:
		MSG_SET_MAIN_SENSOR_TYPE = 0x00008B,	// Main sensor type
		MSG_SET_EXT_RTD_SENSOR_TYPE = 0x00008C,	// External RTD type
		MSG_SET_MANUAL_RJ_TEMPERATURE = 0x00008D,	// Manual RJ temperature
		MSG_SET_RJ_MODE = 0x00008E,	// Internal / external reference element

		// User data:
		MSG_SET_USER_DATA_ITEM_SLOT_NUMBER = 0x000095,
		MSG_SET_USER_DATA_ITEM_NAME_BUFFER = 0x000096,
		MSG_LIST_USER_TRANSFER_FUNCTIONS = 0x000097,
		MSG_GET_USER_TRANSFER_FUNCTION_NAME = 0x000098,
		MSG_REMOVE_USER_TRANSFER_FUNCTION = 0x000099,
		MSG_SET_USER_TRANSFER_FUNCTION_DATA = 0x00009A,
		MSG_GET_USER_TRANSFER_FUNCTION_DATA = 0x00009B,
		MSG_CALCULATE_TRANSFER_FUNCTION = 0x00009C,
		MSG_LIST_TEST_POINT_SETS = 0x00009D,
		MSG_GET_TEST_POINT_SET_NAME = 0x00009E,
		MSG_REMOVE_USER_TEST_POINT_SET_DATA = 0x00009F,
		MSG_SET_USER_USER_TEST_POINT_SET_DATA = 0x0000A0,
		MSG_GET_USER_USER_TEST_POINT_SET_DATA = 0x0000A1,
		MSG_LIST_USER_CONFIG_SETUPS = 0x0000A4,
		MSG_GET_USER_CONFIG_SETUP_NAME = 0x0000A5,
		MSG_REMOVE_USER_CONFIG_SETUP_DATA = 0x0000A6,
		MSG_SET_USER_CONFIG_SETUP_DATA = 0x0000A7,
		MSG_GET_USER_CONFIG_SETUP_DATA = 0x0000A8,
		MSG_LIST_RTD_SENSORS = 0x0000AA,
		MSG_LIST_TC_SENSORS = 0x0000AB,
		MSG_LIST_OTHER_SENSORS = 0x0000AC,
		MSG_GET_SENSOR_NAME = 0x0000AD,
		MSG_REMOVE_USER_SENSOR_DATA = 0x0000AE,
		MSG_SET_USER_SENSOR_DATA = 0x0000AF,
		MSG_GET_USER_SENSOR_DATA = 0x0000B0,
		MSG_CALCULATE_SENSOR_FROM_ELECTRICAL = 0x0000B1,
		MSG_CALCULATE_ELECTRICAL_FROM_SENSOR = 0x0000B2,

		// Instrument and results management
		MSG_LIST_USER_DATA_SAVES = 0x0000B4,
		MSG_GET_USER_DATA_SAVE_NAME = 0x0000B5,
		MSG_REMOVE_USER_DATA_SAVE_DATA = 0x0000B6,
		MSG_SET_USER_DATA_SAVE_DATA = 0x0000B7,
		MSG_GET_USER_DATA_SAVE_DATA = 0x0000B8,
		MSG_LIST_HELPER_CONTROLLERS		= 0x0000BD, // Helper controllers in pressure module
		MSG_LIST_FIXED_MODULES = 0x0000BE, // Internal / fixed modules
		MSG_LIST_KEYED_MODULES = 0x0000BF, // Keyed modules
		MSG_LIST_REFERENSE_SENSORS = 0x0000C0,
		MSG_GET_REFERENCE_MODULE_NAME = 0x0000C1,
		MSG_REMOVE_REFERENCE_MODULE_DATA = 0x0000C2,
		MSG_SET_FIXED_MODULE_DATA = 0x0000C3,
		MSG_SET_USER_KEYED_MODULE_DATA = 0x0000C4,
		MSG_SET_USER_REFERENCE_SENSOR_DATA = 0x0000C5,
		MSG_GET_USER_REFERENCE_MODULE_DATA = 0x0000C6,
		MSG_SER_HELPER_CONTROLLER_DATA = 0x0000c7, // Set pressure module helper data
		MSG_SET_QCAL_FILE_OPERATION_FLAGS = 0x0000C8,
		MSG_CREATE_NEW_QCAL_FILENAME = 0x0000C9,
		MSG_REMOVE_INSTRUMENT_AND_RESULTS_KEEP = 0x0000CA,
		MSG_REMOVE_INSTRUMENT_AND_RESULTS_ALL = 0x0000CB,
		MSG_REMOVE_SINGLE_CALIBRATION_RESULT = 0x0000CC,
		MSG_CREATE_NEW_INSTRUMENT_FILENAME = 0x0000CD,
		MSG_UPDATE_INSTRUMENT_LIST = 0x0000CE,

		// Pressure unit management
		MSG_LIST_USER_PRESSURE_UNITS = 0x0000D2,
		MSG_GET_USER_PRESSURE_UNIT_NAME = 0x0000D3,
		MSG_REMOVE_USER_PRESSURE_UNIT_DATA = 0x0000D4,
		MSG_SET_USER_PRESSURE_UNIT_DATA = 0x0000D5,
		MSG_GET_USER_PRESSURE_UNIT_DATA = 0x0000D6,

		// User free field management
		MSG_LIST_USER_TEXT_FREE_FIELDS = 0x0000DB,
		MSG_LIST_USER_BOOLEAN_FREE_FIELDS = 0x0000DC,
		MSG_LIST_USER_FLOAT_FREE_FIELDS = 0x0000DD,
		MSG_LIST_USER_LIST_FREE_FIELDS = 0x0000DE,
		MSG_GET_USER_FREE_FIELD_NAME = 0x0000DF,
		MSG_REMOVE_USER_FREE_FIELD_DATA = 0x0000E0,
		MSG_SET_USER_TEXT_FREE_FIELD_DATA = 0x0000E1,
		MSG_SET_USER_BOOLEAN_FREE_FIELD_DATA = 0x0000E2,
		MSG_SET_USER_FLOAT_FREE_FIELD_DATA = 0x0000E3,
		MSG_SET_USER_LIST_FREE_FIELD_DATA = 0x0000E4,
		MSG_GET_USER_FREE_FIELD_DATA = 0x0000E5,

		// Communication services
		MSG_GET_ETHERNET_INFO = 0x000102,
		MSG_REQUEST_FIELDBUS_COMMUNICATION = 0x00012C,
		MSG_RELEASE_FIELDBUS_COMMUNICATION = 0x00012D,
		MSG_SEND_FIELDBUS_REQUEST_COMMAND = 0x00012E,
		MSG_GET_FIELDBUS_MODULE_SERIAL_NUMBER = 0x00012F, // Serial number of fieldbus module

		// Remote keypad emulation services
		MSG_EMULATE_KEY_PRESS = 0x00013A,
		MSG_EMULATE_KEY_RELEASE = 0x00013B,
		MSG_SET_KEY_PRESS_NOTIFY_MODE = 0x00013C,
		MSG_EMULATE_POINTER_PRESS = 0x00013D,
		MSG_EMULATE_POINTER_RELEASE = 0x00013E,
		MSG_SET_POINTER_ACTIVITY_NOTIFY_MODE = 0x00013F,

		// Updated July 2009
		MSG_SET_MODULE_POWER_SUPPLY = 0x000140, // Reset / turn off module power supply
		MSG_MEASURE_BATT_VOLTAGE_AND_CURRENT = 0x000143, // Special PM measurements
		MSG_GET_BATTERY_COLOMB_COUNTER_INFO	= 0x000144,

		// Updated February 2012
		MSG_GET_OVERLOAD_GUARD_MEASUREMENT = 0x000146,	// Check overload guard's status
		MSG_GET_SOFTWARE_VERSION_INFO = 0x000149,	// Since v6.17

		// Messages from reference instrument:
		MSG_POINTER_ACTIVITY = 0x00FFFC,
		MSG_KEY_PRESSED = 0x00FFFD,
		MSG_EVENT_NOTIFY = 0x00FFFE,
		MSG_ACCESS_VERIFICATION = 0x00FFFF

	};


	/// <summary>
	/// These are single-bit flags that can be OR-combined to report which readings are present.
	/// </summary>
	public enum VelleliaReadingAvailabilityBitValues
	{
		RA_MAIN_READING_BIT = (1 << 0),
		RA_MAX_READING_BIT = (1 << 1),
		RA_MIN_READING_BIT = (1 << 2),
		RA_RATE_OF_CHANGE_READING_BIT = (1 << 3),
		RA_AVERAGE_READING_BIT = (1 << 4),
		RA_MAIN_RDG_WITHOUT_SPECIAL_BIT = (1 << 5),
		/// <summary>
		/// RA_RJ_TEMPERATURE_BIT and RA_FEEDBACK_READING_BIT are both bit 6 (value 64). A reading
		/// with that bit set matches both names.
		/// </summary>
		RA_RJ_TEMPERATURE_BIT = (1 << 6),
		RA_FEEDBACK_READING_BIT = (1 << 6)
	};


	public enum BeamexPressureTypes : byte
	{
		PT_ABSOLUTE = 0,
		PT_GAUGE = 1,
		PT_DIFFERENTIAL = 2,
		/// <summary>
		/// This gets the implicit value 3, the count of pressure types and an exclusive bound.
		/// </summary>
		PT_MAX
	};




} // namespace ZenriTec
