/*
 * Declares the callback contract a tree view control uses to report events, plus one delegate per
 * event so .NET code can hold handlers with matching signatures. The interface is dispatch-only,
 * so the control raises each event through IDispatch::Invoke using the DispId on each method.
 * Those ids, not the method names or their order, tie a call to its handler. Parameters passed by
 * ref carry the handler's values back to the control after it returns.
 */
namespace MSComctlLib {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// The interface is imported, not implemented here, and its Guid identifies the event interface
    /// to COM, so it must stay unchanged for event calls to reach this declaration.
    /// </summary>
    [TypeLibType(4224)]
    [Guid("C74190B5-8589-11D1-B16A-00C0F0283628")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ITreeViewEvents {
        
        /// <summary>
        /// Cancel is passed by reference so a value the handler writes goes back to the control.
        /// PreserveSig keeps the declared signature, with no HRESULT-to-exception translation.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        void BeforeLabelEdit(ref short Cancel);
        
        /// <summary>
        /// NewString travels as a BSTR in both directions, so the handler sees the proposed label
        /// and can replace it, alongside Cancel.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        void AfterLabelEdit(ref short Cancel, [MarshalAs(UnmanagedType.BStr)] ref string NewString);
        
        /// <summary>
        /// Node arrives as a COM interface pointer to the node concerned.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        void Collapse([MarshalAs(UnmanagedType.Interface)] Node Node);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        void Expand([MarshalAs(UnmanagedType.Interface)] Node Node);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(5)]
        void NodeClick([MarshalAs(UnmanagedType.Interface)] Node Node);
        
        /// <summary>
        /// The negative DispIds from here through DblClick are the OLE stock-event ids, separate
        /// from the control's own positive ids 1 to 6. KeyCode is by ref so a handler can change
        /// the key it was given, while Shift is passed by value only.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-602)]
        void KeyDown(ref short KeyCode, short Shift);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-604)]
        void KeyUp(ref short KeyCode, short Shift);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-603)]
        void KeyPress(ref short KeyAscii);
        
        /// <summary>
        /// x and y are integer pixel positions, per their stdole aliases, unlike the float
        /// coordinates the OLE drag events below receive.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-605)]
        void MouseDown(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-606)]
        void MouseMove(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-607)]
        void MouseUp(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-600)]
        void Click();
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-601)]
        void DblClick();
        
        /// <summary>
        /// NodeCheck uses DispId 6, so its position after the stock events has no bearing on
        /// dispatch.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(6)]
        void NodeCheck([MarshalAs(UnmanagedType.Interface)] Node Node);
        
        /// <summary>
        /// The OLE drag events use DispIds 1550 to 1555. Every parameter is [In, Out] by ref, so
        /// changes a handler makes to Data or the flags are marshaled back to the control.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1550)]
        void OLEStartDrag([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int AllowedEffects);
        
        /// <summary>
        /// Both Effect and DefaultCursors are written back to the control after the handler runs.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1551)]
        void OLEGiveFeedback([In, Out] ref int Effect, [In, Out] ref bool DefaultCursors);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1552)]
        void OLESetData([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref short DataFormat);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1553)]
        void OLECompleteDrag([In, Out] ref int Effect);
        
        /// <summary>
        /// OLEDragOver carries an extra State argument that OLEDragDrop lacks. Here x and y are
        /// floats rather than pixel ints.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1554)]
        void OLEDragOver([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y, [In, Out] ref short State);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1555)]
        void OLEDragDrop([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y);
    }
    
    /// <summary>
    /// These delegates are hidden from COM and mirror the event methods one for one, with identical
    /// marshaling attributes, so a handler receives exactly what the interface method receives.
    /// Changing one signature without the other breaks that match.
    /// </summary>
    [ComVisible(false)]
    public delegate void ITreeViewEvents_BeforeLabelEditEventHandler(ref short Cancel);
    
    [ComVisible(false)]
    public delegate void ITreeViewEvents_AfterLabelEditEventHandler(ref short Cancel, [MarshalAs(UnmanagedType.BStr)] ref string NewString);
    
    [ComVisible(false)]
    public delegate void ITreeViewEvents_CollapseEventHandler([MarshalAs(UnmanagedType.Interface)] Node Node);
    
    [ComVisible(false)]
    public delegate void ITreeViewEvents_ExpandEventHandler([MarshalAs(UnmanagedType.Interface)] Node Node);
    
    [ComVisible(false)]
    public delegate void ITreeViewEvents_NodeClickEventHandler([MarshalAs(UnmanagedType.Interface)] Node Node);
    
    [ComVisible(false)]
    public delegate void ITreeViewEvents_KeyDownEventHandler(ref short KeyCode, short Shift);
    
    [ComVisible(false)]
    public delegate void ITreeViewEvents_KeyUpEventHandler(ref short KeyCode, short Shift);
    
    [ComVisible(false)]
    public delegate void ITreeViewEvents_KeyPressEventHandler(ref short KeyAscii);
    
    [ComVisible(false)]
    public delegate void ITreeViewEvents_MouseDownEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    
    [ComVisible(false)]
    public delegate void ITreeViewEvents_MouseMoveEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    
    [ComVisible(false)]
    public delegate void ITreeViewEvents_MouseUpEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    
    [ComVisible(false)]
    public delegate void ITreeViewEvents_ClickEventHandler();
    
    [ComVisible(false)]
    public delegate void ITreeViewEvents_DblClickEventHandler();
    
    [ComVisible(false)]
    public delegate void ITreeViewEvents_NodeCheckEventHandler([MarshalAs(UnmanagedType.Interface)] Node Node);
    
    /// <summary>
    /// The OLE delegates keep the [In, Out] ref parameters so handlers can still write values back.
    /// </summary>
    [ComVisible(false)]
    public delegate void ITreeViewEvents_OLEStartDragEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int AllowedEffects);
    
    [ComVisible(false)]
    public delegate void ITreeViewEvents_OLEGiveFeedbackEventHandler([In, Out] ref int Effect, [In, Out] ref bool DefaultCursors);
    
    [ComVisible(false)]
    public delegate void ITreeViewEvents_OLESetDataEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref short DataFormat);
    
    [ComVisible(false)]
    public delegate void ITreeViewEvents_OLECompleteDragEventHandler([In, Out] ref int Effect);
    
    [ComVisible(false)]
    public delegate void ITreeViewEvents_OLEDragOverEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y, [In, Out] ref short State);
    
    [ComVisible(false)]
    public delegate void ITreeViewEvents_OLEDragDropEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y);
}
