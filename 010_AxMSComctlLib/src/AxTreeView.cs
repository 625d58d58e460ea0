/*
 * AxTreeView hosts a COM tree view control inside a Windows Forms AxHost and exposes its
 * properties, methods and events as .NET members. AxHost first calls AttachInterfaces, which
 * stores the control's ITreeView interface in ocx. Then CreateSink connects an event multicaster
 * to the control's ITreeViewEvents connection point. Nearly every property and method checks ocx
 * and forwards the call to it, throwing InvalidActiveXStateException while ocx is null. Enabled
 * and Font fall back to the base Control instead of throwing. Incoming COM events reach
 * subscribers through the internal RaiseOn methods, and DetachSink later disconnects the
 * connection point through the stored cookie.
 */
using System;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing;

namespace AxMSComctlLib {

	/// <summary>
	/// DefaultEvent makes BeforeLabelEdit the event a designer opens when the control is
	/// double-clicked.
	/// </summary>
	[ClsidAttribute("{C74190B6-8589-11d1-B16A-00C0F0283628}")]
	[DesignTimeVisible(true)]
	[DefaultEvent("BeforeLabelEdit")]
	public class AxTreeView : AxHost {
		/// <summary>
		/// The string passed to AxHost is the same class id as the ClsidAttribute, without braces;
		/// AxHost uses it to create the COM control.
		/// </summary>
		public AxTreeView() : base("C74190B6-8589-11d1-B16A-00C0F0283628") {
			// AxHost's about-box support is routed to AboutBox below, which throws until ocx has
			// been attached.
			SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
		}

		/// <summary>
		/// Stays null until AttachInterfaces succeeds; each forwarding member tests it before
		/// touching the COM control.
		/// </summary>
		private MSComctlLib.ITreeView ocx = null;

		/// <summary>
		/// Sink object handed to the connection point in CreateSink; it is built with this control
		/// so it can call back into the RaiseOn methods.
		/// </summary>
		private AxTreeViewEventMulticaster eventMulticaster;

		/// <summary>
		/// Connection handle kept so DetachSink can disconnect; if CreateSink failed it stays null,
		/// and the resulting exception in DetachSink is discarded by its catch.
		/// </summary>
		private ConnectionPointCookie cookie;

