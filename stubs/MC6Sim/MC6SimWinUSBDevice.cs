/*
 * Contents:    Stand-in for the WinUSB layer (kernel32 CreateFile, winusb.dll pipes) under MiraRen's
 *              MC6WinUSBDevice: the raw bulk transfers go to the stand-in calibrator, so
 *              MC6WinUSBDevice's message framing runs unchanged on top.
 */

using System;
using MiraRen;

namespace MC6Sim
{
    /// <summary>
    /// Overrides what MC6WinUSBDevice takes from WinUSB. The pipes are full-speed bulk pipes
    /// (64-byte packets); transfers are limited to 64 kB as in WinUSB.
    /// </summary>
    internal class MC6SimWinUSBDevice : MC6WinUSBDevice
    {
        private const uint C_PacketSize = MC6Calibrator.C_PacketSize;
        private const uint C_MaximumTransferSize = 65536;

        // CreateFile's answer for a path that names no device.
        private const Win.ReturnCodes ERROR_FILE_NOT_FOUND = (Win.ReturnCodes)2;

        private readonly MC6Calibrator m_Calibrator;
        private string m_PrefixedDeviceInterfacePath = "";
        private bool m_Open = false;

        internal MC6SimWinUSBDevice(MC6Calibrator calibrator)
        {
            m_Calibrator = calibrator;
        }

        /// <summary>
        /// As WinUSB.Open: the driver prefix is dropped, the device can be open only once at a time
        /// (ERROR_SERVICE_ALREADY_RUNNING), and data waiting from earlier is discarded.
        /// </summary>
        public override Win.ReturnCodes Open(string prefixed_device_interface_path)
        {
            if (prefixed_device_interface_path == null)
            {
                return Win.ReturnCodes.ERROR_INVALID_PARAMETER;
            }

            if (IsOpen())
            {
                Close();
            }

            // "WinUSB:\\?\usb#..." -> "\\?\usb#..."
            int path_start = prefixed_device_interface_path.IndexOf(@"\\");
            string device_interface_path = path_start < 0 ? prefixed_device_interface_path : prefixed_device_interface_path.Substring(path_start);
            if (!String.Equals(device_interface_path, MC6Calibrator.C_DeviceInterfacePath, StringComparison.OrdinalIgnoreCase))
            {
                return ERROR_FILE_NOT_FOUND;
            }

            if (!m_Calibrator.Attach(this))
            {
                return Win.ReturnCodes.ERROR_SERVICE_ALREADY_RUNNING;
            }

            m_PrefixedDeviceInterfacePath = prefixed_device_interface_path;
            m_Open = true;
            return Win.ReturnCodes.ERROR_SUCCESS;
        }

        public override bool IsOpen()
        {
            return m_Open;
        }

        public override string GetName()
        {
            return m_PrefixedDeviceInterfacePath;
        }

        public override Win.ReturnCodes Close()
        {
            if (m_Open)
            {
                m_Open = false;
                m_Calibrator.Detach(this);
            }
            return Win.ReturnCodes.ERROR_SUCCESS;
        }

        public override uint GetReadPipePacketSize()
        {
            return C_PacketSize;
        }

        public override uint GetWritePipePacketSize()
        {
            return C_PacketSize;
        }

        public override uint GetReadPipeTransferSize()
        {
            return C_MaximumTransferSize;
        }

        /// <summary>
        /// Reads up to bytes from the bulk IN pipe; a transfer ends at its short or zero-length
        /// packet. WAIT_TIMEOUT when the calibrator sends nothing within timeout_ms.
        /// </summary>
        public override Win.ReturnCodes ReadRawData(byte[] buf, uint buf_offset, uint bytes, out uint bytes_read, int timeout_ms)
        {
            bytes_read = 0;
            if (buf == null || buf_offset + bytes > buf.Length || timeout_ms < 0)
            {
                return Win.ReturnCodes.ERROR_INVALID_PARAMETER;
            }
            if (!IsOpen())
            {
                return Win.ReturnCodes.ERROR_DEVICE_NOT_CONNECTED;
            }

            return m_Calibrator.SendToHost(buf, buf_offset, Math.Min(bytes, C_MaximumTransferSize), out bytes_read, timeout_ms)
                    ? Win.ReturnCodes.ERROR_SUCCESS
                    : Win.ReturnCodes.WAIT_TIMEOUT;
        }

        /// <summary>
        /// Writes bytes to the bulk OUT pipe; bytes = 0 is the zero-length packet that ends a
        /// transfer.
        /// </summary>
        public override Win.ReturnCodes WriteRawData(byte[] buf, uint buf_offset, uint bytes, int timeout_ms)
        {
            if (buf == null || buf_offset + bytes > buf.Length || timeout_ms < 0)
            {
                return Win.ReturnCodes.ERROR_INVALID_PARAMETER;
            }
            if (!IsOpen())
            {
                return Win.ReturnCodes.ERROR_DEVICE_NOT_CONNECTED;
            }

            m_Calibrator.ReceiveFromHost(buf, buf_offset, bytes);
            return Win.ReturnCodes.ERROR_SUCCESS;
        }
    }
}
