using System;
using System.Linq;
using System.Collections.Specialized;

namespace ZenriTec
{
	/// <summary>
	/// The USB layer is MiraRen's. These classes hand ZenriTec's calls on to it: PIDs and return
	/// codes are passed by value, and MiraRen's devices are wrapped in ZenriTec.IUsbDevice.
	/// </summary>
	public static class Win
	{
		/// <summary>
		/// Values are MiraRen.Win.ReturnCodes (Win32 system error codes); only success has a name here.
		/// </summary>
		public enum ReturnCodes : uint
		{
			RET_ERR_SUCCESS = MiraRen.Win.ReturnCodes.ERROR_SUCCESS
		}

		public static string GetSystemErrorCodeAsString(ReturnCodes code)
		{
			return MiraRen.Win.GetSystemErrorCodeAsString((MiraRen.Win.ReturnCodes)code);
		}
	}

	public static class Enumerator
	{
		/// <summary>
		/// Family values expand to all their PIDs, as in MiraRen.Enumerator.
		/// </summary>
		public static StringCollection GetBeamexUsbDeviceNames(BeamexUsbPids[] pids)
		{
			return MiraRen.Enumerator.GetVelleliaUsbDeviceNames(pids.Select(p => (MiraRen.VelleliaUsbPids)p).ToArray());
		}
	}

	public static class UsbDeviceFactory
	{
		/// <summary>
		/// Null for a path whose PID has no device class, as in MiraRen.UsbDeviceFactory.
		/// </summary>
		public static IUsbDevice CreateInstance(string device_interface_path)
		{
			MiraRen.IUsbDevice device = MiraRen.UsbDeviceFactory.CreateInstance(device_interface_path);
			return device == null ? null : new MiraRenUsbDevice(device);
		}
	}

	/// <summary>
	/// ZenriTec.IUsbDevice over a MiraRen device. The read and write counters count the calls made
	/// through this object and the payload bytes they moved.
	/// </summary>
	internal class MiraRenUsbDevice : IUsbDevice
	{
		private MiraRen.IUsbDevice _pDevice;
		private ulong _iReadBytes, _iWriteBytes;
		private uint _iReadOk, _iReadFailed, _iWriteOk, _iWriteFailed;

		internal MiraRenUsbDevice(MiraRen.IUsbDevice pDevice)
		{
			_pDevice = pDevice;
		}

		public Win.ReturnCodes Open(String device_interface_path)
		{
			return (Win.ReturnCodes)_pDevice.Open(device_interface_path);
		}

		public bool IsOpen()
		{
			return _pDevice.IsOpen();
		}

		public String GetName()
		{
			return _pDevice.GetName();
		}

		public Win.ReturnCodes Read(out int msg_id, out int msg_status, out byte[] payload, int timeout_ms)
		{
			MiraRen.Win.ReturnCodes result = _pDevice.Read(out msg_id, out msg_status, out payload, timeout_ms);
			if (result == MiraRen.Win.ReturnCodes.ERROR_SUCCESS)
			{
				_iReadOk++;
				_iReadBytes += (ulong)payload.Length;
			}
			else
			{
				_iReadFailed++;
			}
			return (Win.ReturnCodes)result;
		}

		public Win.ReturnCodes Write(int msg_id, byte[] payload, int timeout_ms)
		{
			MiraRen.Win.ReturnCodes result = _pDevice.Write(msg_id, payload, timeout_ms);
			if (result == MiraRen.Win.ReturnCodes.ERROR_SUCCESS)
			{
				_iWriteOk++;
				_iWriteBytes += (ulong)(payload == null ? 0 : payload.Length);
			}
			else
			{
				_iWriteFailed++;
			}
			return (Win.ReturnCodes)result;
		}

		public Win.ReturnCodes GetReadCounters(out ulong bytes_transferred, out uint requests_succeeded, out uint requests_failed, bool reset_counters)
		{
			bytes_transferred = _iReadBytes;
			requests_succeeded = _iReadOk;
			requests_failed = _iReadFailed;
			if (reset_counters)
			{
				_iReadBytes = 0;
				_iReadOk = _iReadFailed = 0;
			}
			return Win.ReturnCodes.RET_ERR_SUCCESS;
		}

		public Win.ReturnCodes GetWriteCounters(out ulong bytes_transferred, out uint requests_succeeded, out uint requests_failed, bool reset_counters)
		{
			bytes_transferred = _iWriteBytes;
			requests_succeeded = _iWriteOk;
			requests_failed = _iWriteFailed;
			if (reset_counters)
			{
				_iWriteBytes = 0;
				_iWriteOk = _iWriteFailed = 0;
			}
			return Win.ReturnCodes.RET_ERR_SUCCESS;
		}

		public Win.ReturnCodes Close()
		{
			return (Win.ReturnCodes)_pDevice.Close();
		}

		public void Dispose()
		{
			_pDevice.Dispose();
		}
	}
} // namespace ZenriTec
