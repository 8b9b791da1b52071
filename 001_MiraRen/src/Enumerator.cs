using System;
using System.Collections.Specialized;
using System.Collections.Generic;
using System.Runtime.InteropServices;

namespace MiraRen
{
    /// <summary>
    /// Finds attached calibrators and tags each device interface path with a prefix naming its
    /// driver, so later calls can pick the driver from the string alone.
    /// </summary>
    public class Enumerator
    {
        // Device interface GUIDs for the tunneling interface. The first is used by MC2 and MC4, the second by MC6.
        private static Guid MC2MC4InterfaceGuid = new Guid("{209C2DAD-D2B3-4ba8-ACD0-9574A43CCDA0}");
        private static Guid MC6InterfaceGuid = new Guid("{17C9138D-DF81-4EE2-BF9E-04154F8C374E}");

        // Class GUID of the USB Input/Output device driver
        private static Guid USBIOClassGuid = new Guid("{7C49BE48-A966-4ff4-A490-4B12EC8728F1}");

        // Class GUID of the WinUsb device driver.
        private static Guid WinUSBClassGuid = new Guid("{88bae032-5a81-49f0-bc3d-a4ff138216d6}");
        
        // Versions of MC2 family
        private static VelleliaUsbPids[] MC2FamilyNormalPids = new VelleliaUsbPids[] {   VelleliaUsbPids.MC2PE_NORMAL_PID, 
                                                                                    VelleliaUsbPids.MC2MF_NORMAL_PID, 
                                                                                    VelleliaUsbPids.MC2_IS_NORMAL_PID  
                                                                                 };
        private static VelleliaUsbPids[] MC2FamilyBootblockPids = new VelleliaUsbPids[] {    VelleliaUsbPids.MC2PE_BOOTBLOCK_PID, 
                                                                                        VelleliaUsbPids.MC2MF_BOOTBLOCK_PID,  
                                                                                        VelleliaUsbPids.MC2_IS_BOOTBLOCK_PID 
                                                                                    };
        // Versions of MC4 family
        private static VelleliaUsbPids[] MC4FamilyNormalPids = new VelleliaUsbPids[] {   VelleliaUsbPids.MC4PE_NORMAL_PID, 
                                                                                    VelleliaUsbPids.MC4MF_NORMAL_PID  
                                                                                };
        private static VelleliaUsbPids[] MC4FamilyBootblockPids = new VelleliaUsbPids[] {    VelleliaUsbPids.MC4PE_BOOTBLOCK_PID, 
                                                                                        VelleliaUsbPids.MC4MF_BOOTBLOCK_PID  
                                                                                    };
        
        // Versions of MC6 family
        private static VelleliaUsbPids[] MC6FamilyNormalPids = new VelleliaUsbPids[] {   VelleliaUsbPids.MC6_NORMAL_PID, 
                                                                                    VelleliaUsbPids.MC6W_NORMAL_PID, 
                                                                                    VelleliaUsbPids.MC6_T_NORMAL_PID, 
                                                                                    VelleliaUsbPids.MC6_EX_NORMAL_PID  
                                                                                };

        /// <summary>
        /// One found device interface: the setup class GUID of the device node decides the driver,
        /// and the path is what gets opened.
        /// </summary>
        private struct DeviceInfo
        {
            public Guid ClassGuid;
            public string DeviceInterfacePath;
        }

        /// <summary>
        /// A prefix is prepended to a raw interface path and stripped again before opening; the two
        /// prefixes must not start with each other, or StartsWith checks would misread them.
        /// </summary>
        static string USBIOPrefix = "USBIO:";
        static string WinUSBPrefix = "WinUSB:";               

        internal enum DriverType
        {
            Unknwon = 0,
            USBIO,
            WinUSB
        }

