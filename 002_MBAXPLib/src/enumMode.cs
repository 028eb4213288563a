/*
 * Modbus framing choices where RTU is 0 and ASCII is 1.
 */
namespace MBAXPLib
{
    public enum enumMode
    {
        RTU,
        ASCII
    }
}
