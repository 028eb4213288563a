namespace MBAXPLib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The coclass interface of the control: the dispatch interface and its event source.
    /// </summary>
    [ComImport, Guid("00ce2d84-06ec-4714-87c4-31cb8314b159"), CoClass(typeof(MbaxpClass))]
    public interface Mbaxp : _DMbaxp, _DMbaxpEvents_Event
    {
    }

    /// <summary>
    /// The .NET events raised for the _DMbaxpEvents callbacks.
    /// </summary>
    [ComVisible(false), TypeLibType((short) 0x10)]
    public interface _DMbaxpEvents_Event
    {
        event _DMbaxpEvents_ResultOkEventHandler ResultOk;
        event _DMbaxpEvents_ResultErrorEventHandler ResultError;
    }
}