        // Enumerates all devices belonging to the interface class GUIDs.
        public static StringCollection GetVelleliaUsbDeviceNames(VelleliaUsbPids[] pids)
        {
            StringCollection result = new StringCollection();

            // First convert the PIDs given as parameters to individual plain PIDs.
            // Family PIDs are thus converted to the individual PIDs and individual PIDs are
            // left untouched.
            List<VelleliaUsbPids> cpids = new List<VelleliaUsbPids>();
            // Family values expand into their member PIDs; any other value, UNKNOWN_PID included,
            // is kept as given. Duplicates are harmless because the list is only used for
            // Contains.
            foreach (VelleliaUsbPids pid in pids)
            {
                switch (pid)
                {
                    case VelleliaUsbPids.MC2_FAMILY_NORMAL:
                        cpids.AddRange(MC2FamilyNormalPids);
                        break;
                    case VelleliaUsbPids.MC2_FAMILY_BOOTBLOCK:
                        cpids.AddRange(MC2FamilyBootblockPids);
                        break;
                    case VelleliaUsbPids.MC4_FAMILY_NORMAL:
                        cpids.AddRange(MC4FamilyNormalPids);
                        break;
                    case VelleliaUsbPids.MC4_FAMILY_BOOTBLOCK:
                        cpids.AddRange(MC4FamilyBootblockPids);
                        break;
                    case VelleliaUsbPids.MC6_FAMILY_NORMAL:
                        cpids.AddRange(MC6FamilyNormalPids);
                        break;
                    default:
                        cpids.Add(pid);
                        break;
                }
            }

            // Second loop determines all device interface classes that are need based on
            // the PIDs given as parameters.
            List<Guid> interfaces = new List<Guid>();
            foreach (VelleliaUsbPids pid in cpids)
            {
                // Every PID that is not an MC6 model, including bootblock PIDs and unrecognised
                // values, is searched under the MC2/MC4 interface GUID.
                Guid interface_guid = MC2MC4InterfaceGuid;
                switch (pid)
                {
                    case VelleliaUsbPids.MC6_NORMAL_PID:
                    case VelleliaUsbPids.MC6W_NORMAL_PID:
                    case VelleliaUsbPids.MC6_T_NORMAL_PID:
                    case VelleliaUsbPids.MC6_EX_NORMAL_PID:
                        interface_guid = MC6InterfaceGuid;
                        break;

                    default:
                        break; // leave MC2MC4InterfaceGuid
                }

                // Each interface GUID is enumerated only once, so a device is not listed twice
                // when several PIDs share a GUID.
                if (!interfaces.Contains(interface_guid))
                {
                    interfaces.Add(interface_guid);
                }
            }

            // Finally loop all interface GUIDs and find all devices interface (paths) belonging to the interface GUID.
            foreach (Guid interface_guid in interfaces)
            {
                // Find all device interface paths for the device interface GUID.
                DeviceInfo[] paths = FindDevices(interface_guid);

                // Read the PID from device interface path and include path in the list
                // only if interesting pid.
                foreach (DeviceInfo device_info in paths)
                {
                    // The PID is read from the path text; a path without a parsable "&pid_" part
                    // gives UNKNOWN_PID and is only kept if the caller asked for UNKNOWN_PID.
                    VelleliaUsbPids pid = GetVelleliaUsbPid(device_info.DeviceInterfacePath);
                    if (cpids.Contains(pid))
                    {
                        string prefix;
                        
                        // Devices bound to any driver other than USBIO or WinUSB are skipped,
                        // since no device class here could open them.
                        if (device_info.ClassGuid == USBIOClassGuid)
                        {
                            prefix = USBIOPrefix;
                        }
                        else if (device_info.ClassGuid == WinUSBClassGuid)
                        {
                            prefix = WinUSBPrefix;
                        }
                        else
                        {
                            continue;
                        }

                        result.Add(prefix + device_info.DeviceInterfacePath);
                    }
                }                
            }

            return result;
        }

