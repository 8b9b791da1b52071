/*
 * Contents:    USB device access functions, version for WinUSB
 */

using System;
using System.Runtime.InteropServices;
using System.Threading;
using Microsoft.Win32.SafeHandles;

namespace MiraRen
{
    /// <summary>
    /// Holds one opened WinUSB device: its file handle, the WinUSB interface handles and the chosen
    /// bulk IN/OUT pipe pair. Reads and writes are serialised by separate mutexes, so one read and
    /// one write can run at the same time.
    /// </summary>
    public class WinUSB : IDisposable
    {
        /// <summary>
        /// Process-wide lock for m_OpenDevices, shared by every instance, so two instances cannot
        /// reserve the same device path at once.
        /// </summary>
        private static Mutex m_OpenDevicesMutex = new Mutex();

        // Hashtable to store the device paths of all open devices.
        private static System.Collections.Hashtable m_OpenDevices = new System.Collections.Hashtable();

        /// <summary>
        /// Null whenever the object is closed; CleanupClose disposes it and sets it back to null.
        /// </summary>
        private SafeFileHandle m_DeviceHandle = null;           // Received from CreateFile()

        // Device's device interface path acquired in Open(), including "\\?\" DOS device path prefix.
        private string m_PrefixedDeviceInterfacePath = "";

        // Interface handle assigned by WinUsb_Initialize().
        private IntPtr m_WinUSBHandle = IntPtr.Zero;

        // Interface handles assigned by WinUsb_GetAssociatedInterface().
        private IntPtr[] m_AddedInterfaceHandles = null;

        // Interface found to provide the bulk pipes.
        private IntPtr m_MyInterfaceHandle = IntPtr.Zero;
        /// <summary>
        /// Filled by Open() only once a vendor-class interface with both a bulk IN and a bulk OUT
        /// pipe is found. Until then the packet sizes reported from them are zero.
        /// </summary>
        private USB_INTERFACE_DESCRIPTOR m_MyInterfaceDescriptor = new USB_INTERFACE_DESCRIPTOR();
        private WINUSB_PIPE_INFORMATION m_BulkInPipe = new WINUSB_PIPE_INFORMATION();
        private WINUSB_PIPE_INFORMATION m_BulkOutPipe = new WINUSB_PIPE_INFORMATION();

        // Maximum total transfer length for pipe reads and writes.
        private uint m_MaximumReadTransferSize = 65536;
        /// <summary>
        /// Longer transfers are split into chunks of at most this size. For example, 150000 bytes
        /// go as 65536 + 65536 + 18928.
        /// </summary>
        private uint m_MaximumWriteTransferSize = 65536;

        // Is this device object considered to have its pipes properly initialized and ready to go?
        private bool m_Initialized = false;

        // Mutexes to control read/write pipe access.
        private Mutex m_ReadDataMutex = new Mutex();
        /// <summary>
        /// Open() and Close() try these without waiting, so they return ERROR_BUSY instead of
        /// releasing handles under a running transfer.
        /// </summary>
        private Mutex m_WriteDataMutex = new Mutex();



        [DllImport("winusb.dll", SetLastError = true)]
        private static extern bool WinUsb_Initialize(SafeFileHandle DeviceHandle,
                ref IntPtr InterfaceHandle);

        [DllImport("winusb.dll", SetLastError = true)]
        private static extern bool WinUsb_GetAssociatedInterface(IntPtr InterfaceHandle,
                byte AssociatedInterfaceIndex,
                out IntPtr AssociatedInterfaceHandle);

        [DllImport("winusb.dll", SetLastError = true)]
        private static extern bool WinUsb_QueryInterfaceSettings(IntPtr InterfaceHandle,
                byte AlternateInterfaceNumber,
                out USB_INTERFACE_DESCRIPTOR UsbAltInterfaceDescriptor);

        [DllImport("winusb.dll", SetLastError = true)]
        private static extern bool WinUsb_QueryPipe(IntPtr InterfaceHandle,
                byte AlternateInterfaceNumber,
                byte PipeIndex,
                out WINUSB_PIPE_INFORMATION PipeInformation);

        [DllImport("winusb.dll", SetLastError = true)]
        private static extern bool WinUsb_AbortPipe(IntPtr InterfaceHandle,
                byte PipeID);

