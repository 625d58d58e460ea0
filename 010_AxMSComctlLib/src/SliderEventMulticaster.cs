/*
 * Carries slider events from the control's ISliderEvents COM interface into .NET.
 * AxSliderEventMulticaster implements that interface, and each callback packs its arguments into
 * an event object and passes it to the matching RaiseOn method of its AxSlider parent. For
 * parameters passed by ref, it copies the fields back afterwards so that changes made by handlers
 * reach the control. ISliderEvents_OLEDragDropEvent is the argument object for the drop callback.
 */
namespace AxMSComctlLib
{
    using System;

    public class ISliderEvents_OLEDragDropEvent
    {
        /// <summary>
        /// Dropped data; after the handlers run it is written back to the caller's ref parameter.
        /// </summary>
        public MSComctlLib.DataObject data;

        /// <summary>
        /// Drop effect as an int; a handler's change is copied back to the control.
        /// </summary>
        public int effect;

        public short button;

        public short shift;

        /// <summary>
        /// Coordinates are floats here, matching the drag-and-drop callbacks, while the mouse
        /// callbacks use ints.
        /// </summary>
        public float x;

        public float y;
    
    
        /// <summary>
        /// Copies each argument unchanged into its field.
        /// </summary>
        public ISliderEvents_OLEDragDropEvent(MSComctlLib.DataObject data, int effect, short button, short shift, float x, float y) 
        {
                this.data = data;
                this.effect = effect;
                this.button = button;
                this.shift = shift;
                this.x = x;
                this.y = y;
        }
    }

    /// <summary>
    /// ClassInterfaceType.None gives this class no COM class interface of its own, so COM clients
    /// reach it only through ISliderEvents.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)] 
    public class AxSliderEventMulticaster : MSComctlLib.ISliderEvents {

         /// <summary>
         /// Receives every callback; it is set once in the constructor.
         /// </summary>
         private AxSlider parent;

         public AxSliderEventMulticaster(AxSlider parent)
         {
                this.parent = parent;
         }

                
        /// <summary>
        /// Callbacks without arguments send an empty EventArgs, with parent as the sender.
        /// </summary>
        public virtual void Click() {
                System.EventArgs e = new System.EventArgs();
                parent.RaiseOnClickEvent(parent, e);
        }
        
        /// <summary>
        /// Only keyCode is ref, so only it is copied back. For example, a handler that sets
        /// e.keyCode to 0 makes the control receive 0, while a change to e.shift is dropped.
        /// </summary>
        public virtual void KeyDown( ref short keyCode,  short shift) {
                ISliderEvents_KeyDownEvent e = new ISliderEvents_KeyDownEvent(keyCode, shift);
                parent.RaiseOnKeyDownEvent(parent, e);
                keyCode = e.keyCode;
        }
        
        /// <summary>
        /// keyAscii is ref and is written back, so a handler's replacement character reaches the
        /// control.
        /// </summary>
        public virtual void KeyPress( ref short keyAscii) {
                ISliderEvents_KeyPressEvent e = new ISliderEvents_KeyPressEvent(keyAscii);
                parent.RaiseOnKeyPressEvent(parent, e);
                keyAscii = e.keyAscii;
        }
        
        public virtual void KeyUp( ref short keyCode,  short shift) {
                ISliderEvents_KeyUpEvent e = new ISliderEvents_KeyUpEvent(keyCode, shift);
                parent.RaiseOnKeyUpEvent(parent, e);
                keyCode = e.keyCode;
        }
        
        /// <summary>
        /// The mouse callbacks take every argument by value, so nothing is written back.
        /// </summary>
        public virtual void MouseDown( short button,  short shift,  int x,  int y) {
                ISliderEvents_MouseDownEvent e = new ISliderEvents_MouseDownEvent(button, shift, x, y);
                parent.RaiseOnMouseDownEvent(parent, e);
        }
        
        public virtual void MouseMove( short button,  short shift,  int x,  int y) {
                ISliderEvents_MouseMoveEvent e = new ISliderEvents_MouseMoveEvent(button, shift, x, y);
                parent.RaiseOnMouseMoveEvent(parent, e);
        }
        
        public virtual void MouseUp( short button,  short shift,  int x,  int y) {
                ISliderEvents_MouseUpEvent e = new ISliderEvents_MouseUpEvent(button, shift, x, y);
                parent.RaiseOnMouseUpEvent(parent, e);
        }
        
        public virtual void Scroll() {
                System.EventArgs e = new System.EventArgs();
                parent.RaiseOnScroll(parent, e);
        }
        
        public virtual void Change() {
                System.EventArgs e = new System.EventArgs();
                parent.RaiseOnChange(parent, e);
        }
        
        /// <summary>
        /// Both values are ref; after the handlers return, the data object and effects they left on
        /// e replace the originals.
        /// </summary>
        public virtual void OLEStartDrag( ref MSComctlLib.DataObject data,  ref int allowedEffects) {
                ISliderEvents_OLEStartDragEvent e = new ISliderEvents_OLEStartDragEvent(data, allowedEffects);
                parent.RaiseOnOLEStartDrag(parent, e);
                data = e.data;
                allowedEffects = e.allowedEffects;
        }
        
        /// <summary>
        /// Both effect and defaultCursors are copied back after the handlers run.
        /// </summary>
        public virtual void OLEGiveFeedback( ref int effect,  ref bool defaultCursors) {
                ISliderEvents_OLEGiveFeedbackEvent e = new ISliderEvents_OLEGiveFeedbackEvent(effect, defaultCursors);
                parent.RaiseOnOLEGiveFeedback(parent, e);
                effect = e.effect;
                defaultCursors = e.defaultCursors;
        }
        
        public virtual void OLESetData( ref MSComctlLib.DataObject data,  ref short dataFormat) {
                ISliderEvents_OLESetDataEvent e = new ISliderEvents_OLESetDataEvent(data, dataFormat);
                parent.RaiseOnOLESetData(parent, e);
                data = e.data;
                dataFormat = e.dataFormat;
        }
        
        public virtual void OLECompleteDrag( ref int effect) {
                ISliderEvents_OLECompleteDragEvent e = new ISliderEvents_OLECompleteDragEvent(effect);
                parent.RaiseOnOLECompleteDrag(parent, e);
                effect = e.effect;
        }
        
        /// <summary>
        /// All seven values are ref, and every one is copied back from e after the handlers return.
        /// </summary>
        public virtual void OLEDragOver( ref MSComctlLib.DataObject data,  ref int effect,  ref short button,  ref short shift,  ref float x,  ref float y,  ref short state) {
                ISliderEvents_OLEDragOverEvent e = new ISliderEvents_OLEDragOverEvent(data, effect, button, shift, x, y, state);
                parent.RaiseOnOLEDragOver(parent, e);
                data = e.data;
                effect = e.effect;
                button = e.button;
                shift = e.shift;
                x = e.x;
                y = e.y;
                state = e.state;
        }
        
        /// <summary>
        /// Same write-back as OLEDragOver, for six values, since the drop callback has no state
        /// parameter.
        /// </summary>
        public virtual void OLEDragDrop( ref MSComctlLib.DataObject data,  ref int effect,  ref short button,  ref short shift,  ref float x,  ref float y) {
                ISliderEvents_OLEDragDropEvent e = new ISliderEvents_OLEDragDropEvent(data, effect, button, shift, x, y);
                parent.RaiseOnOLEDragDrop(parent, e);
                data = e.data;
                effect = e.effect;
                button = e.button;
                shift = e.shift;
                x = e.x;
                y = e.y;
        }
    }
}
