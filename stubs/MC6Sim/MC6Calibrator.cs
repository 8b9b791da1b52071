/*
 * Contents:    Stand-in for an MC6 calibrator (the device itself, no hardware): takes the message
 *              frames the host writes to the bulk OUT pipe and answers on the bulk IN pipe. It has
 *              one internal pressure module and an environment temperature sensor. Their readings
 *              are what it is told: the file named by the environment variable MC6SIM_VALUES,
 *              read again for every reading, holds lines "pressure=<kPa>" and
 *              "temperature=<°C>" (until told, 101.325 kPa and 23.5 °C).
 */

using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Threading;

namespace MC6Sim
{
    internal class MC6Calibrator
    {
        // Device interface path the stand-in's SetupAPI lists; "pid_0600" is the MC6 product ID.
        public const string C_DeviceInterfacePath = @"\\?\usb#vid_ffff&pid_0600#mc6sim0001#{17c9138d-df81-4ee2-bf9e-04154f8c374e}";
        public const uint C_PacketSize = 64;
        public const string C_ValuesVariable = "MC6SIM_VALUES";

        // Identity, as reported by messages 12 and 5: the program names the device "MC6 (100001)".
        private const string C_TypeName = "MC6";
        private const string C_Manufacturer = "MC6Sim stand-in";
        private const uint C_SerialNumber = 100001;
        private const ushort C_ModelNumber = 6;

        // Messages
        private const int MSG_GET_DATE_TIME = 1;
        private const int MSG_GET_SERIAL_NO = 5;
        private const int MSG_GET_CALIBRATOR_INFO = 12;
        private const int MSG_CONVERT_BASE_TO_ANY_UNIT = 45;
        private const int MSG_SET_UNIT = 61;
        private const int MSG_READING = 62;
        private const int MSG_SELECT_PRESSURE_MEASUREMENT = 100;

        // Header status values
        private const ushort ERR_OK = 0;
        private const ushort ERR_UNKNOWN_MESSAGE = 3;
        private const ushort ERR_INVALID_DATABLOCK_SIZE = 4;
        private const ushort ERR_BAD_PARAM = 5;
        private const ushort ERR_NO_DATA_AVAILABLE = 6;

        // Function/port modes and modules of the two sensors
        private const int FPM_MEASURE_ABSOLUTE_PRESSURE_INT1_P = 5;     // +1 gauge, +2 differential
        private const int FPM_MEASURE_ENVIRONMENT_TEMP_ENV = 203;
        private const int MM_IPM1 = 0;
        private const int MM_ENVIRONMENT = 26;

        // Unit codes: Pa per unit for pressure (base kPa), conversion from °C for temperature.
        private const byte P_UNIT_kPa = 3;
        private const byte T_UNIT_DEG_C = 0;
        private static readonly Dictionary<byte, double> PascalPerUnit = new Dictionary<byte, double>
        {
            { 0, 1 }, { 1, 100 }, { 2, 100 }, { 3, 1000 }, { 4, 1e5 }, { 5, 1e6 },                 // Pa hPa mbar kPa bar MPa
            { 7, 6894.757293 }, { 12, 98066.5 }, { 15, 9806.65 }, { 17, 2989.06692 },             // psi at mH2O ftH2O
            { 18, 133.322387 }, { 21, 3386.38864 }                                                 // mmHg inHg
        };
        private static readonly Dictionary<byte, Func<double, double>> FromCelsius = new Dictionary<byte, Func<double, double>>
        {
            { 0, c => c }, { 1, c => c * 9 / 5 + 32 }, { 2, c => c + 273.15 }, { 3, c => c * 4 / 5 }, { 4, c => (c + 273.15) * 9 / 5 }
        };

        /// <summary>
        /// What a measuring channel (MGS_CHANNEL_1..10 = 0..9) shows.
        /// </summary>
        private class Channel
        {
            public int FunctionPortMode;
            public int Module;
            public byte UnitCode;
            public bool IsPressure { get { return FunctionPortMode != FPM_MEASURE_ENVIRONMENT_TEMP_ENV; } }
        }

        private readonly object m_Lock = new object();
        private readonly Channel[] m_Channels = new Channel[10];
        private double m_Pressure_kPa = 101.325;
        private double m_Temperature_C = 23.5;

        private object m_Host = null;
        private readonly List<byte> m_OutTransfer = new List<byte>();
        private readonly Queue<byte[]> m_InTransfers = new Queue<byte[]>();
        private int m_InTransferPos = 0;

        public MC6Calibrator()
        {
            // As switched on: display 2 shows the internal pressure, display 3 the temperature.
            m_Channels[1] = new Channel { FunctionPortMode = FPM_MEASURE_ABSOLUTE_PRESSURE_INT1_P, Module = MM_IPM1, UnitCode = P_UNIT_kPa };
            m_Channels[2] = new Channel { FunctionPortMode = FPM_MEASURE_ENVIRONMENT_TEMP_ENV, Module = MM_ENVIRONMENT, UnitCode = T_UNIT_DEG_C };
        }

