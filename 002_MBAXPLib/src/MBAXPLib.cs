/*
 * Wraps a COM control and its outgoing event interface for .NET callers. MbaxpClass is a ComImport
 * class whose extern methods have no managed body and are dispatched by DispId to the COM object.
 * Events flow the other way: _DMbaxpEvents_EventProvider finds a connection point on the control's
 * IConnectionPointContainer, creates one _DMbaxpEvents_SinkHelper per added handler and Advises
 * it, and the COM side then calls ResultOk or ResultError on that helper, which forwards to its
 * stored delegate. The provider connects lazily on the first add and releases the connection point
 * when its last helper is removed; the helper list and connection point are shared state guarded
 * by lock(this).
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Collections;


namespace MBAXPLib
{
	/// <summary>
	/// Sink object handed to the COM connection point; the provider sets only one of its two
	/// delegates, so the other callback on the same helper does nothing.
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class _DMbaxpEvents_SinkHelper : _DMbaxpEvents
	{
		public _DMbaxpEvents_ResultOkEventHandler m_ResultOkDelegate;
		public _DMbaxpEvents_ResultErrorEventHandler m_ResultErrorDelegate;
		/// <summary>
		/// Cookie returned by Advise; Unadvise needs it to drop exactly this helper's connection.
		/// </summary>
		public int m_dwCookie;


		/// <summary>
		/// Called by the COM source; on a helper created for ResultError the ResultOk delegate is
		/// null and the call is silently ignored.
		/// </summary>
		public void ResultOk(short a)
		{
			if (m_ResultOkDelegate != null)
			{
				m_ResultOkDelegate.Invoke(a);
				return;
			}
		}

		public void ResultError(short a, short b)
		{
			if (m_ResultErrorDelegate != null)
			{
				m_ResultErrorDelegate.Invoke(a, b);
				return;
			}
		}


		/// <summary>
		/// Starts with no delegates and cookie 0; the provider fills these in after Advise returns
		/// and only then adds the helper to its list.
		/// </summary>
		internal _DMbaxpEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_ResultOkDelegate = null;
			m_ResultErrorDelegate = null;
		}
	}
	

	internal sealed partial class _DMbaxpEvents_EventProvider : _DMbaxpEvents_Event, IDisposable
	{
		/// <summary>
		/// Set once by the constructor; Init can run against it again after the last handler has
		/// been removed.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// One helper per added handler, in add order, shared by both events; null until the first
		/// add and again after the last remove.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null doubles as the "not connected" flag that makes add call Init.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;

		private void Init()
		{
			IConnectionPoint tmp;
			// Interface id of the event interface, built from the byte table; FindConnectionPoint
			// looks up the outgoing interface with this id on the container.
			Guid guid = new Guid(new byte[] 
				{ 0xf2, 0x4c, 0x7c, 0x40, 0xb5, 0x1f, 0xfa, 0x40, 0x86, 0x0a, 
				0x74, 0x3a, 0x3a, 0xb9, 0xaa, 0x6e });


			this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out tmp);
			this.m_ConnectionPoint = (IConnectionPoint) tmp;
			// A fresh list each time Init runs, since the last remove sets it to null.
			this.m_aEventSinkHelpers = new ArrayList();
		}

		public event _DMbaxpEvents_ResultOkEventHandler ResultOk
		{
			add
			{
				// lock(this) serializes add and remove for both events, because they share the
				// list and the connection point.
				lock (this)
				{
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					_DMbaxpEvents_SinkHelper sinkHelper = new _DMbaxpEvents_SinkHelper();
					int tmp;
					// Each handler gets its own Advise and cookie, so two handlers mean two COM
					// connections; if Advise throws, the helper is never added to the list.
					this.m_ConnectionPoint.Advise(sinkHelper, out tmp);
					sinkHelper.m_dwCookie = tmp;
					// The delegate is stored after Advise, so a callback arriving in between finds
					// it null and is ignored.
					sinkHelper.m_ResultOkDelegate = value;
					this.m_aEventSinkHelpers.Add(sinkHelper);
				}
			}
			remove
			{
				lock (this)
				{
					// Null when nothing was ever added or the last handler was already removed;
					// removing then does nothing.
					if (this.m_aEventSinkHelpers != null)
					{
						int count = this.m_aEventSinkHelpers.Count;
						int index = 0;
						if (0 < count)
						{
							do
							{
								_DMbaxpEvents_SinkHelper helper = (_DMbaxpEvents_SinkHelper) this.m_aEventSinkHelpers[index];
								// Only the first helper whose ResultOk delegate equals value is
								// removed, so a handler added twice needs two removes; helpers
								// made for ResultError have a null ResultOk delegate and are
								// skipped.
								if ((helper.m_ResultOkDelegate != null) && (helper.m_ResultOkDelegate.Equals(value) == true))
								{
									this.m_aEventSinkHelpers.RemoveAt(index);
									this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
									// count was read before RemoveAt, so count > 1 means other
									// helpers remain. Example: list [A, B], remove A: count 2, A
									// is removed and unadvised, and the loop ends with [B].
									// Removing B then sees count 1, unadvises it, releases the
									// connection point and nulls both fields, so the next add runs
									// Init again.
									if (count > 1)
									{
										break;
									}
									Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
									break;
								}
								// If value matches no helper, index reaches count and nothing
								// changes.
								index++;
							}
							while (index < count);
						}
					}
				}
			}
		}

		/// <summary>
		/// Mirrors ResultOk step for step, matching on m_ResultErrorDelegate instead; because the
		/// list is shared, count covers both events' helpers, and the release happens on whichever
		/// event removes the last one.
		/// </summary>
		public event _DMbaxpEvents_ResultErrorEventHandler ResultError
		{
			add
			{
				lock (this)
				{
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					_DMbaxpEvents_SinkHelper sinkHelper = new _DMbaxpEvents_SinkHelper();
					int tmp;
					this.m_ConnectionPoint.Advise(sinkHelper, out tmp);
					sinkHelper.m_dwCookie = tmp;
					sinkHelper.m_ResultErrorDelegate = value;
					this.m_aEventSinkHelpers.Add(sinkHelper);
				}
			}
			remove
			{
				lock (this)
				{
					if (this.m_aEventSinkHelpers != null)
					{
						int count = this.m_aEventSinkHelpers.Count;
						int index = 0;
						if (0 < count)
						{
							do
							{
								_DMbaxpEvents_SinkHelper helper = (_DMbaxpEvents_SinkHelper) this.m_aEventSinkHelpers[index];
								if ((helper.m_ResultErrorDelegate != null) && (helper.m_ResultErrorDelegate.Equals(value) == true))
								{
									this.m_aEventSinkHelpers.RemoveAt(index);
									this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
									if (count > 1)
									{
										break;
									}
									Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
									break;
								}
								index++;
							}
							while (index < count);
						}
					}
				}
			}
		}
		
		
		/// <summary>
		/// a must implement IConnectionPointContainer, or the cast throws InvalidCastException; no
		/// connection is made until the first handler is added.
		/// </summary>
		public _DMbaxpEvents_EventProvider(Object a)
		{
			this.m_ConnectionPointContainer = (IConnectionPointContainer)a;
		}

		/// <summary>
		/// Runs the Finalize method found by reflection on this instance, then SuppressFinalize
		/// keeps the GC from running it a second time.
		/// </summary>
		public void Dispose()
		{
			typeof(_DMbaxpEvents_EventProvider)
				.GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic)
				.Invoke(this, null);
			GC.SuppressFinalize(this);
		}
	}


	/// <summary>
	/// Instances are backed by the COM class with this GUID. ComSourceInterfaces names
	/// _DMbaxpEvents as the event source, using the attribute's null-separated,
	/// double-null-terminated list form.
	/// </summary>
	[ComImport]
	[Guid("B39F2751-9393-4463-8058-29ECC28F08C1")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)]
	[ClassInterface(ClassInterfaceType.None)]
	[ComSourceInterfaces("MBAXPLib._DMbaxpEvents\0\0")]
	public class MbaxpClass : _DMbaxp, Mbaxp, _DMbaxpEvents_Event
	{
		/// <summary>
		/// PreserveSig passes each return value through as the COM side gives it instead of
		/// treating it as an HRESULT to convert into an exception.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(0x11)]
		public virtual extern bool ReadHoldingRegisters(short Handle, short SlaveID, int Address, short Quantity, int UpdateRate);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(0x12)]
		public virtual extern bool UpdateEnable(short Handle);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(0x13)]
		public virtual extern bool UpdateDisable(short Handle);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(0x14)]
		public virtual extern bool UpdateOnce(short Handle);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(0x15)]
		public virtual extern bool ReadInputRegisters(short Handle, short SlaveID, int Address, short Quantity, int UpdateRate);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(0x16)]
		public virtual extern bool ReadCoilStatus(short Handle, short SlaveID, int Address, short Quantity, int UpdateRate);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(0x17)]
		public virtual extern bool ReadInputStatus(short Handle, short SlaveID, int Address, short Quantity, int UpdateRate);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(0x18)]
		public virtual extern bool PresetSingleRegister(short Handle, short SlaveID, int Address, int UpdateRate);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(0x19)]
		public virtual extern bool ForceSingleCoil(short Handle, short SlaveID, int Address, int UpdateRate);

		[DispId(0x1a), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern bool ForceMultipleCoils(short Handle, short SlaveID, int Address, short Quantity, int UpdateRate);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x1b)]
		public virtual extern bool PresetMultipleRegisters(short Handle, short SlaveID, int Address, short Quantity, int UpdateRate);

		/// <summary>
		/// Each get_/set_ pair marked SpecialName shares one DispId, making it the getter and
		/// setter of one property indexed by Handle and Index; the setter's last argument, p2, is
		/// the value written.
		/// </summary>
		[SpecialName, DispId(40), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern short get_Coil(short Handle, short Index);
		
		[SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(40)]
		public virtual extern void set_Coil(short Handle, short Index, short p2);
		
		[SpecialName, DispId(0x29), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern int get_Long(short Handle, short Index);
		
		[SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x29)]
		public virtual extern void set_Long(short Handle, short Index, int p2);
		
		[SpecialName, DispId(0x2a), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern float get_Float(short Handle, short Index);
		
		[SpecialName, DispId(0x2a), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void set_Float(short Handle, short Index, float p2);
		
		[SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x2b)]
		public virtual extern double get_Double(short Handle, short Index);
		
		[SpecialName, DispId(0x2b), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void set_Double(short Handle, short Index, double p2);
		
		/// <summary>
		/// The Swap accessors have DispIds of their own, distinct from those of Long, Float and
		/// Double.
		/// </summary>
		[SpecialName, DispId(0x2c), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern int get_LongSwap(short Handle, short Index);
		
		[SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x2c)]
		public virtual extern void set_LongSwap(short Handle, short Index, int p2);
		
		[SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x2d)]
		public virtual extern float get_FloatSwap(short Handle, short Index);
		
		[SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x2d)]
		public virtual extern void set_FloatSwap(short Handle, short Index, float p2);
		
		[SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x2e)]
		public virtual extern double get_DoubleSwap(short Handle, short Index);
		
		[SpecialName, DispId(0x2e), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void set_DoubleSwap(short Handle, short Index, double p2);
		
		/// <summary>
		/// OpenConnection and CloseConnection take no Handle, unlike most other members.
		/// </summary>
		[DispId(0x1c), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern bool OpenConnection();

		[DispId(0x1d), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void CloseConnection();

		[DispId(30), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern bool ReadWriteMultipleRegisters(short Handle, short SlaveID, int ReadAddress, short ReadQuantity, int WriteAddress, short WriteQuantity, int UpdateRate);

		[DispId(0x1f), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern short GetLastError();

		[DispId(0x20), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern bool IsBusy(short Handle);

		[DispId(0x21), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern short GetResult(short Handle);

		[DispId(0x22), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern bool IsConnected();

		/// <summary>
		/// A ref short marshals as a pointer to one short; how many values the COM side reads or
		/// writes through it is up to the callee, with Quantity passed alongside.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x23)]
		public virtual extern short ReadRegisterArray(short Handle, short Index, short Quantity, ref short pRegisters);
		
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x24)]
		public virtual extern short WriteRegisterArray(short Handle, short Index, short Quantity, ref short pRegister);
		
		[DispId(0x25), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern short ReadCoilArray(short Handle, short Index, short Quantity, ref short pCoils);
		
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x26)]
		public virtual extern short WriteCoilArray(short Handle, short Index, short Quantity, ref short pCoils);
		
		/// <summary>
		/// -552 is the standard OLE dispatch id for showing a control's about box.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-552)]
		public virtual extern void AboutBox();
		
		/// <summary>
		/// key is marshaled as a BSTR; the short result comes straight from the control.
		/// </summary>
		[DispId(0x2f), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern short LicenseKey([MarshalAs(UnmanagedType.BStr)] string key);

		/// <summary>
		/// Declared extern with no accessors; their delegate types are the same two that the sink
		/// helper stores and invokes.
		/// </summary>
		public virtual extern event _DMbaxpEvents_ResultOkEventHandler ResultOk;
		public virtual extern event _DMbaxpEvents_ResultErrorEventHandler ResultError;
	}
}
