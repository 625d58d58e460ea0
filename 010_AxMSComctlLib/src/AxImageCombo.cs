/*
 * Wraps the ImageCombo ActiveX control as a Windows Forms control by deriving from AxHost. The
 * hosting lifecycle calls AttachInterfaces to obtain the control's IImageCombo interface into the
 * ocx field. CreateSink then connects an event multicaster to the control's DImageComboEvents
 * connection point, and DetachSink disconnects it. Properties and methods forward to ocx: the
 * overridden ambient properties fall back to the base Control values while ocx is absent, and the
 * control-specific members throw InvalidActiveXStateException instead. The internal RaiseOn
 * methods fire the public .NET events, and the small classes at the end carry event arguments
 * whose public fields handlers may change.
 */
namespace AxMSComctlLib
{
    using System;
    using System.Runtime.InteropServices;
    using System.ComponentModel;
    using System.Drawing.Design;
    using System.Windows.Forms;
    using System.Drawing;

    /// <summary>
    /// The class id in this attribute and the string given to the base constructor are the same
    /// value, so both must change together. DefaultEvent makes Change the event a designer wires up
    /// by default.
    /// </summary>
    [AxHost.Clsid("{dd9da666-8594-11d1-b16a-00c0f0283628}")]
    [DefaultEvent("Change")]
    [DesignTimeVisible(true)]
    public class AxImageCombo : AxHost
    {
        /// <summary>
        /// Typed interface of the hosted control. It is null until AttachInterfaces succeeds, and
        /// every member below checks it before use.
        /// </summary>
        private MSComctlLib.IImageCombo ocx;
        /// <summary>
        /// Sink object handed to the control's connection point in CreateSink; keeping it in a
        /// field keeps it referenced for as long as this control lives.
        /// </summary>
        private AxImageComboEventMulticaster eventMulticaster;
        /// <summary>
        /// Connection made in CreateSink, which DetachSink later disconnects. It is never assigned
        /// if connecting throws.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        
    
        /// <summary>
        /// Passes the class id to AxHost, which creates the ActiveX object from it. It also
        /// registers AboutBox so the designer's About action reaches the control's own about box.
        /// </summary>
        public AxImageCombo() : 
                base("dd9da666-8594-11d1-b16a-00c0f0283628") {
                SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
        }