        /// <summary>
        /// One host at a time; a new connection starts with empty pipes.
        /// </summary>
        public bool Attach(object host)
        {
            lock (m_Lock)
            {
                if (m_Host != null)
                {
                    return false;
                }
                m_Host = host;
                m_OutTransfer.Clear();
                m_InTransfers.Clear();
                m_InTransferPos = 0;
                return true;
            }
        }

        public void Detach(object host)
        {
            lock (m_Lock)
            {
                if (m_Host == host)
                {
                    m_Host = null;
                }
            }
        }

        /// <summary>
        /// Bulk OUT: collects the bytes of a frame [u32 length incl. header][u16 message id][payload]
        /// and handles it once complete.
        /// </summary>
        public void ReceiveFromHost(byte[] buf, uint offset, uint count)
        {
            lock (m_Lock)
            {
                m_OutTransfer.AddRange(buf.Skip((int)offset).Take((int)count));
                while (m_OutTransfer.Count >= 4)
                {
                    int length = BitConverter.ToInt32(m_OutTransfer.ToArray(), 0);
                    if (length < 6)
                    {
                        // Not a frame: dropped.
                        m_OutTransfer.Clear();
                        return;
                    }
                    if (m_OutTransfer.Count < length)
                    {
                        return;
                    }
                    byte[] frame = m_OutTransfer.Take(length).ToArray();
                    m_OutTransfer.RemoveRange(0, length);
                    Handle(frame[4] | (frame[5] << 8), frame.Skip(6).ToArray());
                }
            }
        }

        /// <summary>
        /// Bulk IN: gives up to max bytes of the waiting transfer, waiting up to timeout_ms for one.
        /// A transfer ends with a short packet, or with a zero-length packet when its length is a
        /// multiple of the packet size.
        /// </summary>
        public bool SendToHost(byte[] buf, uint offset, uint max, out uint count, int timeout_ms)
        {
            count = 0;
            DateTime until = DateTime.UtcNow.AddMilliseconds(timeout_ms);
            lock (m_Lock)
            {
                while (m_InTransfers.Count == 0)
                {
                    int wait_ms = (int)(until - DateTime.UtcNow).TotalMilliseconds;
                    if (wait_ms <= 0 || !Monitor.Wait(m_Lock, wait_ms))
                    {
                        if (m_InTransfers.Count == 0)
                        {
                            return false;
                        }
                    }
                }

                byte[] transfer = m_InTransfers.Peek();
                count = (uint)Math.Min(max, transfer.Length - m_InTransferPos);
                Array.Copy(transfer, m_InTransferPos, buf, offset, count);
                m_InTransferPos += (int)count;
                if (m_InTransferPos >= transfer.Length)
                {
                    m_InTransfers.Dequeue();
                    m_InTransferPos = 0;
                }
                return true;
            }
        }

        /// <summary>
        /// Queues the reply [u32 length incl. header][u16 message id][u16 status][payload].
        /// </summary>
        private void Reply(int msg_id, ushort status, byte[] payload)
        {
            byte[] frame = new byte[8 + payload.Length];
            BitConverter.GetBytes(frame.Length).CopyTo(frame, 0);
            BitConverter.GetBytes((ushort)msg_id).CopyTo(frame, 4);
            BitConverter.GetBytes(status).CopyTo(frame, 6);
            payload.CopyTo(frame, 8);
            m_InTransfers.Enqueue(frame);
            if (frame.Length % C_PacketSize == 0)
            {
                m_InTransfers.Enqueue(new byte[0]);
            }
            Monitor.PulseAll(m_Lock);
        }

        private static uint Word(byte[] payload, int index)
        {
            return BitConverter.ToUInt32(payload, index * 4);
        }

