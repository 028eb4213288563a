/*
 * Declares the event dispatch interface of the control. ResultOk carries a handle, and ResultError
 * carries a handle plus a short error code, keyed by the Handle values used on _DMbaxp.
 */
namespace MBAXPLib
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Unlike _DMbaxp, this interface has only the dispatchable flag set.
    /// </summary>
    [ComImport, TypeLibType((short) 0x1000), InterfaceType((short) 2), Guid("407c4cf2-1fb5-40fa-860a-743a3ab9aa6e")]
    public interface _DMbaxpEvents
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1)]
        void ResultOk(short Handle);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        void ResultError(short Handle, short Error);
    }
}