        [Browsable(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Bindable(BindableSupport.Default)]
        [DispId(-517)]                
        public override string Text {
            // Reads from the control only when it exists and PropsValid reports its properties
            // usable. Otherwise it returns the value Control keeps, such as text assigned before
            // the control was created.
            get {
                if ((this.ocx != null)
                            && this.PropsValid())
                    return this.ocx.Text;
                return base.Text;
            }
            set {
                // Storing into the base first means the value is kept even while ocx is null; it
                // is then pushed to the control when there is one.
                base.Text = value;
                if ((this.ocx != null))
                        this.ocx.Text = value;
            }
        }
        
        [Browsable(true)]
        [ComAliasName("System.UInt32")]
        [DispId(-501)]                
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override Color BackColor {
            // The control reports an OLE color, which ComAliasName marks as UInt32.
            // GetColorFromOleColor turns it into a Color, and the setter converts back with
            // GetOleColorFromColor.
            get {
                if ((this.ocx != null)
                            && this.PropsValid())
                    return AxHost.GetColorFromOleColor(this.ocx.BackColor);
                return base.BackColor;
            }
            set {
                // Same order as Text: the base value is set first, then the control if it is
                // present.
                base.BackColor = value;
                if ((this.ocx != null))
                        this.ocx.BackColor = AxHost.GetOleColorFromColor(value);
            }
        }
        
        [Browsable(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(-514)]                
        public override bool Enabled {
            // Falls back to Control.Enabled whenever the control is absent or PropsValid returns
            // false.
            get {
                if ((this.ocx != null)
                            && this.PropsValid())
                    return this.ocx.Enabled;
                return base.Enabled;
            }
            set {
                base.Enabled = value;
                if ((this.ocx != null))
                        this.ocx.Enabled = value;
            }
        }
        
        [Browsable(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(-512)]                
        [ComAliasName("stdole.IFontDisp")]
        public override Font Font {
            // The control holds an IFontDisp. GetFontFromIFont converts it to a System.Drawing
            // Font on each read, and the setter converts the other way.
            get {
                if ((this.ocx != null)
                            && this.PropsValid())
                    return AxHost.GetFontFromIFont(this.ocx.Font);
                return base.Font;
            }
            set {
                base.Font = value;
                // GetIFontFromFont produces an IFont, which is cast to IFontDisp because the
                // control's property is declared with that type.
                if ((this.ocx != null))
                        this.ocx.Font = ((stdole.IFontDisp)(AxHost.GetIFontFromFont(value)));
            }
        }
        
        [Browsable(true)]
        [ComAliasName("System.UInt32")]
        [DispId(-513)]                
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override Color ForeColor {
            // Converted through the OLE color helpers exactly like BackColor.
            get {
                if ((this.ocx != null)
                            && this.PropsValid())
                    return AxHost.GetColorFromOleColor(this.ocx.ForeColor);
                return base.ForeColor;
            }
            set {
                base.ForeColor = value;
                if ((this.ocx != null))
                        this.ocx.ForeColor = AxHost.GetOleColorFromColor(value);
            }
        }
        
        /// <summary>
        /// Contains, or receives, the window handle
        /// </summary>
        [Browsable(false)]
        [ComAliasName("System.Int32")]
        [DispId(-515)]                
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int hWnd {
            get {
                // There is no base value to fall back on here, unlike the overridden ambient
                // properties, so a missing control is an error. The PropertyGet kind records which
                // access failed.
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("hWnd", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.hWnd;
            }
            set {
                if ((this.ocx == null)) {
                        // Writing also requires the control; the exception records PropertySet.
                        throw new AxHost.InvalidActiveXStateException("hWnd", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.hWnd = value;
            }
        }
        
        /// <summary>
        /// Contains the entry in the collection of image lists to use as the source of images for items in the control.
        /// </summary>
        [DispId(3)]                
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual object ImageList {
            // Typed as object, so the value the control returns is handed back without conversion,
            // and the setter passes the caller's object through the same way.
            get {
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("ImageList", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ImageList;
            }
            set {
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("ImageList", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ImageList = value;
            }
        }
        
        /// <summary>
        /// Contains, or receives a value which represents the indentation in the control.
        /// </summary>
        [DispId(4)]                
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short Indentation {
            // The short type limits both reads and writes to the Int16 range.
            get {
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("Indentation", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Indentation;
            }
            set {
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("Indentation", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Indentation = value;
            }
        }
        
        /// <summary>
        /// Contains ComboItems object.
        /// </summary>
        [Browsable(false)]
        [DispId(7)]                
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual MSComctlLib.ComboItems ComboItems {
            // Returns whatever collection object the control hands out; nothing is wrapped or
            // converted here. Browsable false keeps it out of the property grid.
            get {
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("ComboItems", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ComboItems;
            }
            set {
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("ComboItems", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ComboItems = value;
            }
        }
        
        /// <summary>
        /// Determines whether the user can modify data in the control.
        /// </summary>
        [DispId(9)]                
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool Locked {
            // Forwarded directly to the control, with no cached copy kept on this side.
            get {
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("Locked", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Locked;
            }
            set {
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("Locked", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Locked = value;
            }
        }
        
        /// <summary>
        /// Contains a custom mouse icon.
        /// </summary>
        [DispId(10)]                
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [ComAliasName("stdole.IPictureDisp")]
        public virtual Image MouseIcon {
            get {
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("MouseIcon", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The control stores an IPictureDisp, and GetPictureFromIPicture converts it to an
                // Image on every read.
                return AxHost.GetPictureFromIPicture(this.ocx.MouseIcon);
            }
            set {
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("MouseIcon", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The Image is converted to an IPicture and cast to IPictureDisp, the type the
                // control's property is declared with.
                this.ocx.MouseIcon = ((stdole.IPictureDisp)(AxHost.GetIPictureFromPicture(value)));
            }
        }
        
        /// <summary>
        /// Contains a value which determines the type of mouse pointer shown when it is over a particular part of an object at run time.
        /// </summary>
        [DispId(11)]                
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual MSComctlLib.MousePointerConstants MousePointer {
            get {
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("MousePointer", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The enum value is passed to and from the control without any check here.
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
        /// Returns/sets a value that determines whether a control can act as an OLE drag/drop source and under what conditions a drag operation will be initiated.
        /// </summary>
        [DispId(1550)]                
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual MSComctlLib.OLEDragConstants OLEDragMode {
            get {
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("OLEDragMode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Forwarded unchanged; the constants come from the control's own enum type.
                return this.ocx.OLEDragMode;
            }
            set {
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("OLEDragMode", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.OLEDragMode = value;
            }
        }
        
        /// <summary>
        /// Returns/sets a value that determines whether a control can act as an OLE drag/drop target.
        /// </summary>
        [DispId(1551)]                
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual MSComctlLib.OLEDropConstants OLEDropMode {
            get {
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("OLEDropMode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Forwarded unchanged, like OLEDragMode.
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
        /// Contains the selected ComboItem object.
        /// </summary>
        [DispId(14)]                
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual MSComctlLib.ComboItem SelectedItem {
            // Returns the control's item object as given. Browsable false keeps it out of the
            // property grid.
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
        /// Contains, or receives, a value which specifies the number of characters selected in the text area of the control.
        /// </summary>
        [DispId(16)]                
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual int SelLength {
            // Together with SelStart and SelText this describes the selection in the edit area.
            // All three read and write the control directly, so they have no value before the
            // control exists.
            get {
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("SelLength", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SelLength;
            }
            set {
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("SelLength", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SelLength = value;
            }
        }
        
        /// <summary>
        /// Returns/sets the starting point of driven text in the edit buffer of the control.
        /// </summary>
        [DispId(17)]                
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual int SelStart {
            // Forwarded as an int with no range check here.
            get {
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("SelStart", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SelStart;
            }
            set {
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("SelStart", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SelStart = value;
            }
        }
        
        /// <summary>
        /// Returns/sets the selected text.
        /// </summary>
        [DispId(18)]                
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual string SelText {
            // Reads and writes the selected text on the control directly.
            get {
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("SelText", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SelText;
            }
            set {
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("SelText", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SelText = value;
            }
        }
        
        /// <summary>
        /// Returns/sets a value indicating the appearance and functionality of ImageCombo.
        /// </summary>
        [DispId(20)]                
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual MSComctlLib.ImageComboStyleConstants Style {
            // Forwarded unchanged; Browsable false hides it from the property grid.
            get {
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("Style", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Style;
            }
            set {
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("Style", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Style = value;
            }
        }
        
        /// <summary>
        /// Determines whether SelectedItem.FullPath returns the Text property of the parent ComboItem objects.
        /// </summary>
        [DispId(24)]                
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual bool UsePathSep {
            // Forwarded unchanged to the control.
            get {
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("UsePathSep", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.UsePathSep;
            }
            set {
                if ((this.ocx == null)) {
                        throw new AxHost.InvalidActiveXStateException("UsePathSep", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.UsePathSep = value;
            }
        }

        // Occurs when the contents of a control have changed.
        public event System.EventHandler Change;

        // Occurs before the list portion of the control is shown.
        public event System.EventHandler Dropdown;

        // Occurs when the user presses and then releases the left mouse button over an object.
        public event System.EventHandler ClickEvent;

        // Occurs when the user presses a key while an object has the focus.
        public event DImageComboEvents_KeyDownEventHandler KeyDownEvent;

        // Occurs when the user releases a key while an object has the focus.
        public event DImageComboEvents_KeyUpEventHandler KeyUpEvent;

        // Occurs when the user presses and releases an ANSI key.
        public event DImageComboEvents_KeyPressEventHandler KeyPressEvent;

        // OLEStartDrag Event
        public event DImageComboEvents_OLEStartDragEventHandler OLEStartDrag;

        // OLEGiveFeedback Event
        public event DImageComboEvents_OLEGiveFeedbackEventHandler OLEGiveFeedback;

        // OLESetData Event
        public event DImageComboEvents_OLESetDataEventHandler OLESetData;

        // OLECompleteDrag Event
        public event DImageComboEvents_OLECompleteDragEventHandler OLECompleteDrag;

        // OLEDragOver Event
        public event DImageComboEvents_OLEDragOverEventHandler OLEDragOver;

        // OLEDragDrop Event
        public event DImageComboEvents_OLEDragDropEventHandler OLEDragDrop;

        /// <summary>
        /// Displays About box.
        /// </summary>
        public virtual void AboutBox() {
            // Registered in the constructor as the about-box delegate, so the designer's About
            // action also throws when the control has not been attached.
            if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AboutBox();
        }
        
        /// <summary>
        /// Returns the first visible ComboItem.
        /// </summary>
        public virtual MSComctlLib.ComboItem GetFirstVisible() {
            if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("GetFirstVisible", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The item comes straight from the control and is returned as is.
            MSComctlLib.ComboItem ret = this.ocx.GetFirstVisible();
            return ret;
        }
        
        /// <summary>
        /// Causes the control to repaint itself.
        /// </summary>
        public virtual void Refresh() {
            if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Refresh", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Forwards to the control's own Refresh.
            this.ocx.Refresh();
        }
        
        /// <summary>
        /// Manually initiates an OLE drag operation on the associated control.
        /// </summary>
        public virtual void OLEDrag() {
            if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("OLEDrag", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Starts the drag on the control; the OLEStartDrag and related events follow through
            // the sink if it was connected.
            this.ocx.OLEDrag();
        }
        
        /// <summary>
        /// Depends on ocx having been set by AttachInterfaces. If anything here throws, the
        /// exception is caught and cookie stays unassigned, so none of the events below are raised.
        /// </summary>
        protected override void CreateSink() {
            try {            
                // The multicaster is given this instance as its parent.
                this.eventMulticaster = new AxImageComboEventMulticaster(this);
                // Connects the sink to the control's connection point for the DImageComboEvents
                // interface. The resulting cookie is the only handle kept for undoing the
                // connection.
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(MSComctlLib.DImageComboEvents));
            }
            catch (System.Exception) {
            }
        }
        
        /// <summary>
        /// Undoes the connection made in CreateSink. If CreateSink never produced a cookie, the
        /// resulting null dereference is caught, so detaching then does nothing.
        /// </summary>
        protected override void DetachSink() {
            try {            
                this.cookie.Disconnect();
            }
            catch (System.Exception) {
            }
        }
        
        /// <summary>
        /// Fills ocx from the hosted object. If the result of GetOcx does not implement
        /// IImageCombo, the cast throws and the catch leaves ocx null. From then on the ambient
        /// properties use base values, and every other member throws InvalidActiveXStateException.
        /// </summary>
        protected override void AttachInterfaces() {
            try {            
                this.ocx = ((MSComctlLib.IImageCombo)(this.GetOcx()));
            }
            catch (System.Exception) {
            }
        }

        /// <summary>
        /// With no subscribers the call does nothing. Being internal, these methods can only be
        /// called from this assembly, and the sender is whatever the caller supplies.
        /// </summary>
        internal void RaiseOnChange(object sender, System.EventArgs e) {
            if ((this.Change != null)) {
                this.Change(sender, e);
            }
        }
        
        /// <summary>
        /// Same pattern as RaiseOnChange, for the Dropdown event.
        /// </summary>
        internal void RaiseOnDropdown(object sender, System.EventArgs e) {
            if ((this.Dropdown != null)) {
                this.Dropdown(sender, e);
            }
        }
        
        /// <summary>
        /// Raises ClickEvent. The Event suffix keeps this and the key events distinct from the
        /// Click and Key events inherited from Control.
        /// </summary>
        internal void RaiseOnClickEvent(object sender, System.EventArgs e) {
            if ((this.ClickEvent != null)) {
                this.ClickEvent(sender, e);
            }
        }
        
        /// <summary>
        /// The argument object is a class instance passed to each handler in turn. A change one
        /// handler makes to its fields is seen by later handlers and by the code that built it.
        /// </summary>
        internal void RaiseOnKeyDownEvent(object sender, DImageComboEvents_KeyDownEvent e) {
            if ((this.KeyDownEvent != null)) {
                this.KeyDownEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Same sharing of the argument object as KeyDownEvent.
        /// </summary>
        internal void RaiseOnKeyUpEvent(object sender, DImageComboEvents_KeyUpEvent e) {
            if ((this.KeyUpEvent != null)) {
                this.KeyUpEvent(sender, e);
            }
        }
        
        /// <summary>
        /// A handler may overwrite keyAscii on the argument, and the caller can read it back once
        /// this returns.
        /// </summary>
        internal void RaiseOnKeyPressEvent(object sender, DImageComboEvents_KeyPressEvent e) {
            if ((this.KeyPressEvent != null)) {
                this.KeyPressEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Handlers may replace data or change allowedEffects on the argument object; the caller
        /// can read both after this returns.
        /// </summary>
        internal void RaiseOnOLEStartDrag(object sender, DImageComboEvents_OLEStartDragEvent e) {
            if ((this.OLEStartDrag != null)) {
                this.OLEStartDrag(sender, e);
            }
        }
        
        /// <summary>
        /// Raised the same way; the argument's fields stay open for handlers to change.
        /// </summary>
        internal void RaiseOnOLEGiveFeedback(object sender, DImageComboEvents_OLEGiveFeedbackEvent e) {
            if ((this.OLEGiveFeedback != null)) {
                this.OLEGiveFeedback(sender, e);
            }
        }
        
        /// <summary>
        /// Raised the same way as the other OLE events.
        /// </summary>
        internal void RaiseOnOLESetData(object sender, DImageComboEvents_OLESetDataEvent e) {
            if ((this.OLESetData != null)) {
                this.OLESetData(sender, e);
            }
        }
        
        /// <summary>
        /// Raised the same way as the other OLE events.
        /// </summary>
        internal void RaiseOnOLECompleteDrag(object sender, DImageComboEvents_OLECompleteDragEvent e) {
            if ((this.OLECompleteDrag != null)) {
                this.OLECompleteDrag(sender, e);
            }
        }
        
        /// <summary>
        /// Raised the same way as the other OLE events.
        /// </summary>
        internal void RaiseOnOLEDragOver(object sender, DImageComboEvents_OLEDragOverEvent e) {
            if ((this.OLEDragOver != null)) {
                this.OLEDragOver(sender, e);
            }
        }
        
        /// <summary>
        /// Raised the same way; any change a handler makes stays on the argument object.
        /// </summary>
        internal void RaiseOnOLEDragDrop(object sender, DImageComboEvents_OLEDragDropEvent e) {
            if ((this.OLEDragDrop != null)) {
                this.OLEDragDrop(sender, e);
            }
        }
    }

    // KeyDown Event
    public class DImageComboEvents_KeyDownEvent
    {
        /// <summary>
        /// Key code as reported by the control; public and writable, so handlers can change it.
        /// </summary>
        public short keyCode;

        /// <summary>
        /// Modifier state, passed through unchanged from the control.
        /// </summary>
        public short shift;
    
    
        /// <summary>
        /// Stores both values as given, with no validation or conversion.
        /// </summary>
        public DImageComboEvents_KeyDownEvent(short keyCode, short shift) {
                this.keyCode = keyCode;
                this.shift = shift;
        }
    }

    // KeyUp Event
    public class DImageComboEvents_KeyUpEvent
    {
        /// <summary>
        /// Key code of the released key; writable by handlers.
        /// </summary>
        public short keyCode;

        /// <summary>
        /// Modifier state as passed in.
        /// </summary>
        public short shift;
    
    
        /// <summary>
        /// Stores both values as given.
        /// </summary>
        public DImageComboEvents_KeyUpEvent(short keyCode, short shift) {
                this.keyCode = keyCode;
                this.shift = shift;
        }
    }

    // KeyPress Event
    public class DImageComboEvents_KeyPressEvent
    {
        /// <summary>
        /// Character code of the pressed key; as a public field, a handler can overwrite it.
        /// </summary>
        public short keyAscii;

        /// <summary>
        /// Stores the code unchanged.
        /// </summary>
        public DImageComboEvents_KeyPressEvent(short keyAscii) {
                this.keyAscii = keyAscii;
        }
    }

    // OLEStartDrag Event
    public class DImageComboEvents_OLEStartDragEvent
    {
        /// <summary>
        /// Data object for the drag; public so a handler can swap in another one.
        /// </summary>
        public MSComctlLib.DataObject data;

        /// <summary>
        /// Allowed drop effects as an int, which a handler may change before the caller reads it
        /// back.
        /// </summary>
        public int allowedEffects;
    
    
        /// <summary>
        /// Stores both values as given.
        /// </summary>
        public DImageComboEvents_OLEStartDragEvent(MSComctlLib.DataObject data, int allowedEffects) {
                this.data = data;
                this.allowedEffects = allowedEffects;
        }
    }
}
