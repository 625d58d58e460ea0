/*
 * Bridges a COM object's outgoing event interface to .NET delegates. The constructor keeps the
 * object as a connection point container, and the first add_ call runs Init, which finds the
 * connection point and starts the helper list. Each add_ call creates a new sink helper, advises
 * it on the connection point to get a cookie, puts the delegate in that event's slot of the helper
 * and keeps the helper in the list. Each remove_ call unadvises the first helper whose slot for
 * that event equals the handler, and releases the connection point once the list has emptied;
 * Dispose unadvises every helper at once. Add, remove and Dispose all run under a lock on this
 * instance.
 */
namespace NorviTix
{
	using System;
	using System.Runtime.InteropServices;
	using System.Runtime.InteropServices.ComTypes;
	using System.Collections;
	using System.Threading;

	internal sealed partial class _DNCTWavRecordEvents_EventProvider : _DNCTWavRecordEvents_Event , IDisposable
	{
		/// <summary>
		/// Set once by the constructor and kept for the object's life; Init asks it for the
		/// connection point each time the connection is opened, including reopening after Dispose
		/// or the last remove.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds one sink helper per live subscription, in the order added, across all events. It
		/// is null exactly when m_ConnectionPoint is null, because Init creates both and the remove
		/// methods and Dispose clear both together.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null means no connection is open; every add_ method tests this to decide whether Init
		/// must run before advising.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;

