using System.Collections;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MSComctlLib
{
    /// <summary>
    /// The wrapper class used to embed the native COM interface ListImages in Assembly Interop.MSComctlLib (v2.0.0.0)
    /// </summary>
    [Guid("2C247F25-8591-11D1-B16A-00C0F0283628")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class ListImagesClass : IImages, ListImages, IEnumerable
    {
        /// <summary>
        /// The wrapper method for Function memid 2: HRESULT Add in interface ListImages in Assembly Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <param name="Index">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        /// <param name="Key">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        /// <param name="Picture">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        /// <returns>
        /// mapped from the original IDL as [out] [retval] - [cpp: 'ListImage **'] - [cs: 'ListImage']
        /// <para>
        /// mapped back to the original IDL to:
        /// </para>
        /// <para>
        /// [cpp: 'ListImage **'] - [cs: 'out ListImage']
        /// </para>
        /// </returns>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ListImage Add([In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Key, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Picture);

        /// <summary>
        /// The wrapper method for Function memid 3: HRESULT Clear in interface ListImages in Assembly Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Clear();

        /// <summary>
        /// The wrapper method for Property item memid 4: HRESULT Item in interface ListImages in Assembly Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <param name="Index">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        /// <returns>
        /// mapped from the original IDL as [out] [retval] - [cpp: 'ListImage **'] - [cs: 'ListImage']
        /// <para>
        /// mapped back to the original IDL to:
        /// </para>
        /// <para>
        /// [cpp: 'ListImage **'] - [cs: 'out ListImage']
        /// </para>
        /// </returns>
        [DispId(4)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ListImage get_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index);

        /// <summary>
        /// The wrapper method for Property item memid 4: HRESULT Item in interface ListImages in Assembly Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <param name="Index">
        /// <para> 
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        /// <param name="Item">
        /// <para> 
        /// mapped from the original IDL as "in" - [cpp: 'ListImage *'] - [cs: 'ListImage']
        /// </para>
        /// </param>
        [DispId(4)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void set_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, MarshalAs(UnmanagedType.Interface)] ListImage Item);

        /// <summary>
        /// The wrapper method for Function memid 5: HRESULT Remove in interface ListImages in Assembly Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <param name="Index">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] ref object Index);

        /// <summary>
        /// The wrapper method for Function memid -4: HRESULT _NewEnum in interface ListImages in Assembly Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <returns>
        /// mapped from the original IDL as [retval] [out] - [cpp: 'IUnknown **'] - [cs: 'out IEnumerator']
        /// <para>
        /// mapped back to the original IDL to:
        /// </para>
        /// <para>
        /// [cpp: 'IUnknown **'] - [cs: 'out IEnumerator']
        /// </para>
        /// </returns>
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }

    /// <summary>
    /// The wrapper class used to embed the native COM interface ListItem in Assembly Interop.MSComctlLib (v2.0.0.0)
    /// </summary>
    [Guid("BDD1F04F-858B-11D1-B16A-00C0F0283628")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class ListItemClass : IListItem, ListItem
    {
        /// <summary>
        /// The wrapper method for Property item memid 9: HRESULT Tag in interface ListItem in Assembly Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <param name="pvTag">
        /// <para> 
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        [DispId(9)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void let_Tag([In, MarshalAs(UnmanagedType.Struct)] object pvTag);

        /// <summary>
        /// The wrapper method for Function memid 14: HRESULT CreateDragImage in interface ListItem in Assembly Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <returns>
        /// mapped from the original IDL as [out] [retval] - [cpp: 'IPictureDisp **'] - [cs: 'out IPictureDisp']
        /// <para>
        /// mapped back to the original IDL to:
        /// </para>
        /// <para>
        /// [cpp: 'IPictureDisp **'] - [cs: 'out IPictureDisp']
        /// </para>
        /// </returns>
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [return: ComAliasName("stdole.IPictureDisp")]
        public virtual extern stdole.IPictureDisp CreateDragImage();

        /// <summary>
        /// The wrapper method for Function memid 15: HRESULT EnsureVisible in interface ListItem in Assembly Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <returns>
        /// mapped from the original IDL as [out] [retval] - [cpp: 'VARIANT_BOOL *'] - [cs: 'out bool']
        /// <para>
        /// mapped back to the original IDL to:
        /// </para>
        /// <para>
        /// [cpp: 'VARIANT_BOOL *'] - [cs: 'out bool']
        /// </para>
        /// </returns>
        [DispId(15)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool EnsureVisible();
    }

    /// <summary>
    /// The wrapper class used to embed the native COM interface ListItems in Assembly Interop.MSComctlLib (v2.0.0.0)
    /// </summary>
    [Guid("BDD1F04D-858B-11D1-B16A-00C0F0283628")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class ListItemsClass : IListItems, ListItems, IEnumerable
    {
        /// <summary>
        /// The wrapper method for Function memid 2: HRESULT Add in interface ListItems in Assembly Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <param name="Index">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        /// <param name="Key">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        /// <param name="Text">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        /// <param name="Icon">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        /// <param name="SmallIcon">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        /// <returns>
        /// mapped from the original IDL as [out] [retval] - [cpp: 'ListItem **'] - [cs: 'out ListItem']
        /// <para>
        /// mapped back to the original IDL to:
        /// </para>
        /// <para>
        /// [cpp: 'ListItem **'] - [cs: 'out ListItem']
        /// </para>
        /// </returns>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ListItem Add([In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Key, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Text, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Icon, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object SmallIcon);

        /// <summary>
        /// The wrapper method for Function memid 3: HRESULT Clear in interface ListItems in Assembly Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Clear();

        /// <summary>
        /// The wrapper method for Property item memid 4: HRESULT Item in interface ListItems in Assembly Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <param name="Index">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        /// <returns>
        /// mapped from the original IDL as [out] [retval] - [cpp: 'ListItem **'] - [cs: 'ListItem']
        /// <para>
        /// mapped back to the original IDL to:
        /// </para>
        /// <para>
        /// [cpp: 'ListItem **'] - [cs: 'out ListItem']
        /// </para>
        /// </returns>
        [DispId(4)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ListItem get_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index);

        /// <summary>
        /// The wrapper method for Function memid 5: HRESULT Remove in interface ListItems in Assembly Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <param name="Index">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] ref object Index);

        /// <summary>
        /// The wrapper method for Function memid -4: HRESULT _NewEnum in interface ListItems in Assembly Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <returns>
        /// mapped from the original IDL as [retval] [out] - [cpp: 'IUnknown **'] - [cs: 'out IEnumerator']
        /// <para>
        /// mapped back to the original IDL to:
        /// </para>
        /// <para>
        /// [cpp: 'IUnknown **'] - [cs: 'out IEnumerator']
        /// </para>
        /// </returns>
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }

    /// <summary>
    /// The strong typed enum wrapper for ListLabelEditConstants
    /// </summary>
    [Guid("BDD1F043-858B-11D1-B16A-00C0F0283628")]
    public enum ListLabelEditConstants
    {
        /// <summary>
        /// The numeric values are what cross the COM boundary, so each member must keep exactly the
        /// value shown here; renumbering or reordering the members changes what the control
        /// receives even though the names still compile.
        /// </summary>
        lvwAutomatic = 0,
        /// <summary>
        /// This is the only other member, so any int other than 0 or 1 cast to this enum is not a
        /// named value of it.
        /// </summary>
        lvwManual = 1,
    }

    /// <summary>
    /// The strong typed enum wrapper for ListPictureAlignmentConstants
    /// </summary>
    [Guid("BDD1F042-858B-11D1-B16A-00C0F0283628")]
    public enum ListPictureAlignmentConstants
    {
        /// <summary>
        /// These six values run 0 through 5 with no gaps, and the native side sees only the
        /// integer. A new member must not reuse one of these numbers.
        /// </summary>
        lvwTopLeft = 0,
        /// <summary>
        /// Each value here must stay fixed, because code that stored or serialized the integer
        /// would otherwise be read back as a different member.
        /// </summary>
        lvwTopRight = 1,
        /// <summary>
        /// The enum is not marked with Flags, so these values are distinct choices and are not
        /// meant to be combined with bitwise OR. For example, 1 | 2 gives 3, which is
        /// lvwBottomRight, not both alignments at once.
        /// </summary>
        lvwBottomLeft = 2,
        /// <summary>
        /// The value 3 is a plain member of its own, not the union of 1 and 2, which is why this
        /// enum must be treated as a single choice.
        /// </summary>
        lvwBottomRight = 3,
        /// <summary>
        /// The value 4 belongs to this member alone. Keep it as is so the integer the control gets
        /// still means this choice.
        /// </summary>
        lvwCenter = 4,
        /// <summary>
        /// 5 is the highest defined value. An int above it can still be cast to this enum without
        /// an error in C#, so range checks, if wanted, have to be written by callers.
        /// </summary>
        lvwTile = 5,
    }

    /// <summary>
    /// The strong typed enum wrapper for ListSortOrderConstants
    /// </summary>
    [Guid("BDD1F044-858B-11D1-B16A-00C0F0283628")]
    public enum ListSortOrderConstants
    {
        /// <summary>
        /// Zero is this member, so a field of this enum type that was never assigned reads as
        /// lvwAscending, because C# defaults an enum to 0.
        /// </summary>
        lvwAscending = 0,
        /// <summary>
        /// Only 0 and 1 are defined. Code that flips the order can rely on these two values, but a
        /// cast from any other int yields an unnamed value.
        /// </summary>
        lvwDescending = 1,
    }

    /// <summary>
    /// The wrapper class used to embed the native COM interface ListSubItem in Assembly Interop.MSComctlLib (v2.0.0.0)
    /// </summary>
    [Guid("BDD1F056-858B-11D1-B16A-00C0F0283628")]
    [ClassInterface(ClassInterfaceType.None)]
    [DefaultMember("Default")]
    [ComImport]
    public class ListSubItemClass : IListSubItem, ListSubItem
    {
        /// <summary>
        /// The wrapper method for Property item memid 8: HRESULT Tag in interface ListSubItem in Assembly Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <param name="pvTag">
        /// <para> 
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        [DispId(8)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void let_Tag([In, MarshalAs(UnmanagedType.Struct)] object pvTag);
    }

    /// <summary>
    /// The wrapper class used to embed the native COM interface ListSubItems in Assembly Interop.MSComctlLib (v2.0.0.0)
    /// </summary>
    [Guid("BDD1F054-858B-11D1-B16A-00C0F0283628")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class ListSubItemsClass : IListSubItems, ListSubItems, IEnumerable
    {
        /// <summary>
        /// The wrapper method for Function memid 2: HRESULT Add in interface ListSubItems in Assembly Interop.MSComctlLib
        /// (v2.0.0.0)
        /// </summary>
        /// <param name="Index">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        /// <param name="Key">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        /// <param name="Text">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        /// <param name="ReportIcon">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        /// <param name="ToolTipText">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        /// <returns>
        /// mapped from the original IDL as [out] [retval] - [cpp: 'ListSubItem **'] - [cs: 'out ListSubItem']
        /// <para>
        /// mapped back to the original IDL to:
        /// </para>
        /// <para>
        /// [cpp: 'ListSubItem **'] - [cs: 'out ListSubItem']
        /// </para>
        /// </returns>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ListSubItem Add([In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Key, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Text, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object ReportIcon, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object ToolTipText);

        /// <summary>
        /// The wrapper method for Function memid 3: HRESULT Clear in interface ListSubItems in Assembly Interop.MSComctlLib
        /// (v2.0.0.0)
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Clear();

        /// <summary>
        /// The wrapper method for Property item memid 4: HRESULT Item in interface ListSubItems in Assembly
        /// Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <param name="Index">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        /// <returns>
        /// mapped from the original IDL as [out] [retval] - [cpp: 'ListSubItem **'] - [cs: 'ListSubItem']
        /// <para>
        /// mapped back to the original IDL to:
        /// </para>
        /// <para>
        /// [cpp: 'ListSubItem **'] - [cs: 'out ListSubItem']
        /// </para>
        /// </returns>
        [DispId(4)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ListSubItem get_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index);

        /// <summary>
        /// The wrapper method for Function memid 5: HRESULT Remove in interface ListSubItems in Assembly Interop.MSComctlLib
        /// (v2.0.0.0)
        /// </summary>
        /// <param name="Index">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] ref object Index);

        /// <summary>
        /// The wrapper method for Function memid -4: HRESULT _NewEnum in interface ListSubItems in Assembly
        /// Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <returns>
        /// mapped from the original IDL as [retval] [out] - [cpp: 'IUnknown **'] - [cs: 'out IEnumerator']
        /// <para>
        /// mapped back to the original IDL to:
        /// </para>
        /// <para>
        /// [cpp: 'IUnknown **'] - [cs: 'out IEnumerator']
        /// </para>
        /// </returns>
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }

    /// <summary>
    /// The strong typed enum wrapper for ListTextBackgroundConstants
    /// </summary>
    [Guid("BDD1F040-858B-11D1-B16A-00C0F0283628")]
    public enum ListTextBackgroundConstants
    {
        /// <summary>
        /// Zero is this member, so an unassigned field of this enum type defaults to
        /// lvwTransparent.
        /// </summary>
        lvwTransparent = 0,
        /// <summary>
        /// The value must stay 1 so that the integer passed through the interop layer keeps
        /// matching this member.
        /// </summary>
        lvwOpaque = 1,
    }

    /// <summary>
    /// The wrapper class used to embed the native COM interface ListView in Assembly Interop.MSComctlLib (v2.0.0.0)
    /// </summary>
    [Guid("BDD1F04B-858B-11D1-B16A-00C0F0283628")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)]
    [ComSourceInterfaces("MSComctlLib.ListViewEvents\0\0")]
    [ComImport]
    public class ListViewClass : IListView, ListView, ListViewEvents_Event
    {
        /// <summary>
        /// The wrapper method for Property item memid 3: HRESULT DropHighlight in interface ListView in Assembly
        /// Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <param name="ppIListItem">
        /// <para> 
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        [DispId(3)]
        [SpecialName]
        [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void let_DropHighlight([In, MarshalAs(UnmanagedType.Struct)] ref object ppIListItem);

        /// <summary>
        /// The wrapper method for Property item memid 6: HRESULT Icons in interface ListView in Assembly Interop.MSComctlLib
        /// (v2.0.0.0)
        /// </summary>
        /// <param name="ppIcons">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'IDispatch *'] - [cs: 'object']
        /// </para>
        /// </param>
        [DispId(6)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void let_Icons([In, MarshalAs(UnmanagedType.IDispatch)] object ppIcons);

        /// <summary>
        /// The wrapper method for Property item memid 10: HRESULT MouseIcon in interface ListView in Assembly
        /// Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <param name="ppMouseIcon">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'IPictureDisp *'] - [cs: 'IPictureDisp']
        /// </para>
        /// </param>
        [DispId(10)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppMouseIcon);

        /// <summary>
        /// The wrapper method for Property item memid 13: HRESULT SelectedItem in interface ListView in Assembly
        /// Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <param name="ppListItem">
        /// <para> 
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        [DispId(13)]
        [SpecialName]
        [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void let_SelectedItem([In, MarshalAs(UnmanagedType.Struct)] ref object ppListItem);

        /// <summary>
        /// The wrapper method for Property item memid 14: HRESULT SmallIcons in interface ListView in Assembly
        /// Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <param name="ppImageList">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'IDispatch *'] - [cs: 'object']
        /// </para>
        /// </param>
        [DispId(14)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void let_SmallIcons([In, MarshalAs(UnmanagedType.IDispatch)] object ppImageList);

        /// <summary>
        /// The wrapper method for Function memid 19: HRESULT FindItem in interface ListView in Assembly
        /// Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <param name="sz">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'BSTR'] - [cs: 'string']
        /// </para>
        /// </param>
        /// <param name="Where">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        /// <param name="Index">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        /// <param name="fPartial">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'VARIANT'] - [cs: 'object']
        /// </para>
        /// </param>
        /// <returns>
        /// mapped from the original IDL as [out] [retval] - [cpp: 'ListItem **'] - [cs: 'out ListItem']
        /// <para>
        /// mapped back to the original IDL to:
        /// </para>
        /// <para>
        /// [cpp: 'ListItem **'] - [cs: 'out ListItem']
        /// </para>
        /// </returns>
        [DispId(19)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ListItem FindItem([In, MarshalAs(UnmanagedType.BStr)] string sz, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Where, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object fPartial);

        /// <summary>
        /// The wrapper method for Function memid 20: HRESULT GetFirstVisible in interface ListView in Assembly
        /// Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <returns>
        /// mapped from the original IDL as [out] [retval] - [cpp: 'ListItem **'] - [cs: 'out ListItem']
        /// <para>
        /// mapped back to the original IDL to:
        /// </para>
        /// <para>
        /// [cpp: 'ListItem **'] - [cs: 'out ListItem']
        /// </para>
        /// </returns>
        [DispId(20)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ListItem GetFirstVisible();

        /// <summary>
        /// The wrapper method for Function memid 21: HRESULT HitTest in interface ListView in Assembly Interop.MSComctlLib
        /// (v2.0.0.0)
        /// </summary>
        /// <param name="x">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'OLE_XPOS_PIXELS'] - [cs: 'float']
        /// </para>
        /// </param>
        /// <param name="y">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'OLE_YPOS_PIXELS'] - [cs: 'float']
        /// </para>
        /// </param>
        /// <returns>
        /// mapped from the original IDL as [out] [retval] - [cpp: 'ListItem **'] - [cs: 'out ListItem']
        /// <para>
        /// mapped back to the original IDL to:
        /// </para>
        /// <para>
        /// [cpp: 'ListItem **'] - [cs: 'out ListItem']
        /// </para>
        /// </returns>
        [DispId(21)]
        [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ListItem HitTest([In] float x, [In] float y);

        /// <summary>
        /// The wrapper method for Function memid 22: HRESULT StartLabelEdit in interface ListView in Assembly Interop.MSComctlLib
        /// (v2.0.0.0)
        /// </summary>
        [DispId(22)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void StartLabelEdit();

        /// <summary>
        /// The wrapper method for Function memid 1552: HRESULT OLEDrag in interface ListView in Assembly Interop.MSComctlLib
        /// (v2.0.0.0)
        /// </summary>
        [DispId(1552)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void OLEDrag();

        /// <summary>
        /// The wrapper method for Function memid -550: HRESULT Refresh in interface ListView in Assembly Interop.MSComctlLib
        /// (v2.0.0.0)
        /// </summary>
        [DispId(-550)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Refresh();

        /// <summary>
        /// The wrapper method for Function memid -552: HRESULT AboutBox in interface ListView in Assembly Interop.MSComctlLib
        /// (v2.0.0.0)
        /// </summary>
        [DispId(-552)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void AboutBox();

        /// <summary>
        /// The wrapper method for Property item memid 31: HRESULT Picture in interface ListView in Assembly Interop.MSComctlLib
        /// (v2.0.0.0)
        /// </summary>
        /// <param name="ppPictureDisp">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'IPictureDisp *'] - [cs: 'IPictureDisp']
        /// </para>
        /// </param>
        [DispId(31)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void let_Picture([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppPictureDisp);

        /// <summary>
        /// The wrapper method for Property item memid 32: HRESULT ColumnHeaderIcons in interface ListView in Assembly
        /// Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <param name="ppImageList">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'IDispatch *'] - [cs: 'object']
        /// </para>
        /// </param>
        [DispId(32)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void let_ColumnHeaderIcons([In, MarshalAs(UnmanagedType.IDispatch)] object ppImageList);
    }

    /// <summary>
    /// The strong typed enum wrapper for ListViewConstants
    /// </summary>
    [Guid("BDD1F045-858B-11D1-B16A-00C0F0283628")]
    public enum ListViewConstants
    {
        /// <summary>
        /// Zero is this member, so a field of this enum type left unassigned defaults to lvwIcon.
        /// </summary>
        lvwIcon = 0,
        /// <summary>
        /// These values are sequential from 0 to 3 and are passed as plain integers. Inserting a
        /// member in the middle would shift every later value and change what the control receives.
        /// </summary>
        lvwSmallIcon = 1,
        /// <summary>
        /// The enum has no Flags attribute, so only one view is chosen at a time. For example, 1 |
        /// 2 gives 3, which is lvwReport, not a mix of two views.
        /// </summary>
        lvwList = 2,
        /// <summary>
        /// 3 is the highest defined value. Casting a larger int to this enum does not fail in C#,
        /// so such values go through unchecked on the managed side.
        /// </summary>
        lvwReport = 3,
    }

    /// <summary>
    /// The wrapper for the native COM event interface ListViewEvents in Assembly Interop.MSComctlLib (v2.0.0.0)
    /// </summary>
    [Guid("BDD1F04A-858B-11D1-B16A-00C0F0283628")]
    [TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ListViewEvents
    {
        /// <summary>
        /// The wrapper method for Event memid 1: HRESULT BeforeLabelEdit in interface ListViewEvents in Assembly
        /// Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <param name="Cancel">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'VARIANT_BOOL *'] - [cs: 'short *']
        /// </para>
        /// </param>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void BeforeLabelEdit(ref short Cancel);

        /// <summary>
        /// The wrapper method for Event memid 2: HRESULT AfterLabelEdit in interface ListViewEvents in Assembly
        /// Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <param name="Cancel">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'VARIANT_BOOL *'] - [cs: 'short *']
        /// </para>
        /// </param>
        /// <param name="NewString">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'BSTR *'] - [cs: 'string']
        /// </para>
        /// </param>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void AfterLabelEdit(ref short Cancel, [MarshalAs(UnmanagedType.BStr)] ref string NewString);

        /// <summary>
        /// The wrapper method for Event memid 3: HRESULT ColumnClick in interface ListViewEvents in Assembly
        /// Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <param name="ColumnHeader">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'ColumnHeader *'] - [cs: 'ColumnHeader']
        /// </para>
        /// </param>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void ColumnClick([MarshalAs(UnmanagedType.Interface)] ColumnHeader ColumnHeader);

        /// <summary>
        /// The wrapper method for Event memid 4: HRESULT ItemClick in interface ListViewEvents in Assembly Interop.MSComctlLib
        /// (v2.0.0.0)
        /// </summary>
        /// <param name="Item">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'ListItem *'] - [cs: 'ListItem']
        /// </para>
        /// </param>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void ItemClick([MarshalAs(UnmanagedType.Interface)] ListItem Item);

        /// <summary>
        /// The wrapper method for Event memid -602: HRESULT KeyDown in interface ListViewEvents in Assembly Interop.MSComctlLib
        /// (v2.0.0.0)
        /// </summary>
        /// <param name="KeyCode">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'short *'] - [cs: 'short *']
        /// </para>
        /// </param>
        /// <param name="Shift">
        /// <para>
        /// mapped from the original IDL as  - [cpp: 'short'] - [cs: 'short']
        /// </para>
        /// </param>
        [DispId(-602)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void KeyDown(ref short KeyCode, short Shift);

        /// <summary>
        /// The wrapper method for Event memid -604: HRESULT KeyUp in interface ListViewEvents in Assembly Interop.MSComctlLib
        /// (v2.0.0.0)
        /// </summary>
        /// <param name="KeyCode">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'short *'] - [cs: 'short *']
        /// </para>
        /// </param>
        /// <param name="Shift">
        /// <para>
        /// mapped from the original IDL as  - [cpp: 'short'] - [cs: 'short']
        /// </para>
        /// </param>
        [DispId(-604)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void KeyUp(ref short KeyCode, short Shift);

        /// <summary>
        /// The wrapper method for Event memid -603: HRESULT KeyPress in interface ListViewEvents in Assembly Interop.MSComctlLib
        /// (v2.0.0.0)
        /// </summary>
        /// <param name="KeyAscii">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'short *'] - [cs: 'short *']
        /// </para>
        /// </param>
        [DispId(-603)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void KeyPress(ref short KeyAscii);

        /// <summary>
        /// The wrapper method for Event memid -605: HRESULT MouseDown in interface ListViewEvents in Assembly Interop.MSComctlLib
        /// (v2.0.0.0)
        /// </summary>
        /// <param name="Button">
        /// <para>
        /// mapped from the original IDL as  - [cpp: 'short'] - [cs: 'short']
        /// </para>
        /// </param>
        /// <param name="Shift">
        /// <para>
        /// mapped from the original IDL as  - [cpp: 'short'] - [cs: 'short']
        /// </para>
        /// </param>
        /// <param name="x">
        /// <para>
        /// mapped from the original IDL as  - [cpp: 'OLE_XPOS_PIXELS'] - [cs: 'int']
        /// </para>
        /// </param>
        /// <param name="y">
        /// <para>
        /// mapped from the original IDL as  - [cpp: 'OLE_YPOS_PIXELS'] - [cs: 'int']
        /// </para>
        /// </param>
        [DispId(-605)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void MouseDown(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);

        /// <summary>
        /// The wrapper method for Event memid -606: HRESULT MouseMove in interface ListViewEvents in Assembly Interop.MSComctlLib
        /// (v2.0.0.0)
        /// </summary>
        /// <param name="Button">
        /// <para>
        /// mapped from the original IDL as  - [cpp: 'short'] - [cs: 'short']
        /// </para>
        /// </param>
        /// <param name="Shift">
        /// <para>
        /// mapped from the original IDL as  - [cpp: 'short'] - [cs: 'short']
        /// </para>
        /// </param>
        /// <param name="x">
        /// <para>
        /// mapped from the original IDL as  - [cpp: 'OLE_XPOS_PIXELS'] - [cs: 'int']
        /// </para>
        /// </param>
        /// <param name="y">
        /// <para>
        /// mapped from the original IDL as  - [cpp: 'OLE_YPOS_PIXELS'] - [cs: 'int']
        /// </para>
        /// </param>
        [DispId(-606)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void MouseMove(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);

        /// <summary>
        /// The wrapper method for Event memid -607: HRESULT MouseUp in interface ListViewEvents in Assembly Interop.MSComctlLib
        /// (v2.0.0.0)
        /// </summary>
        /// <param name="Button">
        /// <para>
        /// mapped from the original IDL as  - [cpp: 'short'] - [cs: 'short']
        /// </para>
        /// </param>
        /// <param name="Shift">
        /// <para>
        /// mapped from the original IDL as  - [cpp: 'short'] - [cs: 'short']
        /// </para>
        /// </param>
        /// <param name="x">
        /// <para>
        /// mapped from the original IDL as  - [cpp: 'OLE_XPOS_PIXELS'] - [cs: 'int']
        /// </para>
        /// </param>
        /// <param name="y">
        /// <para>
        /// mapped from the original IDL as  - [cpp: 'OLE_YPOS_PIXELS'] - [cs: 'int']
        /// </para>
        /// </param>
        [DispId(-607)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void MouseUp(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);

        /// <summary>
        /// The wrapper method for Event memid -600: HRESULT Click in interface ListViewEvents in Assembly Interop.MSComctlLib
        /// (v2.0.0.0)
        /// </summary>
        [DispId(-600)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Click();

        /// <summary>
        /// The wrapper method for Event memid -601: HRESULT DblClick in interface ListViewEvents in Assembly Interop.MSComctlLib
        /// (v2.0.0.0)
        /// </summary>
        [DispId(-601)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void DblClick();

        /// <summary>
        /// The wrapper method for Event memid 1550: HRESULT OLEStartDrag in interface ListViewEvents in Assembly
        /// Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <param name="Data">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'DataObject **'] - [cs: 'DataObject']
        /// </para>
        /// </param>
        /// <param name="AllowedEffects">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'long *'] - [cs: 'int *']
        /// </para>
        /// </param>
        [DispId(1550)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void OLEStartDrag([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int AllowedEffects);

        /// <summary>
        /// The wrapper method for Event memid 1551: HRESULT OLEGiveFeedback in interface ListViewEvents in Assembly Interop.MSComctlLib
        /// (v2.0.0.0)
        /// </summary>
        /// <param name="Effect">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'long *'] - [cs: 'int *']
        /// </para>
        /// </param>
        /// <param name="DefaultCursors">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'VARIANT_BOOL *'] - [cs: 'bool *']
        /// </para>
        /// </param>
        [DispId(1551)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void OLEGiveFeedback([In, Out] ref int Effect, [In, Out] ref bool DefaultCursors);

        /// <summary>
        /// The wrapper method for Event memid 1552: HRESULT OLESetData in interface ListViewEvents in Assembly Interop.MSComctlLib
        /// (v2.0.0.0)
        /// </summary>
        /// <param name="Data">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'DataObject **'] - [cs: 'DataObject']
        /// </para>
        /// </param>
        /// <param name="DataFormat">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'short *'] - [cs: 'short *']
        /// </para>
        /// </param>
        [DispId(1552)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void OLESetData([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref short DataFormat);

        /// <summary>
        /// The wrapper method for Event memid 1553: HRESULT OLECompleteDrag in interface ListViewEvents in Assembly
        /// Interop.MSComctlLib (v2.0.0.0)
        /// </summary>
        /// <param name="Effect">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'long *'] - [cs: 'int *']
        /// </para>
        /// </param>
        [DispId(1553)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void OLECompleteDrag([In, Out] ref int Effect);

        /// <summary>
        /// The wrapper method for Event memid 1554: HRESULT OLEDragOver in interface ListViewEvents in Assembly Interop.MSComctlLib
        /// (v2.0.0.0)
        /// </summary>
        /// <param name="Data">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'DataObject **'] - [cs: 'DataObject']
        /// </para>
        /// </param>
        /// <param name="Effect">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'long *'] - [cs: 'int *']
        /// </para>
        /// </param>
        /// <param name="Button">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'short *'] - [cs: 'short *']
        /// </para>
        /// </param>
        /// <param name="Shift">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'short *'] - [cs: 'short *']
        /// </para>
        /// </param>
        /// <param name="x">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'OLE_XPOS_PIXELS *'] - [cs: 'float *']
        /// </para>
        /// </param>
        /// <param name="y">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'OLE_YPOS_PIXELS *'] - [cs: 'float *']
        /// </para>
        /// </param>
        /// <param name="State">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'short *'] - [cs: 'short *']
        /// </para>
        /// </param>
        [DispId(1554)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void OLEDragOver([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y, [In, Out] ref short State);

        /// <summary>
        /// The wrapper method for Event memid 1555: HRESULT OLEDragDrop in interface ListViewEvents in Assembly Interop.MSComctlLib
        /// (v2.0.0.0)
        /// </summary>
        /// <param name="Data">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'DataObject **'] - [cs: 'DataObject']
        /// </para>
        /// </param>
        /// <param name="Effect">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'long *'] - [cs: 'int *']
        /// </para>
        /// </param>
        /// <param name="Button">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'short *'] - [cs: 'short *']
        /// </para>
        /// </param>
        /// <param name="Shift">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'short *'] - [cs: 'short *']
        /// </para>
        /// </param>
        /// <param name="x">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'OLE_XPOS_PIXELS *'] - [cs: 'float *']
        /// </para>
        /// </param>
        /// <param name="y">
        /// <para>
        /// mapped from the original IDL as "in/out" - [cpp: 'OLE_YPOS_PIXELS *'] - [cs: 'float *']
        /// </para>
        /// </param>
        [DispId(1555)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void OLEDragDrop([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y);

        /// <summary>
        /// The wrapper method for Event memid 5: HRESULT ItemCheck in interface ListViewEvents in Assembly Interop.MSComctlLib
        /// (v2.0.0.0)
        /// </summary>
        /// <param name="Item">
        /// <para>
        /// mapped from the original IDL as "in" - [cpp: 'ListItem *'] - [cs: 'ListItem']
        /// </para>
        /// </param>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void ItemCheck([MarshalAs(UnmanagedType.Interface)] ListItem Item);
    }

    /// <summary>
    /// Delegate declaration for member AfterLabelEdit
    /// </summary>
    /// <param name="Cancel">
    /// <para>
    /// mapped from the original IDL as "in/out" - [cpp: 'VARIANT_BOOL *'] - [cs: 'short *']
    /// </para>
    /// </param>
    /// <param name="NewString">
    /// <para>
    /// mapped from the original IDL as "in/out" - [cpp: 'BSTR *'] - [cs: 'string']
    /// </para>
    /// </param>
    [ComVisible(false)]
    public delegate void ListViewEvents_AfterLabelEditEventHandler(ref short Cancel, [MarshalAs(UnmanagedType.BStr)] ref string NewString);

    /// <summary>
    /// Delegate declaration for member BeforeLabelEdit
    /// </summary>
    /// <param name="Cancel">
    /// <para>
    /// mapped from the original IDL as "in/out" - [cpp: 'VARIANT_BOOL *'] - [cs: 'short *']
    /// </para>
    /// </param>
    [ComVisible(false)]
    public delegate void ListViewEvents_BeforeLabelEditEventHandler(ref short Cancel);

    /// <summary>
    /// Delegate declaration for member Click
    /// </summary>
    [ComVisible(false)]
    public delegate void ListViewEvents_ClickEventHandler();

    /// <summary>
    /// Delegate declaration for member ColumnClick
    /// </summary>
    /// <param name="ColumnHeader">
    /// <para>
    /// mapped from the original IDL as "in" - [cpp: 'ColumnHeader *'] - [cs: 'ColumnHeader']
    /// </para>
    /// </param>
    [ComVisible(false)]
    public delegate void ListViewEvents_ColumnClickEventHandler([MarshalAs(UnmanagedType.Interface)] ColumnHeader ColumnHeader);
}
