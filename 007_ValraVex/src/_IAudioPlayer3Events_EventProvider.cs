/*
 * Connects managed delegates to the native player's outgoing events through the COM
 * connection-point mechanism. The provider is built around the player cast to
 * IConnectionPointContainer, and the first add call runs Init to find the connection point and
 * create the helper list. Each add method creates its own sink helper that carries only the given
 * delegate, advises it, and keeps the returned cookie. Each remove method finds the first helper
 * holding an equal delegate and unadvises it by cookie. Once the last helper is gone, the
 * connection point is released, so the next add runs Init again. Every add and remove runs under a
 * lock on the provider instance.
 */
namespace ValraVex
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Collections;
    using System.Reflection;

    internal sealed partial class _IAudioPlayer3Events_EventProvider : _IAudioPlayer3Events_Event, IDisposable
    {
        /// <summary>
        /// Set once by the constructor and kept for the provider's lifetime; Init queries it
        /// whenever the connection point has to be found again.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one sink helper per subscription, in the order they were added. It is null before
        /// the first add and after the last remove.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Non-null only while at least one sink is advised; the add methods use null as the signal
        /// to run Init.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Looks up the connection point for the event interface and starts an empty helper list.
        /// Because it replaces the list, callers run it only while m_ConnectionPoint is null.
        /// </summary>
        private void Init()
        {
            IConnectionPoint pCP = null;
            Guid riid;
            byte[] guidBytes = new byte[16];
            guidBytes[0] = 0x60;
            guidBytes[1] = 0xb1;
            guidBytes[2] = 10;
            guidBytes[3] = 0x83;
            guidBytes[4] = 170;
            guidBytes[5] = 0xfd;
            guidBytes[6] = 0x4e;
            guidBytes[7] = 0x4a;
            guidBytes[8] = 0xbc;
            guidBytes[9] = 0xcc;
            guidBytes[10] = 0x2d;
            guidBytes[11] = 60;
            guidBytes[12] = 0x3f;
            guidBytes[13] = 0xac;
            guidBytes[14] = 9;
            guidBytes[15] = 0x15;
            // Guid(byte[]) needs exactly 16 bytes and reads them in its own field order to build
            // the interface id.
            riid = new Guid(guidBytes);
            // Asks the container for the connection point that matches riid; if this call throws,
            // m_ConnectionPoint stays null and the list is not created.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out pCP);
            this.m_ConnectionPoint = pCP;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Each call advises a new sink, so adding the same handler twice makes it run twice per
        /// event, and two removes are then needed.
        /// </summary>
        public void add_EndArrayPlay(_IAudioPlayer3Events_EndArrayPlayEventHandler handler)
        {
            lock (this)
            {
                // Lazy setup: nothing is connected until the first subscription.
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _IAudioPlayer3Events_SinkHelper item = new _IAudioPlayer3Events_SinkHelper();
                int emptyCookie = 0;
                // Advise hands the sink to the native object and returns a cookie that identifies
                // this subscription. The delegate is stored only after Advise, and an event
                // arriving in that gap meets a null delegate, which the helper ignores.
                this.m_ConnectionPoint.Advise(item, out emptyCookie);
                item.m_dwCookie = emptyCookie;
                item.m_EndArrayPlayDelegate = handler;
                // Keeping the helper in the list keeps it reachable and lets the remove methods
                // find its cookie.
                this.m_aEventSinkHelpers.Add(item);
            }
        }

        /// <summary>
        /// Same steps as add_EndArrayPlay, with the handler stored in m_EndPlayDelegate.
        /// </summary>
        public void add_EndPlay(_IAudioPlayer3Events_EndPlayEventHandler handler)
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _IAudioPlayer3Events_SinkHelper item = new _IAudioPlayer3Events_SinkHelper();
                int emptyCookie = 0;
                this.m_ConnectionPoint.Advise(item, out emptyCookie);
                item.m_dwCookie = emptyCookie;
                item.m_EndPlayDelegate = handler;
                this.m_aEventSinkHelpers.Add(item);
            }
        }

        /// <summary>
        /// Same steps as add_EndArrayPlay, with the handler stored in m_RequestOnLoadArrayDelegate.
        /// </summary>
        public void add_RequestOnLoadArray(_IAudioPlayer3Events_RequestOnLoadArrayEventHandler handler)
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _IAudioPlayer3Events_SinkHelper item = new _IAudioPlayer3Events_SinkHelper();
                int emptyCookie = 0;
                this.m_ConnectionPoint.Advise(item, out emptyCookie);
                item.m_dwCookie = emptyCookie;
                item.m_RequestOnLoadArrayDelegate = handler;
                this.m_aEventSinkHelpers.Add(item);
            }
        }

        /// <summary>
        /// Same steps as add_EndArrayPlay, with the handler stored in m_TimerDelegate.
        /// </summary>
        public void add_Timer(_IAudioPlayer3Events_TimerEventHandler handler)
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _IAudioPlayer3Events_SinkHelper item = new _IAudioPlayer3Events_SinkHelper();
                int emptyCookie = 0;
                this.m_ConnectionPoint.Advise(item, out emptyCookie);
                item.m_dwCookie = emptyCookie;
                item.m_TimerDelegate = handler;
                this.m_aEventSinkHelpers.Add(item);
            }
        }

        /// <summary>
        /// Removes only the first helper whose EndArrayPlay delegate equals the handler. A handler
        /// that was never added, or a list that is already null, leaves everything as it was.
        /// </summary>
        public void remove_EndArrayPlay(_IAudioPlayer3Events_EndArrayPlayEventHandler handler)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    // count is taken before the loop; the loop stops right after a RemoveAt, so
                    // the shrunken list is never indexed past its end.
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _IAudioPlayer3Events_SinkHelper helper = (_IAudioPlayer3Events_SinkHelper) this.m_aEventSinkHelpers[index];
                            // Delegate equality compares both the target and the method, so a new
                            // delegate over the same instance method still matches.
                            if ((helper.m_EndArrayPlayDelegate != null) && helper.m_EndArrayPlayDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // count predates the RemoveAt, so a value of 1 means the list is
                                // now empty. With three helpers, count is 3 and the connection
                                // stays open.
                                if (count <= 1)
                                {
                                    // Releasing the connection point and nulling both fields
                                    // returns the provider to its initial state, so the next add
                                    // runs Init.
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                return;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
        }

        /// <summary>
        /// Same search and teardown as remove_EndArrayPlay, matching on m_EndPlayDelegate.
        /// </summary>
        public void remove_EndPlay(_IAudioPlayer3Events_EndPlayEventHandler handler)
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
                            _IAudioPlayer3Events_SinkHelper helper = (_IAudioPlayer3Events_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_EndPlayDelegate != null) && helper.m_EndPlayDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                return;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
        }

        /// <summary>
        /// Same search and teardown as remove_EndArrayPlay, matching on
        /// m_RequestOnLoadArrayDelegate.
        /// </summary>
        public void remove_RequestOnLoadArray(_IAudioPlayer3Events_RequestOnLoadArrayEventHandler handler)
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
                            _IAudioPlayer3Events_SinkHelper helper = (_IAudioPlayer3Events_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_RequestOnLoadArrayDelegate != null) && helper.m_RequestOnLoadArrayDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // break has the same effect as the return in the other remove
                                // methods, because nothing follows the loop.
                                break;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
        }

        /// <summary>
        /// Same search and teardown as remove_EndArrayPlay, matching on m_TimerDelegate.
        /// </summary>
        public void remove_Timer(_IAudioPlayer3Events_TimerEventHandler handler)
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
                            _IAudioPlayer3Events_SinkHelper helper = (_IAudioPlayer3Events_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_TimerDelegate != null) && helper.m_TimerDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
        }

        /// <summary>
        /// The cast throws if pContainer does not implement IConnectionPointContainer. No
        /// connection is made here; that waits for the first add.
        /// </summary>
        public _IAudioPlayer3Events_EventProvider(object pContainer)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer) pContainer;
        }

        public void Dispose()
        {
            // Looks up Finalize as declared on Object through reflection and invokes it on this
            // instance. SuppressFinalize then keeps the finalizer from running again later.
            typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// Implements the outgoing interface so the native object can call it directly. The provider
    /// sets one delegate per instance, so calls for the other three events do nothing on that
    /// instance.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _IAudioPlayer3Events_SinkHelper : _IAudioPlayer3Events
    {
        public _IAudioPlayer3Events_EndArrayPlayEventHandler m_EndArrayPlayDelegate;
        public _IAudioPlayer3Events_TimerEventHandler m_TimerDelegate;
        public _IAudioPlayer3Events_RequestOnLoadArrayEventHandler m_RequestOnLoadArrayDelegate;
        public _IAudioPlayer3Events_EndPlayEventHandler m_EndPlayDelegate;
        /// <summary>
        /// Holds the value Advise returned; the remove methods pass it to Unadvise to detach
        /// exactly this sink.
        /// </summary>
        public int m_dwCookie;

        internal _IAudioPlayer3Events_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_EndArrayPlayDelegate = null;
            this.m_TimerDelegate = null;
            this.m_RequestOnLoadArrayDelegate = null;
            this.m_EndPlayDelegate = null;
        }

        public void EndArrayPlay()
        {
            if (this.m_EndArrayPlayDelegate != null)
            {
                this.m_EndArrayPlayDelegate();
            }
        }

        /// <summary>
        /// levelArray is passed on by reference, so a replacement made by the handler flows back to
        /// the native caller.
        /// </summary>
        public void Timer(object currentSamples, ref Array levelArray)
        {
            if (this.m_TimerDelegate != null)
            {
                this.m_TimerDelegate(currentSamples, ref levelArray);
            }
        }

        public void RequestOnLoadArray()
        {
            if (this.m_RequestOnLoadArrayDelegate != null)
            {
                this.m_RequestOnLoadArrayDelegate();
            }
        }

        public void EndPlay()
        {
            if (this.m_EndPlayDelegate != null)
            {
                this.m_EndPlayDelegate();
            }
        }
    }
}
