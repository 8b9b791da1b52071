#region Using

using System.CodeDom.Compiler;

#endregion

namespace ZenriTec
{
    /// <summary>
    /// Beamex header status.
    /// </summary>
    /// <remarks>
    /// This status is spesified in DC60His_Doc1 4 RevA
    /// </remarks>
    public enum BeamexHeaderStatus : uint
    {
        /// <summary>
        /// Err ok.
        /// </summary>
        ERR_OK = ((0)),

        /// <summary>
        /// Err ok out of line data.
        /// </summary>
        ERR_OK_OUT_OF_LINE_DATA,

        /// <summary>
        /// Err not implemented.
        /// </summary>
        ERR_NOT_IMPLEMENTED,

        /// <summary>
        /// Err unknown message.
        /// </summary>
        ERR_UNKNOWN_MESSAGE,

        /// <summary>
        /// Err invalid datablock size.
        /// </summary>
        ERR_INVALID_DATABLOCK_SIZE,

        /// <summary>
        /// Err bad param.
        /// </summary>
        ERR_BAD_PARAM,

        /// <summary>
        /// Err no data available.
        /// </summary>
        ERR_NO_DATA_AVAILABLE,

        /// <summary>
        /// Err internal error.
        /// </summary>
        ERR_INTERNAL_ERROR,

        /// <summary>
        /// Err no access.
        /// </summary>
        ERR_NO_ACCESS,

        /// <summary>
        /// Err option not instaled.
        /// </summary>
        ERR_OPTION_NOT_INSTALED,

        /// <summary>
        /// Err failed.
        /// </summary>
        ERR_FAILED = ((12)),

        /// <summary>
        /// Err comm discennected.
        /// </summary>
        ERR_COMM_DISCONNECTED = ((13)),

        /// <summary>
        /// Err comm timeout.
        /// </summary>
        ERR_COMM_TIMEOUT,

        /// <summary>
        /// Err deffinitiondata error.
        /// </summary>
        ERR_DEFINITION_DATA_ERROR,

        /// <summary>
        /// Err trim error zero.
        /// </summary>
        ERR_TRIM_ERROR_ZERO = ((20)),

        /// <summary>
        /// Err trim error span.
        /// </summary>
        ERR_TRIM_ERROR_SPAN,

        /// <summary>
        /// Err trim error.
        /// </summary>
        ERR_TRIM_ERROR,

        /// <summary>
        /// Err trim error cal bad point.
        /// </summary>
        ERR_TRIM_ERROR_CAL_BAD_POINT,

        /// <summary>
        /// Err trimresponceunknown.
        /// </summary>
        ERR_TRIM_RESPONCE_UNKNOWN,

        /// <summary>
        /// Err trim save error.
        /// </summary>
        ERR_TRIM_SAVE_ERROR,

        /// <summary>
        /// Err definitionsaveerror.
        /// </summary>
        ERR_DEFINITION_SAVE_ERROR
    }

    /// <summary>
    /// Measurement module index.
    /// </summary>
    /// <remarks>
    /// Measurement modules are internal pressure modules,external pressure
    /// modules, external electronic measure module, yet another temperature
    /// generator modules and control gauges. There are four control gauges
    /// in JPH2 and JPC modules
    /// </remarks>
    public enum BeamexMeasurementModuleIndex : ulong
    {
        /// <summary>
        /// M m_ ipm1.
        /// </summary>
        MM_IPM1 = ((0)),

        /// <summary>
        /// The internal pressure module, the same module as MM_IPM1.
        /// </summary>
        PressureInternal = MM_IPM1,

        /// <summary>
        /// M m_ ipm2.
        /// </summary>
        MM_IPM2,

        /// <summary>
        /// M m_ ipm3.
        /// </summary>
        MM_IPM3,

        /// <summary>
        /// M m_ ipm4.
        /// </summary>
        MM_IPM4,

        /// <summary>
        /// M m_ ipm_ unused_1.
        /// </summary>
        MM_IPM_UNUSED_1,

        /// <summary>
        /// M m_ ipm_ unused_2.
        /// </summary>
        MM_IPM_UNUSED_2,

        /// <summary>
        /// M m_ xpm1.
        /// </summary>
        MM_XPM1,

        /// <summary>
        /// M m_ xpm2.
        /// </summary>
        MM_XPM2,

        /// <summary>
        /// M m_ xpm3.
        /// </summary>
        MM_XPM3,

        /// <summary>
        /// M m_ xpm4.
        /// </summary>
        MM_XPM4,

        /// <summary>
        /// M m_ xpm5.
        /// </summary>
        MM_XPM5,

