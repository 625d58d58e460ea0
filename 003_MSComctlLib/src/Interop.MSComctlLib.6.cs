/*
 * Declares the .NET side of a COM common-controls type library: event-handler delegate signatures
 * for a list view, enums of control settings, and coclass wrappers for tree nodes, status-bar
 * panels, a progress bar, a slider, a status bar and a tab strip. No class here contains managed
 * code. Every method is an extern InternalCall whose body the runtime supplies, forwarding the
 * call through COM to the control using the member's interface and DispId. Collection classes hand
 * out item objects (Node, Panel) that callers then use through those items' own wrappers. The
 * control classes raise events through the source interfaces named in their attributes.
 */
namespace MSComctlLib
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System.Collections;
    using System.Reflection;

    /// <summary>
    /// ComVisible(false) on each delegate keeps these managed-only handler types out of what COM
    /// sees. They let .NET code subscribe to list view events with matching signatures.
    /// </summary>
    [ComVisible(false)]
    public delegate void ListViewEvents_DblClickEventHandler();

    /// <summary>
    /// The item is marshaled as a COM interface pointer, so the handler receives a live ListItem
    /// from the control rather than a copy of its data.
    /// </summary>
    [ComVisible(false)]
    public delegate void ListViewEvents_ItemCheckEventHandler([MarshalAs(UnmanagedType.Interface)] ListItem Item);

    [ComVisible(false)]
    public delegate void ListViewEvents_ItemClickEventHandler([MarshalAs(UnmanagedType.Interface)] ListItem Item);

    /// <summary>
    /// KeyCode is passed by reference so a handler can change it, for example set it to 0, before
    /// the control continues. Shift is a plain value carrying the modifier state.
    /// </summary>
    [ComVisible(false)]
    public delegate void ListViewEvents_KeyDownEventHandler(ref short KeyCode, short Shift);

    /// <summary>
    /// Follows the same ref pattern as KeyDown: the handler can replace or clear the character
    /// code.
    /// </summary>
    [ComVisible(false)]
    public delegate void ListViewEvents_KeyPressEventHandler(ref short KeyAscii);

    [ComVisible(false)]
    public delegate void ListViewEvents_KeyUpEventHandler(ref short KeyCode, short Shift);

    /// <summary>
    /// Coordinates are int pixels tagged with the stdole pixel aliases, unlike the float
    /// coordinates of the OLE drag events below. MouseMove and MouseUp share this same parameter
    /// layout.
    /// </summary>
    [ComVisible(false)]
    public delegate void ListViewEvents_MouseDownEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);

    [ComVisible(false)]
    public delegate void ListViewEvents_MouseMoveEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);

    [ComVisible(false)]
    public delegate void ListViewEvents_MouseUpEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);

    /// <summary>
    /// Effect is [In, Out], so the value the handler writes is copied back to the control after the
    /// call.
    /// </summary>
    [ComVisible(false)]
    public delegate void ListViewEvents_OLECompleteDragEventHandler([In, Out] ref int Effect);

    /// <summary>
    /// Every parameter is [In, Out] ref, so the handler can read the drop state and write results
    /// such as Effect back. Data arrives as the library's own DataObject interface.
    /// </summary>
    [ComVisible(false)]
    public delegate void ListViewEvents_OLEDragDropEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSComctlLib.DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y);

    /// <summary>
    /// Adds State to the drag-drop parameter list. Effect is written back as an
    /// OLEDropEffectConstants value.
    /// </summary>
    [ComVisible(false)]
    public delegate void ListViewEvents_OLEDragOverEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSComctlLib.DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y, [In, Out] ref short State);

    /// <summary>
    /// Both values are copied back to the control, so the handler's changes to Effect and
    /// DefaultCursors take effect after it returns.
    /// </summary>
    [ComVisible(false)]
    public delegate void ListViewEvents_OLEGiveFeedbackEventHandler([In, Out] ref int Effect, [In, Out] ref bool DefaultCursors);

    [ComVisible(false)]
    public delegate void ListViewEvents_OLESetDataEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSComctlLib.DataObject Data, [In, Out] ref short DataFormat);

    /// <summary>
    /// AllowedEffects is [In, Out], so whatever the handler leaves in it is copied back to the
    /// control.
    /// </summary>
    [ComVisible(false)]
    public delegate void ListViewEvents_OLEStartDragEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSComctlLib.DataObject Data, [In, Out] ref int AllowedEffects);

    /// <summary>
    /// Members without initializers count up from 0 in order, so ccDefault is 0 and ccSizeAll is
    /// 15. Inserting or reordering entries would change the numbers sent to the control.
    /// </summary>
    [Guid("76B523C1-8579-11D1-B16A-00C0F0283628")]
    public enum MousePointerConstants
    {
        ccDefault,
        ccArrow,
        ccCross,
        ccIBeam,
        ccIcon,
        ccSize,
        ccSizeNESW,
        ccSizeNS,
        ccSizeNWSE,
        ccSizeEW,
        ccUpArrow,
        ccHourglass,
        ccNoDrop,
        ccArrowHourglass,
        ccArrowQuestion,
        ccSizeAll,
        /// <summary>
        /// ccCustom breaks the sequence at 0x63 (99), which leaves a gap after 15.
        /// </summary>
        ccCustom = 0x63
    }

    /// <summary>
    /// ClassInterface((short) 0) is ClassInterfaceType.None: no class interface is generated, so
    /// members are reached through INode and Node. DefaultMember names the member used when
    /// late-bound code reads the object without naming a member.
    /// </summary>
    [ComImport, Guid("C74190B9-8589-11D1-B16A-00C0F0283628"), DefaultMember("_ObjectDefault"), ClassInterface((short) 0)]
    public class NodeClass : INode, Node
    {
        /// <summary>
        /// The picture is returned as a stdole IPictureDisp interface pointer.
        /// </summary>
        [return: ComAliasName("stdole.IPictureDisp"), MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x15)]
        public virtual extern stdole.IPictureDisp CreateDragImage();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x16)]
        public virtual extern bool EnsureVisible();
        /// <summary>
        /// SpecialName together with the let_ prefix marks a property-put accessor. The value
        /// travels by value as a VARIANT, so any type convertible to VARIANT can be stored.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(0x12)]
        public virtual extern void let_Tag([In, MarshalAs(UnmanagedType.Struct)] object pvTag);
    }

    /// <summary>
    /// Implements IEnumerable through GetEnumerator below, so C# foreach works over the nodes.
    /// </summary>
    [ComImport, ClassInterface((short) 0), Guid("0713E8C0-850A-101B-AFC0-4210102A8DA7")]
    public class NodesClass : INodes, Nodes, IEnumerable
    {
        /// <summary>
        /// All six arguments are optional VARIANTs passed by ref. From C#, each one must be a
        /// variable, and an omitted one is normally passed as Type.Missing. The call returns the
        /// new Node for further setup.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        public virtual extern Node Add([In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Relative, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Relationship, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Key, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Text, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Image, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object SelectedImage);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        public virtual extern void Clear();
        /// <summary>
        /// DispId(-4) is the standard COM new-enum id. The custom marshaler wraps the IEnumVARIANT
        /// the control returns in a .NET IEnumerator, so each element arrives as object and needs a
        /// cast to Node.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4)]
        public virtual extern IEnumerator GetEnumerator();
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(4)]
        public virtual extern Node get_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
        /// <summary>
        /// Shares DispId 4 with get_Item because both are halves of one indexed Item property.
        /// Index is a VARIANT, so the same call accepts any index form the control supports.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(4)]
        public virtual extern void set_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, MarshalAs(UnmanagedType.Interface)] Node ppNode);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
    }

    [Guid("D8898460-742F-11CF-8AEA-00AA00C00905")]
    public enum OLEDragConstants
    {
        ccOLEDragManual,
        ccOLEDragAutomatic
    }

    [Guid("D8898461-742F-11CF-8AEA-00AA00C00905")]
    public enum OLEDropConstants
    {
        ccOLEDropNone,
        ccOLEDropManual
    }

    /// <summary>
    /// Copy (1) and Move (2) are separate bits, so a combined effect such as Copy|Move is 3, even
    /// though the enum lacks [Flags].
    /// </summary>
    [Guid("D8898463-742F-11CF-8AEA-00AA00C00905")]
    public enum OLEDropEffectConstants
    {
        ccOLEDropEffectNone,
        ccOLEDropEffectCopy,
        ccOLEDropEffectMove,
        /// <summary>
        /// Scroll sits in the top bit of a 32-bit int, hence the int.MinValue literal. It can be
        /// OR'd with Copy or Move without colliding with either.
        /// </summary>
        ccOLEDropEffectScroll = -2147483648
    }

    [Guid("76B523C4-8579-11D1-B16A-00C0F0283628")]
    public enum OrientationConstants
    {
        ccOrientationHorizontal,
        ccOrientationVertical
    }

    [Guid("8E3867A6-8586-11D1-B16A-00C0F0283628")]
    public enum PanelAlignmentConstants
    {
        sbrLeft,
        sbrCenter,
        sbrRight
    }

    [Guid("8E3867A7-8586-11D1-B16A-00C0F0283628")]
    public enum PanelAutoSizeConstants
    {
        sbrNoAutoSize,
        sbrSpring,
        sbrContents
    }

    [Guid("8E3867A8-8586-11D1-B16A-00C0F0283628")]
    public enum PanelBevelConstants
    {
        sbrNoBevel,
        sbrInset,
        sbrRaised
    }

    /// <summary>
    /// Uses the same wrapper pattern as NodeClass: no class interface, members reached through
    /// IPanel and Panel, and a named default member for late binding.
    /// </summary>
    [ComImport, Guid("8E3867AB-8586-11D1-B16A-00C0F0283628"), ClassInterface((short) 0), DefaultMember("_ObjectDefault")]
    public class PanelClass : IPanel, Panel
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(14)]
        public virtual extern void let_Tag([In, MarshalAs(UnmanagedType.Struct)] object pvTag);
        /// <summary>
        /// Property-put for the panel picture, passing an IPictureDisp interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(9)]
        public virtual extern void let_Picture([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppPicture);
    }

    [Guid("8E3867A9-8586-11D1-B16A-00C0F0283628")]
    public enum PanelStyleConstants
    {
        /// <summary>
        /// sbrText is 0 and the rest count up by one. These integers are what the control receives
        /// for a panel's style.
        /// </summary>
        sbrText,
        sbrCaps,
        sbrNum,
        sbrIns,
        sbrScrl,
        sbrTime,
        sbrDate,
        sbrKana
    }

    /// <summary>
    /// A collection wrapper like NodesClass, enumerable through the marshaled GetEnumerator.
    /// </summary>
    [ComImport, Guid("8E3867A5-8586-11D1-B16A-00C0F0283628"), ClassInterface((short) 0)]
    public class PanelsClass : IPanels, Panels, IEnumerable
    {
        /// <summary>
        /// Unlike NodesClass.Add, the first argument is an Index position rather than a relative
        /// node. All five arguments remain optional ref VARIANTs.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        public virtual extern Panel Add([In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Key, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Text, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Style, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Picture);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        public virtual extern void Clear();
        /// <summary>
        /// Also flagged FHidden, so type-library browsers do not list it, while foreach still
        /// reaches it through DispId -4.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(-4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern IEnumerator GetEnumerator();
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(4)]
        public virtual extern Panel get_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(4)]
        public virtual extern void set_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, MarshalAs(UnmanagedType.Interface)] Panel ppPanel);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
    }

    [Guid("1EFB6592-857C-11D1-B16A-00C0F0283628")]
    public enum PlacementConstants
    {
        tabPlacementTop,
        tabPlacementBottom,
        tabPlacementLeft,
        tabPlacementRight
    }

    /// <summary>
    /// ComSourceInterfaces names the event interface as a null-separated string ending in a double
    /// null. Through it and IProgressBarEvents_Event, .NET handlers attached to the class receive
    /// the control's events.
    /// </summary>
    [ComImport, Guid("35053A22-8589-11D1-B16A-00C0F0283628"), DefaultMember("ControlDefault"), ComSourceInterfaces("MSComctlLib.IProgressBarEvents\0\0"), TypeLibType((short) 0x26), ClassInterface((short) 0)]
    public class ProgressBarClass : IProgressBar, ProgressBar, IProgressBarEvents_Event
    {
        /// <summary>
        /// DispId -552 is the standard about-box id. TypeLibFunc 0x40 is the same FHidden flag that
        /// PanelsClass.GetEnumerator uses by name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-552), TypeLibFunc((short) 0x40)]
        public virtual extern void AboutBox();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x610)]
        public virtual extern void OLEDrag();
        /// <summary>
        /// DispId -550 is the standard refresh id.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-550)]
        public virtual extern void Refresh();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(4)]
        public virtual extern void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppPictureDisp);
    }

    [Guid("8E3867A0-8586-11D1-B16A-00C0F0283628")]
    public enum SbarStyleConstants
    {
        sbrNormal,
        sbrSimple
    }

    [Guid("76B523C3-8579-11D1-B16A-00C0F0283628")]
    public enum ScrollingConstants
    {
        ccScrollingStandard,
        ccScrollingSmooth
    }

    /// <summary>
    /// DefaultMember _Value makes the slider's value the default property for late-bound access.
    /// </summary>
    [ComImport, Guid("F08DF954-8592-11D1-B16A-00C0F0283628"), TypeLibType((short) 0x26), DefaultMember("_Value"), ComSourceInterfaces("MSComctlLib.ISliderEvents\0\0"), ClassInterface((short) 0)]
    public class SliderClass : ISlider, Slider, ISliderEvents_Event
    {
        /// <summary>
        /// PreserveSig stops a failure HRESULT from the control being turned into an exception.
        /// With a void return the HRESULT is dropped, so callers get no error signal from these
        /// methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-552), TypeLibFunc((short) 0x40)]
        public virtual extern void AboutBox();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(14)]
        public virtual extern void ClearSel();
        /// <summary>
        /// DispId -551 is the standard click id.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-551), TypeLibFunc((short) 0x40)]
        public virtual extern void DoClick();
        /// <summary>
        /// Without PreserveSig, OLEDrag and let_MouseIcon still convert a failing HRESULT into a
        /// COMException, unlike the slider's other methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x610)]
        public virtual extern void OLEDrag();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-550)]
        public virtual extern void Refresh();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(12)]
        public virtual extern void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppMouseIcon);
    }

    /// <summary>
    /// An event-raising control wrapper laid out the same way as ProgressBarClass.
    /// </summary>
    [ComImport, Guid("8E3867A3-8586-11D1-B16A-00C0F0283628"), ComSourceInterfaces("MSComctlLib.IStatusBarEvents\0\0"), TypeLibType((short) 0x26), ClassInterface((short) 0)]
    public class StatusBarClass : IStatusBar, StatusBar, IStatusBarEvents_Event
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-552), TypeLibFunc((short) 0x40)]
        public virtual extern void AboutBox();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x610)]
        public virtual extern void OLEDrag();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-550)]
        public virtual extern void Refresh();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(5)]
        public virtual extern void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppMouseIcon);
    }

    /// <summary>
    /// Tab item wrapper. The Tag put uses DispId 1 here rather than the ids on NodeClass and
    /// PanelClass, because each interface numbers its own members.
    /// </summary>
    [ComImport, DefaultMember("_ObjectDefault"), Guid("1EFB659A-857C-11D1-B16A-00C0F0283628"), ClassInterface((short) 0)]
    public class TabClass : ITab, Tab
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(1)]
        public virtual extern void let_Tag([In, MarshalAs(UnmanagedType.Struct)] object pvTag);
    }

    [Guid("1EFB6593-857C-11D1-B16A-00C0F0283628")]
    public enum TabSelStyleConstants
    {
        tabTabStandard,
        tabTabOpposite
    }

    /// <summary>
    /// Exposes tab strip events the same way as the other control wrappers.
    /// </summary>
    [ComSourceInterfaces("MSComctlLib.ITabStripEvents\0\0"), ClassInterface((short) 0), TypeLibType((short) 0x26), Guid("1EFB6596-857C-11D1-B16A-00C0F0283628"), ComImport]
    public class TabStripClass : ITabStrip, TabStrip, ITabStripEvents_Event
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-552), TypeLibFunc((short) 0x40)]
        public virtual extern void AboutBox();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x16)]
        public virtual extern void DeselectAll();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x610)]
        public virtual extern void OLEDrag();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-550)]
        public virtual extern void Refresh();
        /// <summary>
        /// ImageList is marshaled as a plain IDispatch object, so any automation object can be
        /// passed through this put.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(13)]
        public virtual extern void let_ImageList([In, MarshalAs(UnmanagedType.IDispatch)] object ppImageList);
        /// <summary>
        /// SelectedItem is passed as a by-ref VARIANT, unlike the by-value let_Tag puts.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(15), TypeLibFunc((short) 0x400)]
        public virtual extern void let_SelectedItem([In, MarshalAs(UnmanagedType.Struct)] ref object ppSelectedItem);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(5)]
        public virtual extern void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppMouseIcon);
    }

    /// <summary>
    /// Counts up from 0: tabTabs is 0, tabButtons is 1 and tabFlatButtons is 2.
    /// </summary>
    [Guid("1EFB6591-857C-11D1-B16A-00C0F0283628")]
    public enum TabStyleConstants
    {
        tabTabs,
        tabButtons,
        tabFlatButtons
    }

    /// <summary>
    /// tabJustified, tabNonJustified and tabFixed are sent to the control as 0, 1 and 2.
    /// </summary>
    [Guid("1EFB6590-857C-11D1-B16A-00C0F0283628")]
    public enum TabWidthStyleConstants
    {
        tabJustified,
        tabNonJustified,
        tabFixed
    }
}
