/*
 * Bridges the grid's COM event interface to .NET-style event objects. AxMSFlexGridEventMulticaster
 * implements MSFlexGridLib.DMSFlexGridEvents. Each callback packs its arguments into a matching
 * event object, or a fresh EventArgs when it has none, and hands it to the owning AxMSFlexGrid
 * through a RaiseOn method, with the grid itself as sender. For parameters passed by ref, the
 * callback copies the object's fields back after that call returns, so a change made on the .NET
 * side reaches the caller of the interface method. Parameters passed by value, such as the mouse
 * coordinates, the Compare row numbers and the key shift state, travel one way only.
 */
using System;
using System.Windows.Forms;
using MSFlexGridLib;
namespace AxMSFlexGridLib
{
    /// <summary>
    /// Every field is read back after the handlers run, so a handler may rewrite any of them.
    /// </summary>
    public class DMSFlexGridEvents_OLEDragDropEvent
    {
        public IVBDataObject data;
        public int effect;
        public short button;
        public short shift;
        /// <summary>
        /// Coordinates are float here and in the drag-over object, unlike the int positions of the
        /// mouse event objects.
        /// </summary>
        public float x;
        public float y;
        public DMSFlexGridEvents_OLEDragDropEvent(IVBDataObject data, int effect, short button, short shift, float x, float y)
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
    /// Like OLEDragDrop, with the drag state; every field is read back.
    /// </summary>
    public class DMSFlexGridEvents_OLEDragOverEvent
    {
        public IVBDataObject data;
        public int effect;
        public short button;
        public short shift;
        public float x;
        public float y;
        public short state;
        /// <summary>
        /// Argument order matches the interface callback, with state last. The constructor only
        /// stores its arguments without checks, so a null data object is carried through as is.
        /// </summary>
        public DMSFlexGridEvents_OLEDragOverEvent(IVBDataObject data, int effect, short button, short shift, float x, float y, short state)
        {
            this.data = data;
            this.effect = effect;
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
            this.state = state;
        }
    }
    /// <summary>
    /// Wraps the single effect value of a finished drag. OLECompleteDrag writes it back after the
    /// raise, so it is a two-way value.
    /// </summary>
    public class DMSFlexGridEvents_OLECompleteDragEvent
    {
        public int effect;
        public DMSFlexGridEvents_OLECompleteDragEvent(int effect)
        {
            this.effect = effect;
        }
    }
    /// <summary>
    /// Pairs the data object with a format number. Both fields return to the caller's ref
    /// parameters after the raise.
    /// </summary>
    public class DMSFlexGridEvents_OLESetDataEvent
    {
        public IVBDataObject data;
        public short dataFormat;
        public DMSFlexGridEvents_OLESetDataEvent(IVBDataObject data, short dataFormat)
        {
            this.data = data;
            this.dataFormat = dataFormat;
        }
    }
    /// <summary>
    /// Carries the drag effect and a cursor flag. Both are copied back after the raise, so whatever
    /// defaultCursors holds on the object then is what the caller receives.
    /// </summary>
    public class DMSFlexGridEvents_OLEGiveFeedbackEvent
    {
        public int effect;
        public bool defaultCursors;
        public DMSFlexGridEvents_OLEGiveFeedbackEvent(int effect, bool defaultCursors)
        {
            this.effect = effect;
            this.defaultCursors = defaultCursors;
        }
    }
    /// <summary>
    /// Holds the data object and allowed effects. Both are read back into the caller's ref
    /// parameters.
    /// </summary>
    public class DMSFlexGridEvents_OLEStartDragEvent
    {
        public IVBDataObject data;
        public int allowedEffects;
        public DMSFlexGridEvents_OLEStartDragEvent(IVBDataObject data, int allowedEffects)
        {
            this.data = data;
            this.allowedEffects = allowedEffects;
        }
    }
    /// <summary>
    /// Only cmp travels back. row1 and row2 arrive by value in Compare, so changing them on the
    /// object has no effect on the caller.
    /// </summary>
    public class DMSFlexGridEvents_CompareEvent
    {
        public int row1;
        public int row2;
        public short cmp;
        public DMSFlexGridEvents_CompareEvent(int row1, int row2, short cmp)
        {
            this.row1 = row1;
            this.row2 = row2;
            this.cmp = cmp;
        }
    }
    /// <summary>
    /// The mouse event objects carry the button, shift state and position; nothing is read back.
    /// </summary>
    public class DMSFlexGridEvents_MouseUpEvent
    {
        public short button;
        public short shift;
        public int x;
        public int y;
        public DMSFlexGridEvents_MouseUpEvent(short button, short shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    /// <summary>
    /// Same four fields and constructor order as the mouse-up object, but a separate type with its
    /// own handler delegate.
    /// </summary>
    public class DMSFlexGridEvents_MouseMoveEvent
    {
        public short button;
        public short shift;
        public int x;
        public int y;
        public DMSFlexGridEvents_MouseMoveEvent(short button, short shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    /// <summary>
    /// Same shape as the other mouse objects, and likewise nothing is returned from it.
    /// </summary>
    public class DMSFlexGridEvents_MouseDownEvent
    {
        public short button;
        public short shift;
        public int x;
        public int y;
        public DMSFlexGridEvents_MouseDownEvent(short button, short shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    /// <summary>
    /// KeyUp copies back only keyCode. shift comes in by value, so any change to it stays on the
    /// object.
    /// </summary>
    public class DMSFlexGridEvents_KeyUpEvent
    {
        public short keyCode;
        public short shift;
        public DMSFlexGridEvents_KeyUpEvent(short keyCode, short shift)
        {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }
    /// <summary>
    /// keyAscii is written back to the caller after the raise, so a value set here replaces the one
    /// the caller holds.
    /// </summary>
    public class DMSFlexGridEvents_KeyPressEvent
    {
        public short keyAscii;
        public DMSFlexGridEvents_KeyPressEvent(short keyAscii)
        {
            this.keyAscii = keyAscii;
        }
    }
    /// <summary>
    /// Same fields as the key-up object and the same rule: keyCode returns, shift does not.
    /// </summary>
    public class DMSFlexGridEvents_KeyDownEvent
    {
        public short keyCode;
        public short shift;
        public DMSFlexGridEvents_KeyDownEvent(short keyCode, short shift)
        {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }
    /// <summary>
    /// Receives the callbacks of the grid's event interface and forwards each to one AxMSFlexGrid.
    /// Every method is virtual, so a subclass can override a callback before or instead of the
    /// forward.
    /// </summary>
    public class AxMSFlexGridEventMulticaster : MSFlexGridLib.DMSFlexGridEvents
    {
        /// <summary>
        /// Set once in the constructor and used as both target and sender of every raise. It must
        /// be non-null, since every callback dereferences it.
        /// </summary>
        private AxMSFlexGrid parent;
        public AxMSFlexGridEventMulticaster(AxMSFlexGrid parent)
        {
            this.parent = parent;
        }
        public virtual void OLEDragDrop(ref MSFlexGridLib.IVBDataObject data, ref int effect, ref short button, ref short shift, ref float x, ref float y)
        {
            // e is built from the incoming values, so the raise sees them unchanged. Afterwards
            // each ref parameter takes the object's current field: if effect enters as 3 and
            // e.effect is 0 after the raise, the caller gets 0.
            DMSFlexGridEvents_OLEDragDropEvent e = new DMSFlexGridEvents_OLEDragDropEvent(data, effect, button, shift, x, y);
            this.parent.RaiseOnOLEDragDrop(this.parent, e);
            // The write-back must follow the raise; done before it, the caller would only get its
            // own values back.
            data = e.data;
            effect = e.effect;
            button = e.button;
            shift = e.shift;
            x = e.x;
            y = e.y;
        }
        public virtual void OLEDragOver(ref MSFlexGridLib.IVBDataObject data, ref int effect, ref short button, ref short shift, ref float x, ref float y, ref short state)
        {
            // Same build, raise, copy-back order as OLEDragDrop, with all seven fields returned,
            // state included.
            DMSFlexGridEvents_OLEDragOverEvent e = new DMSFlexGridEvents_OLEDragOverEvent(data, effect, button, shift, x, y, state);
            this.parent.RaiseOnOLEDragOver(this.parent, e);
            data = e.data;
            effect = e.effect;
            button = e.button;
            shift = e.shift;
            x = e.x;
            y = e.y;
            state = e.state;
        }
        public virtual void OLECompleteDrag(ref int effect)
        {
            DMSFlexGridEvents_OLECompleteDragEvent e = new DMSFlexGridEvents_OLECompleteDragEvent(effect);
            this.parent.RaiseOnOLECompleteDrag(this.parent, e);
            effect = e.effect;
        }
        public virtual void OLESetData(ref IVBDataObject data, ref short dataFormat)
        {
            // Same build, raise, copy-back order; dataFormat returns alongside data.
            DMSFlexGridEvents_OLESetDataEvent e = new DMSFlexGridEvents_OLESetDataEvent(data, dataFormat);
            this.parent.RaiseOnOLESetData(this.parent, e);
            data = e.data;
            dataFormat = e.dataFormat;
        }
        public virtual void OLEGiveFeedback(ref int effect, ref bool defaultCursors)
        {
            DMSFlexGridEvents_OLEGiveFeedbackEvent e = new DMSFlexGridEvents_OLEGiveFeedbackEvent(effect, defaultCursors);
            this.parent.RaiseOnOLEGiveFeedback(this.parent, e);
            effect = e.effect;
            defaultCursors = e.defaultCursors;
        }
        public virtual void OLEStartDrag(ref IVBDataObject data, ref int allowedEffects)
        {
            DMSFlexGridEvents_OLEStartDragEvent e = new DMSFlexGridEvents_OLEStartDragEvent(data, allowedEffects);
            this.parent.RaiseOnOLEStartDrag(this.parent, e);
            data = e.data;
            allowedEffects = e.allowedEffects;
        }
        public virtual void Compare(int row1, int row2, ref short cmp)
        {
            // Only cmp is by ref. If cmp enters as 0 and the raise leaves e.cmp at -1, the caller
            // receives -1.
            DMSFlexGridEvents_CompareEvent e = new DMSFlexGridEvents_CompareEvent(row1, row2, cmp);
            this.parent.RaiseOnCompare(this.parent, e);
            cmp = e.cmp;
        }
        public virtual void Scroll()
        {
            // A new EventArgs is made for each call. It carries no data, and nothing is copied
            // back.
            EventArgs e = new EventArgs();
            this.parent.RaiseOnScroll(this.parent, e);
        }
        public virtual void LeaveCell()
        {
            EventArgs e = new EventArgs();
            this.parent.RaiseOnLeaveCell(this.parent, e);
        }
        public virtual void EnterCell()
        {
            EventArgs e = new EventArgs();
            this.parent.RaiseOnEnterCell(this.parent, e);
        }
        public virtual void RowColChange()
        {
            EventArgs e = new EventArgs();
            this.parent.RaiseOnRowColChange(this.parent, e);
        }
        public virtual void SelChange()
        {
            EventArgs e = new EventArgs();
            this.parent.RaiseOnSelChange(this.parent, e);
        }
        public virtual void MouseUp(short button, short shift, int x, int y)
        {
            // The mouse arguments are by value, so the object is raised and then dropped, and
            // nothing returns to the caller.
            DMSFlexGridEvents_MouseUpEvent e = new DMSFlexGridEvents_MouseUpEvent(button, shift, x, y);
            this.parent.RaiseOnMouseUpEvent(this.parent, e);
        }
        public virtual void MouseMove(short button, short shift, int x, int y)
        {
            DMSFlexGridEvents_MouseMoveEvent e = new DMSFlexGridEvents_MouseMoveEvent(button, shift, x, y);
            this.parent.RaiseOnMouseMoveEvent(this.parent, e);
        }
        public virtual void MouseDown(short button, short shift, int x, int y)
        {
            DMSFlexGridEvents_MouseDownEvent e = new DMSFlexGridEvents_MouseDownEvent(button, shift, x, y);
            this.parent.RaiseOnMouseDownEvent(this.parent, e);
        }
        public virtual void KeyUp(ref short keyCode, short shift)
        {
            // shift is by value, so only keyCode is written back. For example, if the raise leaves
            // e.keyCode at 0, the caller gets 0 in place of its key code.
            DMSFlexGridEvents_KeyUpEvent e = new DMSFlexGridEvents_KeyUpEvent(keyCode, shift);
            this.parent.RaiseOnKeyUpEvent(this.parent, e);
            keyCode = e.keyCode;
        }
        public virtual void KeyPress(ref short keyAscii)
        {
            DMSFlexGridEvents_KeyPressEvent e = new DMSFlexGridEvents_KeyPressEvent(keyAscii);
            this.parent.RaiseOnKeyPressEvent(this.parent, e);
            keyAscii = e.keyAscii;
        }
        public virtual void DblClick()
        {
            EventArgs e = new EventArgs();
            this.parent.RaiseOnDblClick(this.parent, e);
        }
        public virtual void KeyDown(ref short keyCode, short shift)
        {
            // Mirrors KeyUp: keyCode returns, and shift stays one-way.
            DMSFlexGridEvents_KeyDownEvent e = new DMSFlexGridEvents_KeyDownEvent(keyCode, shift);
            this.parent.RaiseOnKeyDownEvent(this.parent, e);
            keyCode = e.keyCode;
        }
        public virtual void Click()
        {
            EventArgs e = new EventArgs();
            this.parent.RaiseOnClickEvent(this.parent, e);
        }
    }
    /// <summary>
    /// Each delegate pairs an object sender with one event object type from above. None declared
    /// here takes plain EventArgs.
    /// </summary>
    public delegate void DMSFlexGridEvents_CompareEventHandler(object sender, DMSFlexGridEvents_CompareEvent e);
    public delegate void DMSFlexGridEvents_KeyDownEventHandler(object sender, DMSFlexGridEvents_KeyDownEvent e);
    public delegate void DMSFlexGridEvents_KeyPressEventHandler(object sender, DMSFlexGridEvents_KeyPressEvent e);
    public delegate void DMSFlexGridEvents_KeyUpEventHandler(object sender, DMSFlexGridEvents_KeyUpEvent e);
    public delegate void DMSFlexGridEvents_MouseDownEventHandler(object sender, DMSFlexGridEvents_MouseDownEvent e);
    public delegate void DMSFlexGridEvents_MouseMoveEventHandler(object sender, DMSFlexGridEvents_MouseMoveEvent e);
    public delegate void DMSFlexGridEvents_MouseUpEventHandler(object sender, DMSFlexGridEvents_MouseUpEvent e);
    public delegate void DMSFlexGridEvents_OLECompleteDragEventHandler(object sender, DMSFlexGridEvents_OLECompleteDragEvent e);
    public delegate void DMSFlexGridEvents_OLEDragDropEventHandler(object sender, DMSFlexGridEvents_OLEDragDropEvent e);
    public delegate void DMSFlexGridEvents_OLEDragOverEventHandler(object sender, DMSFlexGridEvents_OLEDragOverEvent e);
    public delegate void DMSFlexGridEvents_OLEGiveFeedbackEventHandler(object sender, DMSFlexGridEvents_OLEGiveFeedbackEvent e);
    public delegate void DMSFlexGridEvents_OLESetDataEventHandler(object sender, DMSFlexGridEvents_OLESetDataEvent e);
    public delegate void DMSFlexGridEvents_OLEStartDragEventHandler(object sender, DMSFlexGridEvents_OLEStartDragEvent e);
}
