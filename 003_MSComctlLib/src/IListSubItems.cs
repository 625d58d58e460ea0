/*
 * Wraps the COM collection of subitems with the same shape as the list item collection: add, look
 * up, remove, clear and enumerate, each sent to the COM object by dispatch id.
 */
namespace MSComctlLib {
    using System;
    using System.Runtime.InteropServices;
    
    [ComImport()]
    [TypeLibType(((short)4288))]
    [Guid("BDD1F053-858B-11D1-B16A-00C0F0283628")]
    public interface IListSubItems : System.Collections.IEnumerable {
        
        /// <summary>
        /// Add takes five optional VARIANTs, including ReportIcon and ToolTipText, and returns the
        /// new ListSubItem. Omitted ones arrive as Type.Missing.
        /// </summary>
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ListSubItem Add([In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Key, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Text, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object ReportIcon, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object ToolTipText);
        
        [DispId(3)]
        void Clear();
        
        /// <summary>
        /// Only a getter is declared for the item property, so subitems can be read by index but
        /// not replaced.
        /// </summary>
        [DispId(4)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ListSubItem get_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
        
        [DispId(5)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
        
        /// <summary>
        /// Dispatch id -4 is the enumerator member, and the custom marshaler adapts IEnumVARIANT to
        /// IEnumerator.
        /// </summary>
        [TypeLibFunc(((short)64))]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler" +
            ", CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d" +
            "50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }
}
