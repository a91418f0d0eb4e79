/*
 * Declares the value types shared across a native interop boundary: two error records that pair an
 * error code with three text fields, plus enums for error codes, file types, response types and
 * transaction methods. Fixed Guid attributes give each type a stable COM identity.
 */
namespace EvveTia
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Sequential layout with 4-byte packing fixes field order and alignment, so native callers see
    /// the enum code first and then the three strings.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4), Guid("7EE0BA08-D3C6-45F1-9E33-FCB3D8ADB248")]
    public struct RespError
    {
        public RespErrType Type;
        /// <summary>
        /// Marshalled as a BSTR, a length-prefixed COM string, rather than a plain character
        /// pointer.
        /// </summary>
        [MarshalAs(UnmanagedType.BStr)]
        public string Reason;
        [MarshalAs(UnmanagedType.BStr)]
        public string Line;
        [MarshalAs(UnmanagedType.BStr)]
        public string Source;
    }

    [Guid("B9A57CE1-FA2B-4080-83C4-C73320FAA6CD")]
    public enum RespErrType
    {
        /// <summary>
        /// The zero member is also default(RespErrType). Values 0 through 8 line up with
        /// TranErrType, and only this enum has GENERAL_ERROR, at 9.
        /// </summary>
        RESP_ERR_CLR,
        RESP_ERR_FILE_NOTFOUND,
        RESP_ERR_FILE_INVALID,
        RESP_ERR_FILE_OPENFAIL,
        RESP_ERR_FILE_WRITEFAIL,
        RESP_ERR_XML_LOAD_INCPLT,
        RESP_ERR_INVALID_USER,
        RESP_ERR_INVALID_ACTION,
        RESP_ERR_INVALID_RESPTYPE,
        RESP_ERR_GENERAL_ERROR,
    }

    [Guid("AC15924A-EA54-4A1A-980E-5068371AEF2F")]
    public enum RespFileType
    {
        TTYPE_CLR,
        TTYPE_OUT,
        TTYPE_OUX
    }

    [Guid("326BBD39-69CF-4237-A2F4-8CC8C277F9F1")]
    public enum TRespType
    {
        TRESP_CLR,
        TRESP_INP,
        /// <summary>
        /// Set explicitly to 3, so value 2 has no name here, while INP stays at 1.
        /// </summary>
        TRESP_XML = 0x3
    }

    [StructLayout(LayoutKind.Sequential, Pack = 4), Guid("105F58B8-0778-49E3-AE96-D3602405CCA1")]
    public struct TranError
    {
        public TranErrType Type;
        [MarshalAs(UnmanagedType.BStr)]
        public string Reason;
        [MarshalAs(UnmanagedType.BStr)]
        public string Line;
        [MarshalAs(UnmanagedType.BStr)]
        public string Source;
    }

    [Guid("F65BC612-2E1A-4386-A7BC-76A463CC724B")]
    public enum TranErrType
    {
        TRAN_ERR_CLR,
        TRAN_ERR_FILE_NOTFOUND,
        TRAN_ERR_FILE_INVALID,
        TRAN_ERR_FILE_OPENFAIL,
        TRAN_ERR_FILE_WRITEFAIL,
        TRAN_ERR_XML_LOAD_INCPLT,
        TRAN_ERR_INVALID_USER,
        TRAN_ERR_INVALID_ACTION,
        TRAN_ERR_INVALID_RESPTYPE
    }

    [Guid("71CB3741-AF39-4833-90AF-00B254F97F4E")]
    public enum TxnMethodType
    {
        /// <summary>
        /// As the first member, this is 0 and the default for an unset field.
        /// </summary>
        TM_OCX_FILE,
        TM_COM,
        TM_GUI,
        TM_OCX_TCP,
    }
}
