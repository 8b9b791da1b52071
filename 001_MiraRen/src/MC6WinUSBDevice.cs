/*
 * Contents:    Implementation of "MC6 USB communication device" using WinUSB API,
 *              intended for supporting MC6 mainframes with WinUSB v2 drivers.
 */

using System;

namespace MiraRen
{
    /// <summary>
    /// Frames messages over the bulk pipes. Incoming frames start with an 8-byte header: total
    /// length (4 bytes, little-endian, header included), message ID (2 bytes) and status (2 bytes).
    /// Outgoing frames have a 6-byte header without status.
    /// </summary>
    public class MC6WinUSBDevice : WinUSB, IUsbDevice
    {
        /// <summary>
        /// Reads a chunk of data from device... Can be costing.
        /// </summary>
        /// <param name="msg_id">ID of message we read from the device</param>
        /// <param name="msg_status">Message status</param>
        /// <param name="payload">Byte buffer with device-side data. Calling application owns this.</param>
        /// <param name="timeout_ms">Read operation timeout</param>
        /// <returns>Operation success</returns>
        public Win.ReturnCodes Read(out int msg_id, out int msg_status, out byte[] payload, int timeout_ms)
        {
            Win.ReturnCodes ret;

            msg_id = 0;
            msg_status = 0;
            payload = new byte[0];


            // Allocate temp read buffer once maximum read transfer size is known.
            byte[] read_buf = new byte[GetReadPipeTransferSize()];


            uint packet_size;
            uint actual_transferred_bytes;

            do
            {
                // The first read asks for a single packet, so the header arrives before the total
                // length is known.
                packet_size = GetReadPipePacketSize();

                // Ignore received stuff until something received.
                ret = ReadRawData(read_buf, 0, packet_size, out actual_transferred_bytes, timeout_ms);
                if (ret != Win.ReturnCodes.ERROR_SUCCESS)
                {
                    return ret;
                }
            }
            // Loop while empty packets received.
            while (actual_transferred_bytes == 0);


            if (actual_transferred_bytes < 8)
            {

                // Message shorter than MC6 protocol allows, invalid data.
                return Win.ReturnCodes.ERROR_INVALID_DATA;
            }


            // Get message length from the first four bytes.
            uint message_length_total = read_buf[0]
                    + ((uint)read_buf[1] << 8)
                    + ((uint)read_buf[2] << 16)
                    + ((uint)read_buf[3] << 24);

            // Message id on next two bytes.
            msg_id = read_buf[4] | (read_buf[5] << 8);

            // Message status on last two header bytes.
            msg_status = read_buf[6] | (read_buf[7] << 8);


            // The cap 1 << 28 (268435456 bytes) bounds the payload allocation below.
            if (message_length_total < 8 || message_length_total > (1 << 28))
            {
                // Too short message length to contain at least headers, invalid data.
                // Too long message length considered impossible/invalid data.
                return Win.ReturnCodes.ERROR_INVALID_DATA;
            }

            // Keeps every copy into payload in range: at most message_length_total - 8 bytes
            // follow the header.
            if (actual_transferred_bytes > message_length_total)
            {
                // Too much transferred, invalid data.
                // Cannot support more than one message at a time anyway.
                return Win.ReturnCodes.ERROR_INVALID_DATA;
            }

            // Bytes except headers belong to the payload.
            payload = new byte[message_length_total - 8];

            // First payload byte is at offset 0 now.
            uint payload_pos = 0;

            // This is the index number in 'read_buf' of the first payload byte inside this first packet.
            uint i = 8;


            // Copy initial chunk of payload data.
            while (i < actual_transferred_bytes)
            {
                payload[payload_pos] = read_buf[i];

                ++i;
                ++payload_pos;
            }


            // Possibly more payload data left in one or many packets?
            uint ever_transferred_bytes = 0;
            while (true)
            {
                ever_transferred_bytes += actual_transferred_bytes;
                if (ever_transferred_bytes >= message_length_total)
                {
                    // Got all there is to get.
                    break;
                }


                // Estimate how much we need to receive to complete the large message...
                packet_size = (message_length_total - ever_transferred_bytes + (GetReadPipePacketSize() - 1))
                        / GetReadPipePacketSize() * GetReadPipePacketSize();
                // The remaining bytes are rounded up to whole packets, then capped at the buffer
                // size. Example: with 64-byte packets, a total of 200 and a first read of 64, 136
                // bytes remain, rounded up to 192.
                if (packet_size > read_buf.Length)
                {
                    packet_size = (uint)read_buf.Length;
                }

                // ...and follow the instructions.
                ret = ReadRawData(read_buf, 0, packet_size, out actual_transferred_bytes, timeout_ms);
                if (ret != Win.ReturnCodes.ERROR_SUCCESS)
                {
                    return ret;
                }


                // Also here check too big messages just in case.
                if (actual_transferred_bytes > message_length_total - ever_transferred_bytes)
                {
                    // More data than the header announced is rejected rather than written past the
                    // end of payload.
                    return Win.ReturnCodes.ERROR_INVALID_DATA;
                }


                // Start payload from first byte in next read packet.
                i = 0;


                while (i < actual_transferred_bytes)
                {
                    payload[payload_pos] = read_buf[i];

                    ++i;
                    ++payload_pos;
                }
            }


            return Win.ReturnCodes.ERROR_SUCCESS;
        }
        

