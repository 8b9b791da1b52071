using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Net.Sockets;

namespace ZenriTec
{
    public static class BeamexDeviceUtils
    {
        /// <summary>
        /// Asks for the devices of every product ID in BeamexUsbPids, in enum order, and builds one
        /// BeamexDevice per device name returned.
        /// </summary>
        public static List<BeamexDevice> GetConnectedDevices(bool bGetSensorData)
        {
            List<BeamexDevice> lsDevices = new List<BeamexDevice>();
            foreach (BeamexUsbPids eUsbPid in Enum.GetValues(typeof(BeamexUsbPids)))
            {
                // Family values (above 16 bits) stand for PIDs that are asked for one by one
                // anyway, so a device would be listed twice.
                if ((uint)eUsbPid > 0xFFFF) continue;
                string error;
                StringCollection strAvail;
                strAvail = MyBeamexUtils.GetAvailableDevices(eUsbPid, out error);
                // A null collection for one product ID skips it, and the error text is not used,
                // so one failing lookup does not stop the others.
                if (strAvail != null)
                {
                    foreach (string str in strAvail)
                    {
                        lsDevices.Add(new BeamexDevice(str, eUsbPid, bGetSensorData));
                    }
                }
            }
            return lsDevices;
        }
    }
}
