/*
 * Bridges .NET event subscriptions on the progress bar to a COM connection point on the object
 * passed to the constructor. Each add_ call finds the connection point if none is held, creates a
 * new IProgressBarEvents_SinkHelper that holds just that one handler, advises it, and keeps it
 * with its cookie in a shared list. Each remove_ call finds the first helper whose matching
 * delegate equals the handler and unadvises it. Once the list empties, it releases the connection
 * point so that the next add starts over through Init. Dispose tears down every remaining sink at
 * once. All three paths lock on the provider instance, so they never interleave on the shared
 * fields.
 */
namespace MSComctlLib {
    using System;
    using System.Runtime.InteropServices;

    using System.Runtime.InteropServices.ComTypes;
    using System.Collections;

    internal sealed partial class IProgressBarEvents_EventProvider : MSComctlLib.IProgressBarEvents_Event, IDisposable
    {
        /// <summary>
        /// Set once by the constructor and read only by Init. Init may run many times over the
        /// provider's life as the connection is dropped and made again.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one sink helper per successful add, in subscription order. It is null before the
        /// first add and again after the last remove or Dispose, and Init always recreates it
        /// together with the connection point.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means there is no live connection. The add methods test it to decide whether to
        /// call Init, and Dispose tests it to decide whether there is anything to unadvise. It is
        /// released and nulled together with the helper list.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Looks up the connection point named by the fixed GUID below and starts an empty helper
        /// list. Any list held before is replaced, so callers run this only when m_ConnectionPoint
        /// is null. If FindConnectionPoint throws, the exception leaves the add method that called
        /// it before anything is added.
        /// </summary>
        private void Init() {
            IConnectionPoint pConnectionPoint = null;
            // Identifies the outgoing interface to look up. It is passed by ref because
            // FindConnectionPoint's signature requires it.
            Guid tmp_guid = new Guid(0x35053A21, 0x8589, 0x11D1, 0xB1, 0x6A, 0x00, 0xC0, 0xF0, 0x28, 0x36, 0x28);
            m_ConnectionPointContainer.FindConnectionPoint(ref tmp_guid, out pConnectionPoint);
            m_ConnectionPoint = pConnectionPoint;
            m_aEventSinkHelpers = new ArrayList();
        }
        
        /// <summary>
        /// Every call makes a separate sink, even for a handler that was already added. Adding the
        /// same handler twice makes it run twice per MouseDown and needs two removes. Only the
        /// helper's MouseDown field is filled, so this sink ignores every other event it receives.
        /// </summary>
        public void add_MouseDown(MSComctlLib.IProgressBarEvents_MouseDownEventHandler value) {
            lock (this) {
                // Reconnects through Init on the first add, and on the first add after the list
                // emptied or Dispose ran.
                if (m_ConnectionPoint == null) {
                    Init();
                }
                MSComctlLib.IProgressBarEvents_SinkHelper tmp_helper = new MSComctlLib.IProgressBarEvents_SinkHelper();
                int tmp_cookie = 0;
                // Advise registers the helper with the control and returns the cookie that
                // identifies this exact registration. If Advise throws, the helper is never put in
                // the list.
                m_ConnectionPoint.Advise(tmp_helper, out tmp_cookie);
                // The cookie is kept on the helper itself because remove_ and Dispose read it
                // there to unadvise. The delegate is set after Advise; until then the helper's
                // MouseDown finds null and does nothing.
                tmp_helper.m_dwCookie = tmp_cookie;
                tmp_helper.m_MouseDownDelegate = value;
                m_aEventSinkHelpers.Add(tmp_helper);
            }
        }
        
