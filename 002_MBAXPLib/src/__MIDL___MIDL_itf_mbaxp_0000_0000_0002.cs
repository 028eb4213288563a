/*
 * Data bit choices where Seven is 0 and Eight is 1, matching enumBits.
 */
namespace MBAXPLib
{
    public enum __MIDL___MIDL_itf_mbaxp_0000_0000_0002
    {
        Seven,
        Eight
    }
}
