namespace GiftCard {
    using System.Runtime.InteropServices;

    /// <summary>
    /// Indicates the type of error. ATTENTION: any changes to the order of values in this enumeration must be reflected in the arrays: RespErrFile.RESP_DLL_ErrCode, RespErrFile.RESP_DLL_ErrDesc, RespErrFile.RESP_CSHARP_ErrCode and RespErrFile.RESP_CSHARP_ErrDesc.
    /// </summary>
    [Guid("565AE9BA-1963-4B2A-9FA2-A8D7BE84102D")]
    public enum RespErrType {
        /// <summary>0 - Internal Error: code in the C# dll. Example is gridresp.process_function.</summary>
        RESP_ERR_CLR = 0,

        /// <summary>1 - Error occurred while Loading input file (example gmcard.xml).</summary>
        RESP_ERR_FILE_NOTFOUND = 1,

        /// <summary>2 - Error occurred while Loading input file (example gmcard.xml).</summary>
        RESP_ERR_FILE_INVALID = 2,

        /// <summary>3 - Error occurred while Loading input file (example gmcard.xml).</summary>
        RESP_ERR_FILE_OPENFAIL = 3,

        /// <summary>4 - Error occurred while Loading input file (example gmcard.xml).</summary>
        RESP_ERR_FILE_WRITEFAIL = 4,

        /// <summary>5 - Loaded the input file with some errors (missing trin element trin_mer).</summary>
        RESP_ERR_XML_LOAD_INCPLT = 5,

        /// <summary>6 - Invalid user.</summary>
        RESP_ERR_INVALID_USER = 6,

        /// <summary>7 - Invalid action.</summary>
        RESP_ERR_INVALID_ACTION = 7,

        /// <summary>8 - Invalid Response Type: Supported Input Response types are XML, CLR, OCX.</summary>
        RESP_ERR_INVALID_RESPTYPE = 8,

        /// <summary>9 - General Error.</summary>
        RESP_ERR_GENERAL_ERROR = 9
    }

    /// <summary>
    /// Custom Structure To Store Error.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4), Guid("CEA30D7C-7F82-4065-B3EB-5FEA76E8ACEF")]
    public struct RespError {

        /// <summary>Type of error.</summary>
        public RespErrType Type;

        /// <summary>Description of Error.</summary>
        [MarshalAs(UnmanagedType.BStr)]
        public string Reason;

        /// <summary>The line number is where the error occurred.</summary>
        [MarshalAs(UnmanagedType.BStr)]
        public string Line;

        /// <summary>FullPath to the file cause the error, just the filename if only its know, .</summary>
        [MarshalAs(UnmanagedType.BStr)]
        public string Source;
    }


}
namespace GiftCard {
    using System.Runtime.InteropServices;

    /// <summary>
    /// Indicates the type of input/output method. ATTENTION: any changes to the order of values in this enumeration must be reflected in gmcard.h.
    /// </summary>
    [Guid("57D60716-81C6-4601-A15E-F92FEFF04296")]
    public enum RespFileType {
        /// <summary>0 - Default - Pass Request/Response - calling method via C#.NET.</summary>
        TTYPE_CLR = 0,

        /// <summary>1 - Pass Request/Response to/from client and .dll - Save File as OUT.</summary>
        TTYPE_OUT = 1,

        /// <summary>2 - Send Request/Response to/from client and .dll - Save File as OUX.</summary>
        TTYPE_OUX = 2
    }


}
namespace GiftCard {
    using System.Runtime.InteropServices;

    /// <summary>
    /// Indicates the type of input response type. ATTENTION: any changes to the order of values in this enumeration must be reflected in gmcard.h.
    /// </summary>
    [Guid("AC4C2850-5969-4A4E-A040-EA4BCD2C1040")]
    public enum TRespType {
        /// <summary>0 - Default - Calling Send() from C#.NET.</summary>
        TRESP_CLR = 0,

        /// <summary>1 - Input file was passed in XML format.</summary>
        TRESP_INP = 1,

        /// <summary>3 - Input Request is passed as object pass ResponseOBJ.</summary>
        TRESP_XML = 3
    }


}
namespace GiftCard {
    using System.Runtime.InteropServices;

    /// <summary>
    /// Indicates the type of error. ATTENTION: any changes to the order of values in this enumeration must be reflected in the arrays: RespErrFile.TRAN_DLL_ErrCode, RespErrFile.TRAN_DLL_ErrDesc, RespErrFile.TRAN_CSHARP_ErrCode and RespErrFile.TRAN_CSHARP_ErrDesc.
    /// </summary>
    [Guid("8181A8E7-1FD2-4C7B-91F3-33B3462B4E1A")]
    public enum TranErrType {
        /// <summary>0 - Internal Error: code in the C# dll. Example is gridtran.process_function.</summary>
        TRAN_ERR_CLR = 0,

