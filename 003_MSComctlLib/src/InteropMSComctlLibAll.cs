/*
 * Declares the COM interop surface for a status bar and a tab strip control, with no method
 * bodies. The two dispatch event interfaces define the calls the control makes back into .NET.
 * Each has a matching set of delegate types, one per event with the same parameters, so a sink
 * that implements an event interface can pass each call on to a delegate. The two control
 * interfaces carry calls the other way, from .NET code that sets properties or invokes methods.
 * Mouse events pass pixel coordinates as ints. OLE drag events pass every argument by ref so that
 * handlers can write values back.
 */
using System;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using System.Reflection;
using System.Runtime.InteropServices;
using stdole;

namespace MSComctlLib
{
    /// <summary>
    /// InterfaceType 2 is InterfaceIsIDispatch, so the control reaches these methods through
    /// IDispatch::Invoke by DispId. Each DispId must match the control's type library, while the
    /// order of declaration has no effect. The Guid identifies the interface that a
    /// connection-point advise asks for.
    /// </summary>
    [ComImport, Guid("8E3867A2-8586-11D1-B16A-00C0F0283628"), TypeLibType((short)4224), InterfaceType((short)2)]
    public interface IStatusBarEvents
    {
        /// <summary>
        /// PreserveSig passes the call through with its COM signature, so a failure HRESULT is not
        /// turned into an exception. InternalCall with MethodCodeType.Runtime means the runtime
        /// supplies the marshaling stub instead of a C# body. Every member of both event interfaces
        /// carries this same pair.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1)] void PanelClick([MarshalAs(UnmanagedType.Interface)] Panel Panel);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(2)] void PanelDblClick([MarshalAs(UnmanagedType.Interface)] Panel Panel);
        /// <summary>
        /// -605, -606 and -607 are the standard OLE dispatch IDs for mouse down, move and up, and
        /// ITabStripEvents reuses them. The OLE_XPOS_PIXELS and OLE_YPOS_PIXELS aliases mark x and
        /// y as int pixel values, unlike the drag events below, which use float.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(-605)] void MouseDown(short Button, short Shift, [In, ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [In, ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(-606)] void MouseMove(short Button, short Shift, [In, ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [In, ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(-607)] void MouseUp(short Button, short Shift, [In, ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [In, ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        /// <summary>
        /// -600 and -601 are the standard click and double-click dispatch IDs, and they take no
        /// arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(-600)] void Click();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(-601)] void DblClick();
        /// <summary>
        /// The OLE drag events occupy DispIds 1550 through 1555 in sequence. Every argument is [In,
        /// Out] by ref, so a value the handler assigns, such as a reduced AllowedEffects, is copied
        /// back to the control when the call returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1550)] void OLEStartDrag([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int AllowedEffects);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1551)] void OLEGiveFeedback([In, Out] ref int Effect, [In, Out] ref bool DefaultCursors);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1552)] void OLESetData([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref short DataFormat);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1553)] void OLECompleteDrag([In, Out] ref int Effect);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1554)] void OLEDragOver([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y, [In, Out] ref short State);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1555)] void OLEDragDrop([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y);
    }

    /// <summary>
    /// ComVisible(false) keeps these delegates out of anything exported to COM, because only .NET
    /// code uses them. Each delegate copies the parameter list of one event method, and a sink can
    /// pass its arguments straight through only while the two stay identical in type, order and
    /// ref-ness.
    /// </summary>
    [ComVisible(false)]
    public delegate void IStatusBarEvents_ClickEventHandler();

    [ComVisible(false)]
    public delegate void IStatusBarEvents_DblClickEventHandler();

