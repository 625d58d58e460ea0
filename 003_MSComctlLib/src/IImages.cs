/*
 * Declares the COM image collection as a .NET interface. Callers add, fetch, replace and remove
 * images by a VARIANT index, clear the list, and walk it with foreach through the enumerator
 * member, while the COM object does the work.
 */
namespace MSComctlLib {
    using System;
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [TypeLibType(((short)4304))]
    [Guid("2C247F24-8591-11D1-B16A-00C0F0283628")]
    public interface IImages : System.Collections.IEnumerable {
        
        /// <summary>
        /// Add returns the new ListImage. Its three optional VARIANT arguments may be left out from
        /// C#, and omitted ones reach the control as Type.Missing.
        /// </summary>
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ListImage Add([In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Key, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Picture);
        
        [DispId(3)]
        void Clear();
        
        /// <summary>
        /// get_Item and set_Item share dispatch id 4, so together they form the get and put halves
        /// of one indexed property.
        /// </summary>
        [DispId(4)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ListImage get_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
        
        [DispId(4)]
        void set_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, MarshalAs(UnmanagedType.Interface)] ListImage Item);
        
        [DispId(5)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
        
        /// <summary>
        /// Dispatch id -4 is the COM enumerator member. The custom marshaler wraps the returned
        /// IEnumVARIANT as an IEnumerator, and new hides the inherited IEnumerable member.
        /// </summary>
        [TypeLibFunc(((short)64))]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler" +
            ", CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d" +
            "50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }
}
