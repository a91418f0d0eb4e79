// Stands in for the gift card OCX (GiftCard._OCXGiftCard, events GiftCard.__OCXGiftCard) that 003's AxOCXGiftCard wraps
// ("PCGift"); no program can create it here and its gift card processor cannot be reached. Created by its ProgId. Send
// runs the transaction that Action names against the processor's card accounts (Journal): 28 activates a new card with
// Amount as its value (a card already active is declined "ALREADY ACTIVE"), 27 adds value to an active card, 25 redeems
// Amount from it (its size: ValueLink takes it negative), declined when the balance is short, 18 reads the balance, 3
// voids the transaction TroutD names. Every answer gets a TroutD, an approval code when approved (the reason when not)
// and the card's balance after it. Finish is raised when the answer is ready; Error (GetErrorCode/GetErrorDesc, codes
// of GiftCard.RespErrType) when the request cannot be run. The control's other calls are made by no caller here and
// throw NotSupportedException.
namespace GiftCardStandIn
{
    using System;
    using System.Collections.Generic;
    using System.Globalization;
    using System.IO;
    using System.Linq;
    using System.Runtime.InteropServices;
    using System.Threading;
    using GiftCard;

    [ProgId("GiftCard.OCXGiftCard"), ClassInterface(ClassInterfaceType.None)]
    public class GiftCardOcx : ConnectionPoints.ConnectionPointContainer, _OCXGiftCard
    {
        private string result = "", auth = "", balance = "", errorDesc = "";
        private int troutD, errorCode;

        public GiftCardOcx()
        {
            AddConnectionPoint(typeof(__OCXGiftCard));
        }

        public string Amount { get; set; } = "";
        public string Card { get; set; } = "";
        public int Manual { get; set; }
        public string MerchantNumber { get; set; } = "";
        public string Path { get; set; } = "";
        public string Processor { get; set; } = "";
        public int TimeOut { get; set; }
        public string Track { get; set; } = "";
        public string User { get; set; } = "";
        public bool Demo { get; set; }
        public string PrintReceipts { get; set; } = "";
        public int BackColor { get; set; }
        public int ForeColor { get; set; }
        public bool Enabled { get; set; } = true;
        public stdole.StdFont Font { get; set; }
        public short BackStyle { get; set; }
        public short BorderStyle { get; set; }
        public float OutDelay { get; set; }
        public bool XMLtran { get; set; }
        public string TroutD { get; set; } = "";
        public string Action { get; set; } = "";
        public string Points { get; set; } = "";
        public string CashierID { get; set; } = "";
        public string AuthCode { get; set; } = "";
        public string OldCard { get; set; } = "";
        public bool Loyalty { get; set; }
        public string TIP { get; set; } = "";
        public string Refund { get; set; } = "";
        public string RFID { get; set; } = "";
        public string Industry { get; set; } = "";
        public bool FORCE { get; set; }
        public string ExpDate { get; set; } = "";
        public string LastValidDate { get; set; } = "";
        public string TotalCardNum { get; set; } = "";
        public string IPAddress { get; set; } = "";
        public short Port { get; set; }
        public bool EnableSSL { get; set; }
        public CommMethod CommMethod { get; set; }
        public string Ticket { get; set; } = "";
        public string CardSeqNum { get; set; } = "";
        public string PromoCode { get; set; } = "";
        public bool Partial { get; set; }
        public bool VirtualGiftCardFlag { get; set; }
        public string GiftPin { get; set; } = "";
        public string Multi { get; set; } = "";
        public string TableNumber { get; set; } = "";
        public string TrackI { get; set; } = "";
        public string GratuityAmount { get; set; } = "";
        public bool CheckCard { get; set; }

        public string GetResult() => result;
        public string GetAuth() => auth;
        public string GetTroutD() => troutD.ToString(CultureInfo.InvariantCulture);
        public string GetGiftCardBalance() => balance;
        public int GetErrorCode() => errorCode;
        public string GetErrorDesc() => errorDesc;

