/*
 * Exposes three members of a COM list item: setting its tag, creating a drag image as an
 * IPictureDisp, and scrolling it into view.
 */
namespace MSComctlLib {
    using System;
    using System.Runtime.InteropServices;
    using stdole;
    
    [ComImport()]
    [TypeLibType(((short)4304))]
    [Guid("BDD1F04E-858B-11D1-B16A-00C0F0283628")]
    public interface IListItem {
        /// <summary>
        /// let_ is the by-value property put. The tag goes as a VARIANT, so any boxed value can be
        /// passed.
        /// </summary>
        [DispId(9)]
        void let_Tag([In, MarshalAs(UnmanagedType.Struct)] object pvTag);
        
        [DispId(14)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [return: ComAliasName("stdole.IPictureDisp")]
        IPictureDisp CreateDragImage();
        
        [DispId(15)]
        bool EnsureVisible();
    }
}
