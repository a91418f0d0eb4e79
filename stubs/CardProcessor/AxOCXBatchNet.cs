// Stands in for the PCBatch batch-settlement control (AxBatchNet.AxOCXBatchNet, the wrapper of an ActiveX control that
// settles the day's card transactions with the processor, an outside service). A plain Control, so frmBatch opens under
// Mono. Send with Action 31 settles, for its MerchantNumber, what the PCCharge stand-in (AxOCXEvveTia) approved since the
// last batch: sales and completions with their latest tip, less credits, leaving out what was voided or reversed; the
// batch, its item count and net total are written to the processor's record (Ledger).
namespace AxBatchNet
{
    using System.ComponentModel;
    using System.Globalization;
    using System.Linq;
    using System.Windows.Forms;
    using CardProcessor;
    using EvveTia;

    public class AxOCXBatchNet : Control, ISupportInitialize
    {
        private string result = "", errorDesc = "";
        private int errorCode;

        public AxOCXBatchNet() { Size = new System.Drawing.Size(27, 27); }

        public AxHost.State OcxState { get; set; }
        public void BeginInit() { }
        public void EndInit() { }

        public string Path { get; set; } = "";
        public string IPAddress { get; set; } = "";
        public string Port { get; set; } = "";
        public string User { get; set; } = "";
        public string TimeOut { get; set; } = "";
        public string Action { get; set; } = "";
        public string Processor { get; set; } = "";
        public string MerchantNumber { get; set; } = "";
        public bool XMLtran { get; set; }

        public string GetResult() => result;
        public int GetErrorCode() => errorCode;
        public string GetErrorDesc() => errorDesc;

        public object Send()
        {
            result = errorDesc = "";
            errorCode = 0;
            if (Action?.Trim() != "31") return Fail((int)TranErrType.TRAN_ERR_INVALID_ACTION, "Unknown action " + Action);
            if (string.IsNullOrEmpty(User)) return Fail((int)TranErrType.TRAN_ERR_INVALID_USER, "No user set.");
            if (!Ledger.Available(Path)) return Fail((int)TranErrType.TRAN_ERR_FILE_WRITEFAIL, "Processor not reachable at " + Ledger.Folder(Path));
            string merchant = MerchantNumber ?? "";
            var batch = Ledger.Update(Path, all =>
            {
                int since = all.Where(e => e.Kind == "BATCH" && e.Merchant == merchant).Select(e => e.TroutD).DefaultIfEmpty(0).Max();
                var open = all.Where(e => e.TroutD > since && e.Merchant == merchant).ToList();
                var settled = open.Where(e => (e.Kind == "SALE" || e.Kind == "POSTAUTH" || e.Kind == "CREDIT") && e.Result == "CAPTURED"
                                               && !open.Any(v => v.Ref == e.TroutD && (v.Kind == "VOID" || v.Kind == "REVERSAL"))).ToList();
                decimal total = settled.Sum(e => e.Kind == "CREDIT" ? -e.Amount
                    : e.Amount + open.Where(t => t.Kind == "GRATUITY" && t.Ref == e.TroutD).Select(t => t.Amount).LastOrDefault());
                return new[] { new LedgerEntry { Kind = "BATCH", Result = "Settlement Accepted", Merchant = merchant, Amount = total,
                                                 Auth = settled.Count.ToString(CultureInfo.InvariantCulture) } };
            })[0];
            result = batch.Result;
            return result;
        }

        private object Fail(int code, string desc)
        {
            errorCode = code;
            errorDesc = desc;
            result = "Error";
            return result;
        }
    }
}