        [DllImport("winusb.dll", SetLastError = true)]
        private static extern bool WinUsb_FlushPipe(IntPtr InterfaceHandle,
                byte PipeID);

        [DllImport("winusb.dll", SetLastError = true)]
        private static extern bool WinUsb_ResetPipe(IntPtr InterfaceHandle,
                byte PipeID);

        [DllImport("winusb.dll", SetLastError = true)]
        private static extern unsafe bool WinUsb_ReadPipe(IntPtr InterfaceHandle,
                byte PipeID,
                byte* pBuffer,
                uint BufferLength,
                out uint LengthTransferred,
                System.Threading.NativeOverlapped* pOverlapped);

        [DllImport("winusb.dll", SetLastError = true)]
        private static extern unsafe bool WinUsb_WritePipe(IntPtr InterfaceHandle,
                byte PipeID,
                byte* pBuffer,
                uint BufferLength,
                out uint LengthTransferred,
                System.Threading.NativeOverlapped* pOverlapped);

        [DllImport("winusb.dll", SetLastError = true)]
        private static extern bool WinUsb_Free(IntPtr InterfaceHandle);

        private struct USB_INTERFACE_DESCRIPTOR
        {
            public byte bLength;
            public byte bDescriptorType;
            public byte bInterfaceNumber;
            public byte bAlternateSetting;
            public byte bNumEndpoints;
            public byte bInterfaceClass;
            public byte bInterfaceSubClass;
            public byte bInterfaceProtocol;
            public byte iInterface;
        }


        private struct WINUSB_PIPE_INFORMATION
        {
            public USBD_PIPE_TYPE PipeType;
            public byte PipeId;
            public ushort MaximumPacketSize;
            public byte Interval;
        }


        private enum USBD_PIPE_TYPE
        {
            UsbdPipeTypeControl,
            UsbdPipeTypeIsochronous,
            UsbdPipeTypeBulk,
            UsbdPipeTypeInterrupt
        }


