/*
 * Baud rate choices valued 0 to 15 in listed order, so B9600 is 5. Each member equals the
 * same-named member of __MIDL___MIDL_itf_mbaxp_0000_0000_0001.
 */
namespace MBAXPLib
{
    public enum enumBaud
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
