/*
 * Wraps a toolbar ActiveX control, identified by the class id in the ClsidAttribute, as a Windows
 * Forms control through AxHost. AttachInterfaces stores the control's IToolbar interface in ocx.
 * Every property and method except Enabled forwards through ocx and throws
 * InvalidActiveXStateException while it is null. CreateSink connects an event sink to the
 * control's IToolbarEvents connection point, and DetachSink disconnects it. The internal RaiseOn
 * methods invoke the public events when handlers are attached. The classes at the end carry each
 * event's values in public fields.
 */
using System;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using AxHost = System.Windows.Forms.AxHost;
namespace AxMSComctlLib 
{

	// Summary:
	//     Represents an ActiveX control that can be accessed (at run time only) from
	//     the System.Windows.Forms.AxHost.Instance property on the System.Windows.Forms.AxHost
	//     class.
	[AxHost.ClsidAttribute("{66833fe6-8583-11d1-b16a-00c0f0283628}")]
    [DesignTimeVisibleAttribute(true)]
    [DefaultEvent("ButtonClick")]
	public class AxToolbar : System.Windows.Forms.AxHost
    {
		
		/// <summary>
		/// Typed interface to the hosted control, assigned only in AttachInterfaces. While it is
		/// null, each forwarding member throws an InvalidActiveXStateException that names the
		/// member and says whether it was a get, a set or a method call.
		/// </summary>
		private MSComctlLib.IToolbar ocx = null;
		/// <summary>
		/// Sink object built in CreateSink with a reference back to this host, then handed to the
		/// connection point as the receiver of IToolbarEvents.
		/// </summary>
		private AxToolbarEventMulticaster eventMulticaster = null;
		
		/// <summary>
		/// Handle to the connection made in CreateSink, used by DetachSink to disconnect. It is
		/// still null if CreateSink failed before assigning it.
		/// </summary>
		private AxHost.ConnectionPointCookie cookie;
		
        /// <summary>
        /// Initializes a new instance of the <see cref="AxToolbar"/> class.
        /// </summary>
		public AxToolbar(): base("66833fe6-8583-11d1-b16a-00c0f0283628") 
        {
			// The base constructor gets the same class id as the ClsidAttribute, and AxHost uses
			// it to create the control. Registering AboutBox gives AxHost's about-box support a
			// method to call. AboutBox itself throws if the control is not yet attached.
			SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
		}

		/// <summary>
		/// Like nearly all properties below, both accessors check ocx first, so using them before
		/// the control exists throws instead of returning a default. Hidden serialization keeps the
		/// designer from writing this value into generated code.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[DispId(-520)]
		public virtual MSComctlLib.AppearanceConstants Appearance
		{
            get
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Appearance", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// The control's value is cast to the enum type and returned unchanged.
				return (MSComctlLib.AppearanceConstants) this.ocx.Appearance;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Appearance", AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Appearance = (MSComctlLib.AppearanceConstants) value;
			}
		}

		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[DispId(2)]
		public virtual bool AllowCustomize
		{
            get
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("AllowCustomize", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return (bool) this.ocx.AllowCustomize;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("AllowCustomize", AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.AllowCustomize = (bool) value;
			}
		}

		/// <summary>
		/// Browsable(false) hides the collection from the property grid. The setter passes the
		/// collection object straight to the control without a cast or check.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[DispId(3)]
		public virtual MSComctlLib.Buttons Buttons
		{
            get
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Buttons", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return (MSComctlLib.Buttons) this.ocx.Buttons;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Buttons", AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Buttons = value;
			}
		}

		/// <summary>
		/// Exposes the control's Controls collection as CtlControls, which is separate from the
		/// Controls property that Control already declares for child controls. It has only a
		/// getter.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[DispId(15)]
		public virtual MSComctlLib.Controls CtlControls
		{
            get
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("CtlControls", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return (MSComctlLib.Controls) this.ocx.Controls;
			}
		}

		[Browsable(true)]
		[Bindable(true)]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[DispId(-514)]
		public override System.Boolean Enabled
		{
            // Unlike the other properties, Enabled never throws. When no control is attached, or
            // PropsValid reports false, it returns the Windows Forms base value.
            get
			{
				if (this.ocx != null && this.PropsValid())
				{
					return (bool) this.ocx.Enabled;
				}
				return base.Enabled;
			}
			set
			{
				// The base value is updated first and unconditionally, so the host keeps the
				// setting even with no control attached. The value reaches the control only while
				// ocx is set.
				base.Enabled = value;
				if (this.ocx != null)
				{
					this.ocx.Enabled = (bool) value;
				}
			}
		}

