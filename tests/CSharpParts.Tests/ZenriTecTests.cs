using System;
using System.Collections.Generic;
using System.Linq;
using Xunit;
using ZenriTec;

namespace CSharpParts.Tests
{
    /// <summary>
    /// Calibrator side for the tests: records every request and queues the reply that the
    /// answer function gives for it (none when it returns null).
    /// </summary>
    internal class FakeCalibrator : IUsbDevice
    {
        public readonly List<KeyValuePair<int, byte[]>> Requests = new List<KeyValuePair<int, byte[]>>();
        private readonly Func<int, byte[], byte[]> _pAnswer;
        private readonly Queue<KeyValuePair<int, byte[]>> _pReplies = new Queue<KeyValuePair<int, byte[]>>();

        public FakeCalibrator(Func<int, byte[], byte[]> pAnswer)
        {
            _pAnswer = pAnswer;
        }

        public Win.ReturnCodes Open(string device_interface_path) { return Win.ReturnCodes.RET_ERR_SUCCESS; }
        public bool IsOpen() { return true; }
        public string GetName() { return "fake"; }
        public Win.ReturnCodes Close() { return Win.ReturnCodes.RET_ERR_SUCCESS; }
        public void Dispose() { }

        public Win.ReturnCodes Write(int msg_id, byte[] payload, int timeout_ms)
        {
            Requests.Add(new KeyValuePair<int, byte[]>(msg_id, payload));
            byte[] pReply = _pAnswer(msg_id, payload);
            if (pReply != null)
            {
                _pReplies.Enqueue(new KeyValuePair<int, byte[]>(msg_id, pReply));
            }
            return Win.ReturnCodes.RET_ERR_SUCCESS;
        }

        public Win.ReturnCodes Read(out int msg_id, out int msg_status, out byte[] payload, int timeout_ms)
        {
            msg_status = 0;
            if (_pReplies.Count == 0)
            {
                msg_id = 0;
                payload = new byte[0];
                return (Win.ReturnCodes)MiraRen.Win.ReturnCodes.WAIT_TIMEOUT;
            }
            KeyValuePair<int, byte[]> pReply = _pReplies.Dequeue();
            msg_id = pReply.Key;
            payload = pReply.Value;
            return Win.ReturnCodes.RET_ERR_SUCCESS;
        }

        public Win.ReturnCodes GetReadCounters(out ulong b, out uint ok, out uint failed, bool reset) { b = 0; ok = failed = 0; return Win.ReturnCodes.RET_ERR_SUCCESS; }
        public Win.ReturnCodes GetWriteCounters(out ulong b, out uint ok, out uint failed, bool reset) { b = 0; ok = failed = 0; return Win.ReturnCodes.RET_ERR_SUCCESS; }
    }

    public class ZenriTecTests
    {
        private const int C_Reading = 62;

        /// <summary>
        /// A 256-byte reading record: main reading at 0, unit code at 5, status at 6, reading
        /// without special processing at 8, function/port mode at 96.
        /// </summary>
        private static byte[] Record(float fMain, byte iUnit, short iStatus, float fBase, BeamexFunctionPortMode eFPM)
        {
            byte[] pData = new byte[256];
            BitConverter.GetBytes(fMain).CopyTo(pData, 0);
            pData[5] = iUnit;
            BitConverter.GetBytes(iStatus).CopyTo(pData, 6);
            BitConverter.GetBytes(fBase).CopyTo(pData, 8);
            BitConverter.GetBytes((int)eFPM).CopyTo(pData, 96);
            return pData;
        }

        private static uint[] Words(byte[] pPayload)
        {
            return Enumerable.Range(0, pPayload.Length / 4).Select(i => BitConverter.ToUInt32(pPayload, i * 4)).ToArray();
        }

