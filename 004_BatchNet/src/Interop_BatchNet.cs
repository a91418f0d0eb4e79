/*
 * Declares the managed view of a COM component. It consists of two error records, several enums,
 * and a dispatch interface whose calls the runtime's COM wrapper forwards to the unmanaged object.
 * Results come back as BSTR strings, booleans, shorts, integers or VARIANTs typed as object.
 * Layouts, enum values, GUIDs and dispatch IDs all have to agree with the component's type
 * library, because nothing here is checked against it when compiling.
 */
namespace BatchNet {
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// Sequential layout with 4-byte packing fixes the field order and alignment used when the
    /// struct is marshaled. Reordering or inserting fields would misalign every field after the
    /// change.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    [GuidAttribute("69AC8122-41E1-4AAF-87D5-EAC16DA64537")]
    public struct RespError {
        public RespErrType Type;
        
        /// <summary>
        /// Each string field crosses the boundary as a BSTR, a length-prefixed string allocated by
        /// the COM allocator, rather than as a plain character pointer.
        /// </summary>
        [MarshalAsAttribute(UnmanagedType.BStr)]
        public string Reason;
        
        [MarshalAsAttribute(UnmanagedType.BStr)]
        public string Line;
        
        [MarshalAsAttribute(UnmanagedType.BStr)]
        public string Source;
    }
    
    /// <summary>
    /// Values are explicit so they keep their numeric meaning on the unmanaged side. This set has
    /// code 9, which has no named counterpart in TranErrType below.
    /// </summary>
    [GuidAttribute("CD120918-4F44-40E0-9C02-EE9B580CD962")]
    public enum RespErrType {
        
        RESP_ERR_CLR = 0,
        
        RESP_ERR_FILE_NOTFOUND = 1,
        
        RESP_ERR_FILE_INVALID = 2,
        
        RESP_ERR_FILE_OPENFAIL = 3,
        
        RESP_ERR_FILE_WRITEFAIL = 4,
        
        RESP_ERR_XML_LOAD_INCPLT = 5,
        
        RESP_ERR_INVALID_USER = 6,
        
        RESP_ERR_INVALID_ACTION = 7,
        
        RESP_ERR_INVALID_RESPTYPE = 8,
        
        RESP_ERR_GENERAL_ERROR = 9,
    }
    
    [GuidAttribute("7886A4A3-3672-4720-B1E8-2BCF449FF90E")]
    public enum RespFileType {
        
        TTYPE_CLR = 0,
        
        TTYPE_OUT = 1,
        
        TTYPE_OUX = 2,
    }
    
    /// <summary>
    /// Has the same shape as RespError but is typed with TranErrType, so both structs marshal
    /// identically while keeping their codes apart.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    [GuidAttribute("9F235C05-E5D3-4833-8D3B-323587A921D9")]
    public struct TranError {
        public TranErrType Type;
        
        [MarshalAsAttribute(UnmanagedType.BStr)]
        public string Reason;
        
        [MarshalAsAttribute(UnmanagedType.BStr)]
        public string Line;
        
        [MarshalAsAttribute(UnmanagedType.BStr)]
        public string Source;
    }
    
    [GuidAttribute("5E5C35F7-84FA-4CA2-8A9A-7529DE443A03")]
    public enum TranErrType {
        
        TRAN_ERR_CLR = 0,
        
        TRAN_ERR_FILE_NOTFOUND = 1,
        
        TRAN_ERR_FILE_INVALID = 2,
        
        TRAN_ERR_FILE_OPENFAIL = 3,
        
        TRAN_ERR_FILE_WRITEFAIL = 4,
        
        TRAN_ERR_XML_LOAD_INCPLT = 5,
        
        TRAN_ERR_INVALID_USER = 6,
        
        TRAN_ERR_INVALID_ACTION = 7,
        
        TRAN_ERR_INVALID_RESPTYPE = 8,
    }
    
    /// <summary>
    /// No member uses 2, so a value of 2 coming from the component has no name here.
    /// </summary>
    [GuidAttribute("68981391-DB27-4152-9B3C-EEB2BC3E0373")]
    public enum TRespType {
        
        TRESP_CLR = 0,
        
