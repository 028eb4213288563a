/*
 * Parity choices where NONE is 0, ODD is 1 and EVEN is 2, matching enumParity.
 */
namespace MBAXPLib
{
    public enum __MIDL___MIDL_itf_mbaxp_0000_0000_0003
    {
        NONE,
        ODD,
        EVEN
    }
}
