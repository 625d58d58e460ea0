/*
 * Hosts the ListView ActiveX control inside a Windows Forms control by deriving from AxHost and
 * forwarding calls to the control's IListView interface, which is held in the ocx field. AxHost
 * calls AttachInterfaces to fetch that interface and CreateSink to connect an event sink, so most
 * members work only after both have run. Before then, every public method and most properties
 * throw InvalidActiveXStateException, while BackColor, Enabled, Font and ForeColor fall back to
 * the inherited Control values. Events flow the other way: the sink is given this control, and the
 * internal Raise methods pass each event to the delegates stored in the private handler fields.
 */
namespace AxMSComctlLib {
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using MSComctlLib;
    
    
    /// <summary>
    /// DesignTimeVisible keeps the control visible to the designer. DefaultEvent names
    /// BeforeLabelEdit as the event the designer wires up first. ClsidAttribute records the same
    /// class identifier that the constructor passes to AxHost, so the two must be changed together.
    /// </summary>
    [DesignTimeVisible(true)]
    [DefaultEvent("BeforeLabelEdit")]
    [AxHost.ClsidAttribute("{bdd1f04b-858b-11d1-b16a-00c0f0283628}")]
    public class AxListView : AxHost {
        
        /// <summary>
        /// Interface to the hosted control, assigned only in AttachInterfaces. Every property and
        /// public method checks it for null before use, then either throws or, for the four ambient
        /// properties, falls back to the base Control value.
        /// </summary>
        private MSComctlLib.IListView ocx;
        
        /// <summary>
        /// Sink object created in CreateSink and handed to the connection point, with this control
        /// passed in as its owner.
        /// </summary>
        private AxListViewEventMulticaster eventMulticaster;
        
        /// <summary>
        /// Connection to the control's ListViewEvents source, opened in CreateSink and closed in
        /// DetachSink.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        
        /// <summary>
        /// Delegate fields behind the public events below. Each is null while nobody has
        /// subscribed, and the matching Raise method tests exactly that before invoking.
        /// Subscriptions change these fields only through the synchronized add and remove
        /// accessors.
        /// </summary>
        private ListViewEvents_BeforeLabelEditEventHandler beforeLabelEditHandler;
        
        private ListViewEvents_AfterLabelEditEventHandler afterLabelEditHandler;
        
        private ListViewEvents_ColumnClickEventHandler columnClickHandler;
        
        private ListViewEvents_ItemClickEventHandler itemClickHandler;
        
        private ListViewEvents_KeyDownEventHandler keyDownHandler;
        
        private ListViewEvents_KeyUpEventHandler keyUpHandler;
        
        private ListViewEvents_KeyPressEventHandler keyPressHandler;
        
        private ListViewEvents_MouseDownEventHandler mouseDownHandler;
        
        private ListViewEvents_MouseMoveEventHandler mouseMoveHandler;
        
        private ListViewEvents_MouseUpEventHandler mouseUpHandler;
        
        /// <summary>
        /// Click and DblClick use the plain EventHandler type, so their arguments arrive as
        /// EventArgs rather than as a control-specific event class like the other events.
        /// </summary>
        private EventHandler clickHandler;
        
        private EventHandler dblClickHandler;
        
        /// <summary>
        /// The six OLE handler fields below back the drag-and-drop events and are used in the same
        /// way as the others.
        /// </summary>
        private ListViewEvents_OLEStartDragEventHandler oleStartDragHandler;
        
        private ListViewEvents_OLEGiveFeedbackEventHandler oleGiveFeedbackHandler;
        
        private ListViewEvents_OLESetDataEventHandler oleSetDataHandler;
        
        private ListViewEvents_OLECompleteDragEventHandler oleCompleteDragHandler;
        
        private ListViewEvents_OLEDragOverEventHandler oleDragOverHandler;
        
        private ListViewEvents_OLEDragDropEventHandler oleDragDropHandler;
        
        /// <summary>
        /// Last handler field. A new event needs a field here, an event with accessors and a Raise
        /// method, all three kept in step by name.
        /// </summary>
        private ListViewEvents_ItemCheckEventHandler itemCheckHandler;
        
