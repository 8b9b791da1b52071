using System;
using Microsoft.Win32.SafeHandles;

namespace ZenriTec
{
	/// <summary>
	/// Every call except IsOpen and GetName reports its outcome as a ReturnCodes value, and results
	/// are passed back through out parameters.
	/// </summary>
	public interface IUsbDevice : IDisposable
	{
		// Must be called once first, after class instantiation.
		ZenriTec.Win.ReturnCodes Open(String device_interface_path);

		bool IsOpen();

		String GetName();

		// Returns the received message in the provided arguments.
		ZenriTec.Win.ReturnCodes Read(out int msg_id, out int msg_status, out byte[] payload, int timeout_ms);

		ZenriTec.Win.ReturnCodes Write(int msg_id, byte[] payload, int timeout_ms);

		/// <summary>
		/// When reset_counters is true, the counters are cleared after being read, so the next call
		/// reports only new traffic.
		/// </summary>
		ZenriTec.Win.ReturnCodes GetReadCounters(out ulong bytes_transferred, out uint requests_succeeded, out uint requests_failed, bool reset_counters);
		
		ZenriTec.Win.ReturnCodes GetWriteCounters(out ulong bytes_transferred, out uint requests_succeeded, out uint requests_failed, bool reset_counters);

		ZenriTec.Win.ReturnCodes Close();
	}


}; // namespace ZenriTec
