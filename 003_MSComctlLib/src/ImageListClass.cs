/*
 * Imports the image list coclass, which raises events through ImageListEvents and declares Overlay
 * and AboutBox directly. ImageDrawConstants lists drawing modes numbered 0 to 3.
 */
namespace MSComctlLib {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [TypeLibType(38)]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("2C247F23-8591-11D1-B16A-00C0F0283628")]
    [ComSourceInterfaces(typeof(ImageListEvents))]
    [ComImport()]
    public class ImageListClass : IImageList, ImageList, ImageListEvents_Event {
        
        /// <summary>
        /// Takes two image keys as by-ref VARIANTs and returns the resulting picture as an
        /// IPictureDisp.
        /// </summary>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [return: ComAliasName("stdole.IPictureDisp")]
        public virtual extern stdole.IPictureDisp Overlay([In, MarshalAs(UnmanagedType.Struct)] ref object Key1, [In, MarshalAs(UnmanagedType.Struct)] ref object Key2);
        
        [DispId(-552)]
        [TypeLibFunc(64)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AboutBox();
    }
    
    [Guid("2C247F20-8591-11D1-B16A-00C0F0283628")]
    public enum ImageDrawConstants {
        imlNormal = 0,
        imlTransparent = 1,
        imlSelected = 2,
        imlFocus = 3,
    }
}