        /// <summary>A gift card number is 13 to 19 digits.</summary>
        public bool ValidCardLength(ref string CardNumber) => CardNumber != null && CardNumber.Length >= 13 && CardNumber.Length <= 19 && CardNumber.All(char.IsDigit);

        /// <summary>True when the processor's system cannot be reached (the callers then refuse to go on).</summary>
        public bool PccSysExists() => !Journal.Available(Path);

        /// <summary>The request and response are kept in memory here, not in user files: the last response stays
        /// readable until the next Send, as the callers read it after this call.</summary>
        public object DeleteUserFiles() => true;

        /// <summary>Clears the request.</summary>
        public void Clear()
        {
            Action = Card = Track = Amount = TroutD = Ticket = "";
            Manual = 0;
        }

        /// <summary>
        /// The FileType argument is not read here, and neither are the connection settings such as
        /// Processor, MerchantNumber, IPAddress, Port or TimeOut: each request is decided against
        /// the local journal in Journal.Folder instead of being sent to a processor.
        /// </summary>
        public object Send(ref FileType FileType)
        {
            result = auth = balance = errorDesc = "";
            troutD = errorCode = 0;
            string action = (Action ?? "").Trim(), card = (Card ?? "").Trim();
            if (string.IsNullOrEmpty(User)) return Fail(RespErrType.RESP_ERR_INVALID_USER, "No user set.");
            if (!new[] { "28", "27", "25", "18", "3" }.Contains(action)) return Fail(RespErrType.RESP_ERR_INVALID_ACTION, "Unknown action " + action);
            if (!Journal.Available(Path)) return Fail(RespErrType.RESP_ERR_FILE_OPENFAIL, "Processor not reachable at " + Journal.Folder(Path));
            decimal.TryParse((Amount ?? "").Replace("$", ""), NumberStyles.Number, CultureInfo.InvariantCulture, out decimal amount);
            int.TryParse(TroutD, out int reference);
            var entry = Journal.Run(Path, all =>
            {
                var e = new JournalEntry { Action = action, Card = card, Amount = action == "25" ? Math.Abs(amount) : amount, Ref = reference };
                var original = all.FirstOrDefault(x => x.TroutD == reference && x.Approved);
                if (action == "3" && original != null) e.Card = original.Card;
                decimal have = Journal.Balance(all, e.Card);
                bool active = all.Any(x => x.Card == e.Card && x.Action == "28" && x.Approved && !Journal.Voided(all, x));
                string why =
                    action == "3" ? (original == null || original.Action == "3" || original.Action == "18" ? "NO SUCH TRANSACTION"
                        : Journal.Voided(all, original) ? "ALREADY VOIDED"
                        : original.Action != "25" && have < original.Amount ? "INSUFFICIENT FUNDS" : null)
                    : !ValidCardLength(ref card) ? "INVALID CARD"
                    : action == "28" ? (active ? "ALREADY ACTIVE" : amount <= 0 ? "INVALID AMOUNT" : null)
                    : !active ? "CARD NOT ACTIVE"
                    : action == "18" ? null
                    : e.Amount <= 0 ? "INVALID AMOUNT"
                    : action == "25" && have < e.Amount ? "INSUFFICIENT FUNDS" : null;
                e.Approved = why == null;
                e.Reason = why ?? "";
                return e;
            }, out decimal after);
            troutD = entry.TroutD;
            result = entry.Approved ? "APPROVED" : "NOT APPROVED";
            // The approval code is made locally from a string hash of the card number and TroutD
            // rather than issued by a processor, so it means nothing outside this journal.
            auth = entry.Approved ? (Math.Abs((entry.Card + "/" + entry.TroutD).GetHashCode()) % 1000000).ToString("000000") : entry.Reason;
            balance = after.ToString("0.00", CultureInfo.InvariantCulture);
            Fire<__OCXGiftCard>(s => s.Finish());
            return result;
        }

        private object Fail(RespErrType type, string reason)
        {
            errorCode = (int)type;
            errorDesc = reason;
            result = "Error";
            auth = reason;
            Fire<__OCXGiftCard>(s => s.Error());
            return result;
        }

