/*
 * Maintains a list of file names. Add inserts a name, optionally at vIndex; Remove drops the entry
 * at a VARIANT index; Clear empties the list; and enumeration yields the names.
 */
namespace MSComctlLib {
    using System.Runtime.CompilerServices;
    using System.Collections;
    using System.Runtime.InteropServices;
    
    
    [TypeLibType(4304)]
    [Guid("2334D2B3-713E-11CF-8AE5-00AA00C00905")]
    [ComImport()]
    public interface IVBDataObjectFiles : IEnumerable {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        void Add([In, MarshalAs(UnmanagedType.BStr)] string bstrFilename, [In, Optional, MarshalAs(UnmanagedType.Struct)] object vIndex);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        void Clear();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] object vIndex);
        
        /// <summary>
        /// DispId -4 is the standard new-enum id, and the custom marshaler wraps the returned COM
        /// IEnumVARIANT as an IEnumerator so foreach over the list works. It is declared new
        /// because it replaces IEnumerable's method with a COM-marshaled one.
        /// </summary>
        [TypeLibFunc(64)]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler" +
            ", CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }
}
