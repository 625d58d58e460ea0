/*
 * Connects .NET delegates to the COM status bar control's outgoing event interface.
 * IStatusBarEvents_EventProvider wraps the control's IConnectionPointContainer, looks up the event
 * connection point on first subscription, and for each added handler creates one
 * IStatusBarEvents_SinkHelper, advises it, and records it in a list. When the control raises an
 * event, the connection point calls the matching method on every advised sink, and each sink
 * forwards the call only if its own delegate for that event is set. Removing a handler unadvises
 * its sink, and removing the last one, or calling Dispose, releases the connection point so that
 * the next add looks it up again.
 */
namespace MSComctlLib
{
	
	#pragma warning disable 108
	/// <summary>
	/// ClassInterfaceType.None means COM sees no generated class interface, only the implemented
	/// IStatusBarEvents, which is the interface the connection point calls on each sink.
	/// </summary>
	[global::System.Runtime.InteropServices.TypeLibTypeAttribute(((global::System.Int16)(16)))]
	[global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
	public sealed class IStatusBarEvents_SinkHelper : IStatusBarEvents
	{
		/// <summary>
		/// Cookie returned by IConnectionPoint.Advise for this sink; the provider passes it back to
		/// Unadvise when the handler is removed or the provider is disposed.
		/// </summary>
		public int m_dwCookie;
		/// <summary>
		/// The provider fills exactly one delegate slot per sink, so all other event methods on
		/// this sink find their slot null and do nothing.
		/// </summary>
		public IStatusBarEvents_PanelClickEventHandler m_PanelClickDelegate;
		/// <summary>
		/// Called through the connection point for every advised sink; only the sink whose
		/// PanelClick slot holds a handler passes the Panel on, and the rest return without effect.
		/// </summary>
		public void PanelClick(Panel a)
		{
			if (m_PanelClickDelegate != null)
			{
				m_PanelClickDelegate(a);
				return;
			}
		}
		/// <summary>
		/// Slot set only by add_PanelDblClick; matched by delegate equality in
		/// remove_PanelDblClick.
		/// </summary>
		public IStatusBarEvents_PanelDblClickEventHandler m_PanelDblClickDelegate;
		public void PanelDblClick(Panel a)
		{
			if (m_PanelDblClickDelegate != null)
			{
				m_PanelDblClickDelegate(a);
				return;
			}
		}
		/// <summary>
		/// Receives the four mouse values and hands them to the handler unchanged and in the same
		/// order.
		/// </summary>
		public IStatusBarEvents_MouseDownEventHandler m_MouseDownDelegate;
		public void MouseDown(System.Int16 a, System.Int16 b, System.Int32 c, System.Int32 d)
		{
			if (m_MouseDownDelegate != null)
			{
				m_MouseDownDelegate(a, b, c, d);
				return;
			}
		}
		public IStatusBarEvents_MouseMoveEventHandler m_MouseMoveDelegate;
		public void MouseMove(System.Int16 a, System.Int16 b, System.Int32 c, System.Int32 d)
		{
			if (m_MouseMoveDelegate != null)
			{
				m_MouseMoveDelegate(a, b, c, d);
				return;
			}
		}
		public IStatusBarEvents_MouseUpEventHandler m_MouseUpDelegate;
		public void MouseUp(System.Int16 a, System.Int16 b, System.Int32 c, System.Int32 d)
		{
			if (m_MouseUpDelegate != null)
			{
				m_MouseUpDelegate(a, b, c, d);
				return;
			}
		}
		/// <summary>
		/// Click and DblClick carry no arguments, so the sink only checks its slot and invokes it.
		/// </summary>
		public IStatusBarEvents_ClickEventHandler m_ClickDelegate;
		public void Click()
		{
			if (m_ClickDelegate != null)
			{
				m_ClickDelegate();
				return;
			}
		}
		public IStatusBarEvents_DblClickEventHandler m_DblClickDelegate;
		public void DblClick()
		{
			if (m_DblClickDelegate != null)
			{
				m_DblClickDelegate();
				return;
			}
		}
		public IStatusBarEvents_OLEStartDragEventHandler m_OLEStartDragDelegate;
		/// <summary>
		/// Both parameters are ref, so whatever the handler assigns to a or b is visible to the
		/// caller of this method once it returns.
		/// </summary>
		public void OLEStartDrag(ref DataObject a, ref System.Int32 b)
		{
			if (m_OLEStartDragDelegate != null)
			{
				m_OLEStartDragDelegate(ref a, ref b);
				return;
			}
		}
		public IStatusBarEvents_OLEGiveFeedbackEventHandler m_OLEGiveFeedbackDelegate;
		/// <summary>
		/// With no handler in this slot, a and b come back exactly as they were passed in.
		/// </summary>
		public void OLEGiveFeedback(ref System.Int32 a, ref System.Boolean b)
		{
			if (m_OLEGiveFeedbackDelegate != null)
			{
				m_OLEGiveFeedbackDelegate(ref a, ref b);
				return;
			}
		}
		public IStatusBarEvents_OLESetDataEventHandler m_OLESetDataDelegate;
		/// <summary>
		/// Same ref pass-through as OLEStartDrag: the handler may replace the data object or change
		/// the short value.
		/// </summary>
		public void OLESetData(ref DataObject a, ref System.Int16 b)
		{
			if (m_OLESetDataDelegate != null)
			{
				m_OLESetDataDelegate(ref a, ref b);
				return;
			}
		}
		public IStatusBarEvents_OLECompleteDragEventHandler m_OLECompleteDragDelegate;
		/// <summary>
		/// The single int is passed by ref, so a value written by the handler reaches the caller.
		/// </summary>
		public void OLECompleteDrag(ref System.Int32 a)
		{
			if (m_OLECompleteDragDelegate != null)
			{
				m_OLECompleteDragDelegate(ref a);
				return;
			}
		}
		public IStatusBarEvents_OLEDragOverEventHandler m_OLEDragOverDelegate;
		/// <summary>
		/// All seven arguments are forwarded by ref in the same order, so changes made by the
		/// handler to any of them reach the caller.
		/// </summary>
		public void OLEDragOver(ref DataObject a, ref System.Int32 b, ref System.Int16 c, ref System.Int16 d, ref System.Single e, ref System.Single f, ref System.Int16 g)
		{
			if (m_OLEDragOverDelegate != null)
			{
				m_OLEDragOverDelegate(ref a, ref b, ref c, ref d, ref e, ref f, ref g);
				return;
			}
		}
		public IStatusBarEvents_OLEDragDropEventHandler m_OLEDragDropDelegate;
		/// <summary>
		/// Identical to OLEDragOver minus the last short argument; six ref values go to the handler
		/// and come back.
		/// </summary>
		public void OLEDragDrop(ref DataObject a, ref System.Int32 b, ref System.Int16 c, ref System.Int16 d, ref System.Single e, ref System.Single f)
		{
			if (m_OLEDragDropDelegate != null)
			{
				m_OLEDragDropDelegate(ref a, ref b, ref c, ref d, ref e, ref f);
				return;
			}
		}
		
		/// <summary>
		/// Internal, so sinks are created only inside this assembly; a new sink has cookie 0 and no
		/// handlers until an add_ method advises it and fills one slot.
		/// </summary>
		internal IStatusBarEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_PanelClickDelegate = null;
			m_PanelDblClickDelegate = null;
			m_MouseDownDelegate = null;
			m_MouseMoveDelegate = null;
			m_MouseUpDelegate = null;
			m_ClickDelegate = null;
			m_DblClickDelegate = null;
			m_OLEStartDragDelegate = null;
			m_OLEGiveFeedbackDelegate = null;
			m_OLESetDataDelegate = null;
			m_OLECompleteDragDelegate = null;
			m_OLEDragOverDelegate = null;
			m_OLEDragDropDelegate = null;
		}
	}
	
