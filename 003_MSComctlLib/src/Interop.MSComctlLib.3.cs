/*
 * Defines COM event plumbing for the MSComctlLib controls: sink classes that implement event
 * interfaces, and an event provider that finds a connection point on a COM object. The provider is
 * built around an object that must implement IConnectionPointContainer. Its Init method then asks
 * that container for one connection point by interface GUID and prepares an empty list for sink
 * helpers. The tab strip sink receives each event call and passes it on to the matching delegate
 * field when one is set. Each sink also carries an integer cookie field that starts at zero.
 */
namespace MSComctlLib {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Collections;
    
    
    /// <summary>
    /// With no class interface generated, COM reaches this class only through the event interface
    /// it implements, and the type is hidden in the type library.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class ImageListEvents_SinkHelper : ImageListEvents {
        
        /// <summary>
        /// Public so code outside the class can record a connection value here; it starts at zero.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Internal, so only code in this assembly can create these sinks.
        /// </summary>
        internal ImageListEvents_SinkHelper() {
            m_dwCookie = 0;
        }
    }

    /// <summary>
    /// Image list event provider that keeps the container passed at construction and looks up the
    /// connection point in Init rather than in the constructor.
    /// </summary>
    internal sealed class ImageListEvents_EventProvider : ImageListEvents_Event, IDisposable {
        
        private IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Holds sink helpers; null until Init runs.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// Connection point returned by FindConnectionPoint; null until Init runs.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        private void Init() {
            IConnectionPoint tmp;
            // The sixteen bytes form the interface identifier passed to FindConnectionPoint. The
            // Guid constructor requires exactly 16 bytes and reads the first three groups in
            // little-endian order.
            Guid g = new Guid(new byte[] {  
                    0x22,  // 22
                    0x7F,  // 7F
                    0x24,  // 24
                    0x2C,  // 2C
                    0x91,  // 91
                    0x85,  // 85
                    0xD1,  // D1
                    0x11,  // 11
                    0xB1,  // B1
                    0x6A,  // 6A
                    0x00,  // 00
                    0xC0,  // C0
                    0xF0,  // F0
                    0x28,  // 28
                    0x36,  // 36
                    0x28});

            // The Guid is passed by ref because the COM method takes a pointer to it. If the
            // container has no such connection point, the call throws and the fields below stay
            // unassigned.
            m_ConnectionPointContainer.FindConnectionPoint(ref g, out tmp);
            m_ConnectionPoint = tmp;
            // A fresh list on each call, so running Init again drops any helpers held before.
            m_aEventSinkHelpers = new ArrayList();
        }
        
        /// <summary>
        /// On a COM object this cast performs a QueryInterface and throws InvalidCastException when
        /// the interface is not supported; no connection point is looked up here.
        /// </summary>
        public ImageListEvents_EventProvider(object container) {
            m_ConnectionPointContainer = ((IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Tells the garbage collector to skip finalization for this instance.
        /// </summary>
        public void Dispose() {
            GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// Tab strip event sink: COM calls its methods, and each one forwards the call to the delegate
    /// field for the event of the same name.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class ITabStripEvents_SinkHelper : ITabStripEvents {
        
        /// <summary>
        /// One delegate field per event. A null field means the event is ignored, and a plain
        /// assignment replaces any earlier delegate.
        /// </summary>
        public ITabStripEvents_ClickEventHandler m_ClickDelegate;
        
        public ITabStripEvents_KeyDownEventHandler m_KeyDownDelegate;
        
        public ITabStripEvents_KeyPressEventHandler m_KeyPressDelegate;
        
        public ITabStripEvents_KeyUpEventHandler m_KeyUpDelegate;
        
        public ITabStripEvents_MouseDownEventHandler m_MouseDownDelegate;
        
        public ITabStripEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        
        public ITabStripEvents_MouseUpEventHandler m_MouseUpDelegate;
        
        public ITabStripEvents_BeforeClickEventHandler m_BeforeClickDelegate;
        
        public ITabStripEvents_OLEStartDragEventHandler m_OLEStartDragDelegate;
        
        public ITabStripEvents_OLEGiveFeedbackEventHandler m_OLEGiveFeedbackDelegate;
        
        public ITabStripEvents_OLESetDataEventHandler m_OLESetDataDelegate;
        
        public ITabStripEvents_OLECompleteDragEventHandler m_OLECompleteDragDelegate;
        
        public ITabStripEvents_OLEDragOverEventHandler m_OLEDragOverDelegate;
        
        public ITabStripEvents_OLEDragDropEventHandler m_OLEDragDropDelegate;
        
        /// <summary>
        /// Cookie slot, starting at zero like the one on the image list sink.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Each handler checks its delegate for null first, so an event with no subscriber returns
        /// without doing anything.
        /// </summary>
        public void Click() {
            if ((this.m_ClickDelegate != null)) {
                this.m_ClickDelegate();
            }
        }
        
        /// <summary>
        /// KeyCode is passed by ref, so a value the delegate writes back reaches the COM caller;
        /// setting it to 0, for example, hands 0 back to the control.
        /// </summary>
        public void KeyDown(ref short KeyCode, short Shift) {
            if ((this.m_KeyDownDelegate != null)) {
                this.m_KeyDownDelegate(ref KeyCode, Shift);
            }
        }
        
        public void KeyPress(ref short KeyChar) {
            if ((this.m_KeyPressDelegate != null)) {
                this.m_KeyPressDelegate(ref KeyChar);
            }
        }
        
        public void KeyUp(ref short KeyCode, short Shift) {
            if ((this.m_KeyUpDelegate != null)) {
                this.m_KeyUpDelegate(ref KeyCode, Shift);
            }
        }
        
        public void MouseDown(short Button, short Shift, int x, int y) {
            if ((this.m_MouseDownDelegate != null)) {
                this.m_MouseDownDelegate(Button, Shift, x, y);
            }
        }
        
        public void MouseMove(short Button, short Shift, int x, int y) {
            if ((this.m_MouseMoveDelegate != null)) {
                this.m_MouseMoveDelegate(Button, Shift, x, y);
            }
        }
        
        public void MouseUp(short Button, short Shift, int x, int y) {
            if ((this.m_MouseUpDelegate != null)) {
                this.m_MouseUpDelegate(Button, Shift, x, y);
            }
        }
        
        /// <summary>
        /// Cancel is by ref, so whatever the handler stores in it is what the COM caller reads
        /// after the call returns.
        /// </summary>
        public void BeforeClick(ref short Cancel) {
            if ((this.m_BeforeClickDelegate != null)) {
                this.m_BeforeClickDelegate(ref Cancel);
            }
        }
        
        /// <summary>
        /// Both arguments are by ref, so the handler can replace the data object or change the
        /// allowed effect value the caller sees.
        /// </summary>
        public void OLEStartDrag(ref DataObject Data, ref int AllowedEffects) {
            if ((this.m_OLEStartDragDelegate != null)) {
                this.m_OLEStartDragDelegate(ref Data, ref AllowedEffects);
            }
        }
        
        public void OLEGiveFeedback(ref int Effect, ref bool DefaultCursors) {
            if ((this.m_OLEGiveFeedbackDelegate != null)) {
                this.m_OLEGiveFeedbackDelegate(ref Effect, ref DefaultCursors);
            }
        }
        
        public void OLESetData(ref DataObject Data, ref short DataFormat) {
            if ((this.m_OLESetDataDelegate != null)) {
                this.m_OLESetDataDelegate(ref Data, ref DataFormat);
            }
        }
        
        public void OLECompleteDrag(ref int Effect) {
            if ((this.m_OLECompleteDragDelegate != null)) {
                this.m_OLECompleteDragDelegate(ref Effect);
            }
        }
        
        /// <summary>
        /// All seven arguments are by ref and passed straight through in the same order, including
        /// the float coordinates and State.
        /// </summary>
        public void OLEDragOver(ref DataObject Data, ref int Effect, ref short Button, ref short Shift, ref float x, ref float y, ref short State) {
            if ((this.m_OLEDragOverDelegate != null)) {
                this.m_OLEDragOverDelegate(ref Data, ref Effect, ref Button, ref Shift, ref x, ref y, ref State);
            }
        }
        
        public void OLEDragDrop(ref DataObject Data, ref int Effect, ref short Button, ref short Shift, ref float x, ref float y) {
            if ((this.m_OLEDragDropDelegate != null)) {
                this.m_OLEDragDropDelegate(ref Data, ref Effect, ref Button, ref Shift, ref x, ref y);
            }
        }

        /// <summary>
        /// Sets the cookie to zero and every delegate field to null, the runtime defaults, so a new
        /// sink forwards no events until fields are assigned.
        /// </summary>
        internal ITabStripEvents_SinkHelper() {
            m_dwCookie = 0;
            m_ClickDelegate = null;
            m_KeyDownDelegate = null;
            m_KeyPressDelegate = null;
            m_KeyUpDelegate = null;
            m_MouseDownDelegate = null;
            m_MouseMoveDelegate = null;
            m_MouseUpDelegate = null;
            m_BeforeClickDelegate = null;
            m_OLEStartDragDelegate = null;
            m_OLEGiveFeedbackDelegate = null;
            m_OLESetDataDelegate = null;
            m_OLECompleteDragDelegate = null;
            m_OLEDragOverDelegate = null;
            m_OLEDragDropDelegate = null;
        }
    }
}
