/*
 * Managed delegate shape for ResultOk, taking only the Handle.
 */
namespace MBAXPLib
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void _DMbaxpEvents_ResultOkEventHandler(short Handle);
}