	internal sealed partial class IStatusBarEvents_EventProvider : IStatusBarEvents_Event, global::System.IDisposable
	{
		/// <summary>
		/// Set once by the constructor and used only by Init to find the connection point again
		/// after it has been released.
		/// </summary>
		private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// One entry per currently advised handler; null before the first add and again after the
		/// last remove or Dispose.
		/// </summary>
		private global::System.Collections.ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null means not connected: add_ methods call Init when they see null, and remove_ methods
		/// or Dispose set it back to null after releasing it.
		/// </summary>
		private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
		/// <summary>
		/// Looks up the event connection point on the container and starts a fresh, empty sink
		/// list; every add_ method calls it under the lock whenever m_ConnectionPoint is null.
		/// </summary>
		private void Init()
		{
			global::System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
			// Interface ID passed to FindConnectionPoint to choose which outgoing interface's
			// connection point is returned.
			global::System.Guid g_IID = new global::System.Guid(new byte[]{
                                                                  162,
                                                                  103,
                                                                  56,
                                                                  142,
                                                                  134,
                                                                  133,
                                                                  209,
                                                                  17,
                                                                  177,
                                                                  106,
                                                                  0,
                                                                  192,
                                                                  240,
                                                                  40,
                                                                  54,
                                                                  40});
			// If this call throws, m_ConnectionPoint stays null and the list is not replaced, so
			// the next add_ call tries the lookup again.
			m_ConnectionPointContainer.FindConnectionPoint(ref g_IID, out pCP);
			m_ConnectionPoint = pCP;
			// Any earlier list has already been set to null when the connection point was
			// released, so sinks from an earlier connection are never carried over.
			m_aEventSinkHelpers = new global::System.Collections.ArrayList();
		}
		
