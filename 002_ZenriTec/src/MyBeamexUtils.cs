/*
 * Static helpers for a Beamex USB calibrator: finding devices of one product id, opening and
 * closing a device, and a request/response exchange that the two capability queries build on.
 * ConnectDevice opens a device from a path, and the returned IUsbDevice is passed to
 * SendReceiveData, GetSupportedFunctions or GetSupportedPortModes before DisconnectDevice closes
 * it. Most methods catch exceptions and report failures as text in an out or ref error string,
 * next to a null, false or empty result. The send and read timeouts are static fields shared by
 * every device.
 */
using ZenriTec;
using System;
using System.Linq;
using System.Threading;
using System.Collections.Generic;
using System.Collections.Specialized;

namespace ZenriTec 
{
    public static class MyBeamexUtils
    {
        //*******************************************************************************
        //  Method              GetAvailableDevices
        /// <summary>
        /// get selected available USB device names.
        /// </summary>
        /// <param name="eDevType">device type</param>
        /// <param name="sErrorMsg">returns error message if request could not be performed</param>
        /// <returns>list of device names or null if not available</returns>
        //
        //  Returns:            StringCollection
        //
        //  Parameters:         -
        //
        public static StringCollection GetAvailableDevices(BeamexUsbPids eDevType, out string sErrorMsg)
        {
            sErrorMsg = "";
            StringCollection pList = null;
            // UNKNOWN_PID returns null at once and leaves the error message empty, unlike the
            // not-found and exception paths, which both set it.
            if (eDevType == BeamexUsbPids.UNKNOWN_PID)
            {
                return pList;
            }
            try
            {
                // Enumeration is asked for this one product id only, wrapped in a one-element
                // array.
                pList = Enumerator.GetBeamexUsbDeviceNames(new[] { eDevType });

                // if no device available return null
                if (pList.Count == 0)
                {
                    // An empty result is turned into null with an explanation, so a caller sees
                    // null for both nothing-found and failure and reads the message to tell them
                    // apart.
                    sErrorMsg = String.Format("No device found for device type '{0}'.", eDevType.ToString());
                    return null;
                }
                return pList;
            }
            catch (Exception ex)
            {
                // Any enumeration exception ends in null with the exception's message.
                sErrorMsg = ex.Message;
            }
            return null;
        }


        //*******************************************************************************
        //  Method              ConnectDevice
        /// <summary>
        /// connect to device through device path.
        /// </summary>
        /// <param name="sDevicePath">device path</param>
        /// <param name="sErrorMsg">returns error message if request could not be performed</param>
        /// <returns>The opened device, or null if it could not be connected</returns>
        //
        //  Returns:            IUsbDevice
        //
        //  Parameters:         -
        //
        public static IUsbDevice ConnectDevice(string sDevicePath, out string sErrorMsg)
        {
            sErrorMsg = "";
            // A null or empty path returns null with an empty error message, so a non-empty
            // message cannot be used as the only failure test.
            if (String.IsNullOrEmpty(sDevicePath))
            {
                return null;
            }
            try
            {
                // If the factory returns null, control falls through to return null, again with no
                // error text.
                IUsbDevice usbDevice = UsbDeviceFactory.CreateInstance(sDevicePath);
                if (usbDevice != null)
                {
                    // A device that already reports itself open is returned as is, without calling
                    // Open a second time.
                    if (usbDevice.IsOpen())
                    {
                        return usbDevice;
                    }
                    // Open gets the same path the instance was created from. Any code other than
                    // RET_ERR_SUCCESS is turned into readable text, and null is returned.
                    var result = usbDevice.Open(sDevicePath);
                    if (result == Win.ReturnCodes.RET_ERR_SUCCESS)
                    {
                        return usbDevice;
                    }
                    sErrorMsg = Win.GetSystemErrorCodeAsString(result);
                }
            }
            catch (Exception ex)
            {
                sErrorMsg = ex.Message;
            }
            return null;

        }

        //*******************************************************************************
        //  Method              DisconnectDevice
        /// <summary>
        /// disconnect device.
        /// </summary>
        /// <param name="pDevice">USB device, previously initialized with ConnectDevice() method</param>
        /// <param name="sErrorMsg">returns error message if request could not be performed</param>
        /// <returns>True if device disconnection was successful.</returns>
        //
        //  Returns:            bool
        //
        //  Parameters:         -
        //
        public static bool DisconnectDevice(IUsbDevice pDevice, out string sErrorMsg)
        {
            sErrorMsg = "";
            // A null device counts as already disconnected, so the null from a failed
            // ConnectDevice can be passed here and still yields true.
            if(pDevice == null)
            {
                return true;
            }

            try
            {
                // A Close result other than RET_ERR_SUCCESS yields false with the system error
                // text; an exception yields false with its message.
                var result = pDevice.Close();
                if (result == Win.ReturnCodes.RET_ERR_SUCCESS)
                {
                    return true;
                }
                sErrorMsg = Win.GetSystemErrorCodeAsString(result);
            }
            catch(Exception ex)
            {
                sErrorMsg = ex.Message;
            }

            return false;
        }