        /// <summary>1 - Error occurred while Loading input file (example gmcard.xml).</summary>
        TRAN_ERR_FILE_NOTFOUND = 1,

        /// <summary>2 - Error occurred while Loading input file (example gmcard.xml).</summary>
        TRAN_ERR_FILE_INVALID = 2,

        /// <summary>3 - Error occurred while Loading input file (example gmcard.xml).</summary>
        TRAN_ERR_FILE_OPENFAIL = 3,

        /// <summary>4 - Error occurred while Loading input file (example gmcard.xml).</summary>
        TRAN_ERR_FILE_WRITEFAIL = 4,

        /// <summary>5 - Loaded the input file with some errors (missing trin element trin_mer).</summary>
        TRAN_ERR_XML_LOAD_INCPLT = 5,

        /// <summary>6 - Invalid user.</summary>
        TRAN_ERR_INVALID_USER = 6,

        /// <summary>7 - Invalid action.</summary>
        TRAN_ERR_INVALID_ACTION = 7,

        /// <summary>8 - Invalid Response Type: Supported Input Response types are XML, CLR, OCX.</summary>
        TRAN_ERR_INVALID_RESPTYPE = 8
    }

    /// <summary>
    /// Custom Structure To Store Error.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4), Guid("8E1A0BCE-99B5-4F0C-B77D-7A9B857B7BD2")]
    public struct TranError {

        /// <summary>Type of error.</summary>
        public TranErrType Type;

        /// <summary>Description of Error.</summary>
        [MarshalAs(UnmanagedType.BStr)]
        public string Reason;

        /// <summary>The line number is where the error occurred.</summary>
        [MarshalAs(UnmanagedType.BStr)]
        public string Line;

        /// <summary>FullPath to the file cause the error, just the filename if only its know, .</summary>
        [MarshalAs(UnmanagedType.BStr)]
        public string Source;
    }


}
namespace GiftCard {
    using System.Runtime.InteropServices;

    /// <summary>
    /// Indicates the type of input/output method. ATTENTION: any changes to the order of values in this enumeration must be reflected in gmcard.h.
    /// </summary>
    [Guid("6D67DF5F-F951-4F74-A598-0DA0DC17418E")]
    public enum TxnMethodType {
        /// <summary>0 - Save File on the client.</summary>
        TM_OCX_FILE = 0,

        /// <summary>1 - Pass Request to PCC (COM).</summary>
        TM_COM = 1,

        /// <summary>2 - Send Request to the servers.</summary>
        TM_GUI = 2,

        /// <summary>3 - Send Request sockets but save file.</summary>
        TM_OCX_TCP = 3
    }


}
namespace GiftCard {
    using System.Runtime.InteropServices;

    /// <summary>
    ///The Interface.
    ///</summary>
    [ComImport, Guid("530E9B14-AA11-44DC-98B4-424A8C9158AD"), TypeLibType((short)0x10D0)]
    public partial interface _OCXGiftCard {