        /// <summary>
        /// M m_ xpm6.
        /// </summary>
        MM_XPM6,

        /// <summary>
        /// M m_ xpm7.
        /// </summary>
        MM_XPM7,

        /// <summary>
        /// M m_ xpm8.
        /// </summary>
        MM_XPM8,

        /// <summary>
        /// M m_ xpm9.
        /// </summary>
        MM_XPM9,

        /// <summary>
        /// M m_XP m10.
        /// </summary>
        MM_XPM10,

        /// <summary>
        /// M m_XP m11.
        /// </summary>
        MM_XPM11,

        /// <summary>
        /// M m_XP m12.
        /// </summary>
        MM_XPM12,

        /// <summary>
        /// M m_ el_ measure.
        /// </summary>
        MM_EL_MEASURE,

        /// <summary>
        /// M m_ temp_ gen.
        /// </summary>
        MM_TEMP_GEN,

        /// <summary>
        /// M m_ ctrl1.
        /// </summary>
        MM_CTRL1,

        /// <summary>
        /// M m_ ctrl2.
        /// </summary>
        MM_CTRL2,

        /// <summary>
        /// M m_ ctrl3.
        /// </summary>
        MM_CTRL3,

        /// <summary>
        /// M m_ ctrl4.
        /// </summary>
        MM_CTRL4,

        /// <summary>
        /// M m_ temp_ gen_ extern al_ mux.
        /// </summary>
        MM_TEMP_GEN_EXTERNAL_MUX,

        /// <summary>
        /// M m_ valu e_ entry.
        /// </summary>
        MM_VALUE_ENTRY,

        /// <summary>
        /// M m_ enviroment.
        /// </summary>
        MM_ENVIROMENT,

        /// <summary>
        /// M m_ n o_ module.
        /// </summary>
        MM_NO_MODULE,

        /// <summary>
        /// M m_ undefined.
        /// </summary>
        MM_UNDEFINED,

        /// <summary>
        /// M m_ al l_ lim.
        /// </summary>
        MM_ALL_LIM = ((25)),

        /// <summary>
        /// M m_ al l_ last.
        /// </summary>
        MM_ALL_LAST = ((24)),

        /// <summary>
        /// M m_ ma x_ n br_ o f_ trimmable_ modules.
        /// </summary>
        MM_MAX_NBR_OF_TRIMMABLE_MODULES = ((19)),

        /// <summary>
        /// M m_ ma x_ n br_ o f_ calibration_ modules.
        /// </summary>
        MM_MAX_NBR_OF_CALIBRATION_MODULES = ((23)),

        /// <summary>
        /// M m_ ma x_ n br_ o f_ modules.
        /// </summary>
        MM_MAX_NBR_OF_MODULES = ((28)),

        /// <summary>
        /// M m_ al l_ first.
        /// </summary>
        MM_ALL_FIRST = ((0)),

        /// <summary>
        /// M m_ pres s_ lim.
        /// </summary>
        MM_PRES_LIM = ((18)),

        /// <summary>
        /// M m_ pres s_ first.
        /// </summary>
        MM_PRES_FIRST = ((0)),

        /// <summary>
        /// M m_ pres s_ last.
        /// </summary>
        MM_PRES_LAST = ((17)),

        /// <summary>
        /// M m_ ma x_ n br_ o f_ pressure_ modules.
        /// </summary>
        MM_MAX_NBR_OF_PRESSURE_MODULES = ((18)),

        /// <summary>
        /// M m_ firs t_ external.
        /// </summary>
        MM_FIRST_EXTERNAL = ((6)),

        /// <summary>
        /// M m_ las t_ internal.
        /// </summary>
        MM_LAST_INTERNAL = ((3)),

        /// <summary>
        /// M m_ ctr l_ first.
        /// </summary>
        MM_CTRL_FIRST = ((20)),

        /// <summary>
        /// M m_ ctrl_last.
        /// </summary>
        MM_CTRL_LAST = ((23)),

        /// <summary>
        /// M m_ en u m_ sizer.
        /// </summary>
        MM_ENUM_SIZER = 305419896
    }

    /// <summary>
    /// Display numbers for BeamexDevice.GetDisplayedValue; display n shows measuring channel n
    /// (MGS_CHANNEL_n). The program's pressure reading selects the internal pressure on
    /// MGS_CHANNEL_2, so it is display 2; the module temperature is the display after it.
    /// </summary>
    public enum BeamexMeasurementDisplayIndex
    {
        PressureInternal = 2,
        ModulTemperature = 3
    }
}
