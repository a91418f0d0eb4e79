namespace CASSCALELib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The control's coclass interface: its dispatch interface and its events.
    /// </summary>
    [ComImport, Guid("61433F39-599E-4223-8BBC-FE1CA3DAE6F7"), CoClass(typeof(CasScaleClass))]
    public interface CasScale : _DCasScale, _DCasScaleEvents_Event
    {
    }

    /// <summary>
    /// The events of _DCasScaleEvents as .NET events; the runtime serves them through _DCasScaleEvents_EventProvider.
    /// </summary>
    [ComEventInterface(typeof(_DCasScaleEvents), typeof(_DCasScaleEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _DCasScaleEvents_Event
    {
        event _DCasScaleEvents_DataEventEventHandler DataEvent;
        event _DCasScaleEvents_ErrorEventEventHandler ErrorEvent;
    }
}
