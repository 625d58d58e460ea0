/*
 * Forwards tree-view control events that arrive through the ITreeViewEvents interface to .NET
 * delegates. ITreeViewEvents_SinkHelper implements each interface method as a pass-through: it
 * checks the matching public delegate field and, if one is assigned, calls it with the same
 * arguments. Arguments passed by ref therefore carry any handler changes back to the caller. The
 * only state is the set of delegate fields and an int cookie. Whoever creates the helper assigns
 * the handlers it needs, and any event whose field stays null is ignored.
 */
namespace MSComctlLib
{
    #region Sink helper for event support

    /// <summary>
    /// ClassInterfaceType.None means COM sees only the interfaces the class implements, here
    /// ITreeViewEvents, rather than a generated class interface. FHidden marks the type as hidden
    /// in type library browsers.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(
        System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(
        System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class ITreeViewEvents_SinkHelper : ITreeViewEvents
    {

        /// <summary>
        /// Each m_...Delegate field holds the handler for the interface method of the same name. A
        /// null field makes that method do nothing, and a multicast delegate in a field runs every
        /// handler in its chain.
        /// </summary>
        public ITreeViewEvents_BeforeLabelEditEventHandler m_BeforeLabelEditDelegate;

        public ITreeViewEvents_AfterLabelEditEventHandler m_AfterLabelEditDelegate;

        public ITreeViewEvents_CollapseEventHandler m_CollapseDelegate;

        public ITreeViewEvents_ExpandEventHandler m_ExpandDelegate;

        public ITreeViewEvents_NodeClickEventHandler m_NodeClickDelegate;

        public ITreeViewEvents_KeyDownEventHandler m_KeyDownDelegate;

        public ITreeViewEvents_KeyUpEventHandler m_KeyUpDelegate;

        public ITreeViewEvents_KeyPressEventHandler m_KeyPressDelegate;

        public ITreeViewEvents_MouseDownEventHandler m_MouseDownDelegate;

        public ITreeViewEvents_MouseMoveEventHandler m_MouseMoveDelegate;

        public ITreeViewEvents_MouseUpEventHandler m_MouseUpDelegate;

        public ITreeViewEvents_ClickEventHandler m_ClickDelegate;

        public ITreeViewEvents_DblClickEventHandler m_DblClickDelegate;

        public ITreeViewEvents_NodeCheckEventHandler m_NodeCheckDelegate;

        public ITreeViewEvents_OLEStartDragEventHandler m_OLEStartDragDelegate;

        public ITreeViewEvents_OLEGiveFeedbackEventHandler m_OLEGiveFeedbackDelegate;

        public ITreeViewEvents_OLESetDataEventHandler m_OLESetDataDelegate;

        public ITreeViewEvents_OLECompleteDragEventHandler m_OLECompleteDragDelegate;

        public ITreeViewEvents_OLEDragOverEventHandler m_OLEDragOverDelegate;

        public ITreeViewEvents_OLEDragDropEventHandler m_OLEDragDropDelegate;

        /// <summary>
        /// Within this class the cookie is only set to zero by the constructor. Any other value has
        /// to be stored by the code that owns the helper.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// cancel is passed by ref, so whatever value the handler writes is what the caller sees
        /// once this returns. With no handler it comes back unchanged.
        /// </summary>
        public void BeforeLabelEdit(ref short cancel)
        {
            if (m_BeforeLabelEditDelegate != null)
            {
                m_BeforeLabelEditDelegate(ref cancel);
            }
        }

        /// <summary>
        /// Both cancel and newString are passed by ref, so a handler can change either one, and the
        /// caller receives the edited values.
        /// </summary>
        public void AfterLabelEdit(ref short cancel, ref string newString)
        {
            if (m_AfterLabelEditDelegate != null)
            {
                m_AfterLabelEditDelegate(ref cancel, ref newString);
            }
        }

        public void Collapse(Node node)
        {
            if (m_CollapseDelegate != null)
            {
                m_CollapseDelegate(node);
            }
        }

        public void Expand(Node node)
        {
            if (m_ExpandDelegate != null)
            {
                m_ExpandDelegate(node);
            }
        }

        public void NodeClick(Node node)
        {
            if (m_NodeClickDelegate != null)
            {
                m_NodeClickDelegate(node);
            }
        }

        /// <summary>
        /// keyCode is passed by ref, so a handler can replace it. shift is passed by value, so any
        /// change the handler makes to it stays local.
        /// </summary>
        public void KeyDown(ref short keyCode, short shift)
        {
            if (m_KeyDownDelegate != null)
            {
                m_KeyDownDelegate(ref keyCode, shift);
            }
        }

        public void KeyUp(ref short keyCode, short shift)
        {
            if (m_KeyUpDelegate != null)
            {
                m_KeyUpDelegate(ref keyCode, shift);
            }
        }

        public void KeyPress(ref short keyAscii)
        {
            if (m_KeyPressDelegate != null)
            {
                m_KeyPressDelegate(ref keyAscii);
            }
        }

        /// <summary>
        /// All mouse arguments are passed by value, so nothing the handler changes reaches the
        /// caller. Coordinates are int here but float in the OLE drag events further down.
        /// </summary>
        public void MouseDown(short button, short shift, int x, int y)
        {
            if (m_MouseDownDelegate != null)
            {
                m_MouseDownDelegate(button, shift, x, y);
            }
        }

        public void MouseMove(short button, short shift, int x, int y)
        {
            if (m_MouseMoveDelegate != null)
            {
                m_MouseMoveDelegate(button, shift, x, y);
            }
        }

        public void MouseUp(short button, short shift, int x, int y)
        {
            if (m_MouseUpDelegate != null)
            {
                m_MouseUpDelegate(button, shift, x, y);
            }
        }

        /// <summary>
        /// Click and DblClick carry no arguments. They only signal that the event happened.
        /// </summary>
        public void Click()
        {
            if (m_ClickDelegate != null)
            {
                m_ClickDelegate();
            }
        }

        public void DblClick()
        {
            if (m_DblClickDelegate != null)
            {
                m_DblClickDelegate();
            }
        }

        public void NodeCheck(Node node)
        {
            if (m_NodeCheckDelegate != null)
            {
                m_NodeCheckDelegate(node);
            }
        }

        /// <summary>
        /// data and allowedEffects are both passed by ref, so a handler can supply or swap the data
        /// object and change the allowed effects before the drag starts.
        /// </summary>
        public void OLEStartDrag(ref DataObject data, ref int allowedEffects)
        {
            if (m_OLEStartDragDelegate != null)
            {
                m_OLEStartDragDelegate(ref data, ref allowedEffects);
            }
        }

        public void OLEGiveFeedback(ref int effect, ref bool defaultCursors)
        {
            if (m_OLEGiveFeedbackDelegate != null)
            {
                m_OLEGiveFeedbackDelegate(ref effect, ref defaultCursors);
            }
        }

        public void OLESetData(ref DataObject data, ref short dataFormat)
        {
            if (m_OLESetDataDelegate != null)
            {
                m_OLESetDataDelegate(ref data, ref dataFormat);
            }
        }

        public void OLECompleteDrag(ref int effect)
        {
            if (m_OLECompleteDragDelegate != null)
            {
                m_OLECompleteDragDelegate(ref effect);
            }
        }

        /// <summary>
        /// All seven arguments are passed by ref, including state, which OLEDragDrop does not have.
        /// </summary>
        public void OLEDragOver(ref DataObject data, ref int effect, ref short button, ref short shift, ref float x, ref float y, ref short state)
        {
            if (m_OLEDragOverDelegate != null)
            {
                m_OLEDragOverDelegate(ref data, ref effect, ref button, ref shift, ref x, ref y, ref state);
            }
        }

        public void OLEDragDrop(ref DataObject data, ref int effect, ref short button, ref short shift, ref float x, ref float y)
        {
            if (m_OLEDragDropDelegate != null)
            {
                m_OLEDragDropDelegate(ref data, ref effect, ref button, ref shift, ref x, ref y);
            }
        }


        /// <summary>
        /// The constructor is internal, so only code in this assembly can create the helper. It
        /// starts with every handler unset.
        /// </summary>
        internal ITreeViewEvents_SinkHelper()
        {
            m_dwCookie = 0;
            // Null is already the default for these fields. Setting each one here lays out the
            // starting state field by field.
            m_BeforeLabelEditDelegate = null;
            m_AfterLabelEditDelegate = null;
            m_CollapseDelegate = null;
            m_ExpandDelegate = null;
            m_NodeClickDelegate = null;
            m_KeyDownDelegate = null;
            m_KeyUpDelegate = null;
            m_KeyPressDelegate = null;
            m_MouseDownDelegate = null;
            m_MouseMoveDelegate = null;
            m_MouseUpDelegate = null;
            m_ClickDelegate = null;
            m_DblClickDelegate = null;
            m_NodeCheckDelegate = null;
            m_OLEStartDragDelegate = null;
            m_OLEGiveFeedbackDelegate = null;
            m_OLESetDataDelegate = null;
            m_OLECompleteDragDelegate = null;
            m_OLEDragOverDelegate = null;
            m_OLEDragDropDelegate = null;
        }
    }
    #endregion // Sink helper for event support

}
