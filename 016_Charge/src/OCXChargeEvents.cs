/*
 * Declares the Charge control's outgoing events for COM interop. __OCXCharge is the dispinterface
 * the control calls through IDispatch, each event under its DispId, and __OCXCharge_Event offers
 * the same eleven events to .NET code. A .NET caller adds a handler to __OCXCharge_Event, and the
 * event provider named in ComEventInterface forwards the control's calls to the delegate of the
 * matching event. The DispIds and parameter lists must match what the control sends, or its calls
 * miss their handlers.
 */
namespace Charge
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The control's event (source) interface, called back through IDispatch by DispId (same events as BatchNet.__OCXBatchNet).
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("45956E56-DAAD-465F-9038-62B1F3171F13"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface __OCXCharge
    {
        /// <summary>
        /// Each call is matched by its DispId, not by its name, so renumbering a method cuts it off
        /// from the control's calls.
        /// </summary>
        [DispId(1)] void Resize();
        [DispId(2)] void Click();
        [DispId(3)] void DblClick();
        /// <summary>
        /// The key and shift values are passed by reference, so a handler that changes them hands
        /// the changed values back to the control.
        /// </summary>
        [DispId(4)] void KeyDown(ref short KeyCode, ref short Shift);
        [DispId(5)] void KeyPress(ref short KeyAscii);
        [DispId(6)] void KeyUp(ref short KeyCode, ref short Shift);
        [DispId(7)] void MouseDown(ref short Button, ref short Shift, ref float x, ref float y);
        [DispId(8)] void MouseMove(ref short Button, ref short Shift, ref float x, ref float y);
        [DispId(9)] void MouseUp(ref short Button, ref short Shift, ref float x, ref float y);
        /// <summary>
        /// Finish and Error carry no data, so a handler reads the outcome from the control's
        /// getters, as the example program's Finish handler does with GetResult and GetAuth.
        /// </summary>
        [DispId(10)] void Finish();
        [DispId(11)] void Error();
    }

    /// <summary>
    /// The events of __OCXCharge as .NET events; the runtime serves them through __OCXCharge_EventProvider.
    /// </summary>
    [ComEventInterface(typeof(__OCXCharge), typeof(__OCXCharge_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface __OCXCharge_Event
    {
        /// <summary>
        /// Each event uses the delegate with the same parameter list as the dispinterface method of
        /// that name.
        /// </summary>
        event __OCXCharge_ResizeEventHandler Resize;
        event __OCXCharge_ClickEventHandler Click;
        event __OCXCharge_DblClickEventHandler DblClick;
        event __OCXCharge_KeyDownEventHandler KeyDown;
        event __OCXCharge_KeyPressEventHandler KeyPress;
        event __OCXCharge_KeyUpEventHandler KeyUp;
        event __OCXCharge_MouseDownEventHandler MouseDown;
        event __OCXCharge_MouseMoveEventHandler MouseMove;
        event __OCXCharge_MouseUpEventHandler MouseUp;
        event __OCXCharge_FinishEventHandler Finish;
        event __OCXCharge_ErrorEventHandler Error;
    }

    /// <summary>
    /// ComVisible(false) keeps these delegates out of COM's view, so only .NET handlers use them.
    /// </summary>
    [ComVisible(false)] public delegate void __OCXCharge_ResizeEventHandler();
    [ComVisible(false)] public delegate void __OCXCharge_ClickEventHandler();
    [ComVisible(false)] public delegate void __OCXCharge_DblClickEventHandler();
    [ComVisible(false)] public delegate void __OCXCharge_KeyDownEventHandler(ref short KeyCode, ref short Shift);
    [ComVisible(false)] public delegate void __OCXCharge_KeyPressEventHandler(ref short KeyAscii);
    [ComVisible(false)] public delegate void __OCXCharge_KeyUpEventHandler(ref short KeyCode, ref short Shift);
    [ComVisible(false)] public delegate void __OCXCharge_MouseDownEventHandler(ref short Button, ref short Shift, ref float x, ref float y);
    [ComVisible(false)] public delegate void __OCXCharge_MouseMoveEventHandler(ref short Button, ref short Shift, ref float x, ref float y);
    [ComVisible(false)] public delegate void __OCXCharge_MouseUpEventHandler(ref short Button, ref short Shift, ref float x, ref float y);
    [ComVisible(false)] public delegate void __OCXCharge_FinishEventHandler();
    [ComVisible(false)] public delegate void __OCXCharge_ErrorEventHandler();
}