		/// <summary>
		/// Each call adds a separate subscription: adding the same handler twice advises two sinks,
		/// and the control then calls it twice per event.
		/// </summary>
		public void add_PanelClick(IStatusBarEvents_PanelClickEventHandler a)
		{
			// Every add_, remove_ and Dispose locks this provider instance, so the list and
			// connection point are never changed by two threads at once.
			global::System.Threading.Monitor.Enter(this);
			try
			{
				// True on the first add and again after the last handler was removed, because
				// removal sets m_ConnectionPoint to null.
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				
				// A new sink is created per handler rather than shared, so each handler has its
				// own cookie and can be unadvised alone.
				IStatusBarEvents_SinkHelper oSink = new IStatusBarEvents_SinkHelper();
				
				int dwCookie = 0;
				
				// Advise happens before the sink is added to the list; if Advise throws, the
				// finally still releases the lock and the list is left as it was.
				m_ConnectionPoint.Advise(oSink, out dwCookie);
				oSink.m_dwCookie = dwCookie;
				oSink.m_PanelClickDelegate = a;
				// The sink is recorded only after it has a cookie, so every listed sink can be
				// passed to Unadvise.
				m_aEventSinkHelpers.Add(oSink);
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Finds the first sink whose PanelClick slot equals the given handler, unadvises it, and
		/// drops the connection point when that sink was the last one; a handler that was never
		/// added, or a null list, leaves everything unchanged.
		/// </summary>
		public void remove_PanelClick(IStatusBarEvents_PanelClickEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					// The count is taken before removal; it is used both as the loop bound and,
					// later, to detect that the removed sink was the only one.
					int cnt = m_aEventSinkHelpers.Count;
					for (int i = 0; i < cnt; i++)
					{
						IStatusBarEvents_SinkHelper oSink = (IStatusBarEvents_SinkHelper) m_aEventSinkHelpers[i];
						// Delegate Equals compares target and method, so a new delegate built from
						// the same method and target matches; sinks of other events never match
						// because only this slot is checked.
						if (oSink.m_PanelClickDelegate != null && oSink.m_PanelClickDelegate.Equals(a))
						{
							// The sink is dropped from the list before Unadvise; if Unadvise
							// throws, the sink is no longer listed, and the finally still releases
							// the lock.
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(oSink.m_dwCookie);
							// Example: with sinks [A, B], removing A sees cnt 2 and keeps the
							// connection point; removing B then sees cnt 1, releases the point and
							// nulls the list, so the next add calls Init again.
							if (cnt <= 1)
							{
								global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							// Stops after one match, so a handler added twice needs two remove
							// calls.
							break;
						}
					}
				}
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Same steps as add_PanelClick, filling the PanelDblClick slot of a new sink.
		/// </summary>
		public void add_PanelDblClick(IStatusBarEvents_PanelDblClickEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				
				IStatusBarEvents_SinkHelper oSink = new IStatusBarEvents_SinkHelper();
				
				int dwCookie = 0;
				
				m_ConnectionPoint.Advise(oSink, out dwCookie);
				oSink.m_dwCookie = dwCookie;
				oSink.m_PanelDblClickDelegate = a;
				m_aEventSinkHelpers.Add(oSink);
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Same search as remove_PanelClick, matching only on the PanelDblClick slot.
		/// </summary>
		public void remove_PanelDblClick(IStatusBarEvents_PanelDblClickEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int cnt = m_aEventSinkHelpers.Count;
					for (int i = 0; i < cnt; i++)
					{
						IStatusBarEvents_SinkHelper oSink = (IStatusBarEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (oSink.m_PanelDblClickDelegate != null && oSink.m_PanelDblClickDelegate.Equals(a))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(oSink.m_dwCookie);
							if (cnt <= 1)
							{
								global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Mouse handlers each get their own sink, so a sink that forwards MouseDown never forwards
		/// MouseMove or MouseUp.
		/// </summary>
		public void add_MouseDown(IStatusBarEvents_MouseDownEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				
				IStatusBarEvents_SinkHelper oSink = new IStatusBarEvents_SinkHelper();
				
				int dwCookie = 0;
				
				m_ConnectionPoint.Advise(oSink, out dwCookie);
				oSink.m_dwCookie = dwCookie;
				oSink.m_MouseDownDelegate = a;
				m_aEventSinkHelpers.Add(oSink);
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Example: sinks [Click h1, MouseDown h2, MouseDown h3]; removing h3 skips index 0 (null
		/// slot) and 1 (h2 is not equal), removes index 2, and keeps the connection point since cnt
		/// was 3.
		/// </summary>
		public void remove_MouseDown(IStatusBarEvents_MouseDownEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int cnt = m_aEventSinkHelpers.Count;
					for (int i = 0; i < cnt; i++)
					{
						IStatusBarEvents_SinkHelper oSink = (IStatusBarEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (oSink.m_MouseDownDelegate != null && oSink.m_MouseDownDelegate.Equals(a))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(oSink.m_dwCookie);
							if (cnt <= 1)
							{
								global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Identical to add_MouseDown except for the slot assigned.
		/// </summary>
		public void add_MouseMove(IStatusBarEvents_MouseMoveEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				
				IStatusBarEvents_SinkHelper oSink = new IStatusBarEvents_SinkHelper();
				
				int dwCookie = 0;
				
				m_ConnectionPoint.Advise(oSink, out dwCookie);
				oSink.m_dwCookie = dwCookie;
				oSink.m_MouseMoveDelegate = a;
				m_aEventSinkHelpers.Add(oSink);
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Removes the first sink whose MouseMove slot equals the handler; a MouseMove handler
		/// passed to another remove_ method is never found there.
		/// </summary>
		public void remove_MouseMove(IStatusBarEvents_MouseMoveEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int cnt = m_aEventSinkHelpers.Count;
					for (int i = 0; i < cnt; i++)
					{
						IStatusBarEvents_SinkHelper oSink = (IStatusBarEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (oSink.m_MouseMoveDelegate != null && oSink.m_MouseMoveDelegate.Equals(a))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(oSink.m_dwCookie);
							if (cnt <= 1)
							{
								global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Advises a new sink that forwards only MouseUp.
		/// </summary>
		public void add_MouseUp(IStatusBarEvents_MouseUpEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				
				IStatusBarEvents_SinkHelper oSink = new IStatusBarEvents_SinkHelper();
				
				int dwCookie = 0;
				
				m_ConnectionPoint.Advise(oSink, out dwCookie);
				oSink.m_dwCookie = dwCookie;
				oSink.m_MouseUpDelegate = a;
				m_aEventSinkHelpers.Add(oSink);
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Releasing here when cnt is 1 affects every event, since all events share the one
		/// connection point.
		/// </summary>
		public void remove_MouseUp(IStatusBarEvents_MouseUpEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int cnt = m_aEventSinkHelpers.Count;
					for (int i = 0; i < cnt; i++)
					{
						IStatusBarEvents_SinkHelper oSink = (IStatusBarEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (oSink.m_MouseUpDelegate != null && oSink.m_MouseUpDelegate.Equals(a))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(oSink.m_dwCookie);
							if (cnt <= 1)
							{
								global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Click subscriptions share the connection point and the list with all other events.
		/// </summary>
		public void add_Click(IStatusBarEvents_ClickEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				
				IStatusBarEvents_SinkHelper oSink = new IStatusBarEvents_SinkHelper();
				
				int dwCookie = 0;
				
				m_ConnectionPoint.Advise(oSink, out dwCookie);
				oSink.m_dwCookie = dwCookie;
				oSink.m_ClickDelegate = a;
				m_aEventSinkHelpers.Add(oSink);
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Works as remove_PanelClick; removing a Click handler that is not present does nothing.
		/// </summary>
		public void remove_Click(IStatusBarEvents_ClickEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int cnt = m_aEventSinkHelpers.Count;
					for (int i = 0; i < cnt; i++)
					{
						IStatusBarEvents_SinkHelper oSink = (IStatusBarEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (oSink.m_ClickDelegate != null && oSink.m_ClickDelegate.Equals(a))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(oSink.m_dwCookie);
							if (cnt <= 1)
							{
								global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Adds a DblClick subscription, calling Init first if no connection point is held.
		/// </summary>
		public void add_DblClick(IStatusBarEvents_DblClickEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				
				IStatusBarEvents_SinkHelper oSink = new IStatusBarEvents_SinkHelper();
				
				int dwCookie = 0;
				
				m_ConnectionPoint.Advise(oSink, out dwCookie);
				oSink.m_dwCookie = dwCookie;
				oSink.m_DblClickDelegate = a;
				m_aEventSinkHelpers.Add(oSink);
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Matches on the DblClick slot only.
		/// </summary>
		public void remove_DblClick(IStatusBarEvents_DblClickEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int cnt = m_aEventSinkHelpers.Count;
					for (int i = 0; i < cnt; i++)
					{
						IStatusBarEvents_SinkHelper oSink = (IStatusBarEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (oSink.m_DblClickDelegate != null && oSink.m_DblClickDelegate.Equals(a))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(oSink.m_dwCookie);
							if (cnt <= 1)
							{
								global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Sinks for drag events follow the same one-handler-per-sink rule, so several OLEStartDrag
		/// handlers each receive the ref arguments in turn, seeing values changed by earlier ones.
		/// </summary>
		public void add_OLEStartDrag(IStatusBarEvents_OLEStartDragEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				
				IStatusBarEvents_SinkHelper oSink = new IStatusBarEvents_SinkHelper();
				
				int dwCookie = 0;
				
				m_ConnectionPoint.Advise(oSink, out dwCookie);
				oSink.m_dwCookie = dwCookie;
				oSink.m_OLEStartDragDelegate = a;
				m_aEventSinkHelpers.Add(oSink);
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Removes one OLEStartDrag subscription; others for the same handler stay advised.
		/// </summary>
		public void remove_OLEStartDrag(IStatusBarEvents_OLEStartDragEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int cnt = m_aEventSinkHelpers.Count;
					for (int i = 0; i < cnt; i++)
					{
						IStatusBarEvents_SinkHelper oSink = (IStatusBarEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (oSink.m_OLEStartDragDelegate != null && oSink.m_OLEStartDragDelegate.Equals(a))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(oSink.m_dwCookie);
							if (cnt <= 1)
							{
								global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Adds an OLEGiveFeedback subscription on a new sink.
		/// </summary>
		public void add_OLEGiveFeedback(IStatusBarEvents_OLEGiveFeedbackEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				
				IStatusBarEvents_SinkHelper oSink = new IStatusBarEvents_SinkHelper();
				
				int dwCookie = 0;
				
				m_ConnectionPoint.Advise(oSink, out dwCookie);
				oSink.m_dwCookie = dwCookie;
				oSink.m_OLEGiveFeedbackDelegate = a;
				m_aEventSinkHelpers.Add(oSink);
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Same removal pattern, checking the OLEGiveFeedback slot.
		/// </summary>
		public void remove_OLEGiveFeedback(IStatusBarEvents_OLEGiveFeedbackEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int cnt = m_aEventSinkHelpers.Count;
					for (int i = 0; i < cnt; i++)
					{
						IStatusBarEvents_SinkHelper oSink = (IStatusBarEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (oSink.m_OLEGiveFeedbackDelegate != null && oSink.m_OLEGiveFeedbackDelegate.Equals(a))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(oSink.m_dwCookie);
							if (cnt <= 1)
							{
								global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Adds an OLESetData subscription on a new sink.
		/// </summary>
		public void add_OLESetData(IStatusBarEvents_OLESetDataEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				
				IStatusBarEvents_SinkHelper oSink = new IStatusBarEvents_SinkHelper();
				
				int dwCookie = 0;
				
				m_ConnectionPoint.Advise(oSink, out dwCookie);
				oSink.m_dwCookie = dwCookie;
				oSink.m_OLESetDataDelegate = a;
				m_aEventSinkHelpers.Add(oSink);
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Same removal pattern, checking the OLESetData slot.
		/// </summary>
		public void remove_OLESetData(IStatusBarEvents_OLESetDataEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int cnt = m_aEventSinkHelpers.Count;
					for (int i = 0; i < cnt; i++)
					{
						IStatusBarEvents_SinkHelper oSink = (IStatusBarEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (oSink.m_OLESetDataDelegate != null && oSink.m_OLESetDataDelegate.Equals(a))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(oSink.m_dwCookie);
							if (cnt <= 1)
							{
								global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Adds an OLECompleteDrag subscription on a new sink.
		/// </summary>
		public void add_OLECompleteDrag(IStatusBarEvents_OLECompleteDragEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				
				IStatusBarEvents_SinkHelper oSink = new IStatusBarEvents_SinkHelper();
				
				int dwCookie = 0;
				
				m_ConnectionPoint.Advise(oSink, out dwCookie);
				oSink.m_dwCookie = dwCookie;
				oSink.m_OLECompleteDragDelegate = a;
				m_aEventSinkHelpers.Add(oSink);
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Same removal pattern, checking the OLECompleteDrag slot.
		/// </summary>
		public void remove_OLECompleteDrag(IStatusBarEvents_OLECompleteDragEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int cnt = m_aEventSinkHelpers.Count;
					for (int i = 0; i < cnt; i++)
					{
						IStatusBarEvents_SinkHelper oSink = (IStatusBarEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (oSink.m_OLECompleteDragDelegate != null && oSink.m_OLECompleteDragDelegate.Equals(a))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(oSink.m_dwCookie);
							if (cnt <= 1)
							{
								global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Adds an OLEDragOver subscription on a new sink.
		/// </summary>
		public void add_OLEDragOver(IStatusBarEvents_OLEDragOverEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				
				IStatusBarEvents_SinkHelper oSink = new IStatusBarEvents_SinkHelper();
				
				int dwCookie = 0;
				
				m_ConnectionPoint.Advise(oSink, out dwCookie);
				oSink.m_dwCookie = dwCookie;
				oSink.m_OLEDragOverDelegate = a;
				m_aEventSinkHelpers.Add(oSink);
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Same removal pattern, checking the OLEDragOver slot.
		/// </summary>
		public void remove_OLEDragOver(IStatusBarEvents_OLEDragOverEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int cnt = m_aEventSinkHelpers.Count;
					for (int i = 0; i < cnt; i++)
					{
						IStatusBarEvents_SinkHelper oSink = (IStatusBarEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (oSink.m_OLEDragOverDelegate != null && oSink.m_OLEDragOverDelegate.Equals(a))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(oSink.m_dwCookie);
							if (cnt <= 1)
							{
								global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Adds an OLEDragDrop subscription on a new sink.
		/// </summary>
		public void add_OLEDragDrop(IStatusBarEvents_OLEDragDropEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				
				IStatusBarEvents_SinkHelper oSink = new IStatusBarEvents_SinkHelper();
				
				int dwCookie = 0;
				
				m_ConnectionPoint.Advise(oSink, out dwCookie);
				oSink.m_dwCookie = dwCookie;
				oSink.m_OLEDragDropDelegate = a;
				m_aEventSinkHelpers.Add(oSink);
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Same removal pattern, checking the OLEDragDrop slot; as with every remove_ method, a
		/// null list means nothing is advised and the call does nothing.
		/// </summary>
		public void remove_OLEDragDrop(IStatusBarEvents_OLEDragDropEventHandler a)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int cnt = m_aEventSinkHelpers.Count;
					for (int i = 0; i < cnt; i++)
					{
						IStatusBarEvents_SinkHelper oSink = (IStatusBarEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (oSink.m_OLEDragDropDelegate != null && oSink.m_OLEDragDropDelegate.Equals(a))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(oSink.m_dwCookie);
							if (cnt <= 1)
							{
								global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Only casts and stores the object; an object not implementing IConnectionPointContainer
		/// throws InvalidCastException here, and no COM call is made until the first add.
		/// </summary>
		public IStatusBarEvents_EventProvider(object pObj)
		{
			m_ConnectionPointContainer = (global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)pObj;
		}
		public void Dispose()
		{
			// Unadvises every sink and releases the connection point now; SuppressFinalize then keeps
			// the runtime from finalizing the object once Dispose has run.
			global::System.Threading.Monitor.Enter(this);
			try
			{
				// After the first Dispose, or when nothing was ever added, m_ConnectionPoint is
				// null and this block is skipped, so repeated calls do nothing.
				if (m_ConnectionPoint != null)
				{
					// Unadvises every listed sink whatever its event, so all handlers stop
					// receiving calls; a later add_ call would run Init and connect again.
					foreach (IStatusBarEvents_SinkHelper oSink in m_aEventSinkHelpers)
					{
						m_ConnectionPoint.Unadvise(oSink.m_dwCookie);
					}
					global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
					m_ConnectionPoint = null;
					m_aEventSinkHelpers = null;
				}
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
			global::System.GC.SuppressFinalize(this);
		}
	}
}
