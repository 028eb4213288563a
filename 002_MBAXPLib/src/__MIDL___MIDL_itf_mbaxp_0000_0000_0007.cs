/*
 * RTS choices where RTSDisable is 0, RTSEnable is 1 and RTSToggle is 2, matching enumRTSControl.
 */
namespace MBAXPLib
{
    public enum __MIDL___MIDL_itf_mbaxp_0000_0000_0007
    {
        RTSDisable,
        RTSEnable,
        RTSToggle
    }
}
