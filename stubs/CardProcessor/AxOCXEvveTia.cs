// Stands in for the PCCharge card-processing control (AxEvveTia.AxOCXEvveTia, the wrapper of an ActiveX control that
// talks to the card processor, an outside service). A plain Control, so forms holding it open under Mono. Send runs
// the transaction its properties describe against the processor's record (Ledger): a sale, credit or pre-auth of a
// card that passes CardRules is approved with an approval code and a TroutD, any other card is declined with the
// reason; completion (5), gratuity (13), reversal (P2) and void (3) refer to an earlier TroutD. Requests it cannot
// run set GetErrorCode to an EvveTia.TranErrType/RespErrType value and GetErrorDesc.
namespace AxEvveTia
{
    using System.ComponentModel;
    using System.Linq;
    using System.Windows.Forms;
    using CardProcessor;
    using EvveTia;

    public class AxOCXEvveTia : Control, ISupportInitialize
    {
        private string command = "", result = "", auth = "", errorDesc = "";
        private int troutD, errorCode;

        public AxOCXEvveTia() { Size = new System.Drawing.Size(23, 23); }

        /// <summary>
        /// This stub only stores OcxState and never applies it, unlike AxHost, where OcxState
        /// carries the persisted state of the hosted ActiveX control into it.
        /// </summary>
        public AxHost.State OcxState { get; set; }
        public void BeginInit() { }
        public void EndInit() { }

        public string Path { get; set; } = "";
        public string IPAddress { get; set; } = "";
        public string Port { get; set; } = "";
        public string User { get; set; } = "";
        public string Processor { get; set; } = "";
        public string MerchantNumber { get; set; } = "";
        public string LastValidDate { get; set; } = "";
        public string Multi { get; set; } = "";
        public string TimeOut { get; set; } = "";
        public string PrintReceipts { get; set; } = "";
        public bool XMLtran { get; set; }
        public string Card { get; set; } = "";
        public string ExpDate { get; set; } = "";
        public string Track { get; set; } = "";
        public string Manual { get; set; } = "";
        public string Member { get; set; } = "";
        public string Zip { get; set; } = "";
        public string Ticket { get; set; } = "";
        public string Amount { get; set; } = "";
        public string GratuityAmount { get; set; } = "";
        public string Offline { get; set; } = "";
        public string TroutD { get; set; } = "";
        /// <summary>The transaction code; Action is the same field under the name some callers use.</summary>
        public string Command { get => command; set => command = (value ?? "").Trim(); }
        public string Action { get => command; set => command = (value ?? "").Trim(); }

        public string GetResult() => result;
        public string GetAuth() => auth;
        public string GetTroutD() => troutD.ToString();
        public int GetErrorCode() => errorCode;
        public string GetErrorDesc() => errorDesc;
        public string GetCreditCardType(string card) => CardRules.CardType(card);
        public bool ValidCardLength(string card) => CardRules.ValidLength(card);
        /// <summary>True when the processor's system cannot be reached (the callers then refuse to go on).</summary>
        public bool PccSysExists() => !Ledger.Available(Path);

        /// <summary>Forgets the last response.</summary>
        public object DeleteUserFiles()
        {
            result = auth = errorDesc = "";
            troutD = errorCode = 0;
            return true;
        }

        /// <summary>Clears the request.</summary>
        public void Clear()
        {
            command = Card = ExpDate = Track = Manual = Member = Zip = Ticket = Amount = GratuityAmount = Offline = TroutD = "";
        }

