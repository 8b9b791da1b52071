/*
 * Contents:    "MC6 USB communication device": picks the driver layer from the prefix that
 *              Enumerator put in front of the device interface path.
 */

using System;

namespace MiraRen
{
    /// <summary>
    /// The driver is only known once the path is given, so Open() creates the device object that
    /// speaks to it: "WinUSB:" paths (and paths without a prefix) go to MC6WinUSBDevice. This
    /// library has no USBIO layer, so a "USBIO:" path gives ERROR_NOT_SUPPORTED.
    /// </summary>
    public class MC6UsbDevice : IUsbDevice
    {
        // Null until Open() has chosen the driver layer.
        private IUsbDevice m_Device = null;

        public Win.ReturnCodes Open(string device_interface_path)
        {
            if (device_interface_path == null)
            {
                return Win.ReturnCodes.ERROR_INVALID_PARAMETER;
            }

            if (Enumerator.GetDriverType(device_interface_path) == Enumerator.DriverType.USBIO)
            {
                return Win.ReturnCodes.ERROR_NOT_SUPPORTED;
            }

            if (m_Device == null)
            {
                // A USB stand-in (UsbStandIn) gives its own WinUSB layer under the same framing.
                m_Device = UsbStandIn.Current != null ? UsbStandIn.Current.CreateMC6WinUSBDevice() : new MC6WinUSBDevice();
            }

            return m_Device.Open(device_interface_path);
        }

        public bool IsOpen()
        {
            return m_Device != null && m_Device.IsOpen();
        }

        public string GetName()
        {
            return m_Device == null ? "" : m_Device.GetName();
        }

        public Win.ReturnCodes Read(out int msg_id, out int msg_status, out byte[] payload, int timeout_ms)
        {
            if (m_Device == null)
            {
                msg_id = 0;
                msg_status = 0;
                payload = new byte[0];
                return Win.ReturnCodes.ERROR_DEVICE_NOT_CONNECTED;
            }

            return m_Device.Read(out msg_id, out msg_status, out payload, timeout_ms);
        }

        public Win.ReturnCodes Write(int msg_id, byte[] payload, int timeout_ms)
        {
            if (m_Device == null)
            {
                return Win.ReturnCodes.ERROR_DEVICE_NOT_CONNECTED;
            }

            return m_Device.Write(msg_id, payload, timeout_ms);
        }

        public Win.ReturnCodes Close()
        {
            if (m_Device == null)
            {
                return Win.ReturnCodes.ERROR_SUCCESS;
            }

            return m_Device.Close();
        }

        public void Dispose()
        {
            if (m_Device != null)
            {
                m_Device.Dispose();
            }
        }
    }
}
