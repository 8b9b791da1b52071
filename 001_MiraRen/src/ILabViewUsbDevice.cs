/*
 * Declares the LabView-facing device contract, where open, read, write and close return uint codes
 * and error text is fetched separately through LabViewGetLastError.
 */
using System;

namespace MiraRen
{
    public interface ILabViewUsbDevice : IDisposable
    {
        uint LabViewOpen(string device_interface_path);
        bool LabViewIsOpen();
        string LabViewGetName();
        uint LabViewRead(out int msg_id, out int msg_status, out byte[] payload, int timeout_ms);
        uint LabViewWrite(int msg_id, byte[] payload, int timeout_ms);
        uint LabViewClose();
        string LabViewGetLastError();
    }
}