        /// <summary>
        /// Writes a chunk of data from a given message id payload byte buffer
        /// in an exact sequence. Can be costing.
        /// </summary>
        /// <param name="msg_id">ID of message to send to the device</param>
        /// <param name="payload">Payload of message</param>
        /// <param name="timeout_ms">Send operation timeout</param>
        /// <returns>Operation success</returns>
        public Win.ReturnCodes Write(int msg_id, byte[] payload, int timeout_ms)
        {
            Win.ReturnCodes ret;

            int payload_size = (payload == null ? 0 : payload.Length);


            // The length field counts the 6 header bytes too. Only the low 16 bits of msg_id are
            // sent.
            byte[] write_buf = new byte[6 + payload_size];

            write_buf[0] = (byte)write_buf.Length;
            write_buf[1] = (byte)(write_buf.Length >> 8);
            write_buf[2] = (byte)(write_buf.Length >> 16);
            write_buf[3] = (byte)(write_buf.Length >> 24);

            write_buf[4] = (byte)msg_id;
            write_buf[5] = (byte)(msg_id >> 8);

            if (payload_size != 0)
            {
                payload.CopyTo(write_buf, 6);
            }


            ret = WriteRawData(write_buf, 0, (uint)write_buf.Length, timeout_ms);
            if (ret != Win.ReturnCodes.ERROR_SUCCESS)
            {
                // IMPORTANT:   Cannot check specific error codes, cannot do recovery.
                //              Long conversation with Microsoft has not resulted to a done
                //              implementation with error handlig as advised.
                return ret;
            }


            // USB protocol has been designed in such a way that if a packet
            // ends up being exact multiple of USB packet size to transfer then
            // a zero length packet must be sent after to signal end of this particular
            // packet to device side. Otherwise device will keep on listening
            // for more bytes and on that hold also possibly on host side,
            // depending how the operating system handles the transfers.
            if (write_buf.Length % GetWritePipePacketSize() == 0)
            {
                // Example: with 64-byte packets, a 58-byte payload gives a 64-byte frame, an exact
                // multiple, so this zero-length write follows.
                ret = WriteRawData(write_buf, 0, 0, timeout_ms);
                if (ret != Win.ReturnCodes.ERROR_SUCCESS)
                {
                    return ret;
                }
            }
            

            return Win.ReturnCodes.ERROR_SUCCESS;
        }        
    }   // End of class.
}   // End of namespace.
