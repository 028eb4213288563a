/*
 * Stop bit choices where One is 0 and Two is 1, matching enumStopBits.
 */
namespace MBAXPLib
{
    public enum __MIDL___MIDL_itf_mbaxp_0000_0000_0004
    {
        One,
        Two
    }
}
