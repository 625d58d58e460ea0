/*
 * Exposes part of a COM list view to .NET. Setters attach image lists, pictures and selection
 * state, and methods search, hit-test, edit labels, start dragging and refresh the control. Image
 * lists cross as IDispatch objects, pictures as stdole IPictureDisp, and item arguments as
 * VARIANTs, each member reached through its dispatch id.
 */
namespace MSComctlLib {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using stdole;
    
    [ComImport()]
    [TypeLibType(((short)4304))]
    [Guid("BDD1F049-858B-11D1-B16A-00C0F0283628")]
    public interface IListView {
        
        /// <summary>
        /// The item is passed by ref as a VARIANT, so it must be held in an object variable at the
        /// call site.
        /// </summary>
        [TypeLibFunc(((short)1024))]
        [DispId(3)]
        void let_DropHighlight([In, MarshalAs(UnmanagedType.Struct)] ref object ppIListItem);
        
        /// <summary>
        /// Image lists are marshalled as IDispatch, so any object exposing that interface can be
        /// passed. let_SmallIcons and let_ColumnHeaderIcons follow the same pattern.
        /// </summary>
        [DispId(6)]
        void let_Icons([In, MarshalAs(UnmanagedType.IDispatch)] object ppIcons);
        
        [DispId(10)]
        void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface)] [ComAliasName("stdole.IPictureDisp")] IPictureDisp ppMouseIcon);
        
        [TypeLibFunc(((short)1024))]
        [DispId(13)]
        void let_SelectedItem([In, MarshalAs(UnmanagedType.Struct)] ref object ppListItem);
        
        [DispId(14)]
        void let_SmallIcons([In, MarshalAs(UnmanagedType.IDispatch)] object ppImageList);
        
        /// <summary>
        /// sz is sent as a BSTR. Where, Index and fPartial are optional VARIANTs that reach the
        /// control as Type.Missing when omitted.
        /// </summary>
        [DispId(19)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ListItem FindItem([In, MarshalAs(UnmanagedType.BStr)] string sz, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Where, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object fPartial);
        
        [DispId(20)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ListItem GetFirstVisible();
        
        /// <summary>
        /// x and y are passed by value as floats, unlike the VARIANT arguments of the other
        /// methods.
        /// </summary>
        [TypeLibFunc(((short)1024))]
        [DispId(21)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ListItem HitTest([In] float x, [In] float y);
        
        [DispId(22)]
        void StartLabelEdit();

        [DispId(1552)]
        void OLEDrag();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-550)]
        void Refresh();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-552)]
        [TypeLibFunc(((short)64))]
        void AboutBox();
        
        /// <summary>
        /// The picture crosses as the stdole IPictureDisp interface, as does let_MouseIcon.
        /// </summary>
        [DispId(31)]
        void let_Picture([In, MarshalAs(UnmanagedType.Interface)] [ComAliasName("stdole.IPictureDisp")] IPictureDisp ppPictureDisp);
        
        [DispId(32)]
        void let_ColumnHeaderIcons([In, MarshalAs(UnmanagedType.IDispatch)] object ppImageList);
    }
}