        /// <summary>
        /// Passes the hosted control's class identifier to AxHost, which uses it to create the
        /// ActiveX control. The string is identical to the one in ClsidAttribute.
        /// </summary>
        public AxListView() : 
                base("bdd1f04b-858b-11d1-b16a-00c0f0283628") {
            // Registers AboutBox as the about-box callback, so an about-box request from AxHost
            // lands in the method below, which throws if the control is not yet attached.
            SetAboutBoxDelegate(new AxHost.AboutBoxDelegate(this.AboutBox));
        }
        
        /// <summary>
        /// Pattern shared by most properties: each accessor rejects use before AttachInterfaces has
        /// set ocx, then reads or writes the member of the same name on IListView. The exception
        /// names the property and whether a get or a set failed.
        /// DesignerSerializationVisibility.Hidden stops the designer from writing the property into
        /// the form's initialization code.
        /// </summary>
        [DispId(1)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual MSComctlLib.ListArrangeConstants Arrange {
            get {
                // Without this check a null ocx would surface as a NullReferenceException; this
                // exception instead tells the caller that the ActiveX control is not in a usable
                // state.
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Arrange", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Enum values pass through unchanged, so any range rule on them is enforced by the
                // control, not here.
                return this.ocx.Arrange;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Arrange", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Arrange = value;
            }
        }
        
        /// <summary>
        /// Browsable(false) hides this collection from the property grid. The getter returns the
        /// control's own collection object, and the setter passes the given object straight to the
        /// control.
        /// </summary>
        [DispId(2)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual MSComctlLib.ColumnHeaders ColumnHeaders {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ColumnHeaders", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ColumnHeaders;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ColumnHeaders", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ColumnHeaders = value;
            }
        }
        
        /// <summary>
        /// Item reference exchanged directly with the control with no conversion at this layer.
        /// Like the other item and collection properties, it is hidden from the property grid.
        /// </summary>
        [Browsable(false)]
        [DispId(3)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual MSComctlLib.ListItem DropHighlight {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DropHighlight", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DropHighlight;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DropHighlight", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DropHighlight = value;
            }
        }
        
        /// <summary>
        /// Boolean flags such as this one pass through unchanged; the null check is the only logic
        /// between caller and control.
        /// </summary>
        [DispId(4)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool HideColumnHeaders {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("HideColumnHeaders", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HideColumnHeaders;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("HideColumnHeaders", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.HideColumnHeaders = value;
            }
        }
        
        [DispId(5)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool HideSelection {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("HideSelection", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HideSelection;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("HideSelection", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.HideSelection = value;
            }
        }
        
        /// <summary>
        /// Typed as object, so this wrapper does no type checking on what is assigned; acceptance
        /// or rejection of the value happens in the control's own setter.
        /// </summary>
        [DispId(6)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual object Icons {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Icons", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Icons;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Icons", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Icons = value;
            }
        }
        
        /// <summary>
        /// Item access goes through this collection object. Apart from it, this class offers only
        /// FindItem, GetFirstVisible and HitTest as item lookups.
        /// </summary>
        [DispId(7)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual MSComctlLib.ListItems ListItems {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ListItems", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ListItems;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ListItems", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ListItems = value;
            }
        }
        
        /// <summary>
        /// Enum setting forwarded unchecked; StartLabelEdit below does not consult it before
        /// calling the control.
        /// </summary>
        [DispId(8)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual MSComctlLib.ListLabelEditConstants LabelEdit {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("LabelEdit", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LabelEdit;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("LabelEdit", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LabelEdit = value;
            }
        }
        
        [DispId(9)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool LabelWrap {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("LabelWrap", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LabelWrap;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("LabelWrap", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LabelWrap = value;
            }
        }
        
        /// <summary>
        /// Converts between the COM picture interface the control uses and System.Drawing.Image.
        /// The getter wraps the control's IPictureDisp with GetPictureFromIPicture, and the setter
        /// converts the image with GetIPictureFromPicture before assigning it. ComAliasName records
        /// the COM type behind the Image signature.
        /// </summary>
        [DispId(10)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [ComAliasName("stdole.IPictureDisp")]
        public virtual System.Drawing.Image MouseIcon {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MouseIcon", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ((System.Drawing.Image)(AxHost.GetPictureFromIPicture(this.ocx.MouseIcon)));
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MouseIcon", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MouseIcon = ((stdole.IPictureDisp)(AxHost.GetIPictureFromPicture(value)));
            }
        }
        
        /// <summary>
        /// Enum setting forwarded as is; it is separate from the Cursor property AxHost inherits
        /// from Control.
        /// </summary>
        [DispId(11)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual MSComctlLib.MousePointerConstants MousePointer {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MousePointer", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MousePointer;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MousePointer", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MousePointer = value;
            }
        }
        
        /// <summary>
        /// Flag forwarded unchanged, with the attributes listed in a different order than
        /// elsewhere, which has no effect.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(12)]
        public virtual bool MultiSelect {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MultiSelect", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MultiSelect;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MultiSelect", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MultiSelect = value;
            }
        }
        
        /// <summary>
        /// Reads and writes the control's current item reference directly; no range or membership
        /// check is made here.
        /// </summary>
        [DispId(13)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual MSComctlLib.ListItem SelectedItem {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SelectedItem", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SelectedItem;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SelectedItem", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SelectedItem = value;
            }
        }
        
        /// <summary>
        /// Same untyped pass-through as Icons; this wrapper does not relate the two values to each
        /// other.
        /// </summary>
        [DispId(14)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual object SmallIcons {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SmallIcons", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SmallIcons;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SmallIcons", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SmallIcons = value;
            }
        }
        
        /// <summary>
        /// Sorting settings are three separate forwarded properties: this flag, SortKey and
        /// SortOrder. Setting one does not touch the others here.
        /// </summary>
        [DispId(15)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool Sorted {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Sorted", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Sorted;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Sorted", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Sorted = value;
            }
        }
        
        /// <summary>
        /// A short forwarded unchecked in both directions, so valid ranges are the control's
        /// concern. For example, a value of -1 reaches the control exactly as given.
        /// </summary>
        [DispId(16)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short SortKey {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SortKey", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SortKey;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SortKey", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SortKey = value;
            }
        }
        
        /// <summary>
        /// Enum forwarded like Arrange and View.
        /// </summary>
        [DispId(17)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual MSComctlLib.ListSortOrderConstants SortOrder {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SortOrder", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SortOrder;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SortOrder", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SortOrder = value;
            }
        }
        
        /// <summary>
        /// Display mode enum, forwarded with the usual null check and no local copy.
        /// </summary>
        [DispId(18)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual MSComctlLib.ListViewConstants View {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("View", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.View;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("View", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.View = value;
            }
        }
        
        /// <summary>
        /// Drag and drop settings. OLEDragMode and OLEDropMode are forwarded like the others; the
        /// OLEDrag method and the six OLE events further down carry the rest of that feature.
        /// </summary>
        [DispId(1550)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual MSComctlLib.OLEDragConstants OLEDragMode {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("OLEDragMode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.OLEDragMode;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("OLEDragMode", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.OLEDragMode = value;
            }
        }
        
        [DispId(1551)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual MSComctlLib.OLEDropConstants OLEDropMode {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("OLEDropMode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.OLEDropMode;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("OLEDropMode", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.OLEDropMode = value;
            }
        }
        
        /// <summary>
        /// Forwarded like the properties above, although it carries a negative DispId like several
        /// of the overrides that follow.
        /// </summary>
        [DispId(-520)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual MSComctlLib.AppearanceConstants Appearance {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Appearance", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Appearance;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Appearance", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Appearance = value;
            }
        }
        
        /// <summary>
        /// Unlike the forwarding properties, the four ambient properties override Control members
        /// and never throw when the control is missing. The getter reads from the control only when
        /// ocx is set and PropsValid reports the properties usable, converting the OLE color value
        /// with GetColorFromOleColor; otherwise it returns the base Control value.
        /// </summary>
        [DispId(-501)]
        [ComAliasName("System.UInt32")]
        [Browsable(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override System.Drawing.Color BackColor {
            get {
                if (((this.ocx != null) 
                            && this.PropsValid())) {
                    return AxHost.GetColorFromOleColor(this.ocx.BackColor);
                }
                return base.BackColor;
            }
            set {
                // The base value is written first and unconditionally, so a color set before the
                // control exists is still returned by the getter's fallback. The ActiveX control
                // receives the color only if ocx is already attached.
                base.BackColor = value;
                if ((this.ocx != null)) {
                    // GetOleColorFromColor turns the Color into the unsigned OLE color value that
                    // ComAliasName declares for this property.
                    this.ocx.BackColor = AxHost.GetOleColorFromColor(value);
                }
            }
        }
        
        /// <summary>
        /// Forwarded with the throwing pattern. It is unrelated to any border handling in Control,
        /// which has no BorderStyle member of its own.
        /// </summary>
        [DispId(-504)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual MSComctlLib.BorderStyleConstants BorderStyle {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("BorderStyle", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.BorderStyle;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("BorderStyle", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.BorderStyle = value;
            }
        }
        
        /// <summary>
        /// Same fallback scheme as BackColor, with no conversion because the control also uses a
        /// boolean.
        /// </summary>
        [Browsable(true)]
        [DispId(-514)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override bool Enabled {
            get {
                if (((this.ocx != null) 
                            && this.PropsValid())) {
                    return this.ocx.Enabled;
                }
                return base.Enabled;
            }
            set {
                // Setting base.Enabled first updates the Windows Forms side, so the host and the
                // ActiveX control receive the same value whenever ocx exists.
                base.Enabled = value;
                if ((this.ocx != null)) {
                    this.ocx.Enabled = value;
                }
            }
        }
        
        /// <summary>
        /// Converts between the control's IFontDisp and System.Drawing.Font with GetFontFromIFont
        /// and GetIFontFromFont. With no control, or properties not yet valid, the getter returns
        /// the base font, which follows Control's usual inheritance from the parent.
        /// </summary>
        [DispId(-512)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(true)]
        [ComAliasName("stdole.IFontDisp")]
        public override System.Drawing.Font Font {
            get {
                if (((this.ocx != null) 
                            && this.PropsValid())) {
                    return ((System.Drawing.Font)(AxHost.GetFontFromIFont(this.ocx.Font)));
                }
                return base.Font;
            }
            set {
                // As in BackColor, the base font is stored before the control is touched, so it
                // survives when ocx is still null.
                base.Font = value;
                if ((this.ocx != null)) {
                    this.ocx.Font = ((stdole.IFontDisp)(AxHost.GetIFontFromFont(value)));
                }
            }
        }
        
        /// <summary>
        /// Mirrors BackColor for the text color, including the setter order of base value first,
        /// then the control.
        /// </summary>
        [DispId(-513)]
        [Browsable(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [ComAliasName("System.UInt32")]
        public override System.Drawing.Color ForeColor {
            get {
                if (((this.ocx != null) 
                            && this.PropsValid())) {
                    return AxHost.GetColorFromOleColor(this.ocx.ForeColor);
                }
                return base.ForeColor;
            }
            set {
                base.ForeColor = value;
                if ((this.ocx != null)) {
                    this.ocx.ForeColor = AxHost.GetOleColorFromColor(value);
                }
            }
        }
        
        /// <summary>
        /// Window handle as the control reports it, typed int per ComAliasName. It is a separate
        /// property from Control.Handle and is hidden from the property grid.
        /// </summary>
        [DispId(-515)]
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [ComAliasName("System.Int32")]
        public virtual int hWnd {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("hWnd", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.hWnd;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("hWnd", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.hWnd = value;
            }
        }
        
        /// <summary>
        /// The boolean display flags from here through HoverSelection all follow the forwarding
        /// pattern with no local state.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(23)]
        public virtual bool AllowColumnReorder {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("AllowColumnReorder", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AllowColumnReorder;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("AllowColumnReorder", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AllowColumnReorder = value;
            }
        }
        
        /// <summary>
        /// Flag forwarded unchanged; check changes made by users surface only through the ItemCheck
        /// event.
        /// </summary>
        [DispId(24)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool Checkboxes {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Checkboxes", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Checkboxes;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Checkboxes", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Checkboxes = value;
            }
        }
        
        [DispId(25)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool FlatScrollBar {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("FlatScrollBar", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FlatScrollBar;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("FlatScrollBar", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FlatScrollBar = value;
            }
        }
        
        [DispId(26)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool FullRowSelect {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("FullRowSelect", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FullRowSelect;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("FullRowSelect", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FullRowSelect = value;
            }
        }
        
        [DispId(27)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool GridLines {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("GridLines", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.GridLines;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("GridLines", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.GridLines = value;
            }
        }
        
        [DispId(28)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool HotTracking {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("HotTracking", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HotTracking;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("HotTracking", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.HotTracking = value;
            }
        }
        
        [DispId(29)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool HoverSelection {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("HoverSelection", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HoverSelection;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("HoverSelection", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.HoverSelection = value;
            }
        }
        
        /// <summary>
        /// Same picture conversions as MouseIcon, in both directions. DispId numbers, not
        /// declaration order, identify the member to COM, so this property and PictureAlignment may
        /// appear in either order.
        /// </summary>
        [DispId(31)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [ComAliasName("stdole.IPictureDisp")]
        public virtual System.Drawing.Image Picture {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Picture", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ((System.Drawing.Image)(AxHost.GetPictureFromIPicture(this.ocx.Picture)));
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Picture", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Picture = ((stdole.IPictureDisp)(AxHost.GetIPictureFromPicture(value)));
            }
        }
        
        /// <summary>
        /// Enum forwarded unchecked, independent of whether Picture has been set.
        /// </summary>
        [DispId(30)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual MSComctlLib.ListPictureAlignmentConstants PictureAlignment {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("PictureAlignment", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PictureAlignment;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("PictureAlignment", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PictureAlignment = value;
            }
        }
        
        /// <summary>
        /// Another untyped pass-through, like Icons and SmallIcons.
        /// </summary>
        [DispId(32)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual object ColumnHeaderIcons {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ColumnHeaderIcons", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ColumnHeaderIcons;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ColumnHeaderIcons", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ColumnHeaderIcons = value;
            }
        }
        
        /// <summary>
        /// Last forwarded property; the enum value goes to the control unchanged.
        /// </summary>
        [DispId(33)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual MSComctlLib.ListTextBackgroundConstants TextBackground {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("TextBackground", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TextBackground;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("TextBackground", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TextBackground = value;
            }
        }
        
        /// <summary>
        /// Explicit add and remove accessors store subscribers in the private field, so
        /// RaiseOnBeforeLabelEdit can invoke them. MethodImplOptions.Synchronized takes the
        /// instance lock around each accessor, so two threads subscribing at once cannot lose each
        /// other's delegate from the combined list.
        /// </summary>
        public event ListViewEvents_BeforeLabelEditEventHandler BeforeLabelEdit {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.beforeLabelEditHandler += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.beforeLabelEditHandler -= value;
            }
        }
        
        /// <summary>
        /// Same accessor pattern; removing a delegate that was never added leaves the field
        /// unchanged.
        /// </summary>
        public event ListViewEvents_AfterLabelEditEventHandler AfterLabelEdit {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.afterLabelEditHandler += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.afterLabelEditHandler -= value;
            }
        }
        
        /// <summary>
        /// Same accessor pattern, backed by columnClickHandler.
        /// </summary>
        public event ListViewEvents_ColumnClickEventHandler ColumnClick {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.columnClickHandler += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.columnClickHandler -= value;
            }
        }
        
        /// <summary>
        /// Same accessor pattern, backed by itemClickHandler.
        /// </summary>
        public event ListViewEvents_ItemClickEventHandler ItemClick {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.itemClickHandler += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.itemClickHandler -= value;
            }
        }
        
        /// <summary>
        /// The Event suffix on this and the other keyboard, mouse and click events avoids clashing
        /// with the KeyDown, KeyUp, KeyPress, MouseDown, MouseMove, MouseUp and Click events that
        /// AxHost inherits from Control, whose argument types differ. DblClick needs no suffix
        /// because Control names its event DoubleClick.
        /// </summary>
        public event ListViewEvents_KeyDownEventHandler KeyDownEvent {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.keyDownHandler += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.keyDownHandler -= value;
            }
        }
        
        public event ListViewEvents_KeyUpEventHandler KeyUpEvent {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.keyUpHandler += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.keyUpHandler -= value;
            }
        }
        
        public event ListViewEvents_KeyPressEventHandler KeyPressEvent {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.keyPressHandler += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.keyPressHandler -= value;
            }
        }
        
        public event ListViewEvents_MouseDownEventHandler MouseDownEvent {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.mouseDownHandler += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.mouseDownHandler -= value;
            }
        }
        
        /// <summary>
        /// Mouse move events can arrive often; each one runs every subscriber synchronously through
        /// RaiseOnMouseMoveEvent.
        /// </summary>
        public event ListViewEvents_MouseMoveEventHandler MouseMoveEvent {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.mouseMoveHandler += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.mouseMoveHandler -= value;
            }
        }
        
        public event ListViewEvents_MouseUpEventHandler MouseUpEvent {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.mouseUpHandler += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.mouseUpHandler -= value;
            }
        }
        
        /// <summary>
        /// Distinct from the inherited Click event; subscribing there does not receive the calls
        /// routed through RaiseOnClickEvent.
        /// </summary>
        public event EventHandler ClickEvent {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.clickHandler += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.clickHandler -= value;
            }
        }
        
        public event EventHandler DblClick {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.dblClickHandler += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.dblClickHandler -= value;
            }
        }
        
        /// <summary>
        /// The six OLE drag events follow the same pattern. Subscribing never touches the ActiveX
        /// control; the handlers run only when the matching Raise method is called.
        /// </summary>
        public event ListViewEvents_OLEStartDragEventHandler OLEStartDrag {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.oleStartDragHandler += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.oleStartDragHandler -= value;
            }
        }
        
        public event ListViewEvents_OLEGiveFeedbackEventHandler OLEGiveFeedback {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.oleGiveFeedbackHandler += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.oleGiveFeedbackHandler -= value;
            }
        }
        
        public event ListViewEvents_OLESetDataEventHandler OLESetData {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.oleSetDataHandler += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.oleSetDataHandler -= value;
            }
        }
        
        public event ListViewEvents_OLECompleteDragEventHandler OLECompleteDrag {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.oleCompleteDragHandler += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.oleCompleteDragHandler -= value;
            }
        }
        
        public event ListViewEvents_OLEDragOverEventHandler OLEDragOver {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.oleDragOverHandler += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.oleDragOverHandler -= value;
            }
        }
        
        public event ListViewEvents_OLEDragDropEventHandler OLEDragDrop {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.oleDragDropHandler += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.oleDragDropHandler -= value;
            }
        }
        
        /// <summary>
        /// Last event, fed only by RaiseOnItemCheck.
        /// </summary>
        public event ListViewEvents_ItemCheckEventHandler ItemCheck {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.itemCheckHandler += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.itemCheckHandler -= value;
            }
        }
        
        /// <summary>
        /// Declared virtual without override, so it hides Control.Refresh instead of overriding it.
        /// Code holding this object as a Control still calls Control.Refresh, while code typed as
        /// AxListView reaches the ActiveX control's Refresh and gets an exception if it is not
        /// attached.
        /// </summary>
        public virtual void Refresh() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("Refresh", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Refresh();
        }
        
        /// <summary>
        /// Target of the delegate registered in the constructor. It forwards to the control's
        /// AboutBox and has no fallback of its own.
        /// </summary>
        public virtual void AboutBox() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AboutBox();
        }
        
        /// <summary>
        /// Overload for a search by text alone. The three trailing arguments are ref parameters, so
        /// this overload fills them with Type.Missing, which marks them to COM as not supplied, and
        /// calls through reflection so an object array can carry those values. For example,
        /// FindItem("abc") builds {"abc", Missing, Missing, Missing} and returns the control's
        /// result cast to ListItem.
        /// </summary>
        public virtual MSComctlLib.ListItem FindItem(string sz) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("FindItem", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            object[] paramsArray = new object[] {
                    sz,
                    Type.Missing,
                    Type.Missing,
                    Type.Missing};
            // The cast changes nothing: tempRefParam is the same array. Invoke copies any values
            // written to the ref parameters back into that array, and they are not returned to the
            // caller.
            object[] tempRefParam = (object[])paramsArray;
            System.Type cls = typeof(MSComctlLib.IListView);
            // Looks the method up by name on the interface type; the call is then dispatched on
            // ocx, which the check above has made non-null.
            System.Reflection.MethodInfo method = cls.GetMethod("FindItem");
            // If Invoke returns null, the cast yields null rather than throwing, so callers must
            // handle a null item.
            MSComctlLib.ListItem returnValue = ((MSComctlLib.ListItem)(method.Invoke(this.ocx, tempRefParam)));
            return returnValue;
        }
        
        /// <summary>
        /// Full form: the three ref arguments go straight to the interop call, so any value the
        /// control writes into them is visible to the caller afterward. Callers wanting defaults
        /// can pass variables holding Type.Missing, as the short overload does.
        /// </summary>
        public virtual MSComctlLib.ListItem FindItem(string sz, ref object where, ref object index, ref object fPartial) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("FindItem", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            MSComctlLib.ListItem returnValue = this.ocx.FindItem(sz, ref where, ref index, ref fPartial);
            return returnValue;
        }
        
        /// <summary>
        /// Forwarded after the attachment check, with no adjustment of the result.
        /// </summary>
        public virtual MSComctlLib.ListItem GetFirstVisible() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetFirstVisible", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            MSComctlLib.ListItem returnValue = this.ocx.GetFirstVisible();
            return returnValue;
        }
        
        /// <summary>
        /// Coordinates are passed as floats exactly as given, with no conversion from Windows Forms
        /// pixel coordinates, so callers must supply them in whatever units the control expects.
        /// </summary>
        public virtual MSComctlLib.ListItem HitTest(float x, float y) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("HitTest", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            MSComctlLib.ListItem returnValue = this.ocx.HitTest(x, y);
            return returnValue;
        }
        
        /// <summary>
        /// Forwarded to the control; nothing here checks LabelEdit or the current selection first.
        /// </summary>
        public virtual void StartLabelEdit() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StartLabelEdit", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.StartLabelEdit();
        }
        
        /// <summary>
        /// Takes no arguments; the drag that follows is driven by the control, and the OLE events
        /// report its progress through the Raise methods.
        /// </summary>
        public virtual void OLEDrag() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("OLEDrag", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.OLEDrag();
        }
        
        /// <summary>
        /// Called by AxHost to hook up events. It builds the sink with this control as owner, then
        /// opens a connection point on ocx for the ListViewEvents interface, so AttachInterfaces
        /// must already have set ocx. Any exception is caught and discarded, leaving the properties
        /// working but no events arriving at the Raise methods.
        /// </summary>
        protected override void CreateSink() {
            try {
                this.eventMulticaster = new AxListViewEventMulticaster(this);
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(MSComctlLib.ListViewEvents));
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// Counterpart to CreateSink, called by AxHost when the control is torn down. Disconnecting
        /// the cookie ends the event connection, and exceptions are discarded as in CreateSink.
        /// </summary>
        protected override void DetachSink() {
            try {
                this.cookie.Disconnect();
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// Called by AxHost once the ActiveX control exists. It casts the object from GetOcx to
        /// IListView and stores it in ocx. If the cast throws, the exception is discarded and ocx
        /// keeps its earlier value, so members keep throwing InvalidActiveXStateException until a
        /// later call succeeds.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((MSComctlLib.IListView)(this.GetOcx()));
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// Internal entry point for the BeforeLabelEdit event. It invokes the subscribers with the
        /// sender and arguments it was given and does nothing when there are none.
        /// </summary>
        internal void RaiseOnBeforeLabelEdit(object sender, ListViewEvents_BeforeLabelEditEvent e) {
            if ((this.beforeLabelEditHandler != null)) {
                this.beforeLabelEditHandler(sender, e);
            }
        }
        
        /// <summary>
        /// Same null-then-invoke pattern. Subscribers run synchronously in the order they were
        /// added; if one throws, the later ones are skipped and the exception propagates to whoever
        /// called this method.
        /// </summary>
        internal void RaiseOnAfterLabelEdit(object sender, ListViewEvents_AfterLabelEditEvent e) {
            if ((this.afterLabelEditHandler != null)) {
                this.afterLabelEditHandler(sender, e);
            }
        }
        
        /// <summary>
        /// Same pattern for ColumnClick; the event argument object passes through unchanged.
        /// </summary>
        internal void RaiseOnColumnClick(object sender, ListViewEvents_ColumnClickEvent e) {
            if ((this.columnClickHandler != null)) {
                this.columnClickHandler(sender, e);
            }
        }
        
        /// <summary>
        /// Same pattern for ItemClick.
        /// </summary>
        internal void RaiseOnItemClick(object sender, ListViewEvents_ItemClickEvent e) {
            if ((this.itemClickHandler != null)) {
                this.itemClickHandler(sender, e);
            }
        }
        
        /// <summary>
        /// Feeds KeyDownEvent only; handlers on the inherited KeyDown event are not called from
        /// here.
        /// </summary>
        internal void RaiseOnKeyDownEvent(object sender, ListViewEvents_KeyDownEvent e) {
            if ((this.keyDownHandler != null)) {
                this.keyDownHandler(sender, e);
            }
        }
        
        internal void RaiseOnKeyUpEvent(object sender, ListViewEvents_KeyUpEvent e) {
            if ((this.keyUpHandler != null)) {
                this.keyUpHandler(sender, e);
            }
        }
        
        /// <summary>
        /// Same pattern for KeyPressEvent; the event argument object is handed to each subscriber
        /// in turn.
        /// </summary>
        internal void RaiseOnKeyPressEvent(object sender, ListViewEvents_KeyPressEvent e) {
            if ((this.keyPressHandler != null)) {
                this.keyPressHandler(sender, e);
            }
        }
        
        /// <summary>
        /// The three mouse Raise methods each feed only their suffixed event, never the inherited
        /// Control mouse events.
        /// </summary>
        internal void RaiseOnMouseDownEvent(object sender, ListViewEvents_MouseDownEvent e) {
            if ((this.mouseDownHandler != null)) {
                this.mouseDownHandler(sender, e);
            }
        }
        
        internal void RaiseOnMouseMoveEvent(object sender, ListViewEvents_MouseMoveEvent e) {
            if ((this.mouseMoveHandler != null)) {
                this.mouseMoveHandler(sender, e);
            }
        }
        
        internal void RaiseOnMouseUpEvent(object sender, ListViewEvents_MouseUpEvent e) {
            if ((this.mouseUpHandler != null)) {
                this.mouseUpHandler(sender, e);
            }
        }
        
        /// <summary>
        /// Feeds ClickEvent, not Control.Click, so handlers attached to the inherited Click event
        /// are not called from here.
        /// </summary>
        internal void RaiseOnClickEvent(object sender, EventArgs e) {
            if ((this.clickHandler != null)) {
                this.clickHandler(sender, e);
            }
        }
        
        /// <summary>
        /// Feeds DblClick only; the inherited DoubleClick event is not raised by this method.
        /// </summary>
        internal void RaiseOnDblClick(object sender, EventArgs e) {
            if ((this.dblClickHandler != null)) {
                this.dblClickHandler(sender, e);
            }
        }
        
        /// <summary>
        /// The six OLE Raise methods pass the event argument object to each subscriber in turn,
        /// using the same null check as the others.
        /// </summary>
        internal void RaiseOnOLEStartDrag(object sender, ListViewEvents_OLEStartDragEvent e) {
            if ((this.oleStartDragHandler != null)) {
                this.oleStartDragHandler(sender, e);
            }
        }
        
        internal void RaiseOnOLEGiveFeedback(object sender, ListViewEvents_OLEGiveFeedbackEvent e) {
            if ((this.oleGiveFeedbackHandler != null)) {
                this.oleGiveFeedbackHandler(sender, e);
            }
        }
        
        internal void RaiseOnOLESetData(object sender, ListViewEvents_OLESetDataEvent e) {
            if ((this.oleSetDataHandler != null)) {
                this.oleSetDataHandler(sender, e);
            }
        }
        
        /// <summary>
        /// Same pattern for OLECompleteDrag.
        /// </summary>
        internal void RaiseOnOLECompleteDrag(object sender, ListViewEvents_OLECompleteDragEvent e) {
            if ((this.oleCompleteDragHandler != null)) {
                this.oleCompleteDragHandler(sender, e);
            }
        }
        
        internal void RaiseOnOLEDragOver(object sender, ListViewEvents_OLEDragOverEvent e) {
            if ((this.oleDragOverHandler != null)) {
                this.oleDragOverHandler(sender, e);
            }
        }
        
        internal void RaiseOnOLEDragDrop(object sender, ListViewEvents_OLEDragDropEvent e) {
            if ((this.oleDragDropHandler != null)) {
                this.oleDragDropHandler(sender, e);
            }
        }
        
        /// <summary>
        /// Last Raise method, for ItemCheck; like the rest, it is a no-op with no subscribers.
        /// </summary>
        internal void RaiseOnItemCheck(object sender, ListViewEvents_ItemCheckEvent e) {
            if ((this.itemCheckHandler != null)) {
                this.itemCheckHandler(sender, e);
            }
        }
    }
}
