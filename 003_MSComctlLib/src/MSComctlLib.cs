/*
 * Declares managed views of three COM controls (a progress bar, a slider and a status bar) so .NET
 * code can call into them and handle their events. Each control interface is a ComImport interface
 * whose methods have no managed body; the runtime forwards every call to the native object behind
 * the interface's Guid. The event interfaces are dispatch-only sinks that the controls call back
 * through IDispatch by DispId. Each event method has a delegate with the same signature, including
 * the ref parameters that carry a handler's changes back to the control.
 */
namespace MSComctlLib
{
    using System;
    using System.ComponentModel;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// TypeLibType 0x10c0 combines FDispatchable, FNonExtensible and FDual. With no InterfaceType
    /// attribute the interface is treated as dual, so managed calls bind to vtable slots in
    /// declaration order and members must not be reordered. DefaultMember names the member
    /// late-bound callers use when none is given.
    /// </summary>
    [Guid("35053A20-8589-11D1-B16A-00C0F0283628"), TypeLibType((short) 0x10c0), DefaultMember("ControlDefault"), ComImport]
    public interface IProgressBar
    {
        /// <summary>
        /// SpecialName flags this as a property accessor rather than an ordinary method. The
        /// picture goes in only, as a COM interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(4)]
        void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface)] [ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppPictureDisp);
        /// <summary>
        /// DispId 1552 here does not clash with OLESetData's 1552 in the event interfaces, because
        /// dispatch ids are scoped to each interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1552)]
        void OLEDrag();
        /// <summary>
        /// TypeLibFunc 0x40 is FHidden, which keeps the method out of object browsers. Negative
        /// DispIds are reserved stock ids that many controls share.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x40), DispId(-552)]
        void AboutBox();
        /// <summary>
        /// Without PreserveSig, a failing HRESULT from the control is raised as a COMException at
        /// the call site.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-550)]
        void Refresh();
    }

    /// <summary>
    /// InterfaceType 2 is InterfaceIsIDispatch, so the control raises these events through Invoke
    /// using each DispId. Declaration order does not matter here, but every DispId must match the
    /// control's. TypeLibType 0x1080 is FDispatchable with FNonExtensible.
    /// </summary>
    [InterfaceType((short) 2), TypeLibType((short) 0x1080), Guid("35053A21-8589-11D1-B16A-00C0F0283628"), ComImport]
    public interface IProgressBarEvents
    {
        /// <summary>
        /// The stdole aliases mark x and y as pixel positions. Button and Shift are passed by
        /// value, so a handler cannot change them.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-607)]
        void MouseUp(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        /// <summary>
        /// Effect is passed in and out, so a value the handler assigns is marshaled back to the
        /// control.
        /// </summary>
        [DispId(1553), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OLECompleteDrag([In, Out] ref int Effect);
        /// <summary>
        /// Unlike the mouse events, the coordinates here are floats passed by reference, so code
        /// shared with the pixel-based handlers must convert them.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1555)]
        void OLEDragDrop([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y);
        /// <summary>
        /// Same arguments as OLEDragDrop plus State, and all of them can be written back.
        /// </summary>
        [DispId(1554), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OLEDragOver([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y, [In, Out] ref short State);
        /// <summary>
        /// Both values round-trip, so a handler can replace Effect and change DefaultCursors.
        /// </summary>
        [DispId(1551), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OLEGiveFeedback([In, Out] ref int Effect, [In, Out] ref bool DefaultCursors);
        /// <summary>
        /// AllowedEffects is passed by reference, so a handler's assignment reaches the control.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1550)]
        void OLEStartDrag([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int AllowedEffects);
        /// <summary>
        /// DataFormat is passed in and out alongside the data object.
        /// </summary>
        [DispId(1552), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OLESetData([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref short DataFormat);
        /// <summary>
        /// Takes no arguments, so the handler learns nothing about the position or button that
        /// caused the click.
        /// </summary>
        [DispId(-600), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Click();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-605)]
        void MouseDown(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-606)]
        void MouseMove(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    }

    /// <summary>
    /// ComVisible(false) keeps the delegate types out of COM exports, so they exist only for
    /// managed subscribers.
    /// </summary>
    [ComVisible(false)]
    public delegate void IProgressBarEvents_ClickEventHandler();

    [ComVisible(false)]
    public delegate void IProgressBarEvents_MouseDownEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);

    [ComVisible(false)]
    public delegate void IProgressBarEvents_MouseMoveEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);

    [ComVisible(false)]
    public delegate void IProgressBarEvents_MouseUpEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);

    [ComVisible(false)]
    public delegate void IProgressBarEvents_OLECompleteDragEventHandler([In, Out] ref int Effect);

    /// <summary>
    /// The delegate repeats every ref and In/Out marker of the event method, so changes a handler
    /// makes travel back through the sink to the control.
    /// </summary>
    [ComVisible(false)]
    public delegate void IProgressBarEvents_OLEDragDropEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y);

    [ComVisible(false)]
    public delegate void IProgressBarEvents_OLEDragOverEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y, [In, Out] ref short State);

    [ComVisible(false)]
    public delegate void IProgressBarEvents_OLEGiveFeedbackEventHandler([In, Out] ref int Effect, [In, Out] ref bool DefaultCursors);

    [ComVisible(false)]
    public delegate void IProgressBarEvents_OLESetDataEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref short DataFormat);

    [ComVisible(false)]
    public delegate void IProgressBarEvents_OLEStartDragEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int AllowedEffects);

    /// <summary>
    /// Same dual layout as IProgressBar, but late-bound callers reach "_Value" as the default
    /// member.
    /// </summary>
    [Guid("F08DF952-8592-11D1-B16A-00C0F0283628"), DefaultMember("_Value"), TypeLibType((short) 0x10c0), ComImport]
    public interface ISlider
    {
        /// <summary>
        /// DispId 12 differs from the progress bar's 4 for the same accessor, so ids cannot be
        /// reused across these controls.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(12)]
        void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface)] [ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppMouseIcon);
        /// <summary>
        /// PreserveSig keeps the native signature. With a void return, a failing HRESULT is not
        /// turned into an exception.
        /// </summary>
        [DispId(-550), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Refresh();
        [DispId(14), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ClearSel();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short) 0x40), DispId(-551)]
        void DoClick();
        [TypeLibFunc((short) 0x40), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-552)]
        void AboutBox();
        /// <summary>
        /// This member has no PreserveSig, so unlike its neighbours a failure here throws.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1552)]
        void OLEDrag();
    }

    /// <summary>
    /// Dispatch-only sink whose TypeLibType 0x1000 sets only FDispatchable.
    /// </summary>
    [TypeLibType((short) 0x1000), InterfaceType((short) 2), Guid("F08DF953-8592-11D1-B16A-00C0F0283628"), ComImport]
    public interface ISliderEvents
    {
        [DispId(1552), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OLESetData([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref short DataFormat);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-600)]
        void Click();
        /// <summary>
        /// A ref parameter without attributes still marshals both ways, so the handler's value for
        /// KeyAscii returns to the control.
        /// </summary>
        [DispId(-603), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void KeyPress(ref short KeyAscii);
        /// <summary>
        /// Scroll (DispId 1) and Change (DispId 2) are distinct events, and a sink must answer each
        /// id separately.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Scroll();
        [DispId(-605), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MouseDown(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        [DispId(1553), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OLECompleteDrag([In, Out] ref int Effect);
        [DispId(1554), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OLEDragOver([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y, [In, Out] ref short State);
        [DispId(1551), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OLEGiveFeedback([In, Out] ref int Effect, [In, Out] ref bool DefaultCursors);
        /// <summary>
        /// KeyCode can be rewritten by the handler, while Shift arrives by value only.
        /// </summary>
        [DispId(-602), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void KeyDown(ref short KeyCode, short Shift);
        [DispId(-604), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void KeyUp(ref short KeyCode, short Shift);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-607)]
        void MouseUp(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        [DispId(1555), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OLEDragDrop([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y);
        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Change();
        [DispId(1550), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OLEStartDrag([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int AllowedEffects);
        [DispId(-606), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MouseMove(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    }

    /// <summary>
    /// The delegates below pair one to one with the ISliderEvents methods, with the same parameter
    /// lists.
    /// </summary>
    [ComVisible(false)]
    public delegate void ISliderEvents_ChangeEventHandler();

    [ComVisible(false)]
    public delegate void ISliderEvents_ClickEventHandler();

    /// <summary>
    /// The delegate's ref KeyCode lets a subscriber's assignment flow back through KeyDown.
    /// </summary>
    [ComVisible(false)]
    public delegate void ISliderEvents_KeyDownEventHandler(ref short KeyCode, short Shift);

    [ComVisible(false)]
    public delegate void ISliderEvents_KeyPressEventHandler(ref short KeyAscii);

    [ComVisible(false)]
    public delegate void ISliderEvents_KeyUpEventHandler(ref short KeyCode, short Shift);

    [ComVisible(false)]
    public delegate void ISliderEvents_MouseDownEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);

    [ComVisible(false)]
    public delegate void ISliderEvents_MouseMoveEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);

    [ComVisible(false)]
    public delegate void ISliderEvents_MouseUpEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);

    [ComVisible(false)]
    public delegate void ISliderEvents_OLECompleteDragEventHandler([In, Out] ref int Effect);

    [ComVisible(false)]
    public delegate void ISliderEvents_OLEDragDropEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y);

    [ComVisible(false)]
    public delegate void ISliderEvents_OLEDragOverEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y, [In, Out] ref short State);

    [ComVisible(false)]
    public delegate void ISliderEvents_OLEGiveFeedbackEventHandler([In, Out] ref int Effect, [In, Out] ref bool DefaultCursors);

    [ComVisible(false)]
    public delegate void ISliderEvents_OLESetDataEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref short DataFormat);

    [ComVisible(false)]
    public delegate void ISliderEvents_OLEStartDragEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int AllowedEffects);

    [ComVisible(false)]
    public delegate void ISliderEvents_ScrollEventHandler();

    /// <summary>
    /// Dual like the other control interfaces but with no DefaultMember, so late-bound calls must
    /// name a member.
    /// </summary>
    [TypeLibType((short) 0x10c0), Guid("8E3867A1-8586-11D1-B16A-00C0F0283628"), ComImport]
    public interface IStatusBar
    {
        /// <summary>
        /// Dispatch id 5 is specific to this interface; the same accessor uses 4 and 12 on the
        /// other controls.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(5)]
        void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface)] [ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppMouseIcon);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-550)]
        void Refresh();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1552)]
        void OLEDrag();
        /// <summary>
        /// The hidden flag and the stock negative id match those of the other AboutBox
        /// declarations. Without PreserveSig, failures throw.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-552), TypeLibFunc((short) 0x40)]
        void AboutBox();
    }
}
