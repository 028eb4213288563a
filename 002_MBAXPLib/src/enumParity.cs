/*
 * Parity choices where NONE is 0, ODD is 1 and EVEN is 2.
 */
namespace MBAXPLib
{
    public enum enumParity
    {
        NONE,
        ODD,
        EVEN
    }
}