        public string GetRespCode() => throw new NotSupportedException();
        public bool GetCaptured() => throw new NotSupportedException();
        public string GetLevel() => throw new NotSupportedException();
        public string GetRefNumber() => throw new NotSupportedException();
        public string GetPointsBalance() => throw new NotSupportedException();
        public string GetPointsCount() => throw new NotSupportedException();
        public string GetPointsTotalAmount() => throw new NotSupportedException();
        public string GetSaleCount() => throw new NotSupportedException();
        public string GetSaleTotalAmount() => throw new NotSupportedException();
        public string GetTIM() => throw new NotSupportedException();
        public string GetTipCount() => throw new NotSupportedException();
        public string GetTipTotalAmount() => throw new NotSupportedException();
        public string GetTransDateTime() => throw new NotSupportedException();
        public string GetUpdateData() => throw new NotSupportedException();
        public string GetVoidBalance() => throw new NotSupportedException();
        public string GetVoidCount() => throw new NotSupportedException();
        public string GetVoidTotalAmount() => throw new NotSupportedException();
        public string GetRet() => throw new NotSupportedException();
        public string GetTI() => throw new NotSupportedException();
        public string GetTicket() => throw new NotSupportedException();
        public string GetTransNum() => throw new NotSupportedException();
        public string GetActivationCount() => throw new NotSupportedException();
        public string GetActivationTotalAmount() => throw new NotSupportedException();
        public string GetAddPointsCount() => throw new NotSupportedException();
        public string GetAddPointsTotalAmount() => throw new NotSupportedException();
        public string GetAddValueCount() => throw new NotSupportedException();
        public string GetAddValueTotalAmount() => throw new NotSupportedException();
        public string GetAmountDue() => throw new NotSupportedException();
        public string GetAuthAmount() => throw new NotSupportedException();
        public string GetBalanceTransferCount() => throw new NotSupportedException();
        public string GetBalanceTransferTotalAmount() => throw new NotSupportedException();
        public string GetCashBack() => throw new NotSupportedException();
        public string GetCreditCount() => throw new NotSupportedException();
        public string GetCreditTotalAmount() => throw new NotSupportedException();
        public string GetExp() => throw new NotSupportedException();
        public string GetGiftCardIssuer() => throw new NotSupportedException();
        public string GetGiftPin() => throw new NotSupportedException();
        public string GetMiscMessage() => throw new NotSupportedException();
        public string GetPreAuthCount() => throw new NotSupportedException();
        public string GetPreAuthAmount() => throw new NotSupportedException();
        public string GetPostAuthCount() => throw new NotSupportedException();
        public string GetPostAuthAmount() => throw new NotSupportedException();
        public string GetIssuanceCount() => throw new NotSupportedException();
        public string GetIssuanceTotalAmount() => throw new NotSupportedException();
        public string GetDeactivateCount() => throw new NotSupportedException();
        public string GetDeactivateTotalAmount() => throw new NotSupportedException();
        public string GetBalanceMergeCount() => throw new NotSupportedException();
        public string GetBalanceMergeTotalAmount() => throw new NotSupportedException();
        public string GetBalanceAdjustCount() => throw new NotSupportedException();
        public string GetBalanceAdjustTotalAmount() => throw new NotSupportedException();
        public string GetReportLostStolenCount() => throw new NotSupportedException();
        public string GetReportLostStolenTotalAmount() => throw new NotSupportedException();
        public string GetCashoutCount() => throw new NotSupportedException();
        public string GetCashoutTotalAmount() => throw new NotSupportedException();
        public string GetReactivateCount() => throw new NotSupportedException();
        public string GetReactivateTotalAmount() => throw new NotSupportedException();
        public object Cancel() => throw new NotSupportedException();
        public object About() => throw new NotSupportedException();
        public string GetGiftCardType(ref string CardNumber) => throw new NotSupportedException();
        public short GetParseData(ref string Data) => throw new NotSupportedException();
        public string GetXMLResponse() => throw new NotSupportedException();
        public bool VerifyAmount() => throw new NotSupportedException();
        public bool VerifyAmount2() => throw new NotSupportedException();
        public bool VerifyGiftCard(ref string CardNumber) => throw new NotSupportedException();
        public bool VerifyMerchantNumber() => throw new NotSupportedException();
        public bool VerifyProcessor() => throw new NotSupportedException();
        public bool Abort() => throw new NotSupportedException();
        public bool ValidDate() => throw new NotSupportedException();
        public bool VerifyExpDate() => throw new NotSupportedException();
        public bool ValidIssuer(ref string CardIssuer) => throw new NotSupportedException();
        public string GetXMLRequest() => throw new NotSupportedException();
    }