		/// <summary>
		/// ComAliasName marks the window handle as a 32-bit integer, so it travels as int rather
		/// than IntPtr.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[DispId(-515)]
		[ComAliasName("System.Int32")]
		public virtual System.Int32 hWnd
		{
            get
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("hWnd", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return (System.Int32) this.ocx.hWnd;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("hWnd", AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.hWnd = value;
			}
		}

		[ComAliasName("stdole.IPictureDisp")]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[DispId(4)]
		public virtual Image MouseIcon
		{
            get
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("MouseIcon", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// The control holds a COM picture. AxHost.GetPictureFromIPicture converts it into
				// a System.Drawing Image for callers.
				return (Image) AxHost.GetPictureFromIPicture(this.ocx.MouseIcon);
			}
			set
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("MouseIcon", AxHost.ActiveXInvokeKind.PropertySet);
				}
				// The reverse conversion turns the Image into an IPicture, cast here to
				// IPictureDisp as the control's property expects.
				this.ocx.MouseIcon = (stdole.IPictureDisp) AxHost.GetIPictureFromPicture(value);
			}
		}

		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[DispId(1)]
		public virtual MSComctlLib.MousePointerConstants MousePointer
		{
            get
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("MousePointer", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return (MSComctlLib.MousePointerConstants) this.ocx.MousePointer;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("MousePointer", AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.MousePointer = (MSComctlLib.MousePointerConstants) value;
			}
		}

		/// <summary>
		/// ImageList, DisabledImageList and HotImageList are typed object. Values pass through
		/// unchanged, and only the control decides what it accepts.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[DispId(5)]
		public virtual object ImageList
		{
            get
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ImageList", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.ImageList;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ImageList", AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.ImageList = (object) value;
			}
		}

		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[DispId(6)]
		public virtual bool ShowTips
		{
            get
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ShowTips", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return (bool) this.ocx.ShowTips;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ShowTips", AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.ShowTips = (bool) value;
			}
		}

		[Bindable(true)]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[DispId(-504)]
		public virtual MSComctlLib.BorderStyleConstants BorderStyle
		{
            get
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("BorderStyle", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return (MSComctlLib.BorderStyleConstants) this.ocx.BorderStyle;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("BorderStyle", AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.BorderStyle = (MSComctlLib.BorderStyleConstants) value;
			}
		}

		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[DispId(7)]
		public virtual bool Wrappable
		{
            get
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Wrappable", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return (bool) this.ocx.Wrappable;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Wrappable", AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Wrappable = (bool) value;
			}
		}

		/// <summary>
		/// ButtonHeight and ButtonWidth are floats, cast both ways without conversion of units or
		/// rounding.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[DispId(8)]
		public virtual float ButtonHeight
		{
            get
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ButtonHeight", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return (float) this.ocx.ButtonHeight;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ButtonHeight", AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.ButtonHeight = (float) value;
			}
		}

		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[DispId(9)]
		public virtual float ButtonWidth
		{
            get
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ButtonWidth", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return (float) this.ocx.ButtonWidth;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ButtonWidth", AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.ButtonWidth = (float) value;
			}
		}

		/// <summary>
		/// The help settings are forwarded as they are: HelpContextID as an int and HelpFile as a
		/// string.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[DispId(13)]
		public virtual int HelpContextID
		{
            get
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("HelpContextID", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return (int) this.ocx.HelpContextID;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("HelpContextID", AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.HelpContextID = (int) value;
			}
		}

		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[DispId(14)]
		public virtual string HelpFile
		{
            get
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("HelpFile", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return (string) this.ocx.HelpFile;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("HelpFile", AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.HelpFile = (string) value;
			}
		}

		/// <summary>
		/// The control's own DispId numbers are kept on each property, for example 1551 here and
		/// negative standard ids such as -520 and -514 above.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[DispId(1551)]
		public virtual MSComctlLib.OLEDropConstants OLEDropMode
		{
            get
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OLEDropMode", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return (MSComctlLib.OLEDropConstants) this.ocx.OLEDropMode;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OLEDropMode", AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.OLEDropMode = (MSComctlLib.OLEDropConstants) value;
			}
		}

		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[DispId(17)]
		public virtual object DisabledImageList
		{
            get
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("DisabledImageList", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.DisabledImageList;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("DisabledImageList", AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.DisabledImageList = (object) value;
			}
		}

		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[DispId(18)]
		public virtual object HotImageList
		{
            get
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("HotImageList", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.HotImageList;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("HotImageList", AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.HotImageList = (object) value;
			}
		}

		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[DispId(16)]
		public virtual MSComctlLib.ToolbarStyleConstants Style
		{
            get
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Style", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return (MSComctlLib.ToolbarStyleConstants) this.ocx.Style;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Style", AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Style = (MSComctlLib.ToolbarStyleConstants) value;
			}
		}

		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[DispId(19)]
		public virtual MSComctlLib.ToolbarTextAlignConstants TextAlignment
		{
            get
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("TextAlignment", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return (MSComctlLib.ToolbarTextAlignConstants) this.ocx.TextAlignment;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("TextAlignment", AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TextAlignment = (MSComctlLib.ToolbarTextAlignConstants) value;
			}
		}


        /// <summary>
        /// Handlers attach here. The events fire only through the internal RaiseOn methods below.
        /// Change, ClickEvent and DblClick use plain EventHandler; the others carry their own
        /// argument types.
        /// </summary>
        public event IToolbarEvents_ButtonClickEventHandler ButtonClick;

        public event EventHandler Change;

        /// <summary>
        /// Named ClickEvent to stay apart from the Click event Control already declares.
        /// MouseDownEvent, MouseMoveEvent and MouseUpEvent likewise avoid Control's MouseDown,
        /// MouseMove and MouseUp.
        /// </summary>
        public event EventHandler ClickEvent;

        public event IToolbarEvents_MouseDownEventHandler MouseDownEvent;

        public event IToolbarEvents_MouseMoveEventHandler MouseMoveEvent;

        public event IToolbarEvents_MouseUpEventHandler MouseUpEvent;

        public event EventHandler DblClick;

        public event IToolbarEvents_OLEStartDragEventHandler OLEStartDrag;

        public event IToolbarEvents_OLEGiveFeedbackEventHandler OLEGiveFeedback;

        public event IToolbarEvents_OLESetDataEventHandler OLESetData;

        public event IToolbarEvents_OLECompleteDragEventHandler OLECompleteDrag;

        public event IToolbarEvents_OLEDragOverEventHandler OLEDragOver;

        public event IToolbarEvents_OLEDragDropEventHandler OLEDragDrop;

        public event IToolbarEvents_ButtonMenuClickEventHandler ButtonMenuClick;

        public event IToolbarEvents_ButtonDropDownEventHandler ButtonDropDown;

		/// <summary>
		/// The methods from here to AboutBox share one pattern: throw when no control is attached,
		/// otherwise call the control directly with the arguments unchanged.
		/// </summary>
		public virtual void Refresh()
		{
			if (this.ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Refresh", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.Refresh();
		}

		public virtual void Customize()
		{
			if (this.ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Customize", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.Customize();
		}

		/// <summary>
		/// The three strings pass through without checks. How null or empty values are treated is
		/// left to the control, in both SaveToolbar and RestoreToolbar.
		/// </summary>
		public virtual void SaveToolbar(string key, string subkey, string value)
		{
			if (this.ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("SaveToolbar", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.SaveToolbar(key, subkey, value);
		}

		public virtual void RestoreToolbar(string key, string subkey, string value)
		{
			if (this.ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("RestoreToolbar", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.RestoreToolbar(key, subkey, value);
		}

		public virtual void OLEDrag()
		{
			if (this.ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("OLEDrag", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.OLEDrag();
		}

		/// <summary>
		/// This is the method registered as the about-box delegate in the constructor. It fails the
		/// same way as the other methods when ocx is null.
		/// </summary>
		public virtual void AboutBox()
		{
			if (this.ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AboutBox();
		}

		protected override void CreateSink()
		{
			try
			{
				// A fresh sink is created each time this runs and replaces any earlier one in the
				// field.
				eventMulticaster = new AxToolbarEventMulticaster(this);
				// The cookie advises the sink on the control's IToolbarEvents connection point
				// using ocx, so AttachInterfaces must already have set it. Any exception is caught
				// and discarded, leaving cookie as it was, null on the first call.
				cookie = new AxHost.ConnectionPointCookie(this.ocx, eventMulticaster, typeof(MSComctlLib.IToolbarEvents));
			}
			catch (Exception)
			{
			}
		}

		protected override void DetachSink()
		{
			try
			{
				// If CreateSink never assigned cookie, this call throws and the catch discards the
				// exception. DetachSink therefore returns normally whether or not a connection
				// exists.
				cookie.Disconnect();
			}
			catch (Exception)
			{
			}
		}

		protected override void AttachInterfaces()
		{
			try
			{
				// GetOcx returns the created control object, which is cast to IToolbar. If the
				// cast throws, the exception is discarded and ocx stays null, so every forwarding
				// member except Enabled throws InvalidActiveXStateException afterwards.
				this.ocx = (MSComctlLib.IToolbar) this.GetOcx();
			}
			catch(Exception)
			{
			}
		}

		/// <summary>
		/// Each RaiseOn method invokes its event with the sender and arguments exactly as given,
		/// and does nothing when no handler is attached. Being internal, they can be called only
		/// from this assembly. An exception thrown by a handler propagates to whoever called the
		/// method.
		/// </summary>
		internal void RaiseOnButtonClick(object sender, IToolbarEvents_ButtonClickEvent e)
		{
			if(ButtonClick!=null)
				ButtonClick(sender, e);
		}

		/// <summary>
		/// With Change, ClickEvent and DblClick, the caller supplies the EventArgs instance; no new
		/// one is created here.
		/// </summary>
		internal void RaiseOnChange(object sender, EventArgs e)
		{
			if(Change!=null)
				Change(sender, e);
		}

		internal void RaiseOnClickEvent(object sender, EventArgs e)
		{
			if(ClickEvent!=null)
				ClickEvent(sender, e);
		}

		internal void RaiseOnMouseDownEvent(object sender, IToolbarEvents_MouseDownEvent e)
		{
			if(MouseDownEvent!=null)
				MouseDownEvent(sender, e);
		}

		internal void RaiseOnMouseMoveEvent(object sender, IToolbarEvents_MouseMoveEvent e)
		{
			if(MouseMoveEvent!=null)
				MouseMoveEvent(sender, e);
		}

		internal void RaiseOnMouseUpEvent(object sender, IToolbarEvents_MouseUpEvent e)
		{
			if(MouseUpEvent!=null)
				MouseUpEvent(sender, e);
		}

		internal void RaiseOnDblClick(object sender, EventArgs e)
		{
			if(DblClick!=null)
				DblClick(sender, e);
		}

		internal void RaiseOnOLEStartDrag(object sender, IToolbarEvents_OLEStartDragEvent e)
		{
			if(OLEStartDrag!=null)
				OLEStartDrag(sender, e);
		}

		internal void RaiseOnOLEGiveFeedback(object sender, IToolbarEvents_OLEGiveFeedbackEvent e)
		{
			if(OLEGiveFeedback!=null)
				OLEGiveFeedback(sender, e);
		}

		internal void RaiseOnOLESetData(object sender, IToolbarEvents_OLESetDataEvent e)
		{
			if(OLESetData!=null)
				OLESetData(sender, e);
		}

		internal void RaiseOnOLECompleteDrag(object sender, IToolbarEvents_OLECompleteDragEvent e)
		{
			if(OLECompleteDrag!=null)
				OLECompleteDrag(sender, e);
		}

		internal void RaiseOnOLEDragOver(object sender, IToolbarEvents_OLEDragOverEvent e)
		{
			if(OLEDragOver!=null)
				OLEDragOver(sender, e);
		}

		internal void RaiseOnOLEDragDrop(object sender, IToolbarEvents_OLEDragDropEvent e)
		{
			if(OLEDragDrop!=null)
				OLEDragDrop(sender, e);
		}

		internal void RaiseOnButtonMenuClick(object sender, IToolbarEvents_ButtonMenuClickEvent e)
		{
			if(ButtonMenuClick!=null)
				ButtonMenuClick(sender, e);
		}

		internal void RaiseOnButtonDropDown(object sender, IToolbarEvents_ButtonDropDownEvent e)
		{
			if(ButtonDropDown!=null)
				ButtonDropDown(sender, e);
		}
	}


	// Summary:
    //     Provides data for the IToolbarEvents_Event.ButtonClick event.
    public class IToolbarEvents_ButtonClickEvent
    {

        /// <summary>
        /// Set once by the constructor, but the field stays public and writable, so a handler can
        /// replace it before later handlers run.
        /// </summary>
        public MSComctlLib.Button button;
		
		public IToolbarEvents_ButtonClickEvent(MSComctlLib.Button button)
        {

		this.button = button;
		}

    }

    /// <summary>
    /// The three mouse argument classes share one shape. button and shift are 16-bit values and x
    /// and y are 32-bit values, copied from the constructor with no range checks.
    /// </summary>
    public class IToolbarEvents_MouseDownEvent
    {

        public System.Int16 button;
        public System.Int16 shift;
        public System.Int32 x;
        public System.Int32 y;

		public IToolbarEvents_MouseDownEvent(System.Int16 button, System.Int16 shift, System.Int32 x, System.Int32 y)
        {

		this.button = button;
		this.shift = shift;
		this.x = x;
		this.y = y;
		}

    }

    /// <summary>
    /// Same layout as the mouse-down arguments. A new instance is expected for each move
    /// notification, since nothing here resets the fields.
    /// </summary>
    public class IToolbarEvents_MouseMoveEvent
    {

        public System.Int16 button;
        public System.Int16 shift;
        public System.Int32 x;
        public System.Int32 y;

		public IToolbarEvents_MouseMoveEvent(System.Int16 button, System.Int16 shift, System.Int32 x, System.Int32 y)
        {

		this.button = button;
		this.shift = shift;
		this.x = x;
		this.y = y;
		}

    }

    /// <summary>
    /// Same layout again, carrying the state at button release.
    /// </summary>
    public class IToolbarEvents_MouseUpEvent
    {

        public System.Int16 button;
        public System.Int16 shift;
        public System.Int32 x;
        public System.Int32 y;

		public IToolbarEvents_MouseUpEvent(System.Int16 button, System.Int16 shift, System.Int32 x, System.Int32 y)
        {

		this.button = button;
		this.shift = shift;
		this.x = x;
		this.y = y;
		}

    }

    /// <summary>
    /// Start-of-drag values: the control's DataObject and the allowed effects, both stored as
    /// passed.
    /// </summary>
    public class IToolbarEvents_OLEStartDragEvent
    {

        public MSComctlLib.DataObject data;
        /// <summary>
        /// allowedEffects is a plain int. This class does not interpret which bits it holds.
        /// </summary>
        public System.Int32 allowedEffects;

		public IToolbarEvents_OLEStartDragEvent(MSComctlLib.DataObject data, System.Int32 allowedEffects)
        {

		this.data = data;
		this.allowedEffects = allowedEffects;
		}

    }

    /// <summary>
    /// Feedback values during a drag: the current effect and whether default cursors apply, both
    /// public so handlers can read or change them.
    /// </summary>
    public class IToolbarEvents_OLEGiveFeedbackEvent
    {

        public System.Int32 effect;
        public System.Boolean defaultCursors;

		public IToolbarEvents_OLEGiveFeedbackEvent(System.Int32 effect, System.Boolean defaultCursors)
        {

		this.effect = effect;
		this.defaultCursors = defaultCursors;
		}

    }

    /// <summary>
    /// dataFormat is a 16-bit value paired with the DataObject that is to receive data. Neither is
    /// checked here.
    /// </summary>
    public class IToolbarEvents_OLESetDataEvent
    {

        public MSComctlLib.DataObject data;
        public System.Int16 dataFormat;

		public IToolbarEvents_OLESetDataEvent(MSComctlLib.DataObject data, System.Int16 dataFormat)
        {

		this.data = data;
		this.dataFormat = dataFormat;
		}

    }

    /// <summary>
    /// Carries only the final effect of a completed drag, as an int stored unchanged.
    /// </summary>
    public class IToolbarEvents_OLECompleteDragEvent
    {

        public System.Int32 effect;

		public IToolbarEvents_OLECompleteDragEvent(System.Int32 effect)
        {

		this.effect = effect;
		}

    }
}