        public object Send()
        {
            DeleteUserFiles();
            if (string.IsNullOrEmpty(User)) return Fail((int)TranErrType.TRAN_ERR_INVALID_USER, "No user set.");
            if (!Ledger.Available(Path)) return Fail((int)TranErrType.TRAN_ERR_FILE_WRITEFAIL, "Processor not reachable at " + Ledger.Folder(Path));
            string card = Card, exp = ExpDate;
            if (string.IsNullOrEmpty(card) && !string.IsNullOrEmpty(Track)) ReadTrack(Track, out card, out exp);
            decimal amount = CardRules.ParseAmount(Amount);
            int.TryParse(TroutD, out int reference);
            string failure = null;
            var done = Ledger.Update(Path, all =>
            {
                var e = new LedgerEntry { Merchant = MerchantNumber ?? "", Amount = amount, Ref = reference };
                switch (command)
                {
                    case "1": case "2": case "4":
                        e.Kind = command == "1" ? "SALE" : command == "2" ? "CREDIT" : "PREAUTH";
                        e.Last4 = CardRules.Last4(card);
                        string why = CardRules.DeclineReason(card, exp, amount);
                        bool ok = why == null;
                        e.Result = command == "4" ? (ok ? "APPROVED" : "NOT APPROVED") : (ok ? "CAPTURED" : "NOT CAPTURED");
                        e.Auth = ok ? (Offline == "1" ? "OFFLINE" : CardRules.NewAuthCode()) : why;
                        return new[] { e };
                    case "5": case "13": case "P2": case "3":
                        var original = all.FirstOrDefault(x => x.TroutD == reference && (x.Result == "CAPTURED" || x.Result == "APPROVED"));
                        if (original == null) failure = "TroutD " + TroutD + " has no approved transaction.";
                        else if (all.Any(x => x.Ref == reference && (x.Kind == "VOID" || x.Kind == "REVERSAL"))) failure = "TroutD " + TroutD + " is voided.";
                        else if (all.Any(x => x.Kind == "BATCH" && x.TroutD > reference && x.Merchant == original.Merchant)) failure = "TroutD " + TroutD + " is settled.";
                        else if (command == "5" && (original.Kind != "PREAUTH" || all.Any(x => x.Ref == reference && x.Kind == "POSTAUTH"))) failure = "TroutD " + TroutD + " is no open pre-authorisation.";
                        else if (command == "13" && original.Kind != "SALE" && original.Kind != "POSTAUTH") failure = "TroutD " + TroutD + " takes no gratuity.";
                        if (failure != null) return new LedgerEntry[0];
                        e.Last4 = original.Last4;
                        e.Merchant = original.Merchant;
                        e.Auth = command == "5" ? original.Auth : CardRules.NewAuthCode();
                        if (command == "5") { e.Kind = "POSTAUTH"; e.Result = "CAPTURED"; }
                        else if (command == "13") { e.Kind = "GRATUITY"; e.Result = "GRATUITY ADDED"; e.Amount = CardRules.ParseAmount(GratuityAmount); }
                        else if (command == "P2") { e.Kind = "REVERSAL"; e.Result = "REVERSED"; e.Amount = original.Amount; }
                        else { e.Kind = "VOID"; e.Result = "VOIDED"; e.Amount = original.Amount; }
                        return new[] { e };
                    default:
                        failure = "Unknown command " + command;
                        return new LedgerEntry[0];
                }
            });
            if (failure != null)
                return Fail(command == "5" || command == "13" || command == "P2" || command == "3" ? (int)RespErrType.RESP_ERR_GENERAL_ERROR : (int)TranErrType.TRAN_ERR_INVALID_ACTION, failure);
            var r = done[0];
            troutD = r.TroutD;
            result = r.Result;
            auth = r.Auth;
            if (r.Result.StartsWith("NOT ")) errorDesc = r.Auth;
            return result;
        }

        private object Fail(int code, string desc)
        {
            errorCode = code;
            errorDesc = desc;
            result = "Error";
            return result;
        }

        /// <summary>Card number and MMYY expiry from track 1 (%B PAN ^ NAME ^ YYMM) or track 2 (;PAN=YYMM).</summary>
        private static void ReadTrack(string track, out string card, out string exp)
        {
            var f = track.TrimStart('%', ';', 'B', 'b').Split('^', '=');
            card = f[0];
            string yymm = f.Length > 1 ? f[f.Length == 2 ? 1 : 2] : "";
            exp = yymm.Length >= 4 ? yymm.Substring(2, 2) + yymm.Substring(0, 2) : "";
        }
    }
}
