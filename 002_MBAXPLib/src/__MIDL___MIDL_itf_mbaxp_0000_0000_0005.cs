/*
 * Modbus framing choices where RTU is 0 and ASCII is 1, matching enumMode.
 */
namespace MBAXPLib
{
    public enum __MIDL___MIDL_itf_mbaxp_0000_0000_0005
    {
        RTU,
        ASCII
    }
}
