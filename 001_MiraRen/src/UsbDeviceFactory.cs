/*
 * Chooses the device class for a device interface path by the PID parsed from it, including
 * bootblock PIDs, and returns null when no class matches.
 */
namespace MiraRen
{
    public class UsbDeviceFactory
    {
        public static IUsbDevice CreateInstance(string device_interface_path)
        {
            VelleliaUsbPids pid = Enumerator.GetVelleliaUsbPid(device_interface_path);

            // MC2 and MC4 PIDs both give MC4UsbDevice and MC6 PIDs give MC6UsbDevice; for example
            // "&pid_0602" parses to 0x602, MC6W_NORMAL_PID. A null or unparsable path yields
            // UNKNOWN_PID and thus null.
            switch (pid)
            {                
                case VelleliaUsbPids.MC2PE_NORMAL_PID:
                case VelleliaUsbPids.MC2PE_BOOTBLOCK_PID:
                case VelleliaUsbPids.MC2MF_NORMAL_PID:
                case VelleliaUsbPids.MC2MF_BOOTBLOCK_PID:
                case VelleliaUsbPids.MC2_IS_NORMAL_PID:
                case VelleliaUsbPids.MC2_IS_BOOTBLOCK_PID:
                    return new MC4UsbDevice();                    
                case VelleliaUsbPids.MC4PE_NORMAL_PID:
                case VelleliaUsbPids.MC4PE_BOOTBLOCK_PID:
                case VelleliaUsbPids.MC4MF_NORMAL_PID:
                case VelleliaUsbPids.MC4MF_BOOTBLOCK_PID:
                    return new MC4UsbDevice();
                case VelleliaUsbPids.MC6_NORMAL_PID: 
                case VelleliaUsbPids.MC6W_NORMAL_PID:
                case VelleliaUsbPids.MC6_T_NORMAL_PID:
                case VelleliaUsbPids.MC6_EX_NORMAL_PID:
                    return new MC6UsbDevice();
                default:
                    return null;
            };
        }      
    }
}