        /// <summary>
        /// Opens the device at the given "\\?\"-prefixed interface path, reserves it in
        /// m_OpenDevices, picks the bulk pipes and discards stale input. Every failure after the
        /// reservation goes through CleanupClose, which frees what was acquired and drops the
        /// reservation. An already open object is closed first.
        /// </summary>
        public virtual Win.ReturnCodes Open(string prefixed_device_interface_path)
        {
            if (prefixed_device_interface_path == null)
            {
                return Win.ReturnCodes.ERROR_INVALID_PARAMETER;
            }

            // Close() takes the transfer mutexes itself, so it runs before they are taken below.
            if (IsOpen())
            {
                Close();
            }

            Win.ReturnCodes result;

            // Remove possible "\\?\" prefix.
            string device_interface_path = Enumerator.GetDeviceInterfacePath(prefixed_device_interface_path);


            // Take read and write data mutexes to block any transfers.
            // If transfer mutexes are busy here, there's some thread (supposedly waiting for time out) that
            // needs to complete first. There should not be two or more of these threads in any case if the
            // user program does not fiddle with these function calls from multiple threads.
            if (!m_ReadDataMutex.WaitOne(0, false))
            {
                return Win.ReturnCodes.ERROR_BUSY;
            }
            // If the write mutex is busy, the read mutex is released again so a failed attempt
            // holds nothing.
            if (!m_WriteDataMutex.WaitOne(0, false))
            {
                m_ReadDataMutex.ReleaseMutex();
                return Win.ReturnCodes.ERROR_BUSY;
            }


            // Take a device opening mutex in attempt to reserve the device for ourselves.
            m_OpenDevicesMutex.WaitOne();

            // Check if our particular device is open and reserved.
            if (m_OpenDevices.ContainsKey(prefixed_device_interface_path))
            {
                // The key is the path string exactly as passed in, before the prefix is removed.
                m_OpenDevicesMutex.ReleaseMutex();
                m_WriteDataMutex.ReleaseMutex();
                m_ReadDataMutex.ReleaseMutex();
                return Win.ReturnCodes.ERROR_SERVICE_ALREADY_RUNNING;
            }
            else
            {
                // Reserve device for ourselves.
                m_OpenDevices.Add(prefixed_device_interface_path, 0);
                // Kept so CleanupClose removes this exact key.
                m_PrefixedDeviceInterfacePath = prefixed_device_interface_path;
            }

            // Give back the mutex.
            m_OpenDevicesMutex.ReleaseMutex();


            // The share flags admit other openers; exclusivity within this process comes only from
            // m_OpenDevices. FILE_FLAG_OVERLAPPED makes every pipe transfer asynchronous. For that
            // reason the handle is bound to the thread pool further down, so completions reach
            // TransferAsyncResult.AsyncIOCallback.
            m_DeviceHandle = Win.CreateFile(device_interface_path,
                    Win.GENERIC_WRITE | Win.GENERIC_READ,
                    Win.FILE_SHARE_WRITE | Win.FILE_SHARE_READ,
                    IntPtr.Zero,
                    Win.OPEN_EXISTING,
                    Win.FILE_ATTRIBUTE_NORMAL | Win.FILE_FLAG_OVERLAPPED,
                    IntPtr.Zero);

            if (m_DeviceHandle.IsInvalid)
            {
                // The error code is read before CleanupClose, whose own calls can replace the last
                // Win32 error.
                result = (Win.ReturnCodes)Marshal.GetLastWin32Error();
                CleanupClose();
                m_WriteDataMutex.ReleaseMutex();
                m_ReadDataMutex.ReleaseMutex();
                return result;
            }


            if (!WinUsb_Initialize(m_DeviceHandle, ref m_WinUSBHandle))
            {
                result = (Win.ReturnCodes)Marshal.GetLastWin32Error();
                CleanupClose();
                m_WriteDataMutex.ReleaseMutex();
                m_ReadDataMutex.ReleaseMutex();
                return result;
            }


            System.Collections.Generic.List<IntPtr> added_interface_handles = new System.Collections.Generic.List<IntPtr>();

            // Get associated (=additional) interfaces' handles.
            for (byte i = 0; i < 16; ++i)
            {
                // At most 16 associated interfaces are probed.
                IntPtr temp_interface_handle = IntPtr.Zero;

                if (!WinUsb_GetAssociatedInterface(m_WinUSBHandle, i, out temp_interface_handle))
                {
                    // Are there properly no more interfaces?
                    result = (Win.ReturnCodes)Marshal.GetLastWin32Error();
                    // ERROR_NO_MORE_ITEMS is the normal end of the list, not a failure.
                    if (result == Win.ReturnCodes.ERROR_NO_MORE_ITEMS)
                    {
                        break;
                    }
                    // The handles obtained so far are stored so that CleanupClose frees them too.
                    m_AddedInterfaceHandles = added_interface_handles.ToArray();
                    CleanupClose();
                    m_WriteDataMutex.ReleaseMutex();
                    m_ReadDataMutex.ReleaseMutex();
                    return result;
                }

                added_interface_handles.Add(temp_interface_handle);
            }

            m_AddedInterfaceHandles = added_interface_handles.ToArray();

            // Associate the device handle with the system's I/O completion port.
            ThreadPool.BindHandle(m_DeviceHandle);

            // Interfaces to loop are initial interface and any found associated ones.
            int interfaces_to_loop = 1 + m_AddedInterfaceHandles.Length;

            bool my_interface_found = false;

            // Loop through interfaces to find the bulk pipes that we need.
            for (int i = 0; i < interfaces_to_loop; ++i)
            {
                // Index 0 is the interface from WinUsb_Initialize; index n is
                // m_AddedInterfaceHandles[n - 1].
                USB_INTERFACE_DESCRIPTOR interface_descriptor;
                WINUSB_PIPE_INFORMATION[] pipe_informations;
                IntPtr current_interface_handle;

                // Select either the initial interface first or then any associated ones.
                current_interface_handle = (i == 0 ? m_WinUSBHandle : m_AddedInterfaceHandles[i - 1]);

                // Get information of the pipes belonging to the interface.
                result = GetInterfaceAndPipesInfo(current_interface_handle, out interface_descriptor, out pipe_informations);
                if (result != Win.ReturnCodes.ERROR_SUCCESS)
                {
                    CleanupClose();
                    m_WriteDataMutex.ReleaseMutex();
                    m_ReadDataMutex.ReleaseMutex();
                    return result;
                }

                // Are they actually suitable bulk pipes?
                if (interface_descriptor.bInterfaceClass == 255)
                {
                    // Class 255 is the USB vendor-specific class. Bit 7 of a pipe ID is the
                    // endpoint direction: set for IN (device to host) and clear for OUT.
                    // pipes_found collects 1 for IN and 2 for OUT. If several bulk pipes share a
                    // direction, the last one listed wins.
                    int pipes_found = 0;
                    foreach (WINUSB_PIPE_INFORMATION pipe_information in pipe_informations)
                    {
                        if (pipe_information.PipeType == USBD_PIPE_TYPE.UsbdPipeTypeBulk &&
                                (pipe_information.PipeId & (1 << 7)) != 0)
                        {
                            m_BulkInPipe = pipe_information;
                            pipes_found |= 1;
                        }
                        else if (pipe_information.PipeType == USBD_PIPE_TYPE.UsbdPipeTypeBulk &&
                                (pipe_information.PipeId & (1 << 7)) == 0)
                        {
                            m_BulkOutPipe = pipe_information;
                            pipes_found |= 2;
                        }
                    }

                    // Only an interface with both directions (value 3) is accepted, and the first
                    // such interface ends the search.
                    if (pipes_found == 3)
                    {
                        m_MyInterfaceHandle = current_interface_handle;
                        m_MyInterfaceDescriptor = interface_descriptor;
                        my_interface_found = true;
                        break;
                    }
                }
            }

            // Returned when enumeration worked but no interface qualified.
            if (!my_interface_found)
            {
                CleanupClose();
                m_WriteDataMutex.ReleaseMutex();
                m_ReadDataMutex.ReleaseMutex();
                return Win.ReturnCodes.ERROR_NO_MORE_ITEMS;
            }


            // Initialize device data pipes by reading whatever junk there is waiting to be sent.
            byte[] packet_buf = new byte[GetReadPipeTransferSize()];


            // Up to 16 reads of up to 64 kB, each waiting 500 ms. The first timeout means nothing
            // more is queued. If all 16 reads return data, opening still goes on.
            for (int i = 0; i < 16; ++i)
            {
                uint bytes_transferred = 0;

                // Temporarily let the read operation proceed.
                m_Initialized = true;
                // ReadRawData refuses to run unless IsOpen(), which is why the flag is set only
                // around this call. It also waits on m_ReadDataMutex, which this thread already
                // holds. A .NET Mutex can be re-entered by its owner, and ReadRawData releases it
                // once, so the hold taken above stays.
                result = ReadRawData(packet_buf, 0, (uint)packet_buf.Length, out bytes_transferred, 500);
                m_Initialized = false;
                if (result == Win.ReturnCodes.WAIT_TIMEOUT)
                {
                    break;
                }
                if (result != Win.ReturnCodes.ERROR_SUCCESS)
                {
                    CleanupClose();
                    m_WriteDataMutex.ReleaseMutex();
                    m_ReadDataMutex.ReleaseMutex();
                    return result;
                }
            }

            // Make sure pipes are aborted and reset in device end.
            if (WinUsb_AbortPipe(m_MyInterfaceHandle, m_BulkInPipe.PipeId) == false)
            {
                result = (Win.ReturnCodes)Marshal.GetLastWin32Error();
                CleanupClose();
                m_WriteDataMutex.ReleaseMutex();
                m_ReadDataMutex.ReleaseMutex();
                return result;
            }

            // Abort cancels transfers still pending on the pipe. The reset after it clears a stall
            // and the data toggle, so both ends restart the pipe from a known state. This is done
            // for IN, then for OUT.
            if (WinUsb_ResetPipe(m_MyInterfaceHandle, m_BulkInPipe.PipeId) == false)
            {
                result = (Win.ReturnCodes)Marshal.GetLastWin32Error();
                CleanupClose();
                m_WriteDataMutex.ReleaseMutex();
                m_ReadDataMutex.ReleaseMutex();
                return result;
            }

            if (WinUsb_AbortPipe(m_MyInterfaceHandle, m_BulkOutPipe.PipeId) == false)
            {
                result = (Win.ReturnCodes)Marshal.GetLastWin32Error();
                CleanupClose();
                m_WriteDataMutex.ReleaseMutex();
                m_ReadDataMutex.ReleaseMutex();
                return result;
            }

            if (WinUsb_ResetPipe(m_MyInterfaceHandle, m_BulkOutPipe.PipeId) == false)
            {
                result = (Win.ReturnCodes)Marshal.GetLastWin32Error();
                CleanupClose();
                m_WriteDataMutex.ReleaseMutex();
                m_ReadDataMutex.ReleaseMutex();
                return result;
            }


            // Allow reads and writes again.
            m_Initialized = true;


            // Released only after m_Initialized is set, so no transfer observes a half-opened
            // device.
            m_WriteDataMutex.ReleaseMutex();
            m_ReadDataMutex.ReleaseMutex();
            return Win.ReturnCodes.ERROR_SUCCESS;
        }