    public class JournalEntry
    {
        public int TroutD, Ref;
        public string Action = "", Card = "", Reason = "";
        public decimal Amount;
        public bool Approved;

        internal string Line() => string.Join("\t", TroutD.ToString(CultureInfo.InvariantCulture), Action, Card,
            Amount.ToString(CultureInfo.InvariantCulture), Approved ? "A" : "D", Reason, Ref.ToString(CultureInfo.InvariantCulture));

        internal static JournalEntry Parse(string line)
        {
            var f = line.Split('\t');
            return new JournalEntry { TroutD = int.Parse(f[0], CultureInfo.InvariantCulture), Action = f[1], Card = f[2],
                Amount = decimal.Parse(f[3], CultureInfo.InvariantCulture), Approved = f[4] == "A", Reason = f[5], Ref = int.Parse(f[6], CultureInfo.InvariantCulture) };
        }
    }

    /// <summary>
    /// The gift card processor's record of its cards: the text file giftcards.txt, one tab-separated line per
    /// transaction, in the folder named by the environment variable PCGIFT_DIR, else in the control's Path when that
    /// folder exists, else in ~/.pcgift. A card's balance is what its approved, unvoided transactions add up to.
    /// </summary>
    public static class Journal
    {
        public static string Folder(string path)
        {
            string dir = Environment.GetEnvironmentVariable("PCGIFT_DIR");
            if (string.IsNullOrEmpty(dir))
                dir = !string.IsNullOrEmpty(path) && Directory.Exists(path) ? path
                    : System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".pcgift");
            return dir;
        }

        public static bool Available(string path)
        {
            try { Directory.CreateDirectory(Folder(path)); return true; }
            catch (Exception) { return false; }
        }

        internal static bool Voided(List<JournalEntry> all, JournalEntry e) => all.Any(x => x.Action == "3" && x.Approved && x.Ref == e.TroutD);

        internal static decimal Balance(List<JournalEntry> all, string card) =>
            all.Where(x => x.Card == card && x.Approved && !Voided(all, x))
               .Sum(x => x.Action == "28" || x.Action == "27" ? x.Amount : x.Action == "25" ? -x.Amount : 0);

        /// <summary>Under the store's lock: makes the next transaction from all earlier ones, numbers and appends it, and
        /// gives the balance of its card after it.</summary>
        internal static JournalEntry Run(string path, Func<List<JournalEntry>, JournalEntry> work, out decimal balance)
        {
            string file = System.IO.Path.Combine(Folder(path), "giftcards.txt");
            for (int attempt = 0; ; attempt++)
            {
                FileStream fs;
                try { fs = new FileStream(file, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.None); }
                catch (IOException) when (attempt < 100) { Thread.Sleep(50); continue; }
                using (fs)
                {
                    var all = new List<JournalEntry>();
                    var reader = new StreamReader(fs);
                    string line;
                    while ((line = reader.ReadLine()) != null)
                        if (line.Trim() != "") all.Add(JournalEntry.Parse(line));
                    var e = work(all);
                    e.TroutD = all.Count == 0 ? 1 : all.Max(x => x.TroutD) + 1;
                    all.Add(e);
                    fs.Seek(0, SeekOrigin.End);
                    var writer = new StreamWriter(fs);
                    writer.WriteLine(e.Line());
                    writer.Flush();
                    balance = Balance(all, e.Card);
                    return e;
                }
            }
        }
    }
}
