/*
 * Adapts the MC6UsbDevice methods to the LabView interface by turning each Win.ReturnCodes result
 * into a uint and keeping a text description of the last failure in m_LastError. Open, Read, Write
 * and Close each clear that text first. They then fill it from Win.GetSystemErrorCodeAsString on a
 * failing code, or from the exception message, in which case they return 31. LabViewGetLastError
 * is how callers read that text after a call.
 */
using System;

namespace MiraRen
{
    public class LabViewMC6UsbDevice : MC6UsbDevice, ILabViewUsbDevice
    {
        /// <summary>
        /// Set only by the four wrapped calls; it stays null until the first of them runs, so
        /// LabViewGetLastError returns null before that.
        /// </summary>
        string m_LastError;

        #region ILabViewUsbDevice Members

        // Encapsulates Open() method.
        public uint LabViewOpen(string device_interface_path)
        {
            try
            {
                // Cleared on every call so the text never describes an earlier call's failure.
                m_LastError = "";
                Win.ReturnCodes result = Open(device_interface_path);

                // Save text version of possible error code.
                if ((uint)result != 0)
                {
                    m_LastError = Win.GetSystemErrorCodeAsString(result);
                }

                return (uint)result;
            }
            catch (Exception e)
            {
                m_LastError = e.Message;
                return 31;
            }
        }

        // Encapsulates IsOpen() method.
        public bool LabViewIsOpen()
        {
            // Not wrapped in try/catch, so any exception from IsOpen reaches the caller and
            // m_LastError is left unchanged.
            return IsOpen();
        }

        // Encapsulates GetName() method.
        public string LabViewGetName()
        {
            return (string)GetName();
        }

        // Encapsulates Read() method.
        public uint LabViewRead(out int msg_id, out int msg_status, out byte[] payload, int timeout_ms)
        {
            try
            {
                m_LastError = "";
                Win.ReturnCodes e = Read(out msg_id, out msg_status, out payload, timeout_ms);
                // WAIT_TIMEOUT still comes back as a nonzero code but leaves m_LastError empty, so
                // a timeout carries no error text while other failing codes do.
                switch (e)
                {
                    case Win.ReturnCodes.ERROR_SUCCESS:
                        // Do nothing. Error output is the same as a return value.
                        break;
                    case Win.ReturnCodes.WAIT_TIMEOUT:
                        break;
                    default:
                        m_LastError = Win.GetSystemErrorCodeAsString(e);
                        break;
                }

                return (uint)e;
            }
            catch (Exception e)
            {
                m_LastError = e.Message;
                // Out parameters must be assigned before returning, so on an exception the caller
                // gets id 0, status 0 and an empty payload.
                msg_id = 0;
                msg_status = 0;
                payload = new byte[0];
                return 31;
            }            
        }

        // Encapsulates Write() method.
        public uint LabViewWrite(int msg_id, byte[] payload, int timeout_ms)
        {
            try
            {
                m_LastError = "";
                Win.ReturnCodes e = Write(msg_id, payload, timeout_ms);
                switch(e)
                {
                    case Win.ReturnCodes.ERROR_SUCCESS:
                        break;
                    case Win.ReturnCodes.WAIT_TIMEOUT:
                        break;
                    default:
                        m_LastError = Win.GetSystemErrorCodeAsString(e);
                        break;
                }
                return (uint)e;
            }
            catch (Exception e)
            {
                m_LastError = e.Message;
                return 31;
            }            
        }

        // Encapsulates Close() method.
        public uint LabViewClose()
        {
            try
            {
                m_LastError = "";
                Win.ReturnCodes result = Close();

                // Save text version of possible error code.
                if ((uint)result != 0)
                {
                    m_LastError = Win.GetSystemErrorCodeAsString(result);
                }

                return (uint)result;
            }
            catch (Exception e)
            {
                m_LastError = e.Message;
                return 31;            
            }
        }

        // LabView interface has got special method for getting last error.
        public string LabViewGetLastError()
        {
            return m_LastError;
        }

        #endregion
    }
}
