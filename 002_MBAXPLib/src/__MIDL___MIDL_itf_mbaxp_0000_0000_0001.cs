/*
 * Baud rate choices valued from zero in listed order, so B300 is 0 and B256000 is 15. The values
 * match enumBaud.
 */
namespace MBAXPLib
{
    public enum __MIDL___MIDL_itf_mbaxp_0000_0000_0001
    {
        B300,
        B600,
        B1200,
        B2400,
        B4800,
        B9600,
        B14000,
        B19200,
        B38400,
        B56000,
        B57600,
        B115200,
        B128000,
        B153600,
        B230400,
        B256000
    }
}