        // Tries to parse the device interface path and find the PID from it.
        // If no PID can be parsed then returns UNKNOWN_PID.
        public static VelleliaUsbPids GetVelleliaUsbPid(string prefixed_device_interface_path)
        {
            // Any parse failure, including a null path, returns UNKNOWN_PID instead of throwing.
            try
            {
                // PIDs are of form "pid_0000" where 0000 indicates the hex value of the PID.
                int pid_index = prefixed_device_interface_path.IndexOf("&pid_");
                // Needs the 5 characters of "&pid_" plus 4 hex digits. For example,
                // "...&pid_0600#..." gives substring "0600", which is 0x600, MC6_NORMAL_PID.
                if (pid_index < 0 || pid_index + 5 + 4 > prefixed_device_interface_path.Length)
                {
                    return VelleliaUsbPids.UNKNOWN_PID;
                }

                // Take the hex string
                string pid_string = prefixed_device_interface_path.Substring(pid_index + 5, 4);

                // Convert to value in VelleliaUsbPids enumeration.
                return (VelleliaUsbPids)UInt32.Parse(pid_string, System.Globalization.NumberStyles.HexNumber);
            }
            catch (Exception)
            {
                return VelleliaUsbPids.UNKNOWN_PID;
            }
        }

        // Determines the driver type from the given device path.
        internal static DriverType GetDriverType(string prefixed_device_interface_path)
        {
            // Works on prefixed names from GetVelleliaUsbDeviceNames; a raw path without a prefix
            // gives Unknwon.
            if (prefixed_device_interface_path.StartsWith(USBIOPrefix))
            {
                return DriverType.USBIO;
            }
            if (prefixed_device_interface_path.StartsWith(WinUSBPrefix))
            {
                return DriverType.WinUSB;
            }

            return DriverType.Unknwon;
        }

        /// <summary>
        /// Strips the driver prefix; a string with no known prefix is returned unchanged.
        /// </summary>
        internal static string GetDeviceInterfacePath(string prefixed_device_interface_path)
        {
            string prefix;
            if (prefixed_device_interface_path.StartsWith(USBIOPrefix))
            {
                prefix = USBIOPrefix;
            }
            else if (prefixed_device_interface_path.StartsWith(WinUSBPrefix))
            {
                prefix = WinUSBPrefix;
            }
            else
            {
                prefix = "";
            }

            return prefixed_device_interface_path.Substring(prefix.Length);
        }

