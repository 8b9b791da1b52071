namespace MiraRen
{
    /// <summary>
    /// LabVIEW wrapper for MC2/MC4 models. MC4UsbDevice adds nothing to MC6UsbDevice, so the
    /// LabVIEW mapping of LabViewMC6UsbDevice serves unchanged.
    /// </summary>
    public class LabViewMC4UsbDevice : LabViewMC6UsbDevice
    {
    }
}
