/*
 * Wraps the COM collection of list items. Add builds an item from up to five optional VARIANT
 * arguments and returns it, get_Item looks one up by VARIANT index, Remove and Clear shrink the
 * collection, and foreach uses the marshalled enumerator. No set_Item is declared here, so items
 * cannot be replaced through this interface.
 */
namespace MSComctlLib {
    using System;
    using System.Runtime.InteropServices;
    
    [ComImport()]
    [TypeLibType(((short)4304))]
    [Guid("BDD1F04C-858B-11D1-B16A-00C0F0283628")]
    public interface IListItems : System.Collections.IEnumerable {
        
        /// <summary>
        /// Arguments left out arrive at the control as Type.Missing. Icon and SmallIcon are
        /// VARIANTs too, so which forms they accept is decided by the control.
        /// </summary>
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ListItem Add([In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Key, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Text, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Icon, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object SmallIcon);
        
        [DispId(3)]
        void Clear();
        
        [DispId(4)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ListItem get_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
        
        [DispId(5)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
        
        /// <summary>
        /// Dispatch id -4 marks the enumerator, and the marshaler turns IEnumVARIANT into an
        /// IEnumerator for foreach.
        /// </summary>
        [DispId(-4)]
        [TypeLibFunc(((short)64))]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler" +
            ", CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d" +
            "50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }
}
