namespace MBAXPLib
{
    /// <summary>
    /// Result codes of a request (GetResult). eCOMPLETED, 0, is a request that finished without error;
    /// the other codes are the Modbus exception and link error numbers.
    /// </summary>
    public enum MBAX_Results
    {
        eCOMPLETED = 0
    }
}
