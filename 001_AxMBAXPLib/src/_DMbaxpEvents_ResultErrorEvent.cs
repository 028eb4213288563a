/*
 * Holds a ResultError callback's handle and error code in public, writable fields.
 */
using System.Windows.Forms;

namespace AxMBAXPLib
{
	public class _DMbaxpEvents_ResultErrorEvent
	{

		public short handle;
		public short error;

		public _DMbaxpEvents_ResultErrorEvent(short handle, short error)
		{
			this.handle = handle;
			this.error = error;
		}
	}
}
