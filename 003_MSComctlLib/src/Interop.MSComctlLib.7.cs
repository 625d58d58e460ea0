/*
 * Declares .NET wrappers for the COM classes of a common-controls type library (a tab collection,
 * a toolbar and a tree view), together with enumerations of the integer constants their properties
 * take. Each class is marked ComImport with its class GUID, so creating or casting one goes
 * through COM interop rather than ordinary .NET construction. The extern methods have no body: the
 * runtime forwards each call to the underlying COM object and converts arguments as their
 * MarshalAs attributes direct. No .NET state is held here; all state lives in the COM objects.
 */
namespace MSComctlLib
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Collection wrapper over Tab objects. Indexes travel as VARIANTs (object marshalled as
    /// UnmanagedType.Struct), so the boxed .NET value decides the VARIANT type, and the COM object
    /// decides how to interpret it.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("1EFB6598-857C-11d1-B16A-00C0F0283628")]
    public class TabsClass : ITabs, Tabs, IEnumerable
    {
        // Methods
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Tab get_Item([In, MarshalAs(UnmanagedType.Struct)] ref object pvIndex);
        /// <summary>
        /// Shares DispId 2 with get_Item, making the two the read and write halves of one dispatch
        /// property.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        public virtual extern void set_Item([In, MarshalAs(UnmanagedType.Struct)] ref object pvIndex, [In, MarshalAs(UnmanagedType.Interface)] Tab ppTab);
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] ref object pvIndex);
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Clear();
        /// <summary>
        /// All four arguments are Optional with no default, so an omitted one reaches COM as a
        /// missing-parameter VARIANT rather than as null.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Tab Add([In, Optional, MarshalAs(UnmanagedType.Struct)] ref object pvIndex, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object pvKey, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object pvCaption, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object pvImage);
        /// <summary>
        /// DispId -4 is the standard new-enumerator member, hidden by flag 0x40. The custom
        /// marshaler wraps the returned COM enumerator as an IEnumerator, which is what lets
        /// foreach run over the collection.
        /// </summary>
        [DispId(-4), TypeLibFunc((short) 0x40), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Values are set explicitly, so the integers passed to COM stay 0 and 1 even if members are
    /// reordered.
    /// </summary>
    [Guid("F08DF951-8592-11d1-B16A-00C0F0283628")]
    public enum TextPositionConstants
    {
        sldAboveLeft = 0,
        sldBelowRight = 1
    }

    /// <summary>
    /// Four explicit values, 0 through 3, sent to COM as plain integers.
    /// </summary>
    [Guid("F08DF950-8592-11d1-B16A-00C0F0283628")]
    public enum TickStyleConstants
    {
        sldBottomRight = 0,
        sldTopLeft = 1,
        sldBoth = 2,
        sldNoTicks = 3
    }

    /// <summary>
    /// Creatable, licensed control class. The ComSourceInterfaces string is a
    /// double-null-terminated list naming the event source interface, and IToolbarEvents_Event
    /// exposes those COM events as .NET events.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("MSComctlLib.IToolbarEvents\0\0"), TypeLibType(TypeLibTypeFlags.FControl | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FCanCreate), ComImport, Guid("66833FE6-8583-11D1-B16A-00C0F0283628")]
    public class ToolbarClass : IToolbar, Toolbar, IToolbarEvents_Event
    {
        // Methods
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppMouseIcon);
        /// <summary>
        /// Passed as IDispatch, so any automation object can be handed in; whether it is accepted
        /// is up to the COM side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
        public virtual extern void let_ImageList([In, MarshalAs(UnmanagedType.IDispatch)] object ppImageList);
        /// <summary>
        /// -550 and -552 are the standard stock dispatch IDs for Refresh and AboutBox; AboutBox is
        /// also hidden by flag 0x40.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-550)]
        public virtual extern void Refresh();
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Customize();
        /// <summary>
        /// The key strings are marshalled as BSTRs. RestoreToolbar below takes the same three
        /// arguments.
        /// </summary>
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SaveToolbar([In, MarshalAs(UnmanagedType.BStr)] string Key, [In, MarshalAs(UnmanagedType.BStr)] string Subkey, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(12)]
        public virtual extern void RestoreToolbar([In, MarshalAs(UnmanagedType.BStr)] string Key, [In, MarshalAs(UnmanagedType.BStr)] string Subkey, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        /// <summary>
        /// DispId 0x610 (1552) is also used for OLEDrag on the tree view.
        /// </summary>
        [DispId(0x610), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void OLEDrag();
        [TypeLibFunc((short) 0x40), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-552)]
        public virtual extern void AboutBox();
        /// <summary>
        /// DisabledImageList and HotImageList are typed as IDispatch in the same way as ImageList.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x11)]
        public virtual extern void let_DisabledImageList([In, MarshalAs(UnmanagedType.IDispatch)] object ppDisabledImageList);
        [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void let_HotImageList([In, MarshalAs(UnmanagedType.IDispatch)] object ppHotImageList);
    }

    /// <summary>
    /// Without explicit values, C# numbers the members from zero: tbrStandard is 0 and tbrFlat is
    /// 1.
    /// </summary>
    [Guid("66833FE2-8583-11D1-B16A-00C0F0283628")]
    public enum ToolbarStyleConstants
    {
        tbrStandard,
        tbrFlat
    }

    /// <summary>
    /// Implicit numbering again: tbrTextAlignBottom is 0 and tbrTextAlignRight is 1.
    /// </summary>
    [Guid("66833FE3-8583-11D1-B16A-00C0F0283628")]
    public enum ToolbarTextAlignConstants
    {
        tbrTextAlignBottom,
        tbrTextAlignRight
    }

    [Guid("C74190B1-8589-11D1-B16A-00C0F0283628")]
    public enum TreeLineStyleConstants
    {
        tvwTreeLines = 0,
        tvwRootLines = 1
    }

    /// <summary>
    /// Five explicit values, 0 through 4. The enum carries no Flags attribute.
    /// </summary>
    [Guid("C74190B3-8589-11D1-B16A-00C0F0283628")]
    public enum TreeRelationshipConstants
    {
        tvwFirst = 0,
        tvwLast = 1,
        tvwNext = 2,
        tvwPrevious = 3,
        tvwChild = 4
    }

    /// <summary>
    /// The values follow a pattern in which 1 adds a picture, 2 adds plus/minus and 4 adds tree
    /// lines. For example, tvwTreelinesPictureText is 5, which is 4 plus 1.
    /// </summary>
    [Guid("C74190B2-8589-11D1-B16A-00C0F0283628")]
    public enum TreeStyleConstants
    {
        tvwTextOnly = 0,
        tvwPictureText = 1,
        tvwPlusMinusText = 2,
        tvwPlusPictureText = 3,
        tvwTreelinesText = 4,
        tvwTreelinesPictureText = 5,
        tvwTreelinesPlusMinusText = 6,
        tvwTreelinesPlusMinusPictureText = 7
    }

    /// <summary>
    /// Licensed control wrapper like ToolbarClass, with ITreeViewEvents as its event source.
    /// </summary>
    [Guid("C74190B6-8589-11D1-B16A-00C0F0283628"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FControl | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FCanCreate), ComImport, ComSourceInterfaces("MSComctlLib.ITreeViewEvents\0\0")]
    public class TreeViewClass : ITreeView, TreeView, ITreeViewEvents_Event
    {
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1), TypeLibFunc((short) 0x400)]
        public virtual extern void let_DropHighlight([In, MarshalAs(UnmanagedType.Struct)] ref object ppNode);
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void let_ImageList([In, MarshalAs(UnmanagedType.IDispatch)] object ppImageList);
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppMouseIcon);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(11), TypeLibFunc((short) 0x400)]
        public virtual extern void let_SelectedItem([In, MarshalAs(UnmanagedType.Struct)] ref object ppNode);
        [DispId(-512), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void let_Font([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IFontDisp")] stdole.IFontDisp ppFont);
        /// <summary>
        /// Returns the Node at the given point as a COM interface; float coordinates are passed by
        /// value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(14), TypeLibFunc((short) 0x400)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Node HitTest([In] float x, [In] float y);
        [DispId(15), TypeLibFunc((short) 0x400), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetVisibleCount();
        [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void StartLabelEdit();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-550)]
        public virtual extern void Refresh();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-552), TypeLibFunc((short) 0x40)]
        public virtual extern void AboutBox();
        [DispId(0x610), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void OLEDrag();
    }

    /// <summary>
    /// Hidden type (flag 0x10) with each member also hidden (flag 0x40). Unlike the other enums, it
    /// carries no Guid.
    /// </summary>
    [TypeLibType((short) 0x10)]
    public enum VB4AppearanceConstants
    {
        [TypeLibVar((short) 0x40)]
        vbFlat = 0,
        [TypeLibVar((short) 0x40)]
        vb3D = 1
    }

    /// <summary>
    /// Implicit numbering: tbrUnpressed is 0 and tbrPressed is 1.
    /// </summary>
    [Guid("66833FE1-8583-11D1-B16A-00C0F0283628")]
    public enum ValueConstants
    {
        tbrUnpressed,
        tbrPressed
    }
}
