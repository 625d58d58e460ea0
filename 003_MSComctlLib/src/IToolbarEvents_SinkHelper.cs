/*
 * Receives toolbar events from COM and forwards each one to its delegate field when that field is
 * set. It follows the same pattern as IProgressBarEvents_SinkHelper, with toolbar events added for
 * buttons, button menus, changes and double clicks. Whoever advises a helper fills the delegates
 * it wants and the cookie; callbacks whose field is null do nothing.
 */
namespace MSComctlLib {
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    using MSComctlLib;
    
    /// <summary>
    /// No generated class interface is exposed, so COM reaches this object only through
    /// IToolbarEvents. FHidden hides the type in type-library browsers.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class IToolbarEvents_SinkHelper : MSComctlLib.IToolbarEvents
    {
        /// <summary>
        /// There is one public field per callback method below, fifteen in all. A field left null
        /// turns its callback into a no-op.
        /// </summary>
        public MSComctlLib.IToolbarEvents_ButtonClickEventHandler m_ButtonClickDelegate;
        public MSComctlLib.IToolbarEvents_ChangeEventHandler m_ChangeDelegate;
        public MSComctlLib.IToolbarEvents_ClickEventHandler m_ClickDelegate;
        public MSComctlLib.IToolbarEvents_MouseDownEventHandler m_MouseDownDelegate;
        public MSComctlLib.IToolbarEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        public MSComctlLib.IToolbarEvents_MouseUpEventHandler m_MouseUpDelegate;
        public MSComctlLib.IToolbarEvents_DblClickEventHandler m_DblClickDelegate;
        public MSComctlLib.IToolbarEvents_OLEStartDragEventHandler m_OLEStartDragDelegate;
        public MSComctlLib.IToolbarEvents_OLEGiveFeedbackEventHandler m_OLEGiveFeedbackDelegate;
        public MSComctlLib.IToolbarEvents_OLESetDataEventHandler m_OLESetDataDelegate;
        public MSComctlLib.IToolbarEvents_OLECompleteDragEventHandler m_OLECompleteDragDelegate;
        public MSComctlLib.IToolbarEvents_OLEDragOverEventHandler m_OLEDragOverDelegate;
        public MSComctlLib.IToolbarEvents_OLEDragDropEventHandler m_OLEDragDropDelegate;
        public MSComctlLib.IToolbarEvents_ButtonMenuClickEventHandler m_ButtonMenuClickDelegate;
        public MSComctlLib.IToolbarEvents_ButtonDropDownEventHandler m_ButtonDropDownDelegate;
        /// <summary>
        /// Cookie for this helper's Advise registration; the constructor sets it to 0.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// The Button object from COM is handed to the handler as is. An exception thrown by the
        /// handler propagates out of this method.
        /// </summary>
        public void ButtonClick(MSComctlLib.Button a) {
            if (m_ButtonClickDelegate != null) {
                m_ButtonClickDelegate(a);
            }
        }
        
        /// <summary>
        /// Change and Click carry no arguments and invoke their handler only when one is set.
        /// </summary>
        public void Change() {
            if (m_ChangeDelegate != null) {
                m_ChangeDelegate();
            }
        }
        
        public void Click() {
            if (m_ClickDelegate != null) {
                m_ClickDelegate();
            }
        }
        
        /// <summary>
        /// The mouse callbacks pass their four arguments through unchanged and in the same order.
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
        
        public void DblClick() {
            if (m_DblClickDelegate != null) {
                m_DblClickDelegate();
            }
        }
        
        /// <summary>
        /// By-ref arguments let the handler write values that the caller of this method reads back
        /// after the call.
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
        /// All seven arguments, including the DataObject reference, are by ref and pass straight to
        /// the handler.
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
        /// Passes the ButtonMenu through unchanged.
        /// </summary>
        public void ButtonMenuClick(MSComctlLib.ButtonMenu a) {
            if (m_ButtonMenuClickDelegate != null) {
                m_ButtonMenuClickDelegate(a);
            }
        }
        
        /// <summary>
        /// ButtonDropDown receives a Button like ButtonClick but has its own field, so a handler
        /// set for one never fires for the other.
        /// </summary>
        public void ButtonDropDown(MSComctlLib.Button a) {
            if (m_ButtonDropDownDelegate != null) {
                m_ButtonDropDownDelegate(a);
            }
        }
        
        /// <summary>
        /// Only code in this assembly can create helpers, and each one starts with no handlers and
        /// a zero cookie.
        /// </summary>
        internal IToolbarEvents_SinkHelper() {
            m_dwCookie = 0;
            m_ButtonClickDelegate = null;
            m_ChangeDelegate = null;
            m_ClickDelegate = null;
            m_MouseDownDelegate = null;
            m_MouseMoveDelegate = null;
            m_MouseUpDelegate = null;
            m_DblClickDelegate = null;
            m_OLEStartDragDelegate = null;
            m_OLEGiveFeedbackDelegate = null;
            m_OLESetDataDelegate = null;
            m_OLECompleteDragDelegate = null;
            m_OLEDragOverDelegate = null;
            m_OLEDragDropDelegate = null;
            m_ButtonMenuClickDelegate = null;
            m_ButtonDropDownDelegate = null;
        }
    }
}
