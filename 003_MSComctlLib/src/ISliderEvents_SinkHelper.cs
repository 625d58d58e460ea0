/*
 * Turns calls on the ISliderEvents interface into .NET delegate calls. Each interface method
 * passes its arguments unchanged to the public delegate field for the same event, and does nothing
 * when that field is null. The constructor is internal, so only code in the same assembly can
 * create the helper; that code assigns the fields. The class only invokes the delegates and never
 * reads m_dwCookie.
 */
using System.Runtime.InteropServices;

namespace MSComctlLib
{
    /// <summary>
    /// FHidden hides the class in the exported type library, and ClassInterfaceType.None stops COM
    /// from generating a class interface, so COM sees only ISliderEvents.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class ISliderEvents_SinkHelper : ISliderEvents
    {
        /// <summary>
        /// Each delegate field may hold several combined handlers; on invocation they run in order,
        /// and ref arguments pass from one handler to the next.
        /// </summary>
        public ISliderEvents_ClickEventHandler m_ClickDelegate;

        public ISliderEvents_KeyDownEventHandler m_KeyDownDelegate;

        public ISliderEvents_KeyPressEventHandler m_KeyPressDelegate;

        public ISliderEvents_KeyUpEventHandler m_KeyUpDelegate;

        public ISliderEvents_MouseDownEventHandler m_MouseDownDelegate;

        public ISliderEvents_MouseMoveEventHandler m_MouseMoveDelegate;

        public ISliderEvents_MouseUpEventHandler m_MouseUpDelegate;

        public ISliderEvents_ScrollEventHandler m_ScrollDelegate;

        public ISliderEvents_ChangeEventHandler m_ChangeDelegate;

        public ISliderEvents_OLEStartDragEventHandler m_OLEStartDragDelegate;

        public ISliderEvents_OLEGiveFeedbackEventHandler m_OLEGiveFeedbackDelegate;

        public ISliderEvents_OLESetDataEventHandler m_OLESetDataDelegate;

        public ISliderEvents_OLECompleteDragEventHandler m_OLECompleteDragDelegate;

        public ISliderEvents_OLEDragOverEventHandler m_OLEDragOverDelegate;

        public ISliderEvents_OLEDragDropEventHandler m_OLEDragDropDelegate;

        /// <summary>
        /// Starts at 0 and is neither changed nor read inside this class.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// These null assignments repeat the defaults the runtime already gives reference fields.
        /// </summary>
        internal ISliderEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_ClickDelegate = null;
            m_KeyDownDelegate = null;
            m_KeyPressDelegate = null;
            m_KeyUpDelegate = null;
            m_MouseDownDelegate = null;
            m_MouseMoveDelegate = null;
            m_MouseUpDelegate = null;
            m_ScrollDelegate = null;
            m_ChangeDelegate = null;
            m_OLEStartDragDelegate = null;
            m_OLEGiveFeedbackDelegate = null;
            m_OLESetDataDelegate = null;
            m_OLECompleteDragDelegate = null;
            m_OLEDragOverDelegate = null;
            m_OLEDragDropDelegate = null;
        }

        public void Click() => m_ClickDelegate?.Invoke();

        /// <summary>
        /// keyCode is passed by ref, so a value a handler writes back reaches the caller; with no
        /// handler it stays as given.
        /// </summary>
        public void KeyDown(ref short keyCode, short shift) => m_KeyDownDelegate?.Invoke(ref keyCode, shift);

        public void KeyPress(ref short keyAscii) => m_KeyPressDelegate?.Invoke(ref keyAscii);

        public void KeyUp(ref short keyCode, short shift) => m_KeyUpDelegate?.Invoke(ref keyCode, shift);

        public void MouseDown(short button, short shift, int x, int y) => m_MouseDownDelegate?.Invoke(button, shift, x, y);

        public void MouseMove(short button, short shift, int x, int y) => m_MouseMoveDelegate?.Invoke(button, shift, x, y);

        public void MouseUp(short button, short shift, int x, int y) => m_MouseUpDelegate?.Invoke(button, shift, x, y);

        public void Scroll() => m_ScrollDelegate?.Invoke();

        public void Change() => m_ChangeDelegate?.Invoke();

        /// <summary>
        /// Data and allowedEffects go by ref, so handlers can replace the data object or change the
        /// allowed effects before control returns to the caller.
        /// </summary>
        public void OLEStartDrag(ref DataObject data, ref int allowedEffects) => m_OLEStartDragDelegate?.Invoke(ref data, ref allowedEffects);

        public void OLEGiveFeedback(ref int effect, ref bool defaultCursors) => m_OLEGiveFeedbackDelegate?.Invoke(ref effect, ref defaultCursors);

        public void OLESetData(ref DataObject data, ref short dataFormat) => m_OLESetDataDelegate?.Invoke(ref data, ref dataFormat);

        public void OLECompleteDrag(ref int effect) => m_OLECompleteDragDelegate?.Invoke(ref effect);

        /// <summary>
        /// All seven arguments are ref, so a handler can change the effect, button, shift,
        /// coordinates and state that the caller sees afterwards.
        /// </summary>
        public void OLEDragOver(ref DataObject data, ref int effect, ref short button, ref short shift, ref float x, ref float y,
            ref short state) =>
            m_OLEDragOverDelegate?.Invoke(ref data, ref effect, ref button, ref shift, ref x, ref y, ref state);

        public void OLEDragDrop(ref DataObject data, ref int effect, ref short button, ref short shift, ref float x, ref float y) =>
            m_OLEDragDropDelegate?.Invoke(ref data, ref effect, ref button, ref shift, ref x, ref y);
    }
}
