/*
 * Imports the image combo coclass. Because of ClassInterfaceType.None, calls go through the
 * interfaces it implements, and ComSourceInterfaces names DImageComboEvents as the interface
 * through which the control raises events to sinks. The enum gives the style values the control
 * accepts.
 */
namespace MSComctlLib {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [TypeLibType(38)]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("DD9DA666-8594-11D1-B16A-00C0F0283628")]
    [ComSourceInterfaces(typeof(DImageComboEvents))]
    [ComImport()]
    public class ImageComboClass : IImageCombo, ImageCombo, DImageComboEvents_Event {
        
        /// <summary>
        /// The let_ methods are by-value property setters, marked SpecialName as accessors. DispId
        /// -512 is the standard font id.
        /// </summary>
        [DispId(-512)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void let_Font([In, MarshalAs(UnmanagedType.Interface)] [ComAliasName("stdole.IFontDisp")] stdole.IFontDisp ppFont);

        [DispId(3)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void let_ImageList([In, MarshalAs(UnmanagedType.IDispatch)] object ppImageList);

        [DispId(10)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface)] [ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppMouseIcon);

        /// <summary>
        /// The item is passed as a by-ref VARIANT rather than a ComboItem, so callers wrap it in an
        /// object variable.
        /// </summary>
        [DispId(14)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void let_SelectedItem([In, MarshalAs(UnmanagedType.Struct)] ref object ppIComboItem);

        [TypeLibFunc(64)]
        [DispId(-552)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AboutBox();

        [DispId(30)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ComboItem GetFirstVisible();
        
        [DispId(-550)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Refresh();

        [DispId(1552)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void OLEDrag();
    }
    
    /// <summary>
    /// Values must stay at 0, 1 and 2, since the control reads the number, not the name.
    /// </summary>
    [Guid("DD9DA667-8594-11D1-B16A-00C0F0283628")]
    [TypeLibType(528)]
    public enum ImageComboStyleConstants {
        ImgCboDropdownCombo = 0,
        ImgCboSimpleCombo = 1,
        ImgCboDropdownList = 2,
    }
}