        //////////////////////////////
        // device communication methods
        // -device needs to be initialized first
        //////////////////////////////

        //*******************************************************************************
        //  Method              SendReceiveData
        /// <summary>
        /// send request, wait for data and return it back.
        /// </summary>
        /// <param name="iMsgId">message Id</param>
        /// <param name="pSendData">send data buffer</param>
        /// <param name="pDevice">USB device, previously initialized with ConnectDevice() method</param>
        /// <param name="sErrorMsg">returns error message if request could not be performed</param>
        /// <returns>read data buffer</returns>
        //
        //  Returns:            byte[]
        //
        //  Parameters:         -
        //
        private static int C_TO_SendData = 3000;
        /// <summary>
        /// Both timeouts are 3000 and are passed unchanged as the timeout argument of every Write
        /// and Read call. Being static, they are shared by all devices and threads.
        /// </summary>
        private static int C_TO_ReadData = 3000;
        //
        public static byte[] SendReceiveData(int iMsgId, byte[] pSendData, IUsbDevice pDevice, ref string sErrorMsg)
        {
            // The result list is filled only by a successful ReadData. An empty array therefore
            // comes back when sending fails, when no valid answer arrives within the poll window,
            // or on an exception.
            List<byte> pResultData = new List<byte>();
            try
            {
                // sErrorMsg is passed by ref and only appended to. Messages from the send and from
                // each failed read build up line by line on top of whatever the caller passed in.
                if (SendData(iMsgId, pSendData, pDevice, ref sErrorMsg))
                {
                    // UtcNow keeps the elapsed-time check free of local clock shifts such as
                    // daylight saving changes.
                    DateTime now = DateTime.UtcNow;
                    //
                    while (!ReadData(iMsgId, pDevice, pResultData, ref sErrorMsg))
                    {
                        Thread.Sleep(1);
                        // The 2000 ms limit is checked only after a failed read returns, so the
                        // total wait is 2000 ms plus however long the last Read call blocks.
                        if (DateTime.UtcNow.Subtract(now).TotalMilliseconds >= 2000)
                        {
                            break;
                        }
                    }
                    // After a timeout the list is still returned, empty, so callers must check the
                    // length rather than expect null.
                    return pResultData.ToArray();
                }
            }
            catch (Exception ex)
            {
                // Exception text gets a newline first only when earlier messages exist, so the
                // first line has no leading break.
                if (!String.IsNullOrEmpty(sErrorMsg))
                {
                    sErrorMsg += Environment.NewLine;
                }

                sErrorMsg += ex.Message;
            }

            return pResultData.ToArray();
        }
        //*******************************************************************************
        //  Method              SendData
        /// <summary>
        /// send request and do not wait and do not return any data.
        /// </summary>
        /// <param name="iMsgId">message Id</param>
        /// <param name="pSendData">send data buffer</param>
        /// <param name="pDevice">USB device, previously initialized with ConnectDevice() method</param>
        /// <param name="sErrorMsg">returns error message if request could not be performed</param>
        /// <returns>True if data were sent, False if some error happened</returns>
        //
        //  Returns:            bool
        //
        //  Parameters:         -
        //
        public static bool SendData(int iMsgId, byte[] pSendData, IUsbDevice pDevice, ref string sErrorMsg)
        {
            // A missing or closed device and a negative message id return false without adding any
            // error text.
            if (pDevice == null || !pDevice.IsOpen())
            {
                return false;
            }

            if (iMsgId < 0)
            {
                return false;
            }

            // The message id and payload go out in one Write with the shared send timeout. Nothing
            // here catches exceptions, so direct callers receive any the device raises.
            var result = pDevice.Write(iMsgId, pSendData, C_TO_SendData);
            if (result != Win.ReturnCodes.RET_ERR_SUCCESS)
            {
                if (!String.IsNullOrEmpty(sErrorMsg))
                {
                    sErrorMsg += Environment.NewLine;
                }

                sErrorMsg += Win.GetSystemErrorCodeAsString(result);
                return false;
            }
            return true;
        }
        //*******************************************************************************
        //  Method              ReadData
        /// <summary>
        /// read response from device.
        /// </summary>
        /// <param name="iTxMsgId">expected response message Id</param>
        /// <param name="pDevice">USB device, previously initialized with ConnectDevice() method</param>
        /// <param name="pData">read data buffer</param>
        /// <param name="sErrorMsg">returns error message if request could not be performed</param>
        /// <returns>True if data received, False if some error happened</returns>
        //
        //  Returns:            bool
        //
        //  Parameters:         -
        //
        private static bool ReadData(int iTxMsgId, IUsbDevice pDevice, List<byte> pData, ref string sErrorMsg)
        {
            // These are the same guards as SendData: no device, a closed device or a negative id
            // fail without an error message.
            if (pDevice == null || !pDevice.IsOpen())
            {
                return false;
            }

            if (iTxMsgId < 0)
            {
                return false;
            }

            Win.ReturnCodes result;
            int iRxMsgId;
            int iMsgStatus;
            byte[] InDataBuff;
            // Read fills the received message id, a status value and the payload. iTxMsgId is not
            // sent; it is only compared with the reply.
            result = pDevice.Read(out iRxMsgId, out iMsgStatus, out InDataBuff, C_TO_ReadData);

            if (result != Win.ReturnCodes.RET_ERR_SUCCESS)
            {
                if (!String.IsNullOrEmpty(sErrorMsg))
                {
                    sErrorMsg += Environment.NewLine;
                }

                sErrorMsg += Win.GetSystemErrorCodeAsString(result);
                return false;
            }

            // unexpected message Id
            if (iTxMsgId != iRxMsgId          // expected message ID
                || iMsgStatus != 0)              // message status
            {
                // A reply with another id or a non-zero status is rejected even if it carries
                // data, and the status is reported by its BeamexHeaderStatus name.
                try
                {
                    string sMsgStatus = iMsgStatus.ToString();
                    // Casting to the enum and calling ToString gives the member name, or the plain
                    // number when the value has no named member.
                    sMsgStatus = ((BeamexHeaderStatus)iMsgStatus).ToString();
                    if (!String.IsNullOrEmpty(sErrorMsg))
                    {
                        sErrorMsg += Environment.NewLine;
                    }

                    sErrorMsg += String.Format("Unexpected message or bad status received from calibrator: status = '{0}'", sMsgStatus);
                }
                catch (Exception ex)
                {
                    if (!String.IsNullOrEmpty(sErrorMsg))
                    {
                        sErrorMsg += Environment.NewLine;
                    }

                    sErrorMsg = ex.Message;
                }
                return false;
            }

            // zero length data buffer
            if (InDataBuff.Length == 0)
            {
                // An empty payload counts as no answer yet and returns false without an error, so
                // SendReceiveData keeps polling.
                return false;
            }
            else
            {
                // Payload bytes are appended to the caller's list, which SendReceiveData turns
                // into its result array.
                pData.AddRange(InDataBuff);

                return true;
            }
        }



