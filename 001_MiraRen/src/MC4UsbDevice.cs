/*
 * Contents:    "MC2/MC4 USB communication device".
 */

namespace MiraRen
{
    /// <summary>
    /// MC2 and MC4 models use the same message framing and driver choice as MC6; only the
    /// interface GUID under which Enumerator finds them differs. Bootblock PIDs are served too.
    /// </summary>
    public class MC4UsbDevice : MC6UsbDevice
    {
    }
}
