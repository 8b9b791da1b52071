/*
 * Tracks one overlapped I/O request as an IAsyncResult. AsyncIOCallback receives the native
 * completion, recovers this object from the Overlapped and calls OnCompletion, which records the
 * error code and byte count and signals any waiter. Completion state, the lazy wait event and its
 * disposal are all guarded by lock(this), so a waiter and the completion can run on different
 * threads.
 */
using System;
using System.Threading;

namespace MiraRen
{
    internal class TransferAsyncResult : IAsyncResult, IDisposable
    {
        private bool m_Completed = false;
        private bool m_CompletedSynchronously = false;
        private uint m_ErrorCode = 0;

        private ManualResetEvent m_WaitEvent = null;
        private uint m_BytesTransfered = 0;

        #region IAsyncResult Members

        public object AsyncState
        {
            get { return null; } // Not supported.
        }

        public WaitHandle AsyncWaitHandle
        {
            get 
            {
                // This is called only by clients that want to wait for the
                // operation to complete.

                lock (this)
                {
                    if (m_WaitEvent == null)
                    {
                        // Created on demand and pre-signaled when completion already happened, so
                        // a waiter that asks after OnCompletion ran does not block; both paths
                        // hold the lock, so the Set in OnCompletion cannot be missed.
                        m_WaitEvent = new ManualResetEvent(m_Completed);
                    }
                }

                return m_WaitEvent;
            }
        }

        public bool CompletedSynchronously
        {
            get
            {
                // Should always be false.
                bool temp;
                lock (this)
                {
                    temp = m_CompletedSynchronously;
                }

                return temp;
            }
        }

        public bool IsCompleted
        {
            get
            {
                bool temp;
                lock (this)
                {
                    temp = m_Completed;
                }

                return temp;
            }
        }

        #endregion

        /// <summary>
        /// Valid once IsCompleted is true or the wait handle is signaled; before that it holds 0.
        /// </summary>
        public uint BytesTransfered
        {
            get { return m_BytesTransfered; }
        }

        public uint ErrorCode
        {
            get { return m_ErrorCode; }
        }

        public void OnCompletion(bool completed_synchronously, uint error_node, uint bytes_transfered)
        {
            // This is called when the I/O request completes, indicating
            // the results.

            lock (this)
            {
                m_CompletedSynchronously = completed_synchronously;
                m_ErrorCode = error_node;
                m_Completed = true;
                m_BytesTransfered = bytes_transfered;

                // Set the result for anyone waiting.
                if (m_WaitEvent != null)
                {
                    m_WaitEvent.Set();
                }
            }
        }

        public static unsafe void AsyncIOCallback(uint errorCode, uint numBytes, System.Threading.NativeOverlapped* pOverlapped)
        {
            // The Overlapped's AsyncResult must be a TransferAsyncResult; any other object makes
            // the cast throw inside the I/O callback.
            Overlapped overlapped = Overlapped.Unpack(pOverlapped);
            TransferAsyncResult async_result = (TransferAsyncResult)overlapped.AsyncResult;

            // Handle callback here
            async_result.OnCompletion(false, errorCode, numBytes);
        }

        #region IDisposable Members

        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        protected virtual void Dispose(bool disposing)
        {
            if (disposing)
            {
                lock (this)
                {
                    // Only an event that some caller requested through AsyncWaitHandle exists to
                    // close.
                    if (m_WaitEvent != null)
                    {
                        m_WaitEvent.Close();
                    }
                }
            }
        }

        #endregion
    }
}
