/*
 * RTS line choices where RTSDisable is 0, RTSEnable is 1 and RTSToggle is 2.
 */
namespace MBAXPLib
{
    public enum enumRTSControl
    {
        RTSDisable,
        RTSEnable,
        RTSToggle
    }
}
