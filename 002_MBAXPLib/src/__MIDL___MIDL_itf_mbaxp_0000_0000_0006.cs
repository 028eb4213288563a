/*
 * Connection choices where TCP_IP is 0 and each PortN has the value N, so Port5 is 5 and Port32 is
 * 32. Members and values match enumConnection one for one.
 */
namespace MBAXPLib
{
    public enum __MIDL___MIDL_itf_mbaxp_0000_0000_0006
    {
        TCP_IP,
        Port1,
        Port2,
        Port3,
        Port4,
        Port5,
        Port6,
        Port7,
        Port8,
        Port9,
        Port10,
        Port11,
        Port12,
        Port13,
        Port14,
        Port15,
        Port16,
        Port17,
        Port18,
        Port19,
        Port20,
        Port21,
        Port22,
        Port23,
        Port24,
        Port25,
        Port26,
        Port27,
        Port28,
        Port29,
        Port30,
        Port31,
        Port32
    }
}