        TRESP_INP = 1,
        
        TRESP_XML = 3,
    }
    
    [GuidAttribute("39EFBB7F-6268-4F7C-9A3F-1BC475074012")]
    public enum TxnMethodType {
        
        TM_OCX_FILE = 0,
        
        TM_COM = 1,
        
        TM_GUI = 2,
        
        TM_OCX_TCP = 3,
    }
    
    /// <summary>
    /// ComImport means there is no managed implementation, and every call goes to the COM object.
    /// Because the interface is dual, the declaration order is also the vtable order. Members must
    /// keep their order even though each has a dispatch ID.
    /// </summary>
    [ComImport()]
    [GuidAttribute("47C3668C-055C-409C-B4B4-318F2BDBA855")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _OCXBatchNet {
        
        /// <summary>
        /// Late-bound callers reach each method by these IDs. They skip values, such as the jump
        /// from 1610809397 to 1610809403, so they cannot be derived by counting.
        /// </summary>
        [DispIdAttribute(1610809381)]
        void Refresh();
        
        [DispIdAttribute(1610809382)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string GetResult();
        
        [DispIdAttribute(1610809383)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string GetItemCount();
        
        [DispIdAttribute(1610809384)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string GetBatches();
        
        [DispIdAttribute(1610809385)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string GetBalance();
        
        [DispIdAttribute(1610809386)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string GetStatus();
        
        [DispIdAttribute(1610809387)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string GetBatchNumber();
        
        /// <summary>
        /// By default a bool in a COM interface marshals as VARIANT_BOOL, where true is -1 and
        /// false is 0.
        /// </summary>
        [DispIdAttribute(1610809388)]
        bool GetTotals();
        
        [DispIdAttribute(1610809389)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string GetRespCode();
        
        [DispIdAttribute(1610809390)]
        bool GetProcessed();
        
        [DispIdAttribute(1610809391)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string GetSettleNumber();
        
        /// <summary>
        /// UnmanagedType.Struct on an object return means a VARIANT, so callers receive whatever
        /// boxed type the component stored and should check its runtime type before casting.
        /// </summary>
        [DispIdAttribute(1610809392)]
        [return: MarshalAsAttribute(UnmanagedType.Struct)]
        object GetSettleAmount();
        
        [DispIdAttribute(1610809393)]
        int GetErrorCode();
        
        [DispIdAttribute(1610809394)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string GetErrorDesc();
        
        [DispIdAttribute(1610809395)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string GetMerchantNumber();
        
        [DispIdAttribute(1610809396)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string GetProcessor();
        
        [DispIdAttribute(1610809397)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string GetXMLResponse();
        
        /// <summary>
        /// FileType is passed by reference with In and Out, so the caller's value goes in and
        /// whatever the component writes back replaces it. Optional with a default lets late-bound
        /// callers omit it.
        /// </summary>
        [DispIdAttribute(1610809403)]
        [return: MarshalAsAttribute(UnmanagedType.Struct)]
        object Send(
                    [Optional()]
                    [DefaultParameterValue(BatchNet.FileType.TTYPE_INP)]
                    [InAttribute()]
                    [OutAttribute()]
                    ref FileType FileType);
        
        /// <summary>
        /// Record is likewise optional and copied in and out as a 16-bit integer.
        /// </summary>
        [DispIdAttribute(1610809404)]
        bool GetAccepted(
                         [Optional()]
                         [InAttribute()]
                         [OutAttribute()]
                         ref short Record);
        
        [DispIdAttribute(1610809405)]
        [return: MarshalAsAttribute(UnmanagedType.Struct)]
        object GetSystemInfo(
                             [InAttribute()]
                             [OutAttribute()]
                             ref short Index);
        
        [DispIdAttribute(1610809406)]
        short GetNumberIndexs();
        
        [DispIdAttribute(1610809407)]
        [return: MarshalAsAttribute(UnmanagedType.Struct)]
        object DeleteUserFiles();
        
        [DispIdAttribute(1610809409)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string GetXMLRequest();
        
        [DispIdAttribute(1610809411)]
        bool PccSysExists();
        
        [DispIdAttribute(1610809420)]
        void Clear();
    }
}
