#pragma warning disable CS1591

namespace OposCashDrawer_CCO
{
	/// <summary>
	/// TypeLibType 4096 marks the interface dispatchable, and InterfaceType 2 is IDispatch-only.
	/// Calls resolve by DispId, not by member order.
	/// </summary>
	[System.Runtime.InteropServices.TypeLibType((System.Int16)4096)]
	[System.Runtime.InteropServices.Guid("CCB90043-B81E-11D2-AB74-0040054C3719")]
	[System.Runtime.InteropServices.InterfaceType((System.Int16)2)]
	[System.Runtime.InteropServices.ComImport]
	public interface _IOPOSCashDrawerEvents
	{
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(2)]
		void DirectIOEvent([System.Runtime.InteropServices.In] System.Int32 EventNumber, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int32 pData, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref System.String pString);

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(5)]
		void StatusUpdateEvent([System.Runtime.InteropServices.In] System.Int32 Data);

	}

	/// <summary>
	/// ComVisible(false) keeps the delegate out of any exported type library.
	/// </summary>
	[System.Runtime.InteropServices.ComVisible(false)]
	public delegate void _IOPOSCashDrawerEvents_StatusUpdateEventEventHandler([System.Runtime.InteropServices.In] System.Int32 Data);
}