		#region InnerClass Init...
		/// <summary>
		/// Reached only from the add_ methods while they hold the instance lock and
		/// m_ConnectionPoint is null, so it never runs twice for the same open connection.
		/// </summary>
		private void Init()
		{
			IConnectionPoint tempConnectionPoint = null;
			Guid eventsGuid;
			// The sixteen bytes become the Guid handed to FindConnectionPoint, which selects the
			// outgoing interface to connect to.
			byte[] guidBytes = new byte[] { 165, 14, 202, 115, 180, 212, 211, 17, 158, 118, 0, 192, 223, 129, 34, 185 };
			eventsGuid = new Guid( guidBytes);
			m_ConnectionPointContainer.FindConnectionPoint( ref eventsGuid, out tempConnectionPoint);
			// The field is set only after FindConnectionPoint returns, and the list is created
			// after that. If the lookup throws, both fields stay null and the next add_ call tries
			// Init again.
			m_ConnectionPoint = tempConnectionPoint;
			m_aEventSinkHelpers = new ArrayList();
		}
		#endregion
		/// <summary>
		/// Each call makes a separate subscription: adding the same handler twice creates two
		/// helpers with two cookies, and it must then be removed twice to stop both.
		/// </summary>
		public void add_GainChange( _DNCTWavRecordEvents_GainChangeEventHandler e)
		{
			// Every add_, remove_ and Dispose locks this same instance, so the list and the
			// connection point are never changed by two threads at once.
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DNCTWavRecordEvents_SinkHelper helper = new _DNCTWavRecordEvents_SinkHelper();
				int cookie;
				// Advise registers the helper with the COM object and returns the cookie that
				// Unadvise needs later. If it throws, the helper is never stored, so no list entry
				// exists without a cookie.
				m_ConnectionPoint.Advise( (Object)helper, out cookie);
				helper.m_dwCookie = cookie;
				// The helper carries only this event's delegate; its other delegate slots stay
				// null, which is how the remove methods for other events pass over it.
				helper.m_GainChangeDelegate = e;
				// Keeping the helper in the list keeps it and its cookie reachable until a remove_
				// method or Dispose unadvises it.
				m_aEventSinkHelpers.Add( (Object)helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes at most one subscription per call: the first helper, in add order, whose
		/// GainChange delegate equals e. A handler that was never added matches nothing, and the
		/// call changes no state.
		/// </summary>
		public void remove_GainChange( _DNCTWavRecordEvents_GainChangeEventHandler e)
		{
			Monitor.Enter(this);
			try
			{
				// Null here means nothing is subscribed, either before the first add or after the
				// last remove or a Dispose.
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				// Count is read before any removal. The loop still stays in range because it
				// returns immediately after its single RemoveAt.
				int count = m_aEventSinkHelpers.Count;
				for (int index = 0; index < count; index++)
				{
					_DNCTWavRecordEvents_SinkHelper helper = (_DNCTWavRecordEvents_SinkHelper) m_aEventSinkHelpers[index];
					// Delegate Equals compares target and method, so a separately created delegate
					// for the same method on the same object still matches.
					if ((helper.m_GainChangeDelegate != null) && helper.m_GainChangeDelegate.Equals( e))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						// The helper is taken out of the list first and then unadvised with the
						// cookie returned when it was added.
						m_ConnectionPoint.Unadvise( helper.m_dwCookie);
						// count is the size before removal, so this holds when the removed helper
						// was the last one. Example: with two subscriptions the first remove sees
						// count 2 and keeps the connection; the second sees count 1 and releases
						// it.
						if (count <= 1)
						{
							// Releasing the connection point and clearing both fields returns the
							// provider to its starting state, so the next add_ call runs Init
							// again.
							Marshal.ReleaseComObject( m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						return;
					}
				}
				return;
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Same steps as add_GainChange, with the handler stored in the EndPlay slot of a new
		/// helper.
		/// </summary>
		public void add_EndPlay( _DNCTWavRecordEvents_EndPlayEventHandler e)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DNCTWavRecordEvents_SinkHelper helper = new _DNCTWavRecordEvents_SinkHelper();
				int cookie;
				m_ConnectionPoint.Advise( (Object)helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_EndPlayDelegate = e;
				m_aEventSinkHelpers.Add( (Object)helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Matches on the EndPlay slot only, so a helper added for another event is never removed
		/// here even when it wraps the same method.
		/// </summary>
		public void remove_EndPlay( _DNCTWavRecordEvents_EndPlayEventHandler e)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int count = m_aEventSinkHelpers.Count;
				for (int index = 0; index < count; index++)
				{
					_DNCTWavRecordEvents_SinkHelper helper = (_DNCTWavRecordEvents_SinkHelper) m_aEventSinkHelpers[index];
					if ((helper.m_EndPlayDelegate != null) && helper.m_EndPlayDelegate.Equals( e))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise( helper.m_dwCookie);
						// count includes helpers added for every event, so the connection stays
						// open while any subscription of any event remains.
						if (count <= 1)
						{
							Marshal.ReleaseComObject( m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						return;
					}
				}
				return;
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Every EndRecord handler gets its own helper and cookie, and the first subscription of
		/// any event opens the connection.
		/// </summary>
		public void add_EndRecord( _DNCTWavRecordEvents_EndRecordEventHandler e)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DNCTWavRecordEvents_SinkHelper helper = new _DNCTWavRecordEvents_SinkHelper();
				int cookie;
				m_ConnectionPoint.Advise( (Object)helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_EndRecordDelegate = e;
				m_aEventSinkHelpers.Add( (Object)helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Returns without change when no helper holds an equal EndRecord delegate, leaving the
		/// other subscriptions and the connection as they were.
		/// </summary>
		public void remove_EndRecord( _DNCTWavRecordEvents_EndRecordEventHandler e)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int count = m_aEventSinkHelpers.Count;
				for (int index = 0; index < count; index++)
				{
					_DNCTWavRecordEvents_SinkHelper helper = (_DNCTWavRecordEvents_SinkHelper) m_aEventSinkHelpers[index];
					if ((helper.m_EndRecordDelegate != null) && helper.m_EndRecordDelegate.Equals( e))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise( helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject( m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						return;
					}
				}
				return;
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Adds a BlockPlay subscription through a new helper, advising before the delegate is
		/// stored.
		/// </summary>
		public void add_BlockPlay( _DNCTWavRecordEvents_BlockPlayEventHandler e)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DNCTWavRecordEvents_SinkHelper helper = new _DNCTWavRecordEvents_SinkHelper();
				int cookie;
				m_ConnectionPoint.Advise( (Object)helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_BlockPlayDelegate = e;
				m_aEventSinkHelpers.Add( (Object)helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes the first helper whose BlockPlay delegate equals e; the list and connection are
		/// cleared only if it was the last helper of any event.
		/// </summary>
		public void remove_BlockPlay( _DNCTWavRecordEvents_BlockPlayEventHandler e)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int count = m_aEventSinkHelpers.Count;
				for (int index = 0; index < count; index++)
				{
					_DNCTWavRecordEvents_SinkHelper helper = (_DNCTWavRecordEvents_SinkHelper) m_aEventSinkHelpers[index];
					if ((helper.m_BlockPlayDelegate != null) && helper.m_BlockPlayDelegate.Equals( e))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise( helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject( m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						return;
					}
				}
				return;
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// BlockRecord handlers follow the same per-subscription helper and cookie pattern.
		/// </summary>
		public void add_BlockRecord( _DNCTWavRecordEvents_BlockRecordEventHandler e)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DNCTWavRecordEvents_SinkHelper helper = new _DNCTWavRecordEvents_SinkHelper();
				int cookie;
				m_ConnectionPoint.Advise( (Object)helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_BlockRecordDelegate = e;
				m_aEventSinkHelpers.Add( (Object)helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Finds the BlockRecord helper to drop by delegate equality, in add order.
		/// </summary>
		public void remove_BlockRecord( _DNCTWavRecordEvents_BlockRecordEventHandler e)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int count = m_aEventSinkHelpers.Count;
				for (int index = 0; index < count; index++)
				{
					_DNCTWavRecordEvents_SinkHelper helper = (_DNCTWavRecordEvents_SinkHelper) m_aEventSinkHelpers[index];
					if ((helper.m_BlockRecordDelegate != null) && helper.m_BlockRecordDelegate.Equals( e))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise( helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject( m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						return;
					}
				}
				return;
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Adds a VolumeChange subscription; the shared lock keeps Init and Advise from racing with
		/// other add or remove calls.
		/// </summary>
		public void add_VolumeChange( _DNCTWavRecordEvents_VolumeChangeEventHandler e)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DNCTWavRecordEvents_SinkHelper helper = new _DNCTWavRecordEvents_SinkHelper();
				int cookie;
				m_ConnectionPoint.Advise( (Object)helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_VolumeChangeDelegate = e;
				m_aEventSinkHelpers.Add( (Object)helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Matches only the VolumeChange slot and removes one helper per call.
		/// </summary>
		public void remove_VolumeChange( _DNCTWavRecordEvents_VolumeChangeEventHandler e)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int count = m_aEventSinkHelpers.Count;
				for (int index = 0; index < count; index++)
				{
					_DNCTWavRecordEvents_SinkHelper helper = (_DNCTWavRecordEvents_SinkHelper) m_aEventSinkHelpers[index];
					if ((helper.m_VolumeChangeDelegate != null) && helper.m_VolumeChangeDelegate.Equals( e))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise( helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject( m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						return;
					}
				}
				return;
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Errors handlers are advised and listed like every other event.
		/// </summary>
		public void add_Errors( _DNCTWavRecordEvents_ErrorsEventHandler e)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DNCTWavRecordEvents_SinkHelper helper = new _DNCTWavRecordEvents_SinkHelper();
				int cookie;
				m_ConnectionPoint.Advise( (Object)helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_ErrorsDelegate = e;
				m_aEventSinkHelpers.Add( (Object)helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Drops one Errors subscription and releases the connection when no helper of any event
		/// remains.
		/// </summary>
		public void remove_Errors( _DNCTWavRecordEvents_ErrorsEventHandler e)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int count = m_aEventSinkHelpers.Count;
				for (int index = 0; index < count; index++)
				{
					_DNCTWavRecordEvents_SinkHelper helper = (_DNCTWavRecordEvents_SinkHelper) m_aEventSinkHelpers[index];
					if ((helper.m_ErrorsDelegate != null) && helper.m_ErrorsDelegate.Equals( e))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise( helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject( m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						return;
					}
				}
				return;
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// AccuStart subscriptions each get a fresh helper and cookie.
		/// </summary>
		public void add_AccuStart( _DNCTWavRecordEvents_AccuStartEventHandler e)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DNCTWavRecordEvents_SinkHelper helper = new _DNCTWavRecordEvents_SinkHelper();
				int cookie;
				m_ConnectionPoint.Advise( (Object)helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_AccuStartDelegate = e;
				m_aEventSinkHelpers.Add( (Object)helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Matches on the AccuStart slot; a call for an unknown handler leaves everything
		/// unchanged.
		/// </summary>
		public void remove_AccuStart( _DNCTWavRecordEvents_AccuStartEventHandler e)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int count = m_aEventSinkHelpers.Count;
				for (int index = 0; index < count; index++)
				{
					_DNCTWavRecordEvents_SinkHelper helper = (_DNCTWavRecordEvents_SinkHelper) m_aEventSinkHelpers[index];
					if ((helper.m_AccuStartDelegate != null) && helper.m_AccuStartDelegate.Equals( e))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise( helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject( m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						return;
					}
				}
				return;
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Adds an AccuStop subscription; Init runs first if no connection is open.
		/// </summary>
		public void add_AccuStop( _DNCTWavRecordEvents_AccuStopEventHandler e)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DNCTWavRecordEvents_SinkHelper helper = new _DNCTWavRecordEvents_SinkHelper();
				int cookie;
				m_ConnectionPoint.Advise( (Object)helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_AccuStopDelegate = e;
				m_aEventSinkHelpers.Add( (Object)helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes the first helper whose AccuStop delegate equals e.
		/// </summary>
		public void remove_AccuStop( _DNCTWavRecordEvents_AccuStopEventHandler e)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int count = m_aEventSinkHelpers.Count;
				for (int index = 0; index < count; index++)
				{
					_DNCTWavRecordEvents_SinkHelper helper = (_DNCTWavRecordEvents_SinkHelper) m_aEventSinkHelpers[index];
					if ((helper.m_AccuStopDelegate != null) && helper.m_AccuStopDelegate.Equals( e))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise( helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject( m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						return;
					}
				}
				return;
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// LevelPlay handlers are advised and stored like the others.
		/// </summary>
		public void add_LevelPlay( _DNCTWavRecordEvents_LevelPlayEventHandler e)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DNCTWavRecordEvents_SinkHelper helper = new _DNCTWavRecordEvents_SinkHelper();
				int cookie;
				m_ConnectionPoint.Advise( (Object)helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_LevelPlayDelegate = e;
				m_aEventSinkHelpers.Add( (Object)helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes one LevelPlay subscription, releasing the connection only after the last helper
		/// of any event.
		/// </summary>
		public void remove_LevelPlay( _DNCTWavRecordEvents_LevelPlayEventHandler e)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int count = m_aEventSinkHelpers.Count;
				for (int index = 0; index < count; index++)
				{
					_DNCTWavRecordEvents_SinkHelper helper = (_DNCTWavRecordEvents_SinkHelper) m_aEventSinkHelpers[index];
					if ((helper.m_LevelPlayDelegate != null) && helper.m_LevelPlayDelegate.Equals( e))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise( helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject( m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						return;
					}
				}
				return;
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// LevelRecord subscriptions follow the same add pattern as every other event.
		/// </summary>
		public void add_LevelRecord( _DNCTWavRecordEvents_LevelRecordEventHandler e)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DNCTWavRecordEvents_SinkHelper helper = new _DNCTWavRecordEvents_SinkHelper();
				int cookie;
				m_ConnectionPoint.Advise( (Object)helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_LevelRecordDelegate = e;
				m_aEventSinkHelpers.Add( (Object)helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes one LevelRecord subscription by delegate equality.
		/// </summary>
		public void remove_LevelRecord( _DNCTWavRecordEvents_LevelRecordEventHandler e)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int count = m_aEventSinkHelpers.Count;
				for (int index = 0; index < count; index++)
				{
					_DNCTWavRecordEvents_SinkHelper helper = (_DNCTWavRecordEvents_SinkHelper) m_aEventSinkHelpers[index];
					if ((helper.m_LevelRecordDelegate != null) && helper.m_LevelRecordDelegate.Equals( e))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise( helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject( m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						return;
					}
				}
				return;
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Only stores the container; no COM call happens until the first add_, so constructing the
		/// provider cannot fail on the connection lookup.
		/// </summary>
		public _DNCTWavRecordEvents_EventProvider( object container)
		{
			// The cast throws InvalidCastException if the object does not implement
			// IConnectionPointContainer.
			m_ConnectionPointContainer = (IConnectionPointContainer) container;
			return;
		}
		/// <summary>
		/// Detaches every sink and releases the connection point now, then suppresses the finalizer
		/// so the cleanup does not run a second time at collection.
		/// </summary>
		public void Dispose()
		{
			 Monitor.Enter(this);
			 try
			 {
				 // A null connection point means nothing is open, so Dispose on an unused or
				 // already disposed provider changes nothing inside the lock.
				 if (m_ConnectionPoint != null)
				 {
					 // Each helper is unadvised by its own cookie, whichever event it was added
					 // for, before the connection point itself is released.
					 foreach (_DNCTWavRecordEvents_SinkHelper helper in m_aEventSinkHelpers)
					 {
						 m_ConnectionPoint.Unadvise( helper.m_dwCookie);
					 }
					 Marshal.ReleaseComObject( m_ConnectionPoint);
					 m_ConnectionPoint = null;
					 m_aEventSinkHelpers = null;
				 }
			 }
			 finally
			 {
				 Monitor.Exit(this);
			 }
			 // Runs after the lock is released and the fields are cleared; a later add_ call would
			 // still reopen the connection through the stored container.
			 GC.SuppressFinalize(this);
		}
	}
}
