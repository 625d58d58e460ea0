/*
 * Declares only the tag setter of a COM list subitem, and names Default as the member that
 * late-bound default calls resolve to.
 */
namespace MSComctlLib {
    using System;
    using System.Runtime.InteropServices;
    using System.Reflection;
    
    [ComImport()]
    [TypeLibType(((short)4288))]
    [Guid("BDD1F055-858B-11D1-B16A-00C0F0283628")]
    [DefaultMember("Default")]
    public interface IListSubItem {
        [DispId(8)]
        void let_Tag([In, MarshalAs(UnmanagedType.Struct)] object pvTag);
    }
}