        /// <summary>
        /// Removes at most one subscription: the first helper, in add order, whose MouseDown
        /// delegate equals the handler. Delegate equality compares target and method, so a newly
        /// built delegate for the same method and object also matches. An unknown handler, or a
        /// call before any add, changes nothing.
        /// </summary>
        public void remove_MouseDown(MSComctlLib.IProgressBarEvents_MouseDownEventHandler value) {
            lock (this) {
                if (m_aEventSinkHelpers != null) {
                    int tmp_count = m_aEventSinkHelpers.Count;
                    // tmp_count is the list size before removal. The break right after RemoveAt
                    // keeps the loop from indexing past the shortened list.
                    for (int i = 0; i < tmp_count; i++) {
                        MSComctlLib.IProgressBarEvents_SinkHelper tmp_helper = ((MSComctlLib.IProgressBarEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        // The null test skips helpers created by the other add methods, whose
                        // MouseDown field stays null.
                        if (tmp_helper.m_MouseDownDelegate != null && tmp_helper.m_MouseDownDelegate.Equals(value)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(tmp_helper.m_dwCookie);
                            // A tmp_count of 1 means this was the last helper. Example: with two
                            // sinks added, the first remove sees 2 and keeps the connection. The
                            // second remove sees 1, releases the connection point and nulls both
                            // fields, so a later add reconnects through Init.
                            if (tmp_count == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Same steps as add_MouseDown, but the handler goes into the helper's MouseMove field.
        /// </summary>
        public void add_MouseMove(MSComctlLib.IProgressBarEvents_MouseMoveEventHandler value) {
            lock (this) {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                MSComctlLib.IProgressBarEvents_SinkHelper tmp_helper = new MSComctlLib.IProgressBarEvents_SinkHelper();
                int tmp_cookie = 0;
                m_ConnectionPoint.Advise(tmp_helper, out tmp_cookie);
                tmp_helper.m_dwCookie = tmp_cookie;
                tmp_helper.m_MouseMoveDelegate = value;
                m_aEventSinkHelpers.Add(tmp_helper);
            }
        }
        
        /// <summary>
        /// Matches on m_MouseMoveDelegate. The list is shared by all event kinds, so removing the
        /// only MouseMove handler keeps the connection open while, for example, a MouseDown helper
        /// is still listed.
        /// </summary>
        public void remove_MouseMove(MSComctlLib.IProgressBarEvents_MouseMoveEventHandler value) {
            lock (this) {
                if (m_aEventSinkHelpers != null) {
                    int tmp_count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < tmp_count; i++) {
                        MSComctlLib.IProgressBarEvents_SinkHelper tmp_helper = ((MSComctlLib.IProgressBarEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        if (tmp_helper.m_MouseMoveDelegate != null && tmp_helper.m_MouseMoveDelegate.Equals(value)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(tmp_helper.m_dwCookie);
                            if (tmp_count == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Same as add_MouseDown, storing the handler in m_MouseUpDelegate.
        /// </summary>
        public void add_MouseUp(MSComctlLib.IProgressBarEvents_MouseUpEventHandler value) {
            lock (this) {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                MSComctlLib.IProgressBarEvents_SinkHelper tmp_helper = new MSComctlLib.IProgressBarEvents_SinkHelper();
                int tmp_cookie = 0;
                m_ConnectionPoint.Advise(tmp_helper, out tmp_cookie);
                tmp_helper.m_dwCookie = tmp_cookie;
                tmp_helper.m_MouseUpDelegate = value;
                m_aEventSinkHelpers.Add(tmp_helper);
            }
        }
        
        /// <summary>
        /// Matches on m_MouseUpDelegate; otherwise identical to remove_MouseDown.
        /// </summary>
        public void remove_MouseUp(MSComctlLib.IProgressBarEvents_MouseUpEventHandler value) {
            lock (this) {
                if (m_aEventSinkHelpers != null) {
                    int tmp_count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < tmp_count; i++) {
                        MSComctlLib.IProgressBarEvents_SinkHelper tmp_helper = ((MSComctlLib.IProgressBarEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        if (tmp_helper.m_MouseUpDelegate != null && tmp_helper.m_MouseUpDelegate.Equals(value)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(tmp_helper.m_dwCookie);
                            if (tmp_count == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Click carries no arguments, but subscribing works exactly as for the mouse events: a new
        /// advised helper holding only m_ClickDelegate.
        /// </summary>
        public void add_Click(MSComctlLib.IProgressBarEvents_ClickEventHandler value) {
            lock (this) {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                MSComctlLib.IProgressBarEvents_SinkHelper tmp_helper = new MSComctlLib.IProgressBarEvents_SinkHelper();
                int tmp_cookie = 0;
                m_ConnectionPoint.Advise(tmp_helper, out tmp_cookie);
                tmp_helper.m_dwCookie = tmp_cookie;
                tmp_helper.m_ClickDelegate = value;
                m_aEventSinkHelpers.Add(tmp_helper);
            }
        }
        
        /// <summary>
        /// Finds the first helper whose m_ClickDelegate equals the handler. If that helper was the
        /// last one of any kind, it tears the connection down.
        /// </summary>
        public void remove_Click(MSComctlLib.IProgressBarEvents_ClickEventHandler value) {
            lock (this) {
                if (m_aEventSinkHelpers != null) {
                    int tmp_count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < tmp_count; i++) {
                        MSComctlLib.IProgressBarEvents_SinkHelper tmp_helper = ((MSComctlLib.IProgressBarEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        if (tmp_helper.m_ClickDelegate != null && tmp_helper.m_ClickDelegate.Equals(value)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(tmp_helper.m_dwCookie);
                            if (tmp_count == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Subscribes an OLEStartDrag handler through its own advised helper, filling only
        /// m_OLEStartDragDelegate.
        /// </summary>
        public void add_OLEStartDrag(MSComctlLib.IProgressBarEvents_OLEStartDragEventHandler value) {
            lock (this) {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                MSComctlLib.IProgressBarEvents_SinkHelper tmp_helper = new MSComctlLib.IProgressBarEvents_SinkHelper();
                int tmp_cookie = 0;
                m_ConnectionPoint.Advise(tmp_helper, out tmp_cookie);
                tmp_helper.m_dwCookie = tmp_cookie;
                tmp_helper.m_OLEStartDragDelegate = value;
                m_aEventSinkHelpers.Add(tmp_helper);
            }
        }
        
        /// <summary>
        /// Matches on m_OLEStartDragDelegate, with the same single-removal and last-helper teardown
        /// rules as remove_MouseDown.
        /// </summary>
        public void remove_OLEStartDrag(MSComctlLib.IProgressBarEvents_OLEStartDragEventHandler value) {
            lock (this) {
                if (m_aEventSinkHelpers != null) {
                    int tmp_count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < tmp_count; i++) {
                        MSComctlLib.IProgressBarEvents_SinkHelper tmp_helper = ((MSComctlLib.IProgressBarEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        if (tmp_helper.m_OLEStartDragDelegate != null && tmp_helper.m_OLEStartDragDelegate.Equals(value)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(tmp_helper.m_dwCookie);
                            if (tmp_count == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Each OLEGiveFeedback handler gets its own helper and cookie, like every other add here.
        /// </summary>
        public void add_OLEGiveFeedback(MSComctlLib.IProgressBarEvents_OLEGiveFeedbackEventHandler value) {
            lock (this) {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                MSComctlLib.IProgressBarEvents_SinkHelper tmp_helper = new MSComctlLib.IProgressBarEvents_SinkHelper();
                int tmp_cookie = 0;
                m_ConnectionPoint.Advise(tmp_helper, out tmp_cookie);
                tmp_helper.m_dwCookie = tmp_cookie;
                tmp_helper.m_OLEGiveFeedbackDelegate = value;
                m_aEventSinkHelpers.Add(tmp_helper);
            }
        }
        
        /// <summary>
        /// Matches on m_OLEGiveFeedbackDelegate and removes only the first equal entry.
        /// </summary>
        public void remove_OLEGiveFeedback(MSComctlLib.IProgressBarEvents_OLEGiveFeedbackEventHandler value) {
            lock (this) {
                if (m_aEventSinkHelpers != null) {
                    int tmp_count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < tmp_count; i++) {
                        MSComctlLib.IProgressBarEvents_SinkHelper tmp_helper = ((MSComctlLib.IProgressBarEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        if (tmp_helper.m_OLEGiveFeedbackDelegate != null && tmp_helper.m_OLEGiveFeedbackDelegate.Equals(value)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(tmp_helper.m_dwCookie);
                            if (tmp_count == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Stores the handler in m_OLESetDataDelegate of a freshly advised helper.
        /// </summary>
        public void add_OLESetData(MSComctlLib.IProgressBarEvents_OLESetDataEventHandler value) {
            lock (this) {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                MSComctlLib.IProgressBarEvents_SinkHelper tmp_helper = new MSComctlLib.IProgressBarEvents_SinkHelper();
                int tmp_cookie = 0;
                m_ConnectionPoint.Advise(tmp_helper, out tmp_cookie);
                tmp_helper.m_dwCookie = tmp_cookie;
                tmp_helper.m_OLESetDataDelegate = value;
                m_aEventSinkHelpers.Add(tmp_helper);
            }
        }
        
        /// <summary>
        /// Matches on m_OLESetDataDelegate; the connection is released only if the list held a
        /// single helper.
        /// </summary>
        public void remove_OLESetData(MSComctlLib.IProgressBarEvents_OLESetDataEventHandler value) {
            lock (this) {
                if (m_aEventSinkHelpers != null) {
                    int tmp_count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < tmp_count; i++) {
                        MSComctlLib.IProgressBarEvents_SinkHelper tmp_helper = ((MSComctlLib.IProgressBarEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        if (tmp_helper.m_OLESetDataDelegate != null && tmp_helper.m_OLESetDataDelegate.Equals(value)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(tmp_helper.m_dwCookie);
                            if (tmp_count == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Stores the handler in m_OLECompleteDragDelegate of a freshly advised helper.
        /// </summary>
        public void add_OLECompleteDrag(MSComctlLib.IProgressBarEvents_OLECompleteDragEventHandler value) {
            lock (this) {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                MSComctlLib.IProgressBarEvents_SinkHelper tmp_helper = new MSComctlLib.IProgressBarEvents_SinkHelper();
                int tmp_cookie = 0;
                m_ConnectionPoint.Advise(tmp_helper, out tmp_cookie);
                tmp_helper.m_dwCookie = tmp_cookie;
                tmp_helper.m_OLECompleteDragDelegate = value;
                m_aEventSinkHelpers.Add(tmp_helper);
            }
        }
        
        /// <summary>
        /// Matches on m_OLECompleteDragDelegate and removes the first equal entry.
        /// </summary>
        public void remove_OLECompleteDrag(MSComctlLib.IProgressBarEvents_OLECompleteDragEventHandler value) {
            lock (this) {
                if (m_aEventSinkHelpers != null) {
                    int tmp_count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < tmp_count; i++) {
                        MSComctlLib.IProgressBarEvents_SinkHelper tmp_helper = ((MSComctlLib.IProgressBarEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        if (tmp_helper.m_OLECompleteDragDelegate != null && tmp_helper.m_OLECompleteDragDelegate.Equals(value)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(tmp_helper.m_dwCookie);
                            if (tmp_count == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Stores the handler in m_OLEDragOverDelegate of a freshly advised helper.
        /// </summary>
        public void add_OLEDragOver(MSComctlLib.IProgressBarEvents_OLEDragOverEventHandler value) {
            lock (this) {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                MSComctlLib.IProgressBarEvents_SinkHelper tmp_helper = new MSComctlLib.IProgressBarEvents_SinkHelper();
                int tmp_cookie = 0;
                m_ConnectionPoint.Advise(tmp_helper, out tmp_cookie);
                tmp_helper.m_dwCookie = tmp_cookie;
                tmp_helper.m_OLEDragOverDelegate = value;
                m_aEventSinkHelpers.Add(tmp_helper);
            }
        }
        
        /// <summary>
        /// Matches on m_OLEDragOverDelegate; otherwise identical to remove_MouseDown.
        /// </summary>
        public void remove_OLEDragOver(MSComctlLib.IProgressBarEvents_OLEDragOverEventHandler value) {
            lock (this) {
                if (m_aEventSinkHelpers != null) {
                    int tmp_count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < tmp_count; i++) {
                        MSComctlLib.IProgressBarEvents_SinkHelper tmp_helper = ((MSComctlLib.IProgressBarEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        if (tmp_helper.m_OLEDragOverDelegate != null && tmp_helper.m_OLEDragOverDelegate.Equals(value)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(tmp_helper.m_dwCookie);
                            if (tmp_count == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Stores the handler in m_OLEDragDropDelegate of a freshly advised helper.
        /// </summary>
        public void add_OLEDragDrop(MSComctlLib.IProgressBarEvents_OLEDragDropEventHandler value) {
            lock (this) {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                MSComctlLib.IProgressBarEvents_SinkHelper tmp_helper = new MSComctlLib.IProgressBarEvents_SinkHelper();
                int tmp_cookie = 0;
                m_ConnectionPoint.Advise(tmp_helper, out tmp_cookie);
                tmp_helper.m_dwCookie = tmp_cookie;
                tmp_helper.m_OLEDragDropDelegate = value;
                m_aEventSinkHelpers.Add(tmp_helper);
            }
        }
        
        /// <summary>
        /// Matches on m_OLEDragDropDelegate; otherwise identical to remove_MouseDown.
        /// </summary>
        public void remove_OLEDragDrop(MSComctlLib.IProgressBarEvents_OLEDragDropEventHandler value) {
            lock (this) {
                if (m_aEventSinkHelpers != null) {
                    int tmp_count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < tmp_count; i++) {
                        MSComctlLib.IProgressBarEvents_SinkHelper tmp_helper = ((MSComctlLib.IProgressBarEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        if (tmp_helper.m_OLEDragDropDelegate != null && tmp_helper.m_OLEDragDropDelegate.Equals(value)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(tmp_helper.m_dwCookie);
                            if (tmp_count == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Only stores the container; no connection point is looked up until the first add. The
        /// cast throws if container does not implement IConnectionPointContainer.
        /// </summary>
        public IProgressBarEvents_EventProvider(object container) {
            m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }
        
        /// <summary>
        /// Unadvises every sink and releases the connection point now, then suppresses finalization
        /// so that cleanup does not run a second time during collection.
        /// </summary>
        public void Dispose() {
            // Uses the same lock as add and remove, so no subscription changes while the sinks are
            // unadvised.
            lock (this) {
                // Null here means nothing was ever subscribed, everything was already removed, or
                // Dispose already ran. In those cases only finalization is suppressed, so a second
                // Dispose does no COM work.
                if (m_ConnectionPoint != null) {
                    int tmp_count = m_aEventSinkHelpers.Count;
                    // Unadvises every listed helper in add order by its stored cookie, without
                    // removing them one by one. The whole list is dropped afterwards.
                    for (int i = 0; i < tmp_count; i++) {
                        MSComctlLib.IProgressBarEvents_SinkHelper tmp_helper = ((MSComctlLib.IProgressBarEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        m_ConnectionPoint.Unadvise(tmp_helper.m_dwCookie);
                    }
                    Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null;
                    m_aEventSinkHelpers = null;
                }
            }
            GC.SuppressFinalize(this);
        }
    }
}
