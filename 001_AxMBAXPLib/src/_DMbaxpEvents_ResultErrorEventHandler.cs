/*
 * Handler signature for ResultError events; the multicaster passes the AxMbaxp as sender.
 */
using System.Windows.Forms;

namespace AxMBAXPLib
{
	public delegate void _DMbaxpEvents_ResultErrorEventHandler(object sender, _DMbaxpEvents_ResultErrorEvent e);
}