        /// <summary>
        ///GetAuth - Retrieves the Auth - legacy code to support Response Application
        ///</summary>
        [DispId(1610809393)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetAuth();

        /// <summary>
        ///GetRespCode - Retrieves the Response To Client For StatusCode
        ///</summary>
        [DispId(1610809394)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetRespCode();

        /// <summary>
        ///GetCapturedStatus - Retrieves the data under the Captured Status of the response.
        ///</summary>
        [DispId(1610809395)]
        bool GetCaptured();

        /// <summary>
        ///GetTroutD - Retrieves the data under the TroutD of the response.
        ///</summary>
        [DispId(1610809396)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetTroutD();

        /// <summary>
        ///GetLevel - Retrieves the data under the Level of the response.
        ///</summary>
        [DispId(1610809397)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetLevel();

        /// <summary>
        ///GetRefNumber - Retrieves the data under the refNumber element of the response.
        ///</summary>
        [DispId(1610809398)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetRefNumber();

        /// <summary>
        ///GetResult - Retrieves the data under the result element of the response.
        ///</summary>
        [DispId(1610809399)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetResult();

        /// <summary>
        ///GetPointsBalance - Retrieves the data under the PointsBalance.
        ///</summary>
        [DispId(1610809400)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetPointsBalance();

        /// <summary>
        ///GetPointsCount - Retrieves the data under the Points element of the response.
        ///</summary>
        [DispId(1610809401)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetPointsCount();

        /// <summary>
        ///GetPointsTotalAmoun - Retrieves the data under the PointsTotalAmount of the response.
        ///</summary>
        [DispId(1610809402)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetPointsTotalAmount();

        /// <summary>
        ///GetSaleCount - Retrieves the data under the SaleCount element of the response.
        ///</summary>
        [DispId(1610809403)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetSaleCount();

        /// <summary>
        ///GetSaleTotalAmount - Retrieves the data under the SaleTotalAmount element of the response.
        ///</summary>
        [DispId(1610809404)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetSaleTotalAmount();

        /// <summary>
        ///GetTIM - Retrieves the data under the TIM element of the response.
        ///</summary>
        [DispId(1610809405)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetTIM();

        /// <summary>
        ///GetTipCount - Retrieves the data under the TipCount element of the response.
        ///</summary>
        [DispId(1610809406)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetTipCount();

        /// <summary>
        ///GetTipTotalAmount - Retrieves the data under the TipTotalAmount of the response.
        ///</summary>
        [DispId(1610809407)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetTipTotalAmount();

        /// <summary>
        ///GetTransDateTime - Retrieves the data under the TransDateTime element of the response.
        ///</summary>
        [DispId(1610809408)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetTransDateTime();

        /// <summary>
        ///GetUpdateData - Retrieves the data under the UpdateData of the response.
        ///</summary>
        [DispId(1610809409)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetUpdateData();

        /// <summary>
        ///GetVoidBalance - Retrieves the data under the Void Balance of the response.
        ///</summary>
        [DispId(1610809410)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetVoidBalance();

        /// <summary>
        ///GetVoidCount - Retrieves the data under the Void Count of the response.
        ///</summary>
        [DispId(1610809411)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetVoidCount();

        /// <summary>
        ///GetVoidTotalAmount - Retrieves the data under the Void TotalAmount of the response.
        ///</summary>
        [DispId(1610809412)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetVoidTotalAmount();

        /// <summary>
        ///GetRet - Retrieves the Ret - legacy code to support Response Application
        ///</summary>
        [DispId(1610809413)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetRet();

        /// <summary>
        ///GetTI - Retrieves the data under the TI - legacy code to support Response Application
        ///</summary>
        [DispId(1610809414)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetTI();

        /// <summary>
        ///GetTicket - Retrieves the data under the Ticket - legacy code to support Response Application
        ///</summary>
        [DispId(1610809415)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetTicket();

        /// <summary>
        ///GetTransNum - Retrieves the data under the TransNum element of the response.
        ///</summary>
        [DispId(1610809416)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetTransNum();

        /// <summary>
        ///GetActivationCount - Retrieves the data under the number of Activations of the response.
        ///</summary>
        [DispId(1610809417)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetActivationCount();

        /// <summary>
        ///GetActivationTotalAmount - Retrieves the data under the total amount of Activations of the response.
        ///</summary>
        [DispId(1610809418)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetActivationTotalAmount();

        /// <summary>
        ///GetAddPointsCount - Retrieves the data under the number of Add Points of the response.
        ///</summary>
        [DispId(1610809419)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetAddPointsCount();

        /// <summary>
        ///GetAddPointsTotalAmount - Retrieves the data under the total amount of Add Points of the response.
        ///</summary>
        [DispId(1610809420)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetAddPointsTotalAmount();

        /// <summary>
        ///GetAddValueCount - Retrieves the data under the number of Add Values of the response.
        ///</summary>
        [DispId(1610809421)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetAddValueCount();

        /// <summary>
        ///GetAddValueTotalAmount - Retrieves the data under the total amount of Add Values of the response.
        ///</summary>
        [DispId(1610809422)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetAddValueTotalAmount();

        /// <summary>
        ///GetAmountDue - Retrieves the data under the amount due of the response.
        ///</summary>
        [DispId(1610809423)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetAmountDue();

        /// <summary>
        ///GetAuthAmount - Retrieves the data under the AuthAmount of the response.
        ///</summary>
        [DispId(1610809424)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetAuthAmount();

        /// <summary>
        ///GetBalanceTransferCount - Retrieves the data under the number of Balance Transfers of the response.
        ///</summary>
        [DispId(1610809425)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetBalanceTransferCount();

        /// <summary>
        ///GetBalanceTransferTotalAmount - Retrieves the data under the total amount of Balance Transfers of the response.
        ///</summary>
        [DispId(1610809426)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetBalanceTransferTotalAmount();

        /// <summary>
        ///GetCashBack - Retrieves the data under the Cashback of the response.
        ///</summary>
        [DispId(1610809427)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetCashBack();

        /// <summary>
        ///GetCreditCount - Retrieves the data under the number of Credits of the response.
        ///</summary>
        [DispId(1610809428)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetCreditCount();

        /// <summary>
        ///GetCreditTotalAmount - Retrieves the data under the total amount of Credits of the response.
        ///</summary>
        [DispId(1610809429)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetCreditTotalAmount();

        /// <summary>
        ///GetExpiration - Retrieves the data under the expiration of the response.
        ///</summary>
        [DispId(1610809430)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetExp();

        /// <summary>
        ///GetGiftCardIssuer - Retrieves the data under the Gift Card Issuer of the response.
        ///</summary>
        [DispId(1610809431)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetGiftCardIssuer();

        /// <summary>
        ///GetGiftPin - Retrieves the data under the GiftPin of the response.
        ///</summary>
        [DispId(1610809432)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetGiftPin();

        /// <summary>
        ///GetMiscText - Retrieves the data under the Misc Text of the response.
        ///</summary>
        [DispId(1610809433)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetMiscMessage();

        /// <summary>
        ///GetPreAuthCount - Retrieves the data under the number of PreAuths of the response.
        ///</summary>
        [DispId(1610809434)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetPreAuthCount();

        /// <summary>
        ///GetPreAuthAmount - Retrieves the data under the amount of PreAuths of the response.
        ///</summary>
        [DispId(1610809435)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetPreAuthAmount();

        /// <summary>
        ///GetPostAuthCount - Retrieves the data under the number of PostAuths of the response.
        ///</summary>
        [DispId(1610809436)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetPostAuthCount();

        /// <summary>
        ///GetPostAuthAmount - Retrieves the data under the amount of PostAuths of the response.
        ///</summary>
        [DispId(1610809437)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetPostAuthAmount();

        /// <summary>
        ///GetIssuanceCount - Retrieves the data under the number of Issuances of the response.
        ///</summary>
        [DispId(1610809438)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetIssuanceCount();

        /// <summary>
        ///GetIssuanceTotalAmount - Retrieves the data under the total amount of Issuances of the response.
        ///</summary>
        [DispId(1610809439)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetIssuanceTotalAmount();

        /// <summary>
        ///GetDeactivateCount - Retrieves the data under the number of Deacivates of the response.
        ///</summary>
        [DispId(1610809440)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetDeactivateCount();

        /// <summary>
        ///GetDeactivateTotalAmount - Retrieves the data under the total amount of Deacivates of the response.
        ///</summary>
        [DispId(1610809441)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetDeactivateTotalAmount();

        /// <summary>
        ///GetBalanceMergeCount - Retrieves the data under the number of Balance Merges of the response.
        ///</summary>
        [DispId(1610809442)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetBalanceMergeCount();

        /// <summary>
        ///GetBalanceMergeTotalAmount - Retrieves the data under the total amount of Balance Merges of the response.
        ///</summary>
        [DispId(1610809443)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetBalanceMergeTotalAmount();

        /// <summary>
        ///GetBalanceAdjustCount - Retrieves the data under the number of Balance Adjusts of the response.
        ///</summary>
        [DispId(1610809444)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetBalanceAdjustCount();

        /// <summary>
        ///GetBalanceAdjustTotalAmount - Retrieves the data under the total amount of Balance Adjusts of the response.
        ///</summary>
        [DispId(1610809445)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetBalanceAdjustTotalAmount();

        /// <summary>
        ///GetReportLostStolenCount - Retrieves the data under the number ot Report Lost Stolens of the response.
        ///</summary>
        [DispId(1610809446)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetReportLostStolenCount();

        /// <summary>
        ///GetReportLostStolenTotalAmount - Retrieves the data under the total amount of Report Lost Stolens of the response.
        ///</summary>
        [DispId(1610809447)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetReportLostStolenTotalAmount();

        /// <summary>
        ///GetCashoutCount - Retrieves the data under the number of Cashouts of the response.
        ///</summary>
        [DispId(1610809448)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetCashoutCount();

        /// <summary>
        ///GetCashoutTotalAmount - Retrieves the data under the total amount of Cashouts of the response.
        ///</summary>
        [DispId(1610809449)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetCashoutTotalAmount();

        /// <summary>
        ///GetReactivateCount - Retrieves the data under the number of Reacivates of the response.
        ///</summary>
        [DispId(1610809450)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetReactivateCount();

        /// <summary>
        ///GetReactivateTotalAmount - Retrieves the data under the total amount of Reacivates of the response.
        ///</summary>
        [DispId(1610809451)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetReactivateTotalAmount();

        /// <summary>
        ///Send - Sends the Transaction.
        ///</summary>
        [DispId(1610809453)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Send([In][Out][Optional][DefaultParameterValue(GiftCard.FileType.TTYPE_INP)] ref FileType FileType);

        /// <summary>
        ///Cancel - Cancels the transaction.
        ///</summary>
        [DispId(1610809455)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Cancel();

        /// <summary>
        ///DeleteUserFiles - Deletes the User Files in the Result.dir/User directory.
        ///</summary>
        [DispId(1610809456)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object DeleteUserFiles();

        /// <summary>
        ///About - Retrieves the data under the sale element of the response - legacy code to support Response Application
        ///</summary>
        [DispId(1610809461)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object About();

        /// <summary>
        ///GetGiftCardType - Retrieves Gift Card Issuer Type.
        ///</summary>
        [DispId(1610809462)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetGiftCardType([In][Out][Optional][MarshalAs(UnmanagedType.BStr)] ref string CardNumber);

        /// <summary>
        ///GetErrorCode - Retrieves the data under the Error Code of the response.
        ///</summary>
        [DispId(1610809463)]
        int GetErrorCode();

        /// <summary>
        ///GetErrorDesc - Retrieves the data under the Error Description of the response.
        ///</summary>
        [DispId(1610809464)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetErrorDesc();

        /// <summary>
        ///GetParseData - Retrieves the XML Request.
        ///</summary>
        [DispId(1610809465)]
        short GetParseData([In][Out][MarshalAs(UnmanagedType.BStr)] ref string Data);

        /// <summary>
        ///GetXMLResponse - Retrieves the XML Response.
        ///</summary>
        [DispId(1610809466)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetXMLResponse();

        /// <summary>
        ///VerifyAmount - Verifies that the Transaction Amount is within Allowable Bounds.
        ///</summary>
        [DispId(1610809467)]
        bool VerifyAmount();

        /// <summary>
        ///VerifyAmout2 - Verifies that the Second Amount refers to Balance Inquiry.
        ///</summary>
        [DispId(1610809468)]
        bool VerifyAmount2();

        /// <summary>
        ///VerifyGiftCard - Verifies that the GiftCard is within Allowable Bounds.
        ///</summary>
        [DispId(1610809469)]
        bool VerifyGiftCard([In][Out][Optional][MarshalAs(UnmanagedType.BStr)] ref string CardNumber);

        /// <summary>
        ///ValidCardLength - Determines if Card Number Entered is Valid.
        ///</summary>
        [DispId(1610809470)]
        bool ValidCardLength([In][Out][Optional][MarshalAs(UnmanagedType.BStr)] ref string CardNumber);

        /// <summary>
        ///VerifyMerchantNumber - Verifies that the Merchant Number is within Allowable Bounds.
        ///</summary>
        [DispId(1610809471)]
        bool VerifyMerchantNumber();

        /// <summary>
        ///VerifyProcessor - Verifies that the Processor is within Allowable Bounds.
        ///</summary>
        [DispId(1610809472)]
        bool VerifyProcessor();

        /// <summary>
        ///PccSysExists - Determines if PccSys.Exe Exists - Data Capture Clients Only
        ///</summary>
        [DispId(1610809473)]
        bool PccSysExists();

        /// <summary>
        ///Clear - Clears the transaction.
        ///</summary>
        [DispId(1610809475)]
        void Clear();

        /// <summary>
        ///Abort() - Aborts the transaction.
        ///</summary>
        [DispId(1610809481)]
        bool Abort();

        /// <summary>
        ///ValidDate - Determines if Date Entered is Valid.
        ///</summary>
        [DispId(1610809482)]
        bool ValidDate();

        /// <summary>
        ///VerifyExpDate - Verifies that the Expiration date is Valid for certain transactions.
        ///</summary>
        [DispId(1610809483)]
        bool VerifyExpDate();

        /// <summary>
        ///GetGiftCardBalance - Retrieves GetGiftCardBalance.
        ///</summary>
        [DispId(1610809484)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetGiftCardBalance();

        /// <summary>
        ///ValidIssuer - Determines if the gift Card Issuer is Valid.
        ///</summary>
        [DispId(1610809485)]
        bool ValidIssuer([In][Out][MarshalAs(UnmanagedType.BStr)] ref string CardIssuer);

        /// <summary>
        ///GetXMLRequest - Retrieves the XML Request.
        ///</summary>
        [DispId(1610809488)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetXMLRequest();
    }
}
