/*
 * Declares managed bindings for part of a COM type library: clipboard-format and drag-state enums,
 * runtime-callable wrapper classes for several collections and item objects, and an image-combo
 * event dispinterface with matching delegates. None of the classes has managed logic. Each extern
 * InternalCall method is carried out by the runtime against the underlying COM object, and
 * MarshalAs decides how each argument crosses: as a VARIANT, an interface pointer or a BSTR. The
 * collection wrappers pair Add, Item, Remove and Clear with a DispId -4 enumerator so foreach
 * works over them. The DataObject that the OLE drag events pass by reference is the interface
 * DataObjectClass implements.
 */
namespace MSComctlLib
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System;
    using System.Reflection;

    /// <summary>
    /// Format codes of which the first seven equal the standard Windows clipboard format numbers,
    /// for example 8 for a device-independent bitmap and 15 for a dropped file list. Every member
    /// fits in a 16-bit short, which matches the short sFormat parameters of
    /// DataObjectClass.GetData and GetFormat.
    /// </summary>
    [Guid("D8898462-742F-11CF-8AEA-00AA00C00905")]
    public enum ClipBoardConstants
    {
        ccCFText = 1,
        ccCFBitmap = 2,
        ccCFMetafile = 3,
        ccCFDIB = 8,
        ccCFPalette = 9,
        ccCFEMetafile = 14,
        ccCFFiles = 15,
        /// <summary>
        /// The only negative member. Any replacement value must stay within the short range of
        /// -32768 to 32767, or it cannot be passed to the short format parameters.
        /// </summary>
        ccCFRTF = -16639
    }

    /// <summary>
    /// Runtime-callable wrapper for a COM Buttons collection. ComImport with
    /// ClassInterfaceType.None means the runtime creates the COM object from this Guid, and every
    /// member below is dispatched to that object with no managed body.
    /// </summary>
    [Guid("66833FE8-8583-11D1-B16A-00C0F0283628"), ClassInterface(ClassInterfaceType.None), ComImport]
    public class ButtonsClass : IButtons, Buttons, System.Collections.IEnumerable
    {
        /// <summary>
        /// DispId -4 is the standard new-enum identifier. The custom marshaler wraps the
        /// IEnumVARIANT returned by COM as a managed IEnumerator, which is what lets the class
        /// satisfy IEnumerable. TypeLibFunc 0x40 marks the member hidden in type browsers.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [TypeLibFunc(0x40)]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// Property get for Item. It shares DispId 2 with set_Item, so both address the same COM
        /// property and differ only in invoke kind. Index travels as a VARIANT by reference, so the
        /// COM side decides which index types it accepts.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern Button get_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
        /// <summary>
        /// Property put for Item. The replacement Button is passed as an interface pointer, so the
        /// collection receives a reference to the caller's object rather than a copy of its values.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void set_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, MarshalAs(UnmanagedType.Interface)] Button ppButton);
        /// <summary>
        /// Takes the same VARIANT index form as get_Item.
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Clear();
        /// <summary>
        /// All five arguments are optional VARIANTs passed by reference, so an omitted one reaches
        /// COM as a missing value. The new element comes back as a Button interface pointer.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern Button Add([In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Key, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Caption, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Style, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Image);
    }

    /// <summary>
    /// Wrapper for a single column header object. DefaultMember names "Default" as the member that
    /// late-bound callers reach without naming one.
    /// </summary>
    [Guid("BDD1F052-858B-11D1-B16A-00C0F0283628"), DefaultMember("Default"), ClassInterface(ClassInterfaceType.None), ComImport]
    public class ColumnHeaderClass : IColumnHeader, ColumnHeader
    {
        /// <summary>
        /// Assigns Tag by value (VB Let semantics) under DispId 6. The VARIANT argument is passed
        /// by value, not by reference, unlike the collection indexes.
        /// </summary>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void let_Tag([In, MarshalAs(UnmanagedType.Struct)] object pvTag);
    }

    [Guid("0713E8C6-850A-101B-AFC0-4210102A8DA7"), ClassInterface(ClassInterfaceType.None), ComImport]
    public class ColumnHeadersClass : IColumnHeaders, ColumnHeaders, System.Collections.IEnumerable
    {
        /// <summary>
        /// Unlike the enumerators of the other collections in this file, this one carries no hidden
        /// TypeLibFunc flag.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// Hidden older form of Add under DispId 2. It takes the same first five optional VARIANTs
        /// as Add but lacks the Icon argument.
        /// </summary>
        [TypeLibFunc(0x40)]
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern ColumnHeader Add_PreVB98([In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Key, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Text, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Width, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Alignment);
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Clear();
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern ColumnHeader get_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
        /// <summary>
        /// Current Add under DispId 6. It adds a sixth optional Icon VARIANT after the five that
        /// Add_PreVB98 accepts.
        /// </summary>
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern ColumnHeader Add([In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Key, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Text, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Width, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Alignment, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Icon);
    }

    /// <summary>
    /// Wrapper for a single combo item. Its default member is "_ObjectDefault", which late-bound
    /// callers reach when no member is named.
    /// </summary>
    [Guid("DD9DA661-8594-11D1-B16A-00C0F0283628"), DefaultMember("_ObjectDefault"), ClassInterface(ClassInterfaceType.None), ComImport]
    public class ComboItemClass : IComboItem, ComboItem
    {
        /// <summary>
        /// By-value Tag assignment, here under DispId 21 instead of the 6 used by
        /// ColumnHeaderClass.
        /// </summary>
        [DispId(21)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void let_Tag([In, MarshalAs(UnmanagedType.Struct)] object pvTag);
    }

    [Guid("DD9DA663-8594-11D1-B16A-00C0F0283628"), ClassInterface(ClassInterfaceType.None), ComImport]
    public class ComboItemsClass : IComboItems, ComboItems, System.Collections.IEnumerable
    {
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [TypeLibFunc(0x40)]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// TypeLibFunc 0x400 marks Item non-browsable. The getter and setter share DispId 28 and so
        /// form one property.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(28)]
        [TypeLibFunc(0x400)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern ComboItem get_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
        [DispId(28)]
        [TypeLibFunc(0x400)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void set_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, MarshalAs(UnmanagedType.Interface)] ComboItem ppComboItem);
        /// <summary>
        /// Up to six optional by-reference VARIANTs. Index, Key and Text come first, then the
        /// Image, SelImage and Indentation values.
        /// </summary>
        [DispId(25)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern ComboItem Add([In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Key, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Text, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Image, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object SelImage, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Indentation);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(26)]
        public virtual extern void Clear();
        /// <summary>
        /// 0x1d is 29. This collection's ids are 25 for Add, 26 for Clear, 28 for Item and 29 for
        /// Remove, which is not the order the members are declared in.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1d)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
    }

    /// <summary>
    /// Wrapper that exposes only enumeration here. Any other members reach callers through the
    /// IControls and Controls interfaces it implements.
    /// </summary>
    [Guid("C8A3DC01-8593-11D1-B16A-00C0F0283628"), ClassInterface(ClassInterfaceType.None), ComImport]
    public class ControlsClass : IControls, Controls, System.Collections.IEnumerable
    {
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [TypeLibFunc(0x40)]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Source dispinterface whose methods the COM control calls on a sink when events fire. It is
    /// IDispatch-only, so calls arrive by DispId. TypeLibType 0x1010 combines the hidden and
    /// dispatchable flags.
    /// </summary>
    [TypeLibType(0x1010), Guid("DD9DA665-8594-11D1-B16A-00C0F0283628"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport]
    public interface DImageComboEvents
    {
        /// <summary>
        /// -600 is the standard Click dispatch id, and -602 to -604 below are the standard key
        /// event ids. PreserveSig keeps the void signatures as declared, with no
        /// HRESULT-to-exception translation.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-600)]
        void Click();
        /// <summary>
        /// KeyAscii is passed by reference, so a sink can write a different key code back to the
        /// control.
        /// </summary>
        [DispId(-603), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void KeyPress(ref short KeyAscii);
        [DispId(-602), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void KeyDown(short KeyCode, short Shift);
        [DispId(-604), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void KeyUp(short KeyCode, short Shift);
        /// <summary>
        /// 1550 is 0x60E. The six OLE drag events therefore use consecutive ids from 0x60E to
        /// 0x613. Data and AllowedEffects are both by reference, so a handler can replace either
        /// one.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1550)]
        void OLEStartDrag([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, ref int AllowedEffects);
        [DispId(0x60f), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OLEGiveFeedback(ref int Effect, ref bool DefaultCursors);
        [DispId(0x610), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OLESetData([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, ref short DataFormat);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x611)]
        void OLECompleteDrag(ref int Effect);
        /// <summary>
        /// Each argument is by reference, so a sink may change Effect and the others, and the
        /// control sees the new values.
        /// </summary>
        [DispId(0x612), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OLEDragOver([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, ref int Effect, ref short Button, ref short Shift, ref float x, ref float y, ref short State);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x613)]
        void OLEDragDrop([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, ref int Effect, ref short Button, ref short Shift, ref float x, ref float y);
        /// <summary>
        /// Change and Dropdown use control-specific ids 1 and 2 rather than standard negative ids.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1)]
        void Change();
        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Dropdown();
    }

    /// <summary>
    /// Managed handler types mirroring each DImageComboEvents method one to one. ComVisible(false)
    /// keeps them out of any type library exported from this assembly.
    /// </summary>
    [ComVisible(false)]
    public delegate void DImageComboEvents_ChangeEventHandler();

    [ComVisible(false)]
    public delegate void DImageComboEvents_ClickEventHandler();

    [ComVisible(false)]
    public delegate void DImageComboEvents_DropdownEventHandler();

    [ComVisible(false)]
    public delegate void DImageComboEvents_KeyDownEventHandler(short KeyCode, short Shift);

    /// <summary>
    /// This ref parameter has no [In, Out] attribute, but a C# ref parameter is already marshalled
    /// in both directions.
    /// </summary>
    [ComVisible(false)]
    public delegate void DImageComboEvents_KeyPressEventHandler(ref short KeyAscii);

    [ComVisible(false)]
    public delegate void DImageComboEvents_KeyUpEventHandler(short KeyCode, short Shift);

    [ComVisible(false)]
    public delegate void DImageComboEvents_OLECompleteDragEventHandler([In, Out] ref int Effect);

    /// <summary>
    /// The [In, Out] attributes state explicitly that every ref argument is copied back after the
    /// handler returns. That matches the by-reference signature of OLEDragDrop.
    /// </summary>
    [ComVisible(false)]
    public delegate void DImageComboEvents_OLEDragDropEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y);

    [ComVisible(false)]
    public delegate void DImageComboEvents_OLEDragOverEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y, [In, Out] ref short State);

    [ComVisible(false)]
    public delegate void DImageComboEvents_OLEGiveFeedbackEventHandler([In, Out] ref int Effect, [In, Out] ref bool DefaultCursors);

    [ComVisible(false)]
    public delegate void DImageComboEvents_OLESetDataEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref short DataFormat);

    [ComVisible(false)]
    public delegate void DImageComboEvents_OLEStartDragEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int AllowedEffects);

    /// <summary>
    /// Wrapper for the OLE data object passed to the drag events. A format is chosen by a short
    /// code such as a ClipBoardConstants value.
    /// </summary>
    [Guid("2334D2B2-713E-11CF-8AE5-00AA00C00905"), ClassInterface(ClassInterfaceType.None), ComImport]
    public class DataObjectClass : IVBDataObject, DataObject
    {
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Clear();
        /// <summary>
        /// The data comes back as a VARIANT converted to object, so the caller must cast it to the
        /// type expected for sFormat.
        /// </summary>
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern object GetData([In] short sFormat);
        /// <summary>
        /// Returns whether the object holds data in format sFormat. Checking this first lets a
        /// caller avoid a GetData call on an absent format.
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool GetFormat([In] short sFormat);
        /// <summary>
        /// Both arguments are optional VARIANTs passed by value, unlike the by-reference Add
        /// arguments of the collections.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetData([In, Optional, MarshalAs(UnmanagedType.Struct)] object vValue, [In, Optional, MarshalAs(UnmanagedType.Struct)] object vFormat);
    }

    /// <summary>
    /// Wrapper for the file-name list carried by a data object. It is enumerable through the same
    /// enumerator marshaler as the other collections.
    /// </summary>
    [Guid("2334D2B4-713E-11CF-8AE5-00AA00C00905"), ClassInterface(ClassInterfaceType.None), ComImport]
    public class DataObjectFilesClass : IVBDataObjectFiles, DataObjectFiles, System.Collections.IEnumerable
    {
        /// <summary>
        /// The file name is marshalled as a BSTR. vIndex is an optional by-value VARIANT that gives
        /// the insert position.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Add([In, MarshalAs(UnmanagedType.BStr)] string bstrFilename, [In, Optional, MarshalAs(UnmanagedType.Struct)] object vIndex);
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Clear();
        /// <summary>
        /// Here the index is a by-value VARIANT, whereas the Remove methods of the other
        /// collections take ref object.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object vIndex);
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        [TypeLibFunc(0x40)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// The members get the implicit values 0, 1 and 2 from their order. Reordering or inserting
    /// members changes the numbers that cross to COM.
    /// </summary>
    [Guid("D8898464-742F-11CF-8AEA-00AA00C00905")]
    public enum DragOverConstants
    {
        ccEnter,
        ccLeave,
        ccOver
    }


}
