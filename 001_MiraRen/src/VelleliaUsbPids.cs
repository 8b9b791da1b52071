namespace MiraRen
{
    /// <summary>
    /// Normal and bootblock PIDs of a model differ by 1. Family values are larger than any 16-bit
    /// PID, so they never match a PID parsed from a path.
    /// </summary>
    public enum VelleliaUsbPids : uint
    {
        MC2PE_NORMAL_PID     = 0x200,
        MC2PE_BOOTBLOCK_PID  = 0x201,
        MC2MF_NORMAL_PID     = 0x202,
        MC2MF_BOOTBLOCK_PID  = 0x203,
        MC2_IS_NORMAL_PID    = 0x212,
        MC2_IS_BOOTBLOCK_PID = 0x213,
        MC4PE_NORMAL_PID     = 0x400,
        MC4PE_BOOTBLOCK_PID  = 0x401,
        MC4MF_NORMAL_PID     = 0x402,
        MC4MF_BOOTBLOCK_PID  = 0x403,
        MC6_NORMAL_PID       = 0x600,  
        MC6W_NORMAL_PID      = 0x602,
        MC6_T_NORMAL_PID     = 0x604,
        MC6_EX_NORMAL_PID    = 0x610,

        // A family of the devices. Easier to use in queries.
        MC2_FAMILY_NORMAL    = 0x200000,
        MC2_FAMILY_BOOTBLOCK = 0x210000,
        MC4_FAMILY_NORMAL    = 0x400000,
        MC4_FAMILY_BOOTBLOCK = 0x410000,
        MC6_FAMILY_NORMAL    = 0x600000,

        // Use UNKNOWN_PID to indicate that the PID is not known, e.g. when parsing PID from a device path fails.
        UNKNOWN_PID          = 0xFFFFFFFF
    }
}
