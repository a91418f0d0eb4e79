#pragma warning disable CS1591
namespace LS6Lib
{
    /// <summary>
    /// ComImport marks the interface as an existing COM type rather than one defined in managed
    /// code. The Guid has to equal the IID of the source interface, because the runtime identifies
    /// the interface by that value.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.Guid("785C818D-3B27-11D6-85F9-52544C194B3E")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface _DLS6Events
    {
        /// <summary>
        /// The DispId values 1 through 14 have to stay unique and match the IDs the source sends;
        /// renumbering one would route its calls to a different method.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnKsReturnKey(short Address, short AscKeyCode);

        [System.Runtime.InteropServices.DispId(2)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnKsReturnString(short Address, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string strRet);

        [System.Runtime.InteropServices.DispId(3)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnKsReturnRS232Data(short Address, short Code);

        /// <summary>
        /// Carries only the Address, unlike the data callback above, so a handler learns that the
        /// buffer is full but receives no data with it.
        /// </summary>
        [System.Runtime.InteropServices.DispId(4)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnKsRS232BufferFull(short Address);

        /// <summary>
        /// X and Y are 16-bit signed values, so only coordinates from -32768 to 32767 fit through
        /// this signature; touch-up uses the same shape.
        /// </summary>
        [System.Runtime.InteropServices.DispId(5)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnKSReturnTouchDown(short Address, short X, short Y);

        [System.Runtime.InteropServices.DispId(6)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnKSReturnTouchUp(short Address, short X, short Y);

        /// <summary>
        /// COMPort and Status are passed as raw shorts, and nothing on the managed side checks or
        /// maps them.
        /// </summary>
        [System.Runtime.InteropServices.DispId(7)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnKSReturnRS232PortStatus(short Address, short COMPort, short Status);

        [System.Runtime.InteropServices.DispId(8)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnKSReturnRS232COM2Data(short Address, short Code);

        [System.Runtime.InteropServices.DispId(9)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnKSRS232COM2BufferFull(short Address);

        [System.Runtime.InteropServices.DispId(10)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnKSReturnRS232DriverSetting(short Address, short COM1, short COM2);

        /// <summary>
        /// The timer number and the time parts arrive as separate shorts with no range checks here,
        /// so any check on hour, minute or second belongs in the handler.
        /// </summary>
        [System.Runtime.InteropServices.DispId(11)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnKSReturnTimer(short Address, short nTimer, short nHour, short nMinute, short nSecond);

        /// <summary>
        /// Connect and disconnect events carry only the Address, so a handler has to track
        /// connection state per address itself.
        /// </summary>
        [System.Runtime.InteropServices.DispId(12)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnKsConnected(short Address);

        [System.Runtime.InteropServices.DispId(13)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnKsDisconnected(short Address);

        [System.Runtime.InteropServices.DispId(14)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnKSReturnKbStatus(short Address, short nStatus);
    }

    /// <summary>
    /// ComVisible(false) keeps each delegate out of what is exported to COM, so they exist only as
    /// managed handler types. Their order differs from the DispId order, so pair them with the
    /// interface methods by name.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DLS6Events_OnKSRS232COM2BufferFullEventHandler(short Address);

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DLS6Events_OnKSReturnKbStatusEventHandler(short Address, short nStatus);

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DLS6Events_OnKSReturnRS232COM2DataEventHandler(short Address, short Code);

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DLS6Events_OnKSReturnRS232DriverSettingEventHandler(short Address, short COM1, short COM2);

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DLS6Events_OnKSReturnRS232PortStatusEventHandler(short Address, short COMPort, short Status);

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DLS6Events_OnKSReturnTimerEventHandler(short Address, short nTimer, short nHour, short nMinute, short nSecond);

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DLS6Events_OnKSReturnTouchDownEventHandler(short Address, short X, short Y);

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DLS6Events_OnKSReturnTouchUpEventHandler(short Address, short X, short Y);

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DLS6Events_OnKsConnectedEventHandler(short Address);

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DLS6Events_OnKsDisconnectedEventHandler(short Address);

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DLS6Events_OnKsRS232BufferFullEventHandler(short Address);

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DLS6Events_OnKsReturnKeyEventHandler(short Address, short AscKeyCode);

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DLS6Events_OnKsReturnRS232DataEventHandler(short Address, short Code);

    /// <summary>
    /// Uses the same BStr marshaling as OnKsReturnString, so a handler with this signature receives
    /// the string in the same form as the interface method.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DLS6Events_OnKsReturnStringEventHandler(short Address, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string strRet);
}
#pragma warning restore CS1591