    [ComVisible(false)]
    public delegate void IStatusBarEvents_MouseDownEventHandler(short Button, short Shift, [In, ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [In, ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);

    [ComVisible(false)]
    public delegate void IStatusBarEvents_MouseMoveEventHandler(short Button, short Shift, [In, ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [In, ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);

    [ComVisible(false)]
    public delegate void IStatusBarEvents_MouseUpEventHandler(short Button, short Shift, [In, ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [In, ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);

    /// <summary>
    /// Effect is a ref parameter, so with several handlers attached each one sees the value the
    /// previous handler wrote. For example, if A sets 1 and then B sets 0, the caller gets 0.
    /// </summary>
    [ComVisible(false)]
    public delegate void IStatusBarEvents_OLECompleteDragEventHandler([In, Out] ref int Effect);

    [ComVisible(false)]
    public delegate void IStatusBarEvents_OLEDragDropEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y);

    [ComVisible(false)]
    public delegate void IStatusBarEvents_OLEDragOverEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y, [In, Out] ref short State);

    [ComVisible(false)]
    public delegate void IStatusBarEvents_OLEGiveFeedbackEventHandler([In, Out] ref int Effect, [In, Out] ref bool DefaultCursors);

    [ComVisible(false)]
    public delegate void IStatusBarEvents_OLESetDataEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref short DataFormat);

    [ComVisible(false)]
    public delegate void IStatusBarEvents_OLEStartDragEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int AllowedEffects);

    /// <summary>
    /// The Panel argument is marked [In], so it is one-way and nothing the handler assigns to the
    /// parameter goes back.
    /// </summary>
    [ComVisible(false)]
    public delegate void IStatusBarEvents_PanelClickEventHandler([In, MarshalAs(UnmanagedType.Interface)] Panel Panel);

    [ComVisible(false)]
    public delegate void IStatusBarEvents_PanelDblClickEventHandler([In, MarshalAs(UnmanagedType.Interface)] Panel Panel);

    /// <summary>
    /// This interface has no InterfaceType attribute, so the runtime treats it as dual by default.
    /// DefaultMember names the member that default-member lookups through reflection resolve to.
    /// </summary>
    [ComImport, Guid("1EFB6599-857C-11D1-B16A-00C0F0283628"), TypeLibType((short)4288), DefaultMember("_ObjectDefault")]
    public interface ITab
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1)] void let_Tag([In, MarshalAs(UnmanagedType.Struct)] object pvTag);
    }

    /// <summary>
    /// Like ITab, this interface defaults to dual, so early-bound calls go through vtable slots
    /// taken in declaration order. Reordering or inserting members changes which slot each call
    /// uses.
    /// </summary>
    [ComImport, TypeLibType((short)4288), Guid("1EFB6594-857C-11D1-B16A-00C0F0283628")]
    public interface ITabStrip
    {
        /// <summary>
        /// The mouse icon is passed as a stdole.IPictureDisp interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(5)] void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppMouseIcon);
        /// <summary>
        /// The image list is marshaled as a plain IDispatch, so the marshaler accepts any dispatch
        /// object and leaves any type checks to the control.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(13)] void let_ImageList([In, MarshalAs(UnmanagedType.IDispatch)] object ppImageList);
        /// <summary>
        /// The selected item is passed as a VARIANT by reference, unlike let_Tag, which passes its
        /// VARIANT by value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [TypeLibFunc((short)1024)]
        [DispId(15)] void let_SelectedItem([In, MarshalAs(UnmanagedType.Struct)] ref object ppSelectedItem);
        /// <summary>
        /// -550 is the standard OLE dispatch ID for Refresh.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(-550)] void Refresh();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1552)] void OLEDrag();
        /// <summary>
        /// -552 is the standard OLE dispatch ID for AboutBox.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [TypeLibFunc((short)64)]
        [DispId(-552)] void AboutBox();
        /// <summary>
        /// DeselectAll takes no arguments and returns nothing, so nothing flows back to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(22)] void DeselectAll();
    }

    /// <summary>
    /// Same dispatch event pattern as IStatusBarEvents, with the panel events replaced by keyboard
    /// events and BeforeClick.
    /// </summary>
    [ComImport, TypeLibType((short)4224), Guid("1EFB6595-857C-11D1-B16A-00C0F0283628"), InterfaceType((short)2)]
    public interface ITabStripEvents
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(-600)] void Click();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(-602)] void KeyDown(ref short KeyCode, short Shift);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(-603)] void KeyPress(ref short KeyAscii);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(-604)] void KeyUp(ref short KeyCode, short Shift);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(-605)] void MouseDown(short Button, short Shift, [In, ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [In, ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(-606)] void MouseMove(short Button, short Shift, [In, ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [In, ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(-607)] void MouseUp(short Button, short Shift, [In, ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [In, ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1)] void BeforeClick(ref short Cancel);
        /// <summary>
        /// Placing DispId before MethodImpl has no effect, because attribute order is not
        /// significant.
        /// </summary>
        [DispId(1550)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void OLEStartDrag([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int AllowedEffects);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1551)] void OLEGiveFeedback([In, Out] ref int Effect, [In, Out] ref bool DefaultCursors);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1552)] void OLESetData([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref short DataFormat);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1553)] void OLECompleteDrag([In, Out] ref int Effect);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1554)] void OLEDragOver([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y, [In, Out] ref short State);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1555)] void OLEDragDrop([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y);
    }

    /// <summary>
    /// These delegates are declared in a different order from the interface methods. Delegate order
    /// has no effect, because each one matches its event only by signature.
    /// </summary>
    [ComVisible(false)]
    public delegate void ITabStripEvents_ClickEventHandler();

    [ComVisible(false)]
    public delegate void ITabStripEvents_MouseMoveEventHandler(short Button, short Shift, [In, ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [In, ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);

    [ComVisible(false)]
    public delegate void ITabStripEvents_MouseDownEventHandler(short Button, short Shift, [In, ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [In, ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);

    [ComVisible(false)]
    public delegate void ITabStripEvents_MouseUpEventHandler(short Button, short Shift, [In, ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [In, ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);

    /// <summary>
    /// KeyUp and KeyDown share a signature, yet they stay separate delegate types, so a handler for
    /// one cannot be attached to the other event without a conversion.
    /// </summary>
    [ComVisible(false)]
    public delegate void ITabStripEvents_KeyUpEventHandler(ref short KeyCode, short Shift);

    [ComVisible(false)]
    public delegate void ITabStripEvents_KeyDownEventHandler(ref short KeyCode, short Shift);

    [ComVisible(false)]
    public delegate void ITabStripEvents_KeyPressEventHandler(ref short KeyAscii);

    /// <summary>
    /// With several handlers attached, the control gets the last value written to Cancel. For
    /// example, if A sets 1 and then B sets 0, the control receives 0.
    /// </summary>
    [ComVisible(false)]
    public delegate void ITabStripEvents_BeforeClickEventHandler(ref short Cancel);

    [ComVisible(false)]
    public delegate void ITabStripEvents_OLECompleteDragEventHandler([In, Out] ref int Effect);

    [ComVisible(false)]
    public delegate void ITabStripEvents_OLEDragDropEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y);

    /// <summary>
    /// This signature must keep the trailing ref short State that the OLEDragOver event method has.
    /// </summary>
    [ComVisible(false)]
    public delegate void ITabStripEvents_OLEDragOverEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y, [In, Out] ref short State);

    [ComVisible(false)]
    public delegate void ITabStripEvents_OLEGiveFeedbackEventHandler([In, Out] ref int Effect, [In, Out] ref bool DefaultCursors);

    [ComVisible(false)]
    public delegate void ITabStripEvents_OLESetDataEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref short DataFormat);

    /// <summary>
    /// AllowedEffects is in/out here as well, so attached handlers can adjust it in turn before it
    /// returns to the control.
    /// </summary>
    [ComVisible(false)]
    public delegate void ITabStripEvents_OLEStartDragEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int AllowedEffects);
}