        /// <summary>
        /// True between a successful Open() and the next Close(), and briefly during the drain
        /// inside Open().
        /// </summary>
        public virtual bool IsOpen()
        {
            return m_Initialized;
        }


        public virtual string GetName()
        {
            return m_PrefixedDeviceInterfacePath;
        }


        /// <summary>
        /// Returns ERROR_BUSY instead of waiting if a read or write is running. After success the
        /// object can be opened again.
        /// </summary>
        public virtual Win.ReturnCodes Close()
        {
            // Take read and write data mutexes to block any transfers.
            // If transfer mutexes are busy here, there's some thread (supposedly waiting for time out) that
            // needs to complete first. There should not be two or more of these threads in any case if the
            // user program does not fiddle with these function calls from multiple threads.
            if (!m_ReadDataMutex.WaitOne(0, false))
            {
                return Win.ReturnCodes.ERROR_BUSY;
            }
            if (!m_WriteDataMutex.WaitOne(0, false))
            {
                m_ReadDataMutex.ReleaseMutex();
                return Win.ReturnCodes.ERROR_BUSY;
            }


            CleanupClose();


            m_WriteDataMutex.ReleaseMutex();
            m_ReadDataMutex.ReleaseMutex();
            return Win.ReturnCodes.ERROR_SUCCESS;
        }


