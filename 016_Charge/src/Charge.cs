/*
 * Declares the shapes of the charge error records and their type codes. The two error records have
 * the same layout: one is typed by RespErrType and the other by TranErrType. Both use sequential
 * layout with 4-byte packing and BSTR strings, so they can cross into COM or unmanaged code
 * unchanged.
 */
namespace Charge
{
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.InteropServices;
    using VariantType=System.Runtime.InteropServices.VarEnum;

    
    /// <summary>
    /// Error Information<br />
    /// <b>GUID:</b> 9AADBC60-B0ED-4C93-B536-B6658459FAEE<br />
    /// </summary>
    [Guid("9AADBC60-B0ED-4C93-B536-B6658459FAEE")]
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct RespError
    {
        /// <summary>
        /// The int-sized enum comes first, so in the sequential layout it precedes the three string
        /// pointers.
        /// </summary>
        public RespErrType Type;
        /// <summary>
        /// Marshalled as a BSTR, so unmanaged code receives a length-prefixed wide string pointer,
        /// not an inline character array.
        /// </summary>
        [MarshalAs(UnmanagedType.BStr)]
        public string Reason;
        [MarshalAs(UnmanagedType.BStr)]
        public string Line;
        [MarshalAs(UnmanagedType.BStr)]
        public string Source;
    }
    
    /// <summary>
    /// Error Information<br />
    /// <b>GUID:</b> F2130975-5A07-4DEF-88E0-2FDCF14BFF6D<br />
    /// </summary>
    [Guid("F2130975-5A07-4DEF-88E0-2FDCF14BFF6D")]
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct TranError
    {
        /// <summary>
        /// Field order and marshalling match RespError exactly; only the enum type of the code
        /// differs.
        /// </summary>
        public TranErrType Type;
        [MarshalAs(UnmanagedType.BStr)]
        public string Reason;
        [MarshalAs(UnmanagedType.BStr)]
        public string Line;
        [MarshalAs(UnmanagedType.BStr)]
        public string Source;
    }
    
    /// <summary>
    /// Charge.Error Type
    /// </summary>
    [Guid("75FE63B8-26FF-47A0-B7EE-4BF21D6A5DE4")]
    public enum RespErrType
    {
        /// <summary>
        /// Zero is the cleared state, which is also the value Type holds in a default-initialised
        /// RespError.
        /// </summary>
        RESP_ERR_CLR = 0,
        RESP_ERR_FILE_NOTFOUND = 1,
        RESP_ERR_FILE_INVALID = 2,
        RESP_ERR_FILE_OPENFAIL = 3,
        RESP_ERR_FILE_WRITEFAIL = 4,
        RESP_ERR_XML_LOAD_INCPLT = 5,
        RESP_ERR_INVALID_USER = 6,
        RESP_ERR_INVALID_ACTION = 7,
        RESP_ERR_INVALID_RESPTYPE = 8,
        /// <summary>
        /// Only this enum has a general-error value; TranErrType stops at 8.
        /// </summary>
        RESP_ERR_GENERAL_ERROR = 9,
    }
    
    /// <summary>
    /// Charge.Error Type
    /// </summary>
    [Guid("DF968CD6-2868-41D8-95AF-4CF92067BE33")]
    public enum TranErrType
    {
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
    /// Resp Method Type
    /// </summary>
    [Guid("35727614-B251-4F23-91E1-15DBEB2AAFF9")]
    public enum TxnMethodType
    {
        TM_OCX_FILE = 0,
        TM_COM = 1,
        TM_GUI = 2,
        TM_OCX_TCP = 3,
    }
    
    /// <summary>
    /// Resp file type
    /// </summary>
    [Guid("C78194BA-B4B5-4A37-986A-2AA7B2924321")]
    public enum RespFileType
    {
        TTYPE_CLR = 0,
        TTYPE_OUT = 1,
        TTYPE_OUX = 2,
    }
    
    /// <summary>
    /// Charge.Txn.
    /// </summary>
    [Guid("AB4E3C68-B51F-4CA3-B310-EE35B2D9F8FE")]
    public enum TRespType
    {
        TRESP_CLR = 0,
        TRESP_INP = 1,
        /// <summary>
        /// Value 2 is not used, so casting 2 to TRespType yields an unnamed value.
        /// </summary>
        TRESP_XML = 3,
    }
}
