/*
 * Turns the gift card control's callbacks into .NET events on an AxOCXGiftCard. The control calls
 * AxOCXGiftCardEventMulticaster through the __OCXGiftCard interface, and each method forwards to a
 * Raise method on the shared parent, which is also passed as the sender. Key and mouse callbacks
 * first copy their by-reference arguments into one of the small event classes declared here. They
 * then raise the event and copy the fields back, so a handler can change what the control
 * receives. Callbacks with no arguments are raised with EventArgs.Empty.
 */
namespace AxGiftCard
{

    public class __OCXGiftCard_KeyDownEvent
    {
        /// <summary>
        /// Handlers may overwrite keyCode and shift, and KeyDown copies both back into the
        /// control's ref arguments after the event has been raised.
        /// </summary>
        public short keyCode;
        public short shift;
        public __OCXGiftCard_KeyDownEvent(short keyCode, short shift) { this.keyCode = keyCode; this.shift = shift; }
    }
    public delegate void __OCXGiftCard_KeyDownEventHandler(object sender, __OCXGiftCard_KeyDownEvent e);

    public class __OCXGiftCard_KeyPressEvent
    {
        /// <summary>
        /// KeyPress writes a handler's new keyAscii back to the control, so setting it to 0 makes
        /// the control's KeyAscii 0 when the call returns.
        /// </summary>
        public short keyAscii;
        public __OCXGiftCard_KeyPressEvent(short keyAscii) { this.keyAscii = keyAscii; }
    }
    public delegate void __OCXGiftCard_KeyPressEventHandler(object sender, __OCXGiftCard_KeyPressEvent e);

    public class __OCXGiftCard_KeyUpEvent
    {
        public short keyCode;
        public short shift;
        public __OCXGiftCard_KeyUpEvent(short keyCode, short shift) { this.keyCode = keyCode; this.shift = shift; }
    }
    public delegate void __OCXGiftCard_KeyUpEventHandler(object sender, __OCXGiftCard_KeyUpEvent e);

    /// <summary>
    /// The matching sink method copies button, shift, x and y back into the control's ref
    /// arguments, so a handler's changes to these fields reach the control.
    /// </summary>
    public class __OCXGiftCard_MouseDownEvent
    {
        public short button;
        public short shift;
        public float x;
        public float y;
        public __OCXGiftCard_MouseDownEvent(short button, short shift, float x, float y) { this.button = button; this.shift = shift; this.x = x; this.y = y; }
    }
    public delegate void __OCXGiftCard_MouseDownEventHandler(object sender, __OCXGiftCard_MouseDownEvent e);

    public class __OCXGiftCard_MouseMoveEvent
    {
        public short button;
        public short shift;
        public float x;
        public float y;
        public __OCXGiftCard_MouseMoveEvent(short button, short shift, float x, float y) { this.button = button; this.shift = shift; this.x = x; this.y = y; }
    }
    public delegate void __OCXGiftCard_MouseMoveEventHandler(object sender, __OCXGiftCard_MouseMoveEvent e);

    public class __OCXGiftCard_MouseUpEvent
    {
        public short button;
        public short shift;
        public float x;
        public float y;
        public __OCXGiftCard_MouseUpEvent(short button, short shift, float x, float y) { this.button = button; this.shift = shift; this.x = x; this.y = y; }
    }
    public delegate void __OCXGiftCard_MouseUpEventHandler(object sender, __OCXGiftCard_MouseUpEvent e);

    /// <summary>
    /// The sink advised on the control's __OCXGiftCard connection point: raises each event on the wrapper,
    /// and hands the by-reference values a handler changed back to the control.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxOCXGiftCardEventMulticaster : GiftCard.__OCXGiftCard
    {
        /// <summary>
        /// Set once by the constructor. Every sink method raises its event on this object and
        /// passes it as the sender, so it must be non-null before the control starts calling back.
        /// </summary>
        private AxOCXGiftCard parent;

        public AxOCXGiftCardEventMulticaster(AxOCXGiftCard parent) { this.parent = parent; }

        public virtual void Resize()
        {
            parent.RaiseOnResizeEvent(parent, System.EventArgs.Empty);
        }
        public virtual void Click()
        {
            parent.RaiseOnClickEvent(parent, System.EventArgs.Empty);
        }
        public virtual void DblClick()
        {
            parent.RaiseOnDblClick(parent, System.EventArgs.Empty);
        }
        public virtual void KeyDown(ref short KeyCode, ref short Shift)
        {
            __OCXGiftCard_KeyDownEvent e = new __OCXGiftCard_KeyDownEvent(KeyCode, Shift);
            // The raise must come before the copy-back. With KeyCode 65 and Shift 1 coming in, a
            // handler that sets e.keyCode to 0 leaves KeyCode at 0 and Shift at 1 when the
            // control's call returns.
            parent.RaiseOnKeyDownEvent(parent, e);
            KeyCode = e.keyCode;
            Shift = e.shift;
        }
        public virtual void KeyPress(ref short KeyAscii)
        {
            __OCXGiftCard_KeyPressEvent e = new __OCXGiftCard_KeyPressEvent(KeyAscii);
            parent.RaiseOnKeyPressEvent(parent, e);
            KeyAscii = e.keyAscii;
        }
        public virtual void KeyUp(ref short KeyCode, ref short Shift)
        {
            __OCXGiftCard_KeyUpEvent e = new __OCXGiftCard_KeyUpEvent(KeyCode, Shift);
            parent.RaiseOnKeyUpEvent(parent, e);
            KeyCode = e.keyCode;
            Shift = e.shift;
        }
        public virtual void MouseDown(ref short Button, ref short Shift, ref float x, ref float y)
        {
            // All four values are written back even when no handler changed them, so unchanged
            // ones return to the control exactly as they came in.
            __OCXGiftCard_MouseDownEvent e = new __OCXGiftCard_MouseDownEvent(Button, Shift, x, y);
            parent.RaiseOnMouseDownEvent(parent, e);
            Button = e.button;
            Shift = e.shift;
            x = e.x;
            y = e.y;
        }
        public virtual void MouseMove(ref short Button, ref short Shift, ref float x, ref float y)
        {
            __OCXGiftCard_MouseMoveEvent e = new __OCXGiftCard_MouseMoveEvent(Button, Shift, x, y);
            parent.RaiseOnMouseMoveEvent(parent, e);
            Button = e.button;
            Shift = e.shift;
            x = e.x;
            y = e.y;
        }
        public virtual void MouseUp(ref short Button, ref short Shift, ref float x, ref float y)
        {
            __OCXGiftCard_MouseUpEvent e = new __OCXGiftCard_MouseUpEvent(Button, Shift, x, y);
            parent.RaiseOnMouseUpEvent(parent, e);
            Button = e.button;
            Shift = e.shift;
            x = e.x;
            y = e.y;
        }
        /// <summary>
        /// Finish and Error carry no arguments, so nothing is copied back and handlers receive
        /// EventArgs.Empty.
        /// </summary>
        public virtual void Finish()
        {
            parent.RaiseOnFinish(parent, System.EventArgs.Empty);
        }
        public virtual void Error()
        {
            parent.RaiseOnError(parent, System.EventArgs.Empty);
        }
    }
}
