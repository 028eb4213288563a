/*
 * Data bit choices where Seven is 0 and Eight is 1.
 */
namespace MBAXPLib
{
    public enum enumBits
    {
        Seven,
        Eight
    }
}
