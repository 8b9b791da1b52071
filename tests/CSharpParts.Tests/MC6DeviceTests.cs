using System;
using System.Collections.Generic;
using System.IO;
using Xunit;
using ZenriTec;

namespace CSharpParts.Tests
{
    /// <summary>
    /// The program's device path, from BeamexDeviceUtils down through MiraRen's Enumerator,
    /// UsbDeviceFactory, MC6UsbDevice and MC6WinUSBDevice framing, to the MC6 stand-in
    /// (stubs/MC6Sim), activated as for the running program by MIRAREN_USB_STANDIN; the
    /// stand-in is told its readings through the file named by MC6SIM_VALUES.
    /// </summary>
    public class MC6DeviceTests : IDisposable
    {
        private readonly string _sValuesFile = Path.GetTempFileName();
        private List<BeamexDevice> _lsDevices = new List<BeamexDevice>();

        public MC6DeviceTests()
        {
            string sDir = Path.GetDirectoryName(typeof(MC6DeviceTests).Assembly.Location);
            Environment.SetEnvironmentVariable("MIRAREN_USB_STANDIN", Path.Combine(sDir, "MC6Sim.dll"));
            Environment.SetEnvironmentVariable("MC6SIM_VALUES", _sValuesFile);
        }

        public void Dispose()
        {
            // The program keeps its devices open; here they are closed so the next test can open.
            foreach (BeamexDevice pDevice in _lsDevices)
            {
                pDevice.Disconnect();
            }
            Environment.SetEnvironmentVariable("MIRAREN_USB_STANDIN", null);
            Environment.SetEnvironmentVariable("MC6SIM_VALUES", null);
            File.Delete(_sValuesFile);
        }

        [Fact]
        public void GetConnectedDevices_FindsTheCalibrator_AndGetPressureValueReadsItsPressure()
        {
            File.WriteAllText(_sValuesFile, "pressure=98.765\n");

            // basPrfConst.SearchBeamexMC6Devices, then frmBeamexMC6.ReadValue case 1.
            _lsDevices = BeamexDeviceUtils.GetConnectedDevices(false);
            BeamexDevice pDevice = Assert.Single(_lsDevices);
            double dValue;
            string sUnit;
            string sRes = pDevice.GetPressureValue(BeamexMeasurementModuleIndex.PressureInternal, BeamexPressureTypes.PT_ABSOLUTE,
                BeamexUnit_Pressure.P_UNIT_mbar, BeamexMsgFunction.MGS_CHANNEL_2, out dValue, out sUnit);

            Assert.Equal("MC6 (100001)", string.Format("{0} ({1})", pDevice.FDeviceName.Trim('\0'), pDevice.FSerNo));
            Assert.Equal(987.65, dValue, 2);
            Assert.Equal("mbar", sUnit);
            Assert.NotEqual("", sRes);
        }

        [Fact]
        public void GetDisplayedValue_ShowsTheNewReadings_OnceTheCalibratorIsTold()
        {
            File.WriteAllText(_sValuesFile, "pressure=101.5\ntemperature=20.25\n");
            _lsDevices = BeamexDeviceUtils.GetConnectedDevices(false);
            BeamexDevice pDevice = Assert.Single(_lsDevices);
            BeamexValue pBefore = pDevice.GetDisplayedValue((int)BeamexMeasurementDisplayIndex.PressureInternal);

            File.WriteAllText(_sValuesFile, "pressure=250.25\ntemperature=31.5\n");
            // frmBeamexMC6.ReadValue cases 2 and 3.
            BeamexValue pPressure = pDevice.GetDisplayedValue((int)BeamexMeasurementDisplayIndex.PressureInternal);
            BeamexValue pTemperature = pDevice.GetDisplayedValue((int)BeamexMeasurementDisplayIndex.ModulTemperature);

            Assert.Equal(101.5, pBefore.FValueBase, 3);
            Assert.Equal(250.25, pPressure.FValueBase, 3);
            Assert.Equal(31.5, pTemperature.FValueBase, 3);
            Assert.Equal("°C", pTemperature.FUnit);
        }
    }
}
