/*
 * Declares the station control's COM type as the interface LS6, which combines its _DLS6 methods
 * with .NET events, and _DLS6Events_Event, which lists those events. LS6Class implements both.
 */
namespace LS6Lib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The control's coclass interface: its dispatch interface and its events.
    /// </summary>
    [ComImport, Guid("785C818C-3B27-11D6-85F9-52544C194B3E"), CoClass(typeof(LS6Class))]
    public interface LS6 : _DLS6, _DLS6Events_Event
    {
    }

    /// <summary>
    /// The events of _DLS6Events as .NET events; the runtime serves them through _DLS6Events_EventProvider.
    /// </summary>
    [ComEventInterface(typeof(_DLS6Events), typeof(_DLS6Events_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _DLS6Events_Event
    {
        /// <summary>
        /// Each delegate type must match the signature of the corresponding _DLS6Events callback.
        /// Adding or removing a handler is passed to _DLS6Events_EventProvider, which manages the
        /// connection to the control's event source.
        /// </summary>
        event _DLS6Events_OnKsReturnKeyEventHandler OnKsReturnKey;
        event _DLS6Events_OnKsReturnStringEventHandler OnKsReturnString;
        event _DLS6Events_OnKsReturnRS232DataEventHandler OnKsReturnRS232Data;
        event _DLS6Events_OnKsRS232BufferFullEventHandler OnKsRS232BufferFull;
        event _DLS6Events_OnKSReturnTouchDownEventHandler OnKSReturnTouchDown;
        event _DLS6Events_OnKSReturnTouchUpEventHandler OnKSReturnTouchUp;
        event _DLS6Events_OnKSReturnRS232PortStatusEventHandler OnKSReturnRS232PortStatus;
        event _DLS6Events_OnKSReturnRS232COM2DataEventHandler OnKSReturnRS232COM2Data;
        event _DLS6Events_OnKSRS232COM2BufferFullEventHandler OnKSRS232COM2BufferFull;
        event _DLS6Events_OnKSReturnRS232DriverSettingEventHandler OnKSReturnRS232DriverSetting;
        event _DLS6Events_OnKSReturnTimerEventHandler OnKSReturnTimer;
        event _DLS6Events_OnKsConnectedEventHandler OnKsConnected;
        event _DLS6Events_OnKsDisconnectedEventHandler OnKsDisconnected;
        event _DLS6Events_OnKSReturnKbStatusEventHandler OnKSReturnKbStatus;
    }
}
