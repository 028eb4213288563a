/*
 * Holds the handle reported by a ResultOk callback in a public field.
 */
using System.Windows.Forms;

namespace AxMBAXPLib
{
	public class _DMbaxpEvents_ResultOkEvent
	{

		public short handle;

		public _DMbaxpEvents_ResultOkEvent(short handle)
		{
			this.handle = handle;
		}
	}
}