		/// <summary>
		/// Browsable(false) hides this from the property grid, Hidden keeps the designer from
		/// writing it into generated code, and DispId binds it to the control's dispatch member 1.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		[DispId(1)]
		public virtual MSComctlLib.Node DropHighlight {
			get {
				// The same guard opens every forwarding accessor: the exception names the member
				// and whether it was a get, set or method call.
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("DropHighlight", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.DropHighlight ;
			}
			set {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("DropHighlight", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.DropHighlight = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(2)]
		public virtual bool HideSelection {
			get {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("HideSelection", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.HideSelection ;
			}
			set {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("HideSelection", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.HideSelection = value;
			}
		}

		/// <summary>
		/// Typed as object, so any value is passed through to the control without conversion or
		/// checking here.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(3)]
		public virtual object ImageList {
			get {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("ImageList", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.ImageList ;
			}
			set {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("ImageList", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.ImageList = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(4)]
		public virtual float Indentation {
			get {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Indentation", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Indentation ;
			}
			set {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Indentation", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.Indentation = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(5)]
		public virtual MSComctlLib.LabelEditConstants LabelEdit {
			get {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("LabelEdit", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.LabelEdit ;
			}
			set {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("LabelEdit", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.LabelEdit = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(6)]
		public virtual MSComctlLib.TreeLineStyleConstants LineStyle {
			get {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("LineStyle", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.LineStyle ;
			}
			set {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("LineStyle", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.LineStyle = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(7)]
		public virtual MSComctlLib.MousePointerConstants MousePointer {
			get {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("MousePointer", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.MousePointer ;
			}
			set {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("MousePointer", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.MousePointer = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(8)]
		[ComAliasName("stdole.IPictureDisp")]
		public virtual System.Drawing.Image MouseIcon {
			get {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("MouseIcon", AxHost.ActiveXInvokeKind.PropertyGet);
				// AxHost's static helper converts the control's IPictureDisp into an Image; the
				// cast assumes the helper returns an Image.
				return (System.Drawing.Image)AxHost.GetPictureFromIPicture(ocx.MouseIcon);
			}
			set {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("MouseIcon", AxHost.ActiveXInvokeKind.PropertySet);
				// The reverse conversion turns the Image into an IPictureDisp before storing it on
				// the control.
				ocx.MouseIcon = (stdole.IPictureDisp)AxHost.GetIPictureFromPicture(value);
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		[DispId(9)]
		public virtual MSComctlLib.Nodes Nodes {
			get {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Nodes", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Nodes ;
			}
			set {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Nodes", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.Nodes = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(10)]
		public virtual string PathSeparator {
			get {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("PathSeparator", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.PathSeparator ;
			}
			set {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("PathSeparator", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.PathSeparator = value;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(11)]
		public virtual MSComctlLib.Node SelectedItem {
			get {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("SelectedItem", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.SelectedItem ;
			}
			set {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("SelectedItem", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.SelectedItem = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(12)]
		public virtual bool Sorted {
			get {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Sorted", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Sorted ;
			}
			set {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Sorted", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.Sorted = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(13)]
		public virtual MSComctlLib.TreeStyleConstants Style {
			get {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Style", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Style ;
			}
			set {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Style", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.Style = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1550)]
		public virtual MSComctlLib.OLEDragConstants OLEDragMode {
			get {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("OLEDragMode", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.OLEDragMode ;
			}
			set {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("OLEDragMode", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.OLEDragMode = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1551)]
		public virtual MSComctlLib.OLEDropConstants OLEDropMode {
			get {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("OLEDropMode", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.OLEDropMode ;
			}
			set {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("OLEDropMode", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.OLEDropMode = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(-520)]
		public virtual MSComctlLib.AppearanceConstants Appearance {
			get {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Appearance", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Appearance ;
			}
			set {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Appearance", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.Appearance = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(-504)]
		public virtual MSComctlLib.BorderStyleConstants BorderStyle {
			get {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("BorderStyle", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.BorderStyle ;
			}
			set {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("BorderStyle", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.BorderStyle = value;
			}
		}

		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(-514)]
		public override bool Enabled {
			get {
				if(ocx != null && PropsValid() )
					return ocx.Enabled;
				else
					return base.Enabled;
			}
			set {
				// The base value is set first, so the setting is kept even when ocx is still null
				// and nothing is forwarded.
				base.Enabled = value;
				if (ocx != null)
					ocx.Enabled = value;
			}
		}

		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(-512)]
		[ComAliasName("stdole.IFontDisp")]
		public override System.Drawing.Font Font {
			get {
				if(ocx != null && PropsValid() )
					return (System.Drawing.Font)AxHost.GetFontFromIFont(ocx.Font);
				else
					return base.Font;
			}
			set {
				base.Font = value;
				// The font is always stored on the base Control, and is converted to IFontDisp and
				// pushed to the COM control only when ocx exists.
				if (ocx != null)
					ocx.Font = (stdole.IFontDisp)AxHost.GetIFontFromFont(value);
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(-515)]
		[ComAliasName("System.Int32")]
		public virtual int hWnd {
			get {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("hWnd", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.hWnd ;
			}
			set {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("hWnd", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.hWnd = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(17)]
		public virtual bool Checkboxes {
			get {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Checkboxes", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Checkboxes ;
			}
			set {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Checkboxes", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.Checkboxes = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(18)]
		public virtual bool FullRowSelect {
			get {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("FullRowSelect", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.FullRowSelect ;
			}
			set {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("FullRowSelect", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.FullRowSelect = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(19)]
		public virtual bool HotTracking {
			get {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("HotTracking", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.HotTracking ;
			}
			set {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("HotTracking", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.HotTracking = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(20)]
		public virtual bool Scroll {
			get {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Scroll", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Scroll ;
			}
			set {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Scroll", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.Scroll = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(21)]
		public virtual bool SingleSel {
			get {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("SingleSel", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.SingleSel ;
			}
			set {
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("SingleSel", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.SingleSel = value;
			}
		}


		/// <summary>
		/// Each event is raised only by its matching RaiseOn method below; none is raised directly
		/// by this class.
		/// </summary>
		public event ITreeViewEvents_BeforeLabelEditEventHandler BeforeLabelEdit;

		public event ITreeViewEvents_AfterLabelEditEventHandler AfterLabelEdit;

		public event ITreeViewEvents_CollapseEventHandler Collapse;

		public event ITreeViewEvents_ExpandEventHandler Expand;

		public event ITreeViewEvents_NodeClickEventHandler NodeClick;

		/// <summary>
		/// Key, mouse and click events carry an Event suffix because Control already declares
		/// KeyDown, KeyUp, KeyPress, MouseDown, MouseMove, MouseUp and Click.
		/// </summary>
		public event ITreeViewEvents_KeyDownEventHandler KeyDownEvent;

		public event ITreeViewEvents_KeyUpEventHandler KeyUpEvent;

		public event ITreeViewEvents_KeyPressEventHandler KeyPressEvent;

		public event ITreeViewEvents_MouseDownEventHandler MouseDownEvent;

		public event ITreeViewEvents_MouseMoveEventHandler MouseMoveEvent;

		public event ITreeViewEvents_MouseUpEventHandler MouseUpEvent;

		/// <summary>
		/// ClickEvent and DblClick carry no payload, so they use the plain EventHandler and
		/// EventArgs.
		/// </summary>
		public event System.EventHandler ClickEvent;

		public event System.EventHandler DblClick;

		public event ITreeViewEvents_NodeCheckEventHandler NodeCheck;

		public event ITreeViewEvents_OLEStartDragEventHandler OLEStartDrag;

		public event ITreeViewEvents_OLEGiveFeedbackEventHandler OLEGiveFeedback;

		public event ITreeViewEvents_OLESetDataEventHandler OLESetData;

		public event ITreeViewEvents_OLECompleteDragEventHandler OLECompleteDrag;

		public event ITreeViewEvents_OLEDragOverEventHandler OLEDragOver;

		public event ITreeViewEvents_OLEDragDropEventHandler OLEDragDrop;


		/// <summary>
		/// The x and y values are passed to the control unchanged, and whatever node the control
		/// reports is returned as is.
		/// </summary>
		public virtual MSComctlLib.Node HitTest(System.Single x, System.Single y) {
			if(ocx == null)
				throw new AxHost.InvalidActiveXStateException("HitTest", AxHost.ActiveXInvokeKind.MethodInvoke);
			MSComctlLib.Node retVal ;
			retVal = ocx.HitTest(x, y);
			return retVal;

		}

		/// <summary>
		/// Returns the count computed by the COM control, with no adjustment here.
		/// </summary>
		public virtual System.Int32 GetVisibleCount() {
			if(ocx == null)
				throw new AxHost.InvalidActiveXStateException("GetVisibleCount", AxHost.ActiveXInvokeKind.MethodInvoke);
			System.Int32 retVal ;
			retVal = ocx.GetVisibleCount();
			return retVal;

		}

		public virtual void StartLabelEdit() {
			if(ocx == null)
				throw new AxHost.InvalidActiveXStateException("StartLabelEdit", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.StartLabelEdit();

		}

		/// <summary>
		/// Declared virtual without override, so it hides Control.Refresh; a call through a Control
		/// reference runs the base method, not this forwarder.
		/// </summary>
		public virtual void Refresh() {
			if(ocx == null)
				throw new AxHost.InvalidActiveXStateException("Refresh", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.Refresh();

		}

		/// <summary>
		/// Also reached through the delegate registered in the constructor.
		/// </summary>
		public virtual void AboutBox() {
			if(ocx == null)
				throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.AboutBox();

		}

		/// <summary>
		/// Starts an OLE drag operation in the control; the OLEStartDrag and related events report
		/// its progress through the sink.
		/// </summary>
		public virtual void OLEDrag() {
			if(ocx == null)
				throw new AxHost.InvalidActiveXStateException("OLEDrag", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.OLEDrag();

		}


		/// <summary>
		/// AxHost calls this after AttachInterfaces, so ocx should already be set. The cookie
		/// advises the multicaster on the ITreeViewEvents connection point. Any failure is
		/// swallowed, which leaves the control usable, but none of the events below will fire.
		/// </summary>
		protected override void CreateSink() {
			try {
				eventMulticaster = new AxTreeViewEventMulticaster(this);
				cookie = new ConnectionPointCookie(ocx, eventMulticaster, typeof(MSComctlLib.ITreeViewEvents));
			}
			catch(Exception ) {
			}
		}

		/// <summary>
		/// Disconnects the sink set up in CreateSink; errors, including a null cookie, are
		/// discarded so that teardown can continue.
		/// </summary>
		protected override void DetachSink() {
			try {
				cookie.Disconnect();
			}
			catch(Exception ) {
			}
		}

		/// <summary>
		/// AxHost calls this once the COM object exists. The cast to ITreeView is what makes ocx
		/// non-null, and if it fails the exception is dropped and every guarded member later throws
		/// InvalidActiveXStateException.
		/// </summary>
		protected override void AttachInterfaces() {
			try {
				ocx = (MSComctlLib.ITreeView)GetOcx();
			}
			catch(Exception ) {}
		}

		/// <summary>
		/// These methods are internal so the multicaster in this assembly can reach them. The null
		/// check skips the call when nothing is subscribed, because an event with no handlers holds
		/// a null delegate. Sender and arguments are forwarded unchanged.
		/// </summary>
		internal void RaiseOnBeforeLabelEdit(object sender, ITreeViewEvents_BeforeLabelEditEvent e) {
			if (BeforeLabelEdit != null) BeforeLabelEdit(sender, e);
		}

		internal void RaiseOnAfterLabelEdit(object sender, ITreeViewEvents_AfterLabelEditEvent e) {
			if (AfterLabelEdit != null) AfterLabelEdit(sender, e);
		}

		internal void RaiseOnCollapse(object sender, ITreeViewEvents_CollapseEvent e) {
			if (Collapse != null) Collapse(sender, e);
		}

		internal void RaiseOnExpand(object sender, ITreeViewEvents_ExpandEvent e) {
			if (Expand != null) Expand(sender, e);
		}

		internal void RaiseOnNodeClick(object sender, ITreeViewEvents_NodeClickEvent e) {
			if (NodeClick != null) NodeClick(sender, e);
		}

		internal void RaiseOnKeyDownEvent(object sender, ITreeViewEvents_KeyDownEvent e) {
			if (KeyDownEvent != null) KeyDownEvent(sender, e);
		}

		internal void RaiseOnKeyUpEvent(object sender, ITreeViewEvents_KeyUpEvent e) {
			if (KeyUpEvent != null) KeyUpEvent(sender, e);
		}

		internal void RaiseOnKeyPressEvent(object sender, ITreeViewEvents_KeyPressEvent e) {
			if (KeyPressEvent != null) KeyPressEvent(sender, e);
		}

		internal void RaiseOnMouseDownEvent(object sender, ITreeViewEvents_MouseDownEvent e) {
			if (MouseDownEvent != null) MouseDownEvent(sender, e);
		}

		internal void RaiseOnMouseMoveEvent(object sender, ITreeViewEvents_MouseMoveEvent e) {
			if (MouseMoveEvent != null) MouseMoveEvent(sender, e);
		}

		internal void RaiseOnMouseUpEvent(object sender, ITreeViewEvents_MouseUpEvent e) {
			if (MouseUpEvent != null) MouseUpEvent(sender, e);
		}

		/// <summary>
		/// The same pattern applies here; the EventArgs instance comes from the caller and is
		/// passed straight through.
		/// </summary>
		internal void RaiseOnClickEvent(object sender, System.EventArgs e) {
			if (ClickEvent != null) ClickEvent(sender, e);
		}

		internal void RaiseOnDblClick(object sender, System.EventArgs e) {
			if (DblClick != null) DblClick(sender, e);
		}

		internal void RaiseOnNodeCheck(object sender, ITreeViewEvents_NodeCheckEvent e) {
			if (NodeCheck != null) NodeCheck(sender, e);
		}

		internal void RaiseOnOLEStartDrag(object sender, ITreeViewEvents_OLEStartDragEvent e) {
			if (OLEStartDrag != null) OLEStartDrag(sender, e);
		}

		internal void RaiseOnOLEGiveFeedback(object sender, ITreeViewEvents_OLEGiveFeedbackEvent e) {
			if (OLEGiveFeedback != null) OLEGiveFeedback(sender, e);
		}

		internal void RaiseOnOLESetData(object sender, ITreeViewEvents_OLESetDataEvent e) {
			if (OLESetData != null) OLESetData(sender, e);
		}

		internal void RaiseOnOLECompleteDrag(object sender, ITreeViewEvents_OLECompleteDragEvent e) {
			if (OLECompleteDrag != null) OLECompleteDrag(sender, e);
		}

		internal void RaiseOnOLEDragOver(object sender, ITreeViewEvents_OLEDragOverEvent e) {
			if (OLEDragOver != null) OLEDragOver(sender, e);
		}

		/// <summary>
		/// This is the last bridge method, and it follows the same null-checked forwarding as the
		/// others.
		/// </summary>
		internal void RaiseOnOLEDragDrop(object sender, ITreeViewEvents_OLEDragDropEvent e) {
			if (OLEDragDrop != null) OLEDragDrop(sender, e);
		}


	}
}
