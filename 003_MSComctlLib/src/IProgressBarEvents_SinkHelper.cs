/*
 * Receives progress bar events from COM and forwards each one to its matching delegate field when
 * that field is set. The event provider creates one helper per subscription, fills one delegate
 * field and the cookie, and advises it. Every other callback on that helper then does nothing.
 */
namespace MSComctlLib {
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    /// <summary>
    /// ClassInterfaceType.None generates no class interface, so COM sees this object only through
    /// IProgressBarEvents. FHidden keeps the type out of type-library browsers.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class IProgressBarEvents_SinkHelper : MSComctlLib.IProgressBarEvents
    {
        /// <summary>
        /// These fields are public so the event provider can set and compare them directly. Null
        /// means the matching callback is ignored.
        /// </summary>
        public MSComctlLib.IProgressBarEvents_MouseDownEventHandler m_MouseDownDelegate;
        public MSComctlLib.IProgressBarEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        public MSComctlLib.IProgressBarEvents_MouseUpEventHandler m_MouseUpDelegate;
        public MSComctlLib.IProgressBarEvents_ClickEventHandler m_ClickDelegate;
        public MSComctlLib.IProgressBarEvents_OLEStartDragEventHandler m_OLEStartDragDelegate;
        public MSComctlLib.IProgressBarEvents_OLEGiveFeedbackEventHandler m_OLEGiveFeedbackDelegate;
        public MSComctlLib.IProgressBarEvents_OLESetDataEventHandler m_OLESetDataDelegate;
        public MSComctlLib.IProgressBarEvents_OLECompleteDragEventHandler m_OLECompleteDragDelegate;
        public MSComctlLib.IProgressBarEvents_OLEDragOverEventHandler m_OLEDragOverDelegate;
        public MSComctlLib.IProgressBarEvents_OLEDragDropEventHandler m_OLEDragDropDelegate;
        /// <summary>
        /// Cookie returned by Advise, needed to unadvise this helper; it is 0 until the provider
        /// stores it.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Arguments a through d pass through unchanged. An exception from the handler propagates
        /// out of this method.
        /// </summary>
        public void MouseDown(short a, short b, int c, int d) {
            if (m_MouseDownDelegate != null) {
                m_MouseDownDelegate(a, b, c, d);
            }
        }
        
        public void MouseMove(short a, short b, int c, int d) {
            if (m_MouseMoveDelegate != null) {
                m_MouseMoveDelegate(a, b, c, d);
            }
        }
        
        public void MouseUp(short a, short b, int c, int d) {
            if (m_MouseUpDelegate != null) {
                m_MouseUpDelegate(a, b, c, d);
            }
        }
        
        public void Click() {
            if (m_ClickDelegate != null) {
                m_ClickDelegate();
            }
        }
        
        /// <summary>
        /// The arguments are by ref, so values the handler assigns to a and b are seen by the
        /// caller of this method after it returns.
        /// </summary>
        public void OLEStartDrag(ref DataObject a, ref int b) {
            if (m_OLEStartDragDelegate != null) {
                m_OLEStartDragDelegate(ref a, ref b);
            }
        }
        
        public void OLEGiveFeedback(ref int a, ref bool b) {
            if (m_OLEGiveFeedbackDelegate != null) {
                m_OLEGiveFeedbackDelegate(ref a, ref b);
            }
        }
        
        public void OLESetData(ref DataObject a, ref short b) {
            if (m_OLESetDataDelegate != null) {
                m_OLESetDataDelegate(ref a, ref b);
            }
        }
        
        public void OLECompleteDrag(ref int a) {
            if (m_OLECompleteDragDelegate != null) {
                m_OLECompleteDragDelegate(ref a);
            }
        }
        
        /// <summary>
        /// All seven arguments pass through by ref in the same way.
        /// </summary>
        public void OLEDragOver(ref DataObject a, ref int b, ref short c, ref short d, ref float e, ref float f, ref short g) {
            if (m_OLEDragOverDelegate != null) {
                m_OLEDragOverDelegate(ref a, ref b, ref c, ref d, ref e, ref f, ref g);
            }
        }
        
        public void OLEDragDrop(ref DataObject a, ref int b, ref short c, ref short d, ref float e, ref float f) {
            if (m_OLEDragDropDelegate != null) {
                m_OLEDragDropDelegate(ref a, ref b, ref c, ref d, ref e, ref f);
            }
        }
        
        /// <summary>
        /// Internal, so only code in this assembly creates helpers. Every field starts empty, which
        /// the null checks in the callbacks rely on.
        /// </summary>
        internal IProgressBarEvents_SinkHelper() {
            m_dwCookie = 0;
            m_MouseDownDelegate = null;
            m_MouseMoveDelegate = null;
            m_MouseUpDelegate = null;
            m_ClickDelegate = null;
            m_OLEStartDragDelegate = null;
            m_OLEGiveFeedbackDelegate = null;
            m_OLESetDataDelegate = null;
            m_OLECompleteDragDelegate = null;
            m_OLEDragOverDelegate = null;
            m_OLEDragDropDelegate = null;
        }
    }
}