        /// <summary>
        /// Works from any partly opened state. Each handle is released only if present and then
        /// reset, so a second call does nothing. All callers hold both transfer mutexes.
        /// </summary>
        private void CleanupClose()
        {
            // Cleared first, so IsOpen() is already false before any handle is freed.
            m_Initialized = false;

            if (m_DeviceHandle != null && !m_DeviceHandle.IsInvalid)
            {
                m_DeviceHandle.Dispose();
            }
            m_DeviceHandle = null;


            if (m_AddedInterfaceHandles != null)
            {
                foreach (IntPtr interface_handle in m_AddedInterfaceHandles)
                {
                    WinUsb_Free(interface_handle);
                }
            }
            m_AddedInterfaceHandles = null;


            if (m_WinUSBHandle != IntPtr.Zero)
            {
                WinUsb_Free(m_WinUSBHandle);
            }
            m_WinUSBHandle = IntPtr.Zero;
            

            // Remove our device path from open device list.
            m_OpenDevicesMutex.WaitOne();
            // Removing an absent key leaves a Hashtable unchanged, so closing a never-opened
            // object leaves the table untouched.
            m_OpenDevices.Remove(m_PrefixedDeviceInterfacePath);
            m_OpenDevicesMutex.ReleaseMutex();
        }


        public virtual uint GetReadPipePacketSize()
        {
            return m_BulkInPipe.MaximumPacketSize;
        }


        public virtual uint GetWritePipePacketSize()
        {
            return m_BulkOutPipe.MaximumPacketSize;
        }


        public virtual uint GetReadPipeTransferSize()
        {
            return m_MaximumReadTransferSize;
        }


        public uint GetWritePipeTransferSize()
        {
            return m_MaximumWriteTransferSize;
        }