        /// <summary>
        /// Sends one request per wanted port mode, asking whether pMsgFunction supports it. Returns
        /// the confirmed modes in the order of pWantedFPMs; a null device gives an empty list.
        /// </summary>
        static internal List<BeamexFunctionPortMode> GetSupportedFunctions(IUsbDevice pDevice, BeamexMsgFunction pMsgFunction, BeamexFunctionPortMode[] pWantedFPMs)
        {
            List<BeamexFunctionPortMode> pListFPMs = new List<BeamexFunctionPortMode>();

            if (pDevice != null)
            {
                // Error text from all requests accumulates here and is then discarded, so a failed
                // query simply leaves that mode out of the list.
                string sErrorMsg = "";
                foreach (var iFPM in pWantedFPMs)
                {
                    // The payload is two 4-byte unsigned integers from BitConverter in the
                    // machine's byte order, and the port mode is first cut to its low byte. For
                    // function 2 and mode 5 on a little-endian machine this gives 02 00 00 00 05
                    // 00 00 00.
                    var data = new uint[] { (uint)pMsgFunction, (byte)iFPM }
                           .SelectMany(BitConverter.GetBytes).ToArray();

                    var resData = SendReceiveData((int)BeamexMsgType.CHECK_IF_FUNCTION_PORT_MODE_IS_SUPPORTED, data, pDevice, ref sErrorMsg);
                    // Only a reply of exactly one byte equal to 1 counts as supported. Any other
                    // length or value, including the empty array after a timeout, counts as not
                    // supported.
                    if (resData.Length == 1 && resData[0] == 1)
                    {
                        pListFPMs.Add(iFPM);
                    }
                }
            }

            return pListFPMs;
        }

