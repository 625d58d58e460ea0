/*
 * Declares two setters of a COM panel: its tag as a VARIANT and its picture as an IPictureDisp.
 * _ObjectDefault is named as the default member for late-bound calls.
 */
namespace MSComctlLib {
    using System;
    using System.Runtime.InteropServices;
    using stdole;
    using System.Reflection;
    
    [ComImport()]
    [TypeLibType(((short)4304))]
    [Guid("8E3867AA-8586-11D1-B16A-00C0F0283628")]
    [DefaultMember("_ObjectDefault")]
    public interface IPanel {
        [DispId(14)]
        void let_Tag([In, MarshalAs(UnmanagedType.Struct)] object pvTag);

        [DispId(9)]
        void let_Picture([In, MarshalAs(UnmanagedType.Interface)] [ComAliasName("stdole.IPictureDisp")] IPictureDisp ppPicture);
    }
}