        /// <summary>
        /// Reads up to bytes into buf at buf_offset, waiting at most timeout_ms for each chunk. It
        /// stops at a short or zero-length packet, so bytes_read can be less than bytes. On failure
        /// or timeout, bytes_read still counts the chunks that completed earlier.
        /// </summary>
        public virtual unsafe Win.ReturnCodes ReadRawData(byte[] buf, uint buf_offset, uint bytes, out uint bytes_read, int timeout_ms)
        {
            bytes_read = 0;

            if (buf == null || buf_offset + bytes > buf.Length || timeout_ms < 0)
            {
                return Win.ReturnCodes.ERROR_INVALID_PARAMETER;
            }

            // Attempt to gain the read mutex until timeout.
            m_ReadDataMutex.WaitOne();

            try
            {
                // Checked after taking the mutex, so a Close() that finished meanwhile is seen.
                if (!IsOpen())
                {
                    m_ReadDataMutex.ReleaseMutex();
                    return Win.ReturnCodes.ERROR_DEVICE_NOT_CONNECTED;
                }

                uint this_time_bytes;
                uint packet_bytes;
                Win.ReturnCodes result;
                bool read_result;
                TransferAsyncResult async_result;
                System.Threading.Overlapped overlapped_obj;
                System.Threading.NativeOverlapped* native_overlapped_obj;

                do
                {
                    // Maximum transfer length is 64 kB.
                    this_time_bytes = bytes;
                    if (this_time_bytes > m_MaximumReadTransferSize)
                    {
                        this_time_bytes = m_MaximumReadTransferSize;
                    }


                    async_result = new TransferAsyncResult();

                    overlapped_obj = new Overlapped();
                    overlapped_obj.AsyncResult = async_result;

                    // Pack also pins buf while the native overlapped exists, so the address fixed
                    // below stays valid during a pending transfer. Every exit path unpacks and
                    // frees it once.
                    native_overlapped_obj = overlapped_obj.Pack(TransferAsyncResult.AsyncIOCallback, buf);


                    fixed (byte* p = &buf[buf_offset])
                    {
                        packet_bytes = 0;

                        // IMPORTANT: Must use byte* p instead of byte[] buf[buf_offset] since Overlapped class
                        //            does not like the unsafe IntPtr conversion of array. 
                        read_result = WinUsb_ReadPipe(m_MyInterfaceHandle,
                                m_BulkInPipe.PipeId,
                                p,
                                this_time_bytes,
                                out packet_bytes,
                                native_overlapped_obj);

                        // Read right after the call, before anything can replace the last error.
                        // The value only matters when the call returned false.
                        result = (Win.ReturnCodes)Marshal.GetLastWin32Error();

                        if (read_result == false)
                        {
                            // ERROR_IO_PENDING might also come here always.
                            if (result != Win.ReturnCodes.ERROR_IO_PENDING)
                            {
                                Win.CancelIoEx(m_MyInterfaceHandle, native_overlapped_obj);
                                Overlapped.Unpack(native_overlapped_obj);
                                Overlapped.Free(native_overlapped_obj);
                                async_result.Dispose();
                                m_ReadDataMutex.ReleaseMutex();
                                return result;
                            }

                            // WinUSB returned ERROR_IO_PENDING and the operation is likely still in progress.
                            // Wait for operation to complete and receive length of read.
                            if (async_result.IsCompleted == false && async_result.AsyncWaitHandle.WaitOne(timeout_ms) == false)
                            {
                                // Timed out: the transfer is cancelled, the mutex released and
                                // WAIT_TIMEOUT returned.
                                WinUsb_AbortPipe(m_MyInterfaceHandle, m_BulkInPipe.PipeId);
                                async_result.AsyncWaitHandle.WaitOne();
                                Overlapped.Unpack(native_overlapped_obj);
                                Overlapped.Free(native_overlapped_obj);
                                async_result.Dispose();
                                m_ReadDataMutex.ReleaseMutex();
                                return Win.ReturnCodes.WAIT_TIMEOUT;
                            }
                            else if (async_result.ErrorCode != 0)
                            {
                                // Device may have breached the USB contract and sent more than expected.
                                // Report this as an error for now.
                                result = (Win.ReturnCodes)async_result.ErrorCode;
                                Overlapped.Unpack(native_overlapped_obj);
                                Overlapped.Free(native_overlapped_obj);
                                async_result.Dispose();
                                m_ReadDataMutex.ReleaseMutex();
                                return result;
                            }
                            else
                            {
                                // The count reported by the completion replaces packet_bytes.
                                packet_bytes = async_result.BytesTransfered;
                            }
                        }
                    }

                    Overlapped.Unpack(native_overlapped_obj);
                    Overlapped.Free(native_overlapped_obj);
                    async_result.Dispose();


                    // A count above the request would make the unsigned bytes counter below wrap
                    // around.
                    if (packet_bytes > this_time_bytes)
                    {
                        m_ReadDataMutex.ReleaseMutex();
                        return Win.ReturnCodes.ERROR_GEN_FAILURE;
                    }

                    // Example with 64-byte packets and bytes = 200: a chunk of 128 (two full
                    // packets) continues with 72 left. A following chunk of 40 is short, so the
                    // loop ends with bytes_read = 168.
                    buf_offset += packet_bytes;
                    bytes -= packet_bytes;
                    bytes_read += packet_bytes;

                    // Special USB stuff: Host cannot just transfer over packet size multiple amount of bytes in
                    // one go unless it wants to run in circles with the other party. After full packet size
                    // multiples transfer, host will have to transfer 0 bytes of data to "close off" the transfer.
                    // If last transfer was of full packet sizes and there still is something to transfer,
                    // just continue transferring. In the end this is the end of one message we're supposedly
                    // strapped with in this implementation though.
                } while (bytes != 0 && packet_bytes != 0 &&
                        (packet_bytes % m_BulkInPipe.MaximumPacketSize) == 0);


                m_ReadDataMutex.ReleaseMutex();
                return Win.ReturnCodes.ERROR_SUCCESS;
            }
            catch (Exception)
            {
                m_ReadDataMutex.ReleaseMutex();
                throw;
            }
        }