        /// <summary>
        /// Sends one request for all port modes of pMsgFunction on module eModule, and maps each
        /// non-zero byte of the reply to a BeamexFunctionPortMode.
        /// </summary>
        internal static List<BeamexFunctionPortMode> GetSupportedPortModes(IUsbDevice pDevice, BeamexMsgFunction pMsgFunction, BeamexMeasurementModuleIndex eModule)
        {
            List<BeamexFunctionPortMode> pListFPMs = new List<BeamexFunctionPortMode>();

            if (pDevice != null)
            {
                // The payload is the function, then the module, each as 4 bytes in machine byte
                // order, 8 bytes in all.
                var data = new uint[] { (uint)pMsgFunction, (uint)eModule }
                           .SelectMany(BitConverter.GetBytes).ToArray();

                string sErrorMsg = "";
                // Errors are dropped here; a failed or timed-out request gives an empty reply and
                // so an empty list.
                var resData = SendReceiveData((int)BeamexMsgType.GET_PORT_MODES, data, pDevice, ref sErrorMsg);
                foreach(var ib in resData)
                {
                    // Zero bytes are skipped, so a reply of 3, 0, 7 yields modes 3 and 7 in that
                    // order. Duplicate bytes give duplicate entries.
                    if(ib > 0)
                    {
                        pListFPMs.Add((BeamexFunctionPortMode)ib);
                    }
                }
            }

            return pListFPMs;
        }
        /// <summary>
        /// Builds a fresh array on every call, so a caller changing it does not affect later calls.
        /// It lists the absolute-pressure modes for INT1 to INT4 and the two unused internal
        /// entries, EXT1 to EXT12, and the only-measure and control-measure pair for CTRL1 to
        /// CTRL4.
        /// </summary>
        static public BeamexFunctionPortMode[] GetAbsolutePressureFPMs()
        {
            return new BeamexFunctionPortMode[]
            { 
                // internal sensors
                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_INT1_P, BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_INT2_P,
                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_INT3_P, BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_INT4_P,
                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_INT_UNUSED_1, BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_INT_UNUSED_2,

                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT1_P, BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT2_P,
                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT3_P, BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT4_P,
                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT5_P, BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT6_P,
                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT7_P, BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT8_P,
                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT9_P, BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT10_P,
                BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT11_P, BeamexFunctionPortMode.FPM_MEASURE_ABSOLUTE_PRESSURE_EXT12_P,

                // control
                BeamexFunctionPortMode.FPM_ONLY_MEASURE_ABSOLUTE_PRESSURE_CTRL1, BeamexFunctionPortMode.FPM_CONTROL_MEASURE_ABSOLUTE_PRESSURE_CTRL1,
                BeamexFunctionPortMode.FPM_ONLY_MEASURE_ABSOLUTE_PRESSURE_CTRL2, BeamexFunctionPortMode.FPM_CONTROL_MEASURE_ABSOLUTE_PRESSURE_CTRL2,
                BeamexFunctionPortMode.FPM_ONLY_MEASURE_ABSOLUTE_PRESSURE_CTRL3, BeamexFunctionPortMode.FPM_CONTROL_MEASURE_ABSOLUTE_PRESSURE_CTRL3,
                BeamexFunctionPortMode.FPM_ONLY_MEASURE_ABSOLUTE_PRESSURE_CTRL4, BeamexFunctionPortMode.FPM_CONTROL_MEASURE_ABSOLUTE_PRESSURE_CTRL4
            };
        }

