/*
 * Bridges COM objects and their connection-point events into .NET. Each event provider wraps a
 * connection-point container and, on the first subscription, looks up the connection point for one
 * outgoing dispatch interface. Every added handler then gets its own sink helper, which is advised
 * on that point and keeps the returned cookie. When the server fires an event through the dispatch
 * interface, the sink forwards it to its stored delegate. Removing a handler unadvises its sink;
 * the finalizer or Dispose unadvises whatever remains, and the remaining types declare COM classes
 * and interfaces whose members the runtime implements.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using System.Reflection;
using System.Threading;
namespace Interop.WEBSvr2
{
	/// <summary>
	/// Receives DServer_events calls from the COM server. The class interface is suppressed so COM
	/// sees only the implemented dispatch interface. The provider's add methods fill only one of
	/// the two delegate fields, so the other method does nothing for that sink.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class DServer_events_SinkHelper : DServer_events
	{
		/// <summary>
		/// Cookie that Advise returns through an out argument, needed later to Unadvise this sink.
		/// It is zero until the sink has been advised.
		/// </summary>
		public int m_dwCookie;
		public DServer_events_DebugASPPageEventHandler m_DebugASPPageDelegate;
		public DServer_events_PageRequestedEventHandler m_PageRequestedDelegate;
		/// <summary>
		/// The delegate is called with ref, so any value a handler writes to outStartDebugger flows
		/// back to the COM caller. With no delegate the flag is returned unchanged.
		/// </summary>
		public void DebugASPPage(ref bool outStartDebugger)
		{
			if (m_DebugASPPageDelegate != null)
			{
				m_DebugASPPageDelegate(ref outStartDebugger);
			}
		}

		/// <summary>
		/// Without a delegate the call is ignored, which is what happens on sinks created by
		/// add_DebugASPPage.
		/// </summary>
		public void PageRequested(Request RequestObject, Response ResponseObject)
		{
			if (m_PageRequestedDelegate != null)
			{
				m_PageRequestedDelegate(RequestObject, ResponseObject);
			}
		}

		internal DServer_events_SinkHelper()
		{
			m_dwCookie = 0;
			m_DebugASPPageDelegate = null;
			m_PageRequestedDelegate = null;
		}
	}
	internal sealed partial class DServer_events_EventProvider : DServer_events_Event, IDisposable
	{
		/// <summary>
		/// Supplied by the constructor and used only by Init to find the connection point.
		/// </summary>
		private UCOMIConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// One sink per added handler, in the order they were added. It is null before the first
		/// add and again after the last remove.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Found lazily in Init. Null means not connected, and the add methods use that to decide
		/// whether to call Init.
		/// </summary>
		private UCOMIConnectionPoint m_ConnectionPoint;
		/// <summary>
		/// Looks up the connection point for DServer_events (the GUID equals that interface's IID)
		/// and starts a fresh sink list. Callers run it under the provider lock, before any Advise.
		/// </summary>
		private void Init()
		{
			Guid guid = new Guid("{E185D655-B192-11D4-99AE-0008C724300C}");
			m_ConnectionPointContainer.FindConnectionPoint(ref guid, out m_ConnectionPoint);

			m_aEventSinkHelpers = new ArrayList();
		}

		public void add_DebugASPPage(DServer_events_DebugASPPageEventHandler handler)
		{
			// Locks on the provider itself, so add, remove and the finalizer never change the sink
			// list or the connection point at the same time.
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				DServer_events_SinkHelper sink = new DServer_events_SinkHelper();
				// Advise runs before the delegate is set and before the sink joins the list, so if
				// Advise throws, nothing is stored. A handler added twice gets two sinks and two
				// cookies.
				m_ConnectionPoint.Advise(sink, out sink.m_dwCookie);
				sink.m_DebugASPPageDelegate = (DServer_events_DebugASPPageEventHandler)System.Delegate.Combine(sink.m_DebugASPPageDelegate, handler);
				m_aEventSinkHelpers.Add(sink);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		public void remove_DebugASPPage(DServer_events_DebugASPPageEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				// Count is read once; the loop breaks right after RemoveAt, so the shifted list is
				// never indexed with a stale bound. With no sink list there is nothing to remove.
				if (m_aEventSinkHelpers == null) return;
				int count = m_aEventSinkHelpers.Count;
				for (int i = 0; i < count; i ++)
				{
					DServer_events_SinkHelper sink = (DServer_events_SinkHelper)m_aEventSinkHelpers[i];
					// Only the first sink holding an equal delegate is detached, so a handler
					// added twice needs two removes. Example: with the list [A, B, A], removing A
					// takes index 0 and leaves [B, A].
					if ((sink.m_DebugASPPageDelegate != null) && (sink.m_DebugASPPageDelegate.Equals(handler)))
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(sink.m_dwCookie);
						// count is the size before RemoveAt, so 1 means the list has just become
						// empty. The point is released and both fields are reset, so the next add
						// runs Init again.
						if (count == 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Mirrors add_DebugASPPage but fills the PageRequested delegate, so each sink made here
		/// forwards only PageRequested.
		/// </summary>
		public void add_PageRequested(DServer_events_PageRequestedEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				DServer_events_SinkHelper sink = new DServer_events_SinkHelper();
				m_ConnectionPoint.Advise(sink, out sink.m_dwCookie);
				sink.m_PageRequestedDelegate = (DServer_events_PageRequestedEventHandler)System.Delegate.Combine(sink.m_PageRequestedDelegate, handler);
				m_aEventSinkHelpers.Add(sink);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Uses the same matching and teardown as remove_DebugASPPage. Sinks for both events share
		/// one list and one connection point, so the point is released only when the last sink of
		/// either kind goes.
		/// </summary>
		public void remove_PageRequested(DServer_events_PageRequestedEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers == null) return;
				int count = m_aEventSinkHelpers.Count;
				for (int i = 0; i < count; i ++)
				{
					DServer_events_SinkHelper sink = (DServer_events_SinkHelper)m_aEventSinkHelpers[i];
					if ((sink.m_PageRequestedDelegate != null) && (sink.m_PageRequestedDelegate.Equals(handler)))
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(sink.m_dwCookie);
						if (count == 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// The cast throws InvalidCastException if the object is not a connection-point container.
		/// Nothing is looked up until the first add.
		/// </summary>
		public DServer_events_EventProvider(Object container)
		{
			m_ConnectionPointContainer = (UCOMIConnectionPointContainer)container;
		}

		/// <summary>
		/// Explicit interface events route += and -= on DServer_events_Event to the add and remove
		/// methods.
		/// </summary>
		event DServer_events_PageRequestedEventHandler DServer_events_Event.PageRequested
		{
			add { add_PageRequested(value); }
			remove { remove_PageRequested(value); }
		}

		event DServer_events_DebugASPPageEventHandler DServer_events_Event.DebugASPPage
		{
			add { add_DebugASPPage(value); }
			remove { remove_DebugASPPage(value); }
		}

		/// <summary>
		/// Unadvises every remaining sink by its cookie and then releases the connection point.
		/// This is skipped when the provider was never connected or removes already emptied it.
		/// Exceptions are swallowed so a failing COM call cannot escape the finalizer.
		/// </summary>
		~DServer_events_EventProvider()
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint != null)
				{
					foreach (DServer_events_SinkHelper sink in m_aEventSinkHelpers)
					{
						m_ConnectionPoint.Unadvise(sink.m_dwCookie);
					}
					Marshal.ReleaseComObject(m_ConnectionPoint);
				}
			}
			catch (Exception)
			{
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		public void Dispose()
		{
			// Runs the finalizer body through reflection to detach now, then suppresses
			// finalization so the GC does not repeat that cleanup.
			GetType().GetMethod("Finalize", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(this, null);
			GC.SuppressFinalize(this);
		}
	}
	/// <summary>
	/// Receives Parse calls from the text-parser COM object and forwards them to the single
	/// delegate set by add_Parse.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class DTextParser_events_SinkHelper : DTextParser_events
	{
		public int m_dwCookie;
		public DTextParser_events_ParseEventHandler m_ParseDelegate;
		/// <summary>
		/// MarkedString is passed by ref, so a handler can replace the marked text and the new
		/// string is returned to the COM caller.
		/// </summary>
		public void Parse(int StartMarkIndex, int EndMarkIndex, ref string MarkedString)
		{
			if (m_ParseDelegate != null)
			{
				m_ParseDelegate(StartMarkIndex, EndMarkIndex, ref MarkedString);
			}
		}

		internal DTextParser_events_SinkHelper()
		{
			m_dwCookie = 0;
			m_ParseDelegate = null;
		}
	}
	internal sealed partial class DTextParser_events_EventProvider : DTextParser_events_Event, IDisposable
	{
		private UCOMIConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Null until the first add_Parse and again after the last sink is removed.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		private UCOMIConnectionPoint m_ConnectionPoint;
		/// <summary>
		/// Finds the connection point for DTextParser_events; the GUID equals that interface's IID.
		/// </summary>
		private void Init()
		{
			Guid guid = new Guid("{E185D664-B192-11D4-99AE-0008C724300C}");
			m_ConnectionPointContainer.FindConnectionPoint(ref guid, out m_ConnectionPoint);

			m_aEventSinkHelpers = new ArrayList();
		}

		public void add_Parse(DTextParser_events_ParseEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				DTextParser_events_SinkHelper sink = new DTextParser_events_SinkHelper();
				// The cookie is stored on the sink so that remove_Parse or the finalizer can
				// Unadvise it.
				m_ConnectionPoint.Advise(sink, out sink.m_dwCookie);
				sink.m_ParseDelegate = (DTextParser_events_ParseEventHandler)System.Delegate.Combine(sink.m_ParseDelegate, handler);
				m_aEventSinkHelpers.Add(sink);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		public void remove_Parse(DTextParser_events_ParseEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				// If no handler was ever added, Init has not run and the list is null: nothing to remove.
				if (m_aEventSinkHelpers == null) return;
				int count = m_aEventSinkHelpers.Count;
				for (int i = 0; i < count; i ++)
				{
					DTextParser_events_SinkHelper sink = (DTextParser_events_SinkHelper)m_aEventSinkHelpers[i];
					// Only the first sink with an equal delegate is detached, so duplicate
					// handlers need one remove per add.
					if ((sink.m_ParseDelegate != null) && (sink.m_ParseDelegate.Equals(handler)))
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(sink.m_dwCookie);
						// count was read before RemoveAt, so 1 means this was the last sink. The
						// point is released and the fields reset, so a later add calls Init again.
						if (count == 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		public DTextParser_events_EventProvider(Object container)
		{
			m_ConnectionPointContainer = (UCOMIConnectionPointContainer)container;
		}

		event DTextParser_events_ParseEventHandler DTextParser_events_Event.Parse
		{
			add { add_Parse(value); }
			remove { remove_Parse(value); }
		}

		/// <summary>
		/// Does the same cleanup as the DServer_events provider: it unadvises all remaining sinks,
		/// releases the point and ignores exceptions.
		/// </summary>
		~DTextParser_events_EventProvider()
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint != null)
				{
					foreach (DTextParser_events_SinkHelper sink in m_aEventSinkHelpers)
					{
						m_ConnectionPoint.Unadvise(sink.m_dwCookie);
					}
					Marshal.ReleaseComObject(m_ConnectionPoint);
				}
			}
			catch (Exception)
			{
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		public void Dispose()
		{
			GetType().GetMethod("Finalize", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(this, null);
			GC.SuppressFinalize(this);
		}
	}
	/// <summary>
	/// The CoClass attribute lets new CASPApplication() create a CASPApplicationClass instance.
	/// </summary>
	[ComImport()]
	[Guid("E185D669-B192-11D4-99AE-0008C724300C")]
	[CoClass(typeof(CASPApplicationClass))]
	public interface CASPApplication : ICASPApplication
	{
	}
	/// <summary>
	/// The runtime's COM wrapper supplies the extern members and calls the COM object by the listed
	/// DispIds. The Value accessors share DispId 0, the default member, keyed by a string.
	/// let_Value assigns by value and set_Value by reference, matching COM property put and putref.
	/// </summary>
	[ComImport()]
	[Guid("E185D668-B192-11D4-99AE-0008C724300C")]
	[DefaultMember("Value")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class CASPApplicationClass : ICASPApplication, CASPApplication
	{
		[DispId(1610743808)]
		public virtual extern void Lock();
		[DispId(1610743809)]
		public virtual extern void Unlock();
		[SpecialName]
		[DispId(0)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object get_Value([In, MarshalAs(UnmanagedType.BStr)] string bstrKey);
		[SpecialName]
		[DispId(0)]
		public virtual extern void let_Value([In, MarshalAs(UnmanagedType.BStr)] string bstrKey, [In, MarshalAs(UnmanagedType.Struct)] object outValue);
		[SpecialName]
		[DispId(0)]
		public virtual extern void set_Value([In, MarshalAs(UnmanagedType.BStr)] string bstrKey, [In, MarshalAs(UnmanagedType.Struct)] object outValue);
	}
	[ComImport()]
	[Guid("E185D666-B192-11D4-99AE-0008C724300C")]
	[CoClass(typeof(CASPServerClass))]
	public interface CASPServer : ICASPServer
	{
	}
	/// <summary>
	/// The class is hidden in the type library but creatable. CreateObject has DispId 0 and is the
	/// default member, so a late-bound default call on the object goes to it with a ProgID.
	/// </summary>
	[ComImport()]
	[Guid("E185D665-B192-11D4-99AE-0008C724300C")]
	[DefaultMember("CreateObject")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FHidden)]
	[ClassInterface(ClassInterfaceType.None)]
	public class CASPServerClass : ICASPServer, CASPServer
	{
		[DispId(1610743811)]
		public virtual extern void Execute([In, MarshalAs(UnmanagedType.BStr)] string FilePath);
		[DispId(1610743812)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object GetLastError();
		[DispId(1610743813)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string HTMLEncode([In, MarshalAs(UnmanagedType.BStr)] string inString);
		[DispId(1610743814)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string MapPath([In, MarshalAs(UnmanagedType.BStr)] string inString);
		[DispId(1610743815)]
		public virtual extern void Transfer([In, MarshalAs(UnmanagedType.BStr)] string FilePath);
		[DispId(1610743816)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string URLEncode([In, MarshalAs(UnmanagedType.BStr)] string inString);
		[DispId(0)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object CreateObject([In, MarshalAs(UnmanagedType.BStr)] string ProgID);
	}
	[ComImport()]
	[Guid("E185D66F-B192-11D4-99AE-0008C724300C")]
	[CoClass(typeof(CASPSessionClass))]
	public interface CASPSession : ICASPSession
	{
	}
	/// <summary>
	/// Abandon uses PreserveSig and returns void, so a failing HRESULT from the COM call is not
	/// raised as an exception.
	/// </summary>
	[ComImport()]
	[Guid("E185D66E-B192-11D4-99AE-0008C724300C")]
	[ClassInterface(ClassInterfaceType.None)]
	[DefaultMember("Value")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class CASPSessionClass : ICASPSession, CASPSession
	{
		[PreserveSig]
		[DispId(1610743818)]
		public virtual extern void Abandon();
		[SpecialName]
		[DispId(0)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object get_Value([In, MarshalAs(UnmanagedType.BStr)] string bstrIndex);
		[SpecialName]
		[DispId(0)]
		public virtual extern void let_Value([In, MarshalAs(UnmanagedType.BStr)] string bstrIndex, [In, MarshalAs(UnmanagedType.Struct)] object outValue);
		[SpecialName]
		[DispId(0)]
		public virtual extern void set_Value([In, MarshalAs(UnmanagedType.BStr)] string bstrIndex, [In, MarshalAs(UnmanagedType.Struct)] object outValue);
	}
	[ComImport()]
	[Guid("E185D66C-B192-11D4-99AE-0008C724300C")]
	[CoClass(typeof(CHTTPCookieClass))]
	public interface CHTTPCookie : ICHTTPCookie
	{
	}
	/// <summary>
	/// GetEnumerator has DispId -4, the standard new-enum member. The custom marshaler wraps the
	/// COM enumerator as an IEnumerator so foreach works on the object.
	/// </summary>
	[ComImport()]
	[Guid("E185D66B-B192-11D4-99AE-0008C724300C")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class CHTTPCookieClass : ICHTTPCookie, CHTTPCookie, IEnumerable
	{
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		public virtual extern IEnumerator GetEnumerator();
	}
	[ComImport()]
	[Guid("E185D65D-B192-11D4-99AE-0008C724300C")]
	[CoClass(typeof(CollectionClass))]
	public interface Collection : ICollection
	{
	}
	/// <summary>
	/// Index is Optional and marshaled as a VARIANT, so get_Item accepts any value as the index.
	/// Add returns the resulting item as an IDispatch object.
	/// </summary>
	[ComImport()]
	[Guid("E185D65C-B192-11D4-99AE-0008C724300C")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class CollectionClass : ICollection, Collection, IEnumerable
	{
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		public virtual extern IEnumerator GetEnumerator();
		[DispId(1610743810)]
		public virtual extern void RemoveAll();
		[DispId(1)]
		public virtual extern void Clear();
		[DispId(3)]
		public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Item);
		[SpecialName]
		[DispId(0)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object get_Item([In, Optional, MarshalAs(UnmanagedType.Struct)] object Index);
		[DispId(1610743813)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object Add([In, MarshalAs(UnmanagedType.BStr)] string Key, [In, MarshalAs(UnmanagedType.Struct)] object Value);
	}
	/// <summary>
	/// This is the dispatch-only source interface the text parser calls, and the sink helper
	/// implements it. Parse has DispId 0, the interface's default member.
	/// </summary>
	[ComImport()]
	[DefaultMember("Parse")]
	[Guid("E185D664-B192-11D4-99AE-0008C724300C")]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface DTextParser_events
	{
		[PreserveSig]
		[DispId(0)]
		void Parse([In] int StartMarkIndex, [In] int EndMarkIndex, [In, MarshalAs(UnmanagedType.BStr)] ref string MarkedString);
	}
	/// <summary>
	/// ComVisible(false) keeps these delegate types out of what COM sees. Their signatures copy the
	/// source methods, so a sink can forward arguments unchanged, ref ones included.
	/// </summary>
	[ComVisible(false)]
	public delegate void DTextParser_events_ParseEventHandler([In] int StartMarkIndex, [In] int EndMarkIndex, [In, MarshalAs(UnmanagedType.BStr)] ref string MarkedString);
	[ComVisible(false)]
	public delegate void DServer_events_DebugASPPageEventHandler([In, Out] ref bool outStartDebugger);
	[ComVisible(false)]
	public delegate void DServer_events_PageRequestedEventHandler([In, MarshalAs(UnmanagedType.Interface)] Request RequestObject, [In, MarshalAs(UnmanagedType.Interface)] Response ResponseObject);
	/// <summary>
	/// The server calls these members by DispId, so the numbers here must match the ones it fires.
	/// </summary>
	[ComImport()]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	[Guid("E185D655-B192-11D4-99AE-0008C724300C")]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface DServer_events
	{
		[PreserveSig]
		[DispId(1610612740)]
		void PageRequested([In, MarshalAs(UnmanagedType.Interface)] Request RequestObject, [In, MarshalAs(UnmanagedType.Interface)] Response ResponseObject);
		[PreserveSig]
		[DispId(1610612737)]
		void DebugASPPage([In, Out] ref bool outStartDebugger);
	}
	/// <summary>
	/// ComEventInterface pairs this event interface with DServer_events and the provider class.
	/// Subscribing to these events on a COM object therefore makes the runtime create a
	/// DServer_events_EventProvider over that object.
	/// </summary>
	[ComEventInterface(typeof(DServer_events), typeof(DServer_events_EventProvider))]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ComVisible(false)]
	public interface DServer_events_Event
	{
		[DispId(1610612740)]
		event DServer_events_PageRequestedEventHandler PageRequested;
		[DispId(1610612737)]
		event DServer_events_DebugASPPageEventHandler DebugASPPage;
	}
}
