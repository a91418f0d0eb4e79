/*
 * Declares a dispatch-only COM interface of eleven void members, each bound to a fixed DispId from
 * 1 to 11, and a delegate for each member with the same parameter list. Calls on the interface go
 * through IDispatch by DispId, with the runtime's COM interop doing the marshaling instead of any
 * managed method bodies. The delegates are hidden from COM and mirror the interface signatures one
 * to one. A handler built from one of them therefore takes the same values, and hands back the
 * same by-reference values, as the matching interface member.
 */
namespace BatchNet {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ComImport with InterfaceIsIDispatch makes every call late-bound through IDispatch::Invoke by
    /// DispId rather than through a vtable. Method order in this declaration does not matter, but
    /// each DispId must match the COM side exactly.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.GuidAttribute("89C872B6-AB11-442F-A5B7-A4FABE3BE78C")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface __OCXBatchNet {
        
        /// <summary>
        /// PreserveSig together with InternalCall means no managed body exists, and the runtime
        /// does not rewrite the void signature into an HRESULT-returning one. Every member below
        /// repeats this pair, so changing it on one member alone would make that member behave
        /// differently from the rest.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        void Resize();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        void Click();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        void DblClick();
        
        /// <summary>
        /// Both parameters are ref with In and Out, so values go to the callee and any changes come
        /// back to the caller. For example, a KeyCode passed as 65 and set to 0 by the callee
        /// returns to the caller as 0.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        void KeyDown([System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref short KeyCode, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref short Shift);
        
        /// <summary>
        /// KeyPress takes a single in/out short, so whatever value the callee leaves in KeyAscii
        /// replaces the caller's value after the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        void KeyPress([System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref short KeyAscii);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        void KeyUp([System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref short KeyCode, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref short Shift);
        
        /// <summary>
        /// The three mouse members share one shape: two shorts followed by two floats, all passed
        /// by reference in both directions. The coordinates travel as single-precision floats, and
        /// widening them to double here would break marshaling against the COM signature.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        void MouseDown([System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref short Button, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref short Shift, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref float x, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref float y);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        void MouseMove([System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref short Button, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref short Shift, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref float x, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref float y);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        void MouseUp([System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref short Button, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref short Shift, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref float x, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref float y);
        
        /// <summary>
        /// Finish and Error take no arguments, so a caller learns nothing beyond which DispId, 10
        /// or 11, was invoked.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        void Finish();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        void Error();
    }
    
    /// <summary>
    /// ComVisible(false) keeps each delegate out of COM type information, so these types are used
    /// from managed code only. Each parameterless delegate matches its parameterless interface
    /// member.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __OCXBatchNet_ResizeEventHandler();
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __OCXBatchNet_ClickEventHandler();
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __OCXBatchNet_DblClickEventHandler();
    
    /// <summary>
    /// This signature must match KeyDown exactly, including the ref direction attributes, so that a
    /// handler can read and change KeyCode and Shift in place.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __OCXBatchNet_KeyDownEventHandler([System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref short KeyCode, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref short Shift);
    
    /// <summary>
    /// A handler of this type gets KeyAscii by reference, so an assignment inside the handler
    /// changes the caller's variable.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __OCXBatchNet_KeyPressEventHandler([System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref short KeyAscii);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __OCXBatchNet_KeyUpEventHandler([System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref short KeyCode, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref short Shift);
    
    /// <summary>
    /// The mouse delegates carry the same two shorts and two floats by reference as their interface
    /// counterparts. Reordering or retyping any parameter would break the one-to-one match with
    /// DispIds 7 to 9.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __OCXBatchNet_MouseDownEventHandler([System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref short Button, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref short Shift, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref float x, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref float y);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __OCXBatchNet_MouseMoveEventHandler([System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref short Button, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref short Shift, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref float x, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref float y);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __OCXBatchNet_MouseUpEventHandler([System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref short Button, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref short Shift, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref float x, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.Out()] ref float y);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __OCXBatchNet_FinishEventHandler();
    
    /// <summary>
    /// The last delegate mirrors the Error member (DispId 11), so the interface and the delegate
    /// set both end with eleven matching entries.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __OCXBatchNet_ErrorEventHandler();
}