        /// <summary>
        /// Writes bytes from buf at buf_offset in chunks until all are sent, waiting at most
        /// timeout_ms for each chunk. With bytes = 0 the loop still issues one zero-length write,
        /// which Write uses to end a transfer.
        /// </summary>
        public virtual unsafe Win.ReturnCodes WriteRawData(byte[] buf, uint buf_offset, uint bytes, int timeout_ms)
        {
            if (buf == null || buf_offset + bytes > buf.Length || timeout_ms < 0)
            {
                return Win.ReturnCodes.ERROR_INVALID_PARAMETER;
            }

            // Attempt to gain the write mutex until timeout.
            m_WriteDataMutex.WaitOne();

            try
            {
                if (!IsOpen())
                {
                    m_WriteDataMutex.ReleaseMutex();
                    return Win.ReturnCodes.ERROR_DEVICE_NOT_CONNECTED;
                }

                uint this_time_bytes;
                uint packet_bytes;
                Win.ReturnCodes result;
                bool write_result;
                TransferAsyncResult async_result;
                System.Threading.Overlapped overlapped_obj;
                System.Threading.NativeOverlapped* native_overlapped_obj;

                do
                {
                    // Maximum transfer length is 64 kB.
                    this_time_bytes = bytes;
                    if (this_time_bytes > m_MaximumWriteTransferSize)
                    {
                        this_time_bytes = m_MaximumWriteTransferSize;
                    }


                    async_result = new TransferAsyncResult();

                    overlapped_obj = new Overlapped();
                    overlapped_obj.AsyncResult = async_result;

                    native_overlapped_obj = overlapped_obj.Pack(TransferAsyncResult.AsyncIOCallback, buf);


                    fixed (byte* p = &buf[buf_offset])
                    {
                        packet_bytes = 0;

                        // IMPORTANT: Must use byte* p instead of byte[] buf[buf_offset] since Overlapped class
                        //            does not like the unsafe IntPtr conversion of array. 
                        write_result = WinUsb_WritePipe(m_MyInterfaceHandle,
                                m_BulkOutPipe.PipeId,
                                p,
                                this_time_bytes,
                                out packet_bytes,
                                native_overlapped_obj);

                        result = (Win.ReturnCodes)Marshal.GetLastWin32Error();

                        if (write_result == false)
                        {
                            // ERROR_IO_PENDING might also come here always.
                            if (result != Win.ReturnCodes.ERROR_IO_PENDING)
                            {
                                Win.CancelIoEx(m_MyInterfaceHandle, native_overlapped_obj);
                                Overlapped.Unpack(native_overlapped_obj);
                                Overlapped.Free(native_overlapped_obj);
                                async_result.Dispose();
                                m_WriteDataMutex.ReleaseMutex();
                                return result;
                            }

                            // WinUSB returned ERROR_IO_PENDING and the operation is likely still in progress.
                            // Wait for operation to complete and receive length of write.
                            if (async_result.IsCompleted == false && async_result.AsyncWaitHandle.WaitOne(timeout_ms) == false)
                            {
                                WinUsb_AbortPipe(m_MyInterfaceHandle, m_BulkOutPipe.PipeId);
                                async_result.AsyncWaitHandle.WaitOne();
                                Overlapped.Unpack(native_overlapped_obj);
                                Overlapped.Free(native_overlapped_obj);
                                async_result.Dispose();
                                m_WriteDataMutex.ReleaseMutex();
                                return Win.ReturnCodes.WAIT_TIMEOUT;
                            }
                            else if (async_result.ErrorCode != 0)
                            {
                                // Report this as an error for now.
                                result = (Win.ReturnCodes)async_result.ErrorCode;
                                Overlapped.Unpack(native_overlapped_obj);
                                Overlapped.Free(native_overlapped_obj);
                                async_result.Dispose();
                                m_WriteDataMutex.ReleaseMutex();
                                return result;
                            }
                            else
                            {
                                packet_bytes = async_result.BytesTransfered;
                            }
                        }
                    }

                    Overlapped.Unpack(native_overlapped_obj);
                    Overlapped.Free(native_overlapped_obj);
                    async_result.Dispose();


                    if (packet_bytes > this_time_bytes)
                    {
                        m_WriteDataMutex.ReleaseMutex();
                        return Win.ReturnCodes.ERROR_GEN_FAILURE;
                    }

                    // Unlike reads, a short write does not end the loop; it repeats until bytes
                    // reaches zero.
                    buf_offset += packet_bytes;
                    bytes -= packet_bytes;
                } while (bytes != 0);


                m_WriteDataMutex.ReleaseMutex();
                return Win.ReturnCodes.ERROR_SUCCESS;
            }
            catch (Exception)
            {
                m_WriteDataMutex.ReleaseMutex();
                throw;
            }
        }