        [Fact]
        public void GetPressure_SelectsModuleAndUnit_AndScalesKPaReading()
        {
            // The device reports 101.325 kPa with unit code 2 (mbar).
            FakeCalibrator pDevice = new FakeCalibrator((id, p) => id == C_Reading
                ? Record(101.325f, (byte)BeamexUnit_Pressure.P_UNIT_mbar, 0, 101.325f, BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_INT1_P)
                : null);
            double dValue = 0;
            string sUnit = "";
            string sInfo, sError;

            // The call of the program's pressure reading (frmBeamexMC6, case 1).
            bool bOk = MyBeamexDataUtils.GetPressure(pDevice, BeamexMeasurementModuleIndex.PressureInternal, BeamexPressureTypes.PT_ABSOLUTE,
                BeamexUnit_Pressure.P_UNIT_mbar, BeamexMsgFunction.MGS_CHANNEL_2, ref dValue, ref sUnit, out sInfo, out sError);

            Assert.True(bOk);
            Assert.Equal(1013.25, dValue, 2);
            Assert.Equal("mbar", sUnit);
            Assert.Equal(new[] { 100, 61, C_Reading }, pDevice.Requests.Select(r => r.Key).ToArray());
            Assert.Equal(new uint[] { 1, 0, 0 }, Words(pDevice.Requests[0].Value));
            Assert.Equal(new uint[] { 1, 2 }, Words(pDevice.Requests[1].Value));
            Assert.Equal(new uint[] { 1, 0xFF }, Words(pDevice.Requests[2].Value));

            // The technical atmosphere (at) is 98.0665 kPa.
            pDevice = new FakeCalibrator((id, p) => id == C_Reading
                ? Record(101.325f, (byte)BeamexUnit_Pressure.P_UNIT_at, 0, 101.325f, BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_INT1_P)
                : null);
            Assert.True(MyBeamexDataUtils.GetPressure(pDevice, BeamexMeasurementModuleIndex.PressureInternal, BeamexPressureTypes.PT_ABSOLUTE,
                BeamexUnit_Pressure.P_UNIT_at, BeamexMsgFunction.MGS_CHANNEL_2, ref dValue, ref sUnit, out sInfo, out sError));
            Assert.Equal(1.0332, dValue, 4);
            Assert.Equal("at", sUnit);
        }

        [Fact]
        public void GetChannelValue_DecodesRecord_AndConvertsToDisplayUnit()
        {
            // Reading 23.5 °C on the environment temperature; the conversion (45) answers 74.3.
            FakeCalibrator pDevice = new FakeCalibrator((id, p) =>
                id == C_Reading ? Record(23.5f, 1, 0, 23.5f, BeamexFunctionPortMode.FPM_MEASURE_ENVIRONMENT_TEMP_ENV)
                : id == 45 ? BitConverter.GetBytes(74.3f)
                : null);

            BeamexValue pValue = MyBeamexDataUtils.GetChannelValue(pDevice, BeamexMsgFunction.MGS_CHANNEL_3);

            Assert.NotNull(pValue);
            Assert.Equal(23.5, pValue.FValueBase, 3);
            Assert.Equal(74.3, pValue.FValueMain, 3);
            Assert.Equal("°F", pValue.FUnit);
            Assert.Equal(new[] { C_Reading, 45 }, pDevice.Requests.Select(r => r.Key).ToArray());
            Assert.Equal(new uint[] { 2, 0xFF }, Words(pDevice.Requests[0].Value));
            Assert.Equal(23.5f, BitConverter.ToSingle(pDevice.Requests[1].Value, 0));
            Assert.Equal(1u, BitConverter.ToUInt32(pDevice.Requests[1].Value, 4));
        }

        [Fact]
        public void GetChannelValue_BadMeasurementStatus_GivesNoReading()
        {
            FakeCalibrator pDevice = new FakeCalibrator((id, p) =>
                id == C_Reading ? Record(23.5f, 0, 3, 23.5f, BeamexFunctionPortMode.FPM_MEASURE_ENVIRONMENT_TEMP_ENV)
                : id == 45 ? BitConverter.GetBytes(float.NaN)
                : null);

            BeamexValue pValue = MyBeamexDataUtils.GetChannelValue(pDevice, BeamexMsgFunction.MGS_CHANNEL_3);

            Assert.True(double.IsNaN(pValue.FValueBase));
        }
    }
}