        private void Handle(int msg_id, byte[] payload)
        {
            switch (msg_id)
            {
                case MSG_GET_DATE_TIME:
                    // The calibrator's clock: local time in seconds since 1970.
                    Reply(msg_id, ERR_OK, BitConverter.GetBytes((uint)(DateTime.Now - new DateTime(1970, 1, 1)).TotalSeconds));
                    break;

                case MSG_GET_SERIAL_NO:
                    Reply(msg_id, ERR_OK, BitConverter.GetBytes(C_SerialNumber));
                    break;

                case MSG_GET_CALIBRATOR_INFO:
                    {
                        // [0..15] type name, [16..31] manufacturer (UTF-8, NUL-padded),
                        // [40].[41].[43] software version, [46..47] model number.
                        byte[] info = new byte[64];
                        Encoding.UTF8.GetBytes(C_TypeName).CopyTo(info, 0);
                        Encoding.UTF8.GetBytes(C_Manufacturer).CopyTo(info, 16);
                        info[40] = 1;
                        BitConverter.GetBytes(C_ModelNumber).CopyTo(info, 46);
                        Reply(msg_id, ERR_OK, info);
                    }
                    break;

                case MSG_SELECT_PRESSURE_MEASUREMENT:
                    // Channel, module, pressure type. Only the internal module exists. No reply.
                    if (payload.Length == 12 && Word(payload, 0) < m_Channels.Length && Word(payload, 1) == MM_IPM1 && Word(payload, 2) <= 2)
                    {
                        Channel channel = m_Channels[Word(payload, 0)];
                        byte unit = (channel != null && channel.IsPressure) ? channel.UnitCode : P_UNIT_kPa;
                        m_Channels[Word(payload, 0)] = new Channel
                        {
                            FunctionPortMode = FPM_MEASURE_ABSOLUTE_PRESSURE_INT1_P + (int)Word(payload, 2),
                            Module = MM_IPM1,
                            UnitCode = unit
                        };
                    }
                    break;

                case MSG_SET_UNIT:
                    // Channel, unit code of the channel's quantity. No reply.
                    if (payload.Length == 8 && Word(payload, 0) < m_Channels.Length && m_Channels[Word(payload, 0)] != null)
                    {
                        Channel channel = m_Channels[Word(payload, 0)];
                        byte unit = (byte)Word(payload, 1);
                        if (Word(payload, 1) <= byte.MaxValue && (channel.IsPressure ? PascalPerUnit.ContainsKey(unit) : FromCelsius.ContainsKey(unit)))
                        {
                            channel.UnitCode = unit;
                        }
                    }
                    break;

                case MSG_READING:
                    if (payload.Length != 8)
                    {
                        Reply(msg_id, ERR_INVALID_DATABLOCK_SIZE, new byte[0]);
                    }
                    else if (Word(payload, 0) >= m_Channels.Length || m_Channels[Word(payload, 0)] == null)
                    {
                        Reply(msg_id, ERR_NO_DATA_AVAILABLE, new byte[0]);
                    }
                    else
                    {
                        Reply(msg_id, ERR_OK, Reading(m_Channels[Word(payload, 0)]));
                    }
                    break;

                case MSG_CONVERT_BASE_TO_ANY_UNIT:
                    // f32 value in the base unit (kPa or °C), unit code, function/port mode.
                    if (payload.Length != 12)
                    {
                        Reply(msg_id, ERR_INVALID_DATABLOCK_SIZE, new byte[0]);
                        break;
                    }
                    {
                        double value = BitConverter.ToSingle(payload, 0);
                        uint unit = Word(payload, 1);
                        uint mode = Word(payload, 2);
                        double factor;
                        Func<double, double> convert;
                        if (mode >= FPM_MEASURE_ABSOLUTE_PRESSURE_INT1_P && mode <= FPM_MEASURE_ABSOLUTE_PRESSURE_INT1_P + 2
                                && unit <= byte.MaxValue && PascalPerUnit.TryGetValue((byte)unit, out factor))
                        {
                            Reply(msg_id, ERR_OK, BitConverter.GetBytes((float)(value * 1000 / factor)));
                        }
                        else if (mode == FPM_MEASURE_ENVIRONMENT_TEMP_ENV && unit <= byte.MaxValue && FromCelsius.TryGetValue((byte)unit, out convert))
                        {
                            Reply(msg_id, ERR_OK, BitConverter.GetBytes((float)convert(value)));
                        }
                        else
                        {
                            Reply(msg_id, ERR_BAD_PARAM, new byte[0]);
                        }
                    }
                    break;

                default:
                    Reply(msg_id, ERR_UNKNOWN_MESSAGE, new byte[0]);
                    break;
            }
        }

        /// <summary>
        /// The 256-byte reading record: [0] f32 reading in the base unit, [5] unit code of the
        /// channel, [6] i16 status, [8] f32 reading without special processing, [92] i32 module,
        /// [96] i32 function/port mode, [102] u32 module.
        /// </summary>
        private byte[] Reading(Channel channel)
        {
            ReadValues();
            float value = (float)(channel.IsPressure ? m_Pressure_kPa : m_Temperature_C);

            byte[] record = new byte[256];
            BitConverter.GetBytes(value).CopyTo(record, 0);
            record[5] = channel.UnitCode;
            BitConverter.GetBytes((short)0).CopyTo(record, 6);
            BitConverter.GetBytes(value).CopyTo(record, 8);
            BitConverter.GetBytes(channel.Module).CopyTo(record, 92);
            BitConverter.GetBytes(channel.FunctionPortMode).CopyTo(record, 96);
            BitConverter.GetBytes(channel.Module).CopyTo(record, 102);
            return record;
        }

        /// <summary>
        /// Takes pressure and temperature from the values file; a missing or unreadable file, or
        /// a line that does not parse, keeps what was held.
        /// </summary>
        private void ReadValues()
        {
            string path = Environment.GetEnvironmentVariable(C_ValuesVariable);
            if (String.IsNullOrEmpty(path))
            {
                return;
            }

            string[] lines;
            try
            {
                lines = File.ReadAllLines(path);
            }
            catch (Exception)
            {
                return;
            }

            foreach (string line in lines)
            {
                string[] parts = line.Split('=');
                double value;
                if (parts.Length != 2 || !Double.TryParse(parts[1].Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, out value))
                {
                    continue;
                }
                switch (parts[0].Trim().ToLowerInvariant())
                {
                    case "pressure":
                        m_Pressure_kPa = value;
                        break;
                    case "temperature":
                        m_Temperature_C = value;
                        break;
                }
            }
        }
    }
}
