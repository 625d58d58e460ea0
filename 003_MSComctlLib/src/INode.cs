/*
 * Declares three members of a COM tree node: storing a tag as a VARIANT, creating a drag image as
 * an IPictureDisp, and scrolling the node into view. _ObjectDefault is named as the default
 * member.
 */
namespace MSComctlLib {
    using System;
    using System.Runtime.InteropServices;
    using stdole;
    using System.Reflection;
    
    [ComImport()]
    [TypeLibType(((short)4304))]
    [Guid("C74190B8-8589-11D1-B16A-00C0F0283628")]
    [DefaultMember("_ObjectDefault")]
    public interface INode {
        [DispId(18)]
        void let_Tag([In, MarshalAs(UnmanagedType.Struct)] object pvTag);
        
        [DispId(21)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [return: ComAliasName("stdole.IPictureDisp")]
        IPictureDisp CreateDragImage();
        
        [DispId(22)]
        bool EnsureVisible();
    }
}