        /// <summary>
        /// Dispose() calls Dispose(true).
        /// </summary>
        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }
        
        
        /// <summary>
        /// Both paths only close the device, so disposing and finalizing act alike.
        /// </summary>
        protected virtual void Dispose(bool disposing)
        {
            if (IsOpen())
            {
                Close();
            }
        }


        ~WinUSB()
        {
            Dispose(false);
        }


        /// <summary>
        /// Queries alternate setting 0 of the interface and the pipe information for each of its
        /// endpoints. On failure, pipes holds the entries read before the error. With no endpoints
        /// it is empty and the call succeeds.
        /// </summary>
        private Win.ReturnCodes GetInterfaceAndPipesInfo(IntPtr interface_handle,
                out USB_INTERFACE_DESCRIPTOR descriptor, out WINUSB_PIPE_INFORMATION[] pipes)
        {
            Win.ReturnCodes result;
            System.Collections.Generic.List<WINUSB_PIPE_INFORMATION> pipes_list = new System.Collections.Generic.List<WINUSB_PIPE_INFORMATION>();

            // Get currently used alternative interface descriptor.
            if (WinUsb_QueryInterfaceSettings(interface_handle, 0, out descriptor) == false)
            {
                result = (Win.ReturnCodes)Marshal.GetLastWin32Error();
                pipes = new WINUSB_PIPE_INFORMATION[0];
                return result;
            }

            for (byte i = 0; i < descriptor.bNumEndpoints; ++i)
            {
                WINUSB_PIPE_INFORMATION pipe_information;
                if (WinUsb_QueryPipe(interface_handle, 0, i, out pipe_information) == false)
                {
                    result = (Win.ReturnCodes)Marshal.GetLastWin32Error();
                    pipes = pipes_list.ToArray();
                    return result;
                }
                pipes_list.Add(pipe_information);
            }

            pipes = pipes_list.ToArray();
            return Win.ReturnCodes.ERROR_SUCCESS;
        }
    }   // End of class WinUsb.
}   // End of namespace.
