namespace ZenriTec
{
	/// <summary>
	/// Message IDs as the int values that MyBeamexUtils.SendData/SendReceiveData take. The number
	/// at the end of each name is the message code; the codes are those of BeamexMsgType.
	/// </summary>
	public static class BeamexMessageIDs
	{
		public const int ID_GET_SYSTEM_TIME_1 = (int)BeamexMsgType.MSG_GET_DATE_TIME;
		public const int ID_GET_SERIAL_NO_5 = (int)BeamexMsgType.MSG_GET_OPTIONS;
		public const int ID_GET_ACTIVE_UI_SETTINGS_23 = (int)BeamexMsgType.MSG_GET_ACTIVE_UI_SETUP;
		public const int ID_SET_ACTIVE_UI_SETTINGS_25 = (int)BeamexMsgType.MSG_SET_ACTIVE_UI_SETUP;
		public const int ID_CHANGE_OUTPUT_44 = (int)BeamexMsgType.MSG_CONVERT_ANY_TO_BASE_UNIT;
		public const int ID_SELECT_READING_UNIT_61 = (int)BeamexMsgType.MSG_SET_UNIT;
		public const int ID_READ_ID_READING_62 = (int)BeamexMsgType.MSG_READING;
		public const int ID_SET_SIMPLE_FUNCTION_SELECT_90 = (int)BeamexMsgType.MSG_SELECT_SIMPLE_ELECTRICAL_FUNCTION;
		public const int ID_CHANGE_PRESSURE_OUTPUT_100 = (int)BeamexMsgType.MSG_SELECT_PRESSURE_MEASUREMENT;
		public const int ID_SET_RTD_INT_OUTPUT_130 = (int)BeamexMsgType.MSG_SELECT_RTD_FUNCTION;
		public const int ID_SET_TC_FIXED_OUTPUT_131 = (int)BeamexMsgType.MSG_SELECT_LOW_VOLTAGE_FUNCTION;
		public const int ID_COUNT_RTD_170 = (int)BeamexMsgType.MSG_LIST_RTD_SENSORS;
		public const int ID_COUNT_TC_171 = (int)BeamexMsgType.MSG_LIST_TC_SENSORS;
		public const int ID_GET_ACTUAL_RTD_NAME_173 = (int)BeamexMsgType.MSG_GET_SENSOR_NAME;
		public const int ID_GET_APPLICATION_VERSION_329 = (int)BeamexMsgType.MSG_GET_SOFTWARE_VERSION_INFO;
	}
} // namespace ZenriTec
