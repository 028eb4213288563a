/*
 * Implements the _DMbaxpEvents interface: each callback wraps its arguments in an event object and
 * forwards it to the owning AxMbaxp's matching Raise method.
 */
using System.Runtime.InteropServices;
using System.Windows.Forms;
using MBAXPLib;

namespace AxMBAXPLib
{
	[ClassInterface(ClassInterfaceType.None)]
	public class AxMbaxpEventMulticaster : MBAXPLib._DMbaxpEvents
	{

		private AxMbaxp parent;

		public AxMbaxpEventMulticaster(AxMbaxp parent)
		{
			this.parent = parent;
		}

		public virtual void ResultOk(short handle)
		{
			_DMbaxpEvents_ResultOkEvent e = new _DMbaxpEvents_ResultOkEvent(handle);
			// Passes parent as sender, so handlers receive the AxMbaxp instance rather than this
			// multicaster.
			parent.RaiseOnResultOk(parent, e);
		}

		public virtual void ResultError(short handle, short error)
		{
			_DMbaxpEvents_ResultErrorEvent e = new _DMbaxpEvents_ResultErrorEvent(handle, error);
			parent.RaiseOnResultError(parent, e);
		}
	}
}
