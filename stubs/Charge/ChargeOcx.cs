// Stands in for the Charge card-processing OCX (its events are Charge.__OCXCharge), which no program can create here
// and whose processor cannot be reached. Created by its ProgId. Send runs the transaction set in its properties: a sale
// on a card that passes the Luhn check, is not expired and has a positive amount is captured with an approval code
// and kept for the batch (stubs/Batch); any other card is not captured. Finish is raised when the answer is ready,
// Error (with GetTranError) when the request itself cannot be run.
namespace ChargeStandIn
{
    using System.Collections.Generic;
    using System.Globalization;
    using System.Runtime.InteropServices;
    using Charge;

    [ProgId("Charge.OCXCharge"), ClassInterface(ClassInterfaceType.None)]
    public class ChargeOcx : ConnectionPoints.ConnectionPointContainer, __OCXCharge_Event
    {
        /// <summary>The captured sales not yet settled, as (approval code, amount).</summary>
        public static readonly List<(string Auth, decimal Amount)> Captured = new List<(string, decimal)>();
        private static int lastAuth;
        private readonly __OCXCharge_Event events;
        private string result = "", auth = "";
        private TranError error;

        public ChargeOcx()
        {
            AddConnectionPoint(typeof(__OCXCharge));
            events = EventProvider<__OCXCharge_Event>();
        }

        public string Action { get; set; } = "SALE";
        public string Card { get; set; } = "";
        public string ExpDate { get; set; } = "";
        public string Amount { get; set; } = "";

        public object Send(ref FileType fileType)
        {
            error = default(TranError);
            if (Action != "SALE")
                return Fail(TranErrType.TRAN_ERR_INVALID_ACTION, "Unsupported action " + Action);
            if (fileType != FileType.TTYPE_INP)
                return Fail(TranErrType.TRAN_ERR_INVALID_RESPTYPE, "Unsupported file type " + fileType);
            bool approved = CardProcessor.CardRules.Luhn(Card) && !CardProcessor.CardRules.Expired(ExpDate) && decimal.TryParse(Amount, NumberStyles.Number, CultureInfo.InvariantCulture, out decimal amount) && amount > 0;
            auth = "";
            if (approved)
                lock (Captured)
                {
                    auth = (++lastAuth).ToString("000000");
                    Captured.Add((auth, decimal.Parse(Amount, CultureInfo.InvariantCulture)));
                }
            result = approved ? "CAPTURED" : "NOT CAPTURED";
            Fire<__OCXCharge>(s => s.Finish());
            return result;
        }

        public string GetResult() => result;
        public string GetAuth() => auth;
        public TranError GetTranError() => error;

        private object Fail(TranErrType type, string reason)
        {
            error = new TranError { Type = type, Reason = reason, Source = "Send" };
            result = "";
            Fire<__OCXCharge>(s => s.Error());
            return result;
        }

        public event __OCXCharge_ResizeEventHandler Resize { add { events.Resize += value; } remove { events.Resize -= value; } }
        public event __OCXCharge_ClickEventHandler Click { add { events.Click += value; } remove { events.Click -= value; } }
        public event __OCXCharge_DblClickEventHandler DblClick { add { events.DblClick += value; } remove { events.DblClick -= value; } }
        public event __OCXCharge_KeyDownEventHandler KeyDown { add { events.KeyDown += value; } remove { events.KeyDown -= value; } }
        public event __OCXCharge_KeyPressEventHandler KeyPress { add { events.KeyPress += value; } remove { events.KeyPress -= value; } }
        public event __OCXCharge_KeyUpEventHandler KeyUp { add { events.KeyUp += value; } remove { events.KeyUp -= value; } }
        public event __OCXCharge_MouseDownEventHandler MouseDown { add { events.MouseDown += value; } remove { events.MouseDown -= value; } }
        public event __OCXCharge_MouseMoveEventHandler MouseMove { add { events.MouseMove += value; } remove { events.MouseMove -= value; } }
        public event __OCXCharge_MouseUpEventHandler MouseUp { add { events.MouseUp += value; } remove { events.MouseUp -= value; } }
        public event __OCXCharge_FinishEventHandler Finish { add { events.Finish += value; } remove { events.Finish -= value; } }
        public event __OCXCharge_ErrorEventHandler Error { add { events.Error += value; } remove { events.Error -= value; } }
    }
}
