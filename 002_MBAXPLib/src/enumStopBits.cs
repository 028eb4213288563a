/*
 * Stop bit choices where One is 0 and Two is 1.
 */
namespace MBAXPLib
{
    public enum enumStopBits
    {
        One,
        Two
    }
}
