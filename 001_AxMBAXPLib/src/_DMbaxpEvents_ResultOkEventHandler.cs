/*
 * Handler signature for ResultOk events; the multicaster passes the AxMbaxp as sender.
 */
using System.Windows.Forms;

namespace AxMBAXPLib
{
	public delegate void _DMbaxpEvents_ResultOkEventHandler(object sender, _DMbaxpEvents_ResultOkEvent e);
}
