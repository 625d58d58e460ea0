/*
 * Imports a single image-list entry. Draw paints it onto a device context, ExtractIcon returns it
 * as a picture, and let_Tag stores a VARIANT tag by value.
 */
namespace MSComctlLib {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("2C247F27-8591-11D1-B16A-00C0F0283628")]
    [ComImport()]
    public class ListImageClass : IImage, ListImage {
        
        /// <summary>
        /// hDC is an OLE_HANDLE passed as an int. x, y and Style are optional by-ref VARIANTs, so a
        /// caller may omit them.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Draw([In, ComAliasName("stdole.OLE_HANDLE")] int hDC, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object x, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object y, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Style);
        
        [return: MarshalAs(UnmanagedType.Interface)]
        [return: ComAliasName("stdole.IPictureDisp")]
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern stdole.IPictureDisp ExtractIcon();
        
        [DispId(6)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void let_Tag([In, MarshalAs(UnmanagedType.Struct)] object pvTag);
    }
}
