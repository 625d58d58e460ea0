/*
 * Wraps the COM node collection. Add places a new node, get_Item and set_Item read and replace one
 * by VARIANT index, Remove and Clear delete nodes, and foreach walks the collection through the
 * marshalled enumerator.
 */
namespace MSComctlLib {
    using System;
    using System.Runtime.InteropServices;
    
    [ComImport()]
    [TypeLibType(((short)4304))]
    [Guid("C74190B7-8589-11D1-B16A-00C0F0283628")]
    public interface INodes : System.Collections.IEnumerable {
        
        /// <summary>
        /// Relative and Relationship are optional VARIANTs that come before Key, Text, Image and
        /// SelectedImage. Any argument left out reaches the control as Type.Missing, and the
        /// created Node is returned.
        /// </summary>
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Node Add([In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Relative, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Relationship, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Key, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Text, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Image, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object SelectedImage);
        
        [DispId(3)]
        void Clear();
        
        /// <summary>
        /// The getter and setter share dispatch id 4 as the two halves of one indexed property.
        /// </summary>
        [DispId(4)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Node get_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
        
        [DispId(4)]
        void set_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, MarshalAs(UnmanagedType.Interface)] Node ppNode);
        
        [DispId(5)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
        
        /// <summary>
        /// Dispatch id -4 is the COM enumerator member, and the custom marshaler turns IEnumVARIANT
        /// into an IEnumerator.
        /// </summary>
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler" +
            ", CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d" +
            "50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }
}