        /// <summary>
        /// Has the same layout and fresh-array behaviour as GetAbsolutePressureFPMs, but holds the
        /// gauge-pressure modes.
        /// </summary>
        static public BeamexFunctionPortMode[] GetRelativePressureFPMs()
        {
            return new BeamexFunctionPortMode[]
            {
                // internal sensors
                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_INT1_P, BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_INT2_P,
                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_INT3_P, BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_INT4_P,
                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_INT_UNUSED_1, BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_INT_UNUSED_2,

                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT1_P, BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT2_P,
                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT3_P, BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT4_P,
                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT5_P, BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT6_P,
                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT7_P, BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT8_P,
                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT9_P, BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT10_P,
                BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT11_P, BeamexFunctionPortMode.FPM_MEASURE_GAUGE_PRESSURE_EXT12_P,

                // control
                BeamexFunctionPortMode.FPM_ONLY_MEASURE_GAUGE_PRESSURE_CTRL1, BeamexFunctionPortMode.FPM_CONTROL_MEASURE_GAUGE_PRESSURE_CTRL1,
                BeamexFunctionPortMode.FPM_ONLY_MEASURE_GAUGE_PRESSURE_CTRL2, BeamexFunctionPortMode.FPM_CONTROL_MEASURE_GAUGE_PRESSURE_CTRL2,
                BeamexFunctionPortMode.FPM_ONLY_MEASURE_GAUGE_PRESSURE_CTRL3, BeamexFunctionPortMode.FPM_CONTROL_MEASURE_GAUGE_PRESSURE_CTRL3,
                BeamexFunctionPortMode.FPM_ONLY_MEASURE_GAUGE_PRESSURE_CTRL4, BeamexFunctionPortMode.FPM_CONTROL_MEASURE_GAUGE_PRESSURE_CTRL4
            };
        }
        /// <summary>
        /// Builds a fresh array of temperature modes on every call. It holds the channel-1 RTD and
        /// TC1 simulate modes, TC1 and TC2 measure modes for each RJ variant, RTD channel 1,
        /// channel 2 and its eight MUXPORT entries, the ENV mode, and the CTRL1 to CTRL4 pairs.
        /// </summary>
        static public BeamexFunctionPortMode[] GetTemperatureFPMs()
        {
            return new BeamexFunctionPortMode[]
            {
                BeamexFunctionPortMode.FPM_SIMULATE_RTD_CH1_ET, 
                BeamexFunctionPortMode.FPM_SIMULATE_TC1_0C_RJ_ET, BeamexFunctionPortMode.FPM_SIMULATE_TC1_INT_RJ_ET,
                BeamexFunctionPortMode.FPM_SIMULATE_TC1_MAN_RJ_ET, BeamexFunctionPortMode.FPM_SIMULATE_TC1_EXT_RTD1_RJ_ET, BeamexFunctionPortMode.FPM_SIMULATE_TC1_EXT_RTD2_RJ_ET,

                // TC inputs
                BeamexFunctionPortMode.FPM_MEASURE_TC1_0C_RJ_ET, BeamexFunctionPortMode.FPM_MEASURE_TC1_INT_RJ_ET,
                BeamexFunctionPortMode.FPM_MEASURE_TC1_MAN_RJ_ET, BeamexFunctionPortMode.FPM_MEASURE_TC1_EXT_RTD1_RJ_ET,
                BeamexFunctionPortMode.FPM_MEASURE_TC1_EXT_RTD2_RJ_ET, BeamexFunctionPortMode.FPM_MEASURE_TC2_0C_RJ_ET,
                BeamexFunctionPortMode.FPM_MEASURE_TC2_INT_RJ_ET, BeamexFunctionPortMode.FPM_MEASURE_TC2_MAN_RJ_ET,
                BeamexFunctionPortMode.FPM_MEASURE_TC2_EXT_RTD1_RJ_ET, BeamexFunctionPortMode.FPM_MEASURE_TC2_EXT_RTD2_RJ_ET,

                // RTD inputs
                BeamexFunctionPortMode.FPM_MEASURE_RTD_CH1_ET,
                BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_ET, BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_MUXPORT1_ET,
                BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_MUXPORT2_ET, BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_MUXPORT3_ET,
                BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_MUXPORT4_ET, BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_MUXPORT5_ET,
                BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_MUXPORT6_ET, BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_MUXPORT7_ET,
                BeamexFunctionPortMode.FPM_MEASURE_RTD_CH2_MUXPORT8_ET,

                BeamexFunctionPortMode.FPM_MEASURE_ENVIRONMENT_TEMP_ENV,

                // control
                BeamexFunctionPortMode.FPM_ONLY_MEASURE_TEMPERATURE_CTRL1, BeamexFunctionPortMode.FPM_CONTROL_MEASURE_TEMPERATURE_CTRL1,
                BeamexFunctionPortMode.FPM_ONLY_MEASURE_TEMPERATURE_CTRL2, BeamexFunctionPortMode.FPM_CONTROL_MEASURE_TEMPERATURE_CTRL2,
                BeamexFunctionPortMode.FPM_ONLY_MEASURE_TEMPERATURE_CTRL3, BeamexFunctionPortMode.FPM_CONTROL_MEASURE_TEMPERATURE_CTRL3,
                BeamexFunctionPortMode.FPM_ONLY_MEASURE_TEMPERATURE_CTRL4, BeamexFunctionPortMode.FPM_CONTROL_MEASURE_TEMPERATURE_CTRL4
            };
        }
        
    }
}
