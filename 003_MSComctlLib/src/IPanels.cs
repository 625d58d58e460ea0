/*
 * Wraps the COM panel collection. Add builds a panel from optional VARIANT arguments, get_Item and
 * set_Item read and replace one by VARIANT index, Remove and Clear delete panels, and foreach uses
 * the marshalled enumerator. Each call is carried out by the COM object.
 */
namespace MSComctlLib {
    using System;
    using System.Runtime.InteropServices;
    
    [ComImport()]
    [TypeLibType(((short)4304))]
    [Guid("8E3867A4-8586-11D1-B16A-00C0F0283628")]
    public interface IPanels : System.Collections.IEnumerable {
        
        /// <summary>
        /// Style and Picture are VARIANTs like the other arguments. Omitted ones arrive as
        /// Type.Missing, and the new Panel is returned.
        /// </summary>
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Panel Add([In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Key, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Text, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Style, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Picture);
        
        [DispId(3)]
        void Clear();
        
        [DispId(4)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Panel get_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
        
        /// <summary>
        /// Shares dispatch id 4 with get_Item, so the pair acts as one indexed property.
        /// </summary>
        [DispId(4)]
        void set_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, MarshalAs(UnmanagedType.Interface)] Panel ppPanel);
        
        [DispId(5)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
        
        /// <summary>
        /// Dispatch id -4 together with the custom marshaler lets foreach consume the COM
        /// enumerator as an IEnumerator.
        /// </summary>
        [DispId(-4)]
        [TypeLibFunc(((short)64))]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler" +
            ", CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d" +
            "50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }
}
