/*
 * Describes a data object holding values keyed by a short format number. Clear empties it, SetData
 * stores a value, GetFormat tests whether a format is present, and GetData reads a value back as a
 * VARIANT. With no PreserveSig, a failing HRESULT surfaces as an exception.
 */
namespace MSComctlLib {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [TypeLibType(4304)]
    [Guid("2334D2B1-713E-11CF-8AE5-00AA00C00905")]
    [ComImport()]
    public interface IVBDataObject {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        void Clear();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(2)]
        object GetData([In] short sFormat);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        bool GetFormat([In] short sFormat);
        
        /// <summary>
        /// Both arguments are optional VARIANTs, so a caller may pass only a value or neither.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        void SetData([In, Optional, MarshalAs(UnmanagedType.Struct)] object vValue, [In, Optional, MarshalAs(UnmanagedType.Struct)] object vFormat);
    }
}