        /// <summary>
        /// Returns every present device interface of the given interface class, with the class GUID
        /// of each device node; returns an empty array if the device set cannot be obtained.
        /// </summary>
        private static DeviceInfo[] FindDevices(Guid interface_guid)
        {
            List<DeviceInfo> result = new List<DeviceInfo>();

            IntPtr device_info_set = IntPtr.Zero;

            // Obtain a list of devices that have a device interface
            // of the given interface class, and are currently present in the system
            // (either plugged in, or recently unplugged). 
            device_info_set = Win.SetupDiGetClassDevs(ref interface_guid,
                                                       IntPtr.Zero,             // Not used.
                                                       IntPtr.Zero,             // Not used.
                                                       (int)Win.Digcf.DIGCF_PRESENT | (int)Win.Digcf.DIGCF_DEVICEINTERFACE); // Flags
            // Enumeration stops at the first failure, normally when no more items remain, and is
            // capped at 1024 interfaces.
            if (device_info_set != Win.INVALID_HANDLE_VALUE)
            {
                // Start searching device interfaces belonging to the given interface GUID.
                for (int device_interface_index = 0; device_interface_index < 1024; device_interface_index++)
                {                    
                    Win.SP_DEVICE_INTERFACE_DATA device_interface_data = new Win.SP_DEVICE_INTERFACE_DATA();
                    device_interface_data.cbSize = Marshal.SizeOf(device_interface_data);

                    // Request detailed information of a device from the device_info_set. 
                    bool success = Win.SetupDiEnumDeviceInterfaces(device_info_set,
                                                                    IntPtr.Zero,            // SP_DEVINFO_DATA. Not needed in this operation.
                                                                    ref interface_guid,     // Interface GUID.
                                                                    device_interface_index, // Device index.
                                                                    ref device_interface_data); 
                    if(!success)
                    {
                        break;
                    }

                    // First call of SetupDiGetDeviceInterfaceDetail is done to get the size of SP_DEVICE_INTERFACE_DETAIL_DATA.
                    // It always fails with WIN32 errorcode 122 = INSUFFICIENT_BUFFER and then requestedSize is filled with required buffer size.
                    int requiredSize = 0;
                    success = Win.SetupDiGetDeviceInterfaceDetail(device_info_set,
                                                                    ref device_interface_data,
                                                                    IntPtr.Zero,            // SP_DEVICE_INTERFACE_DETAIL_DATA. Not used here.
                                                                    0,                      // Size of the SP_DEVICE_INTERFACE_DETAIL_DATA. Not used here.
                                                                    ref requiredSize,       // In case of failure due to insufficient buffer, contains required buffer size.
                                                                    IntPtr.Zero);           // Not used.

                    // Only the insufficient-buffer error is expected from the size query; any
                    // other error ends enumeration and keeps the devices found so far.
                    if (!success && Marshal.GetLastWin32Error() != (int)Win.ReturnCodes.ERROR_INSUFFICIENT_BUFFER)
                    {
                        break;
                    }

                    IntPtr data_buffer = IntPtr.Zero;

                    // Allocate memory for the SP_DEVICE_INTERFACE_DETAIL_DATA.
                    data_buffer = Marshal.AllocHGlobal(requiredSize);

                    // Set cbSize in SP_DEVICE_INTERFACE_DETAIL_DATA. It must contains size of the
                    // SP_DEVICE_INTERFACE_DETAIL_DATA. 
                    Marshal.WriteInt32(data_buffer, IntPtr.Size == 4 ? 4 + Marshal.SystemDefaultCharSize : 8);

                    // Prepare SP_DEVINFO_DATA to be retrieved with the SP_DEVICE_INTERFACE_DETAIL_DATA.
                    Win.SP_DEVINFO_DATA device_info_data = new Win.SP_DEVINFO_DATA();
                    device_info_data.cbSize = Marshal.SizeOf(device_info_data);

                    // Get the SP_DEVICE_INTERFACE_DETAIL_DATA.
                    success = Win.SetupDiGetDeviceInterfaceDetail(device_info_set,
                                                                    ref device_interface_data,
                                                                    data_buffer,            // Contains SP_DEVICE_INTERFACE_DETAIL_DATA.
                                                                    requiredSize,           // Size.
                                                                    ref requiredSize,       // On failure contains required size.
                                                                    ref device_info_data);  // SP_DEVINFO_DATA.

                    // A failed detail query ends the whole enumeration, not just this item.
                    if (!success)
                    {                        
                        // Free allocated memory.
                        Marshal.FreeHGlobal(data_buffer);
                        break;
                    }

                    // Move past the cbSize-field (which is 4) in SP_DEVICE_INTERFACE_DETAIL_DATA to
                    // read the DevicePath string. 
                    System.IntPtr pDevicePathName = new IntPtr(data_buffer.ToInt64() + 4);

                    // Get the String containing the devicePath.
                    string device_path = Marshal.PtrToStringUni(pDevicePathName);

                    // Add the device interface to the result.
                    DeviceInfo di = new DeviceInfo();
                    // The GUID is rebuilt from its bytes so the stored value is independent of the
                    // native structure.
                    di.ClassGuid =      new Guid(device_info_data.ClassGuid.ToByteArray());
                    di.DeviceInterfacePath = device_path;

                    result.Add(di);
                    
                    // Free allocated memory.
                    Marshal.FreeHGlobal(data_buffer);
                }
            }

            // Clean up the device_info_set structure.
            if (device_info_set != IntPtr.Zero && device_info_set != Win.INVALID_HANDLE_VALUE)
            {
                Win.SetupDiDestroyDeviceInfoList(device_info_set);
            }

            return result.ToArray();
        }
    }
}
