/*
 * Formats a DateTime as a "year-month-day hour:minute:second" string with zero-padded fields, and
 * returns an empty string for the two boundary values.
 */
using System;

namespace ZenriTec
{
    internal static class DivUtils
    {
        //*******************************************************************************
        //  Method              DateTimeToIso
        /// <summary>
        /// Converts DateTime to String
        /// </summary>
        /// <param name="dt">DateTime object</param>
        /// <returns>string value</returns>
        //
        //  Returns:            string
        //
        //  Parameters:         -
        //
        internal static String DateTimeToIso(DateTime dt)
        {
            string sTime = "";
            // Both bounds are exclusive, so DateTime.MinValue and DateTime.MaxValue give an empty
            // string. Fractional seconds and the Kind are dropped, and a space separates date and
            // time.
            if (dt > DateTime.MinValue && dt < DateTime.MaxValue)
            {
                sTime = dt.Year.ToString("D4") + "-" + dt.Month.ToString("D2") + "-" + dt.Day.ToString("D2") + " " +
                        dt.Hour.ToString("D2") + ":" + dt.Minute.ToString("D2") + ":" + dt.Second.ToString("D2");
            }
            return sTime;
        }
    }
}
