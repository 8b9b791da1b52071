/*
 * Gives LabView entry points that do not throw. FindDeviceNames lists attached devices of the
 * normal MC2, MC4 and MC6 families, and CreateInstance builds the matching LabView device object
 * from one of those names, with errors turned into an empty collection or null.
 */
using System;
using System.Collections.Specialized;

namespace MiraRen
{
    // This is LabView interface.
    public class LabViewUsbDeviceFactory
    {
        public static StringCollection FindDeviceNames()
        {
            try
            {
                // Bootblock families are not queried, so devices in bootblock mode do not appear
                // in the list.
                VelleliaUsbPids[] pids = { VelleliaUsbPids.MC2_FAMILY_NORMAL, VelleliaUsbPids.MC4_FAMILY_NORMAL, VelleliaUsbPids.MC6_FAMILY_NORMAL };
                return Enumerator.GetVelleliaUsbDeviceNames(pids);
            }
            catch (Exception)
            {
                // Return empty collection in case of error.
                return new StringCollection();
            }
        }

        public static ILabViewUsbDevice CreateInstance(string device_interface_path)
        {
            try
            {
                ILabViewUsbDevice device = null;

                VelleliaUsbPids pid = Enumerator.GetVelleliaUsbPid(device_interface_path);

                // GetVelleliaUsbPid finds "&pid_" anywhere in the string, so prefixed names from
                // FindDeviceNames work as input; bootblock PIDs, UNKNOWN_PID and family values
                // fall to default and yield null.
                switch (pid)
                {                    
                    case VelleliaUsbPids.MC2PE_NORMAL_PID:
                    case VelleliaUsbPids.MC2MF_NORMAL_PID:
                    case VelleliaUsbPids.MC2_IS_NORMAL_PID:
                    case VelleliaUsbPids.MC4PE_NORMAL_PID:
                    case VelleliaUsbPids.MC4MF_NORMAL_PID:
                        device = new LabViewMC4UsbDevice();
                        break;
                    case VelleliaUsbPids.MC6_NORMAL_PID:
                    case VelleliaUsbPids.MC6W_NORMAL_PID:
                    case VelleliaUsbPids.MC6_T_NORMAL_PID:
                    case VelleliaUsbPids.MC6_EX_NORMAL_PID:
                        device = new LabViewMC6UsbDevice();
                        break;
                    default:
                        break;
                };

                return device;
            }
            catch (Exception)
            {
                return null;
            }
        }      
    }
}
