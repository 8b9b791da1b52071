/*
 * Declares a disposable device contract: open by interface path, then exchange id/status/payload
 * messages under timeouts, with each call returning Win.ReturnCodes.
 */
using System;

namespace MiraRen
{
    public interface IUsbDevice : IDisposable
    {
        Win.ReturnCodes Open(string device_interface_path);
        bool IsOpen();
        string GetName();
        Win.ReturnCodes Read(out int msg_id, out int msg_status, out byte[] payload, int timeout_ms);
        Win.ReturnCodes Write(int msg_id, byte[] payload, int timeout_ms);
        Win.ReturnCodes Close();
    }
}
