/*
 * Managed delegate shape for ResultError, taking the same Handle and Error parameters.
 */
namespace MBAXPLib
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void _DMbaxpEvents_ResultErrorEventHandler(short Handle, short Error);
}
