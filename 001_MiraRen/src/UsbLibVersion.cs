using System;
using System.Reflection;

namespace MiraRen
{
    public class UsbLibVersion
    {
        /// <summary>
        /// Returns the version of this library's assembly, not the caller's.
        /// </summary>
        public static string VersionString()
        {
            return (Assembly.GetExecutingAssembly().GetName().Version.ToString());
        }
    } // End of class.
} // End of namespace.
