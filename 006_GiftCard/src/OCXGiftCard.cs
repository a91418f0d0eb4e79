/*
 * Declares how managed code reaches the gift card control through COM. It has three parts: a
 * property interface bound by dispatch identifier, the CommMethod enum that one of those
 * properties uses, and the __OCXGiftCard event interface that the control calls back.
 * AxOCXGiftCardEventMulticaster implements __OCXGiftCard to receive those callbacks.
 */
namespace GiftCard
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The control's properties, as the AxOCXGiftCard wrapper reads and writes them.
    /// </summary>
    public partial interface _OCXGiftCard
    {
        /// <summary>
        /// The 49 properties use DispIds from 1745027120 down to 1745027072 with no gaps.
        /// Late-bound calls go by these numbers, so changing one makes a get or set reach a
        /// different property of the control.
        /// </summary>
        [DispId(1745027120)] string Amount { get; set; }
        [DispId(1745027119)] string Card { get; set; }
        [DispId(1745027118)] int Manual { get; set; }
        [DispId(1745027117)] string MerchantNumber { get; set; }
        [DispId(1745027116)] string Path { get; set; }
        [DispId(1745027115)] string Processor { get; set; }
        [DispId(1745027114)] int TimeOut { get; set; }
        [DispId(1745027113)] string Track { get; set; }
        [DispId(1745027112)] string User { get; set; }
        [DispId(1745027111)] bool Demo { get; set; }
        [DispId(1745027110)] string PrintReceipts { get; set; }
        [DispId(1745027109)] int BackColor { get; set; }
        [DispId(1745027108)] int ForeColor { get; set; }
        [DispId(1745027107)] bool Enabled { get; set; }
        /// <summary>
        /// Font is exchanged as an stdole.StdFont COM object rather than a System.Drawing.Font.
        /// </summary>
        [DispId(1745027106)] stdole.StdFont Font { get; set; }
        [DispId(1745027105)] short BackStyle { get; set; }
        [DispId(1745027104)] short BorderStyle { get; set; }
        [DispId(1745027103)] float OutDelay { get; set; }
        [DispId(1745027102)] bool XMLtran { get; set; }
        [DispId(1745027101)] string TroutD { get; set; }
        [DispId(1745027100)] string Action { get; set; }
        [DispId(1745027099)] string Points { get; set; }
        [DispId(1745027098)] string CashierID { get; set; }
        [DispId(1745027097)] string AuthCode { get; set; }
        [DispId(1745027096)] string OldCard { get; set; }
        [DispId(1745027095)] bool Loyalty { get; set; }
        [DispId(1745027094)] string TIP { get; set; }
        [DispId(1745027093)] string Refund { get; set; }
        [DispId(1745027092)] string RFID { get; set; }
        [DispId(1745027091)] string Industry { get; set; }
        [DispId(1745027090)] bool FORCE { get; set; }
        [DispId(1745027089)] string ExpDate { get; set; }
        [DispId(1745027088)] string LastValidDate { get; set; }
        [DispId(1745027087)] string TotalCardNum { get; set; }
        [DispId(1745027086)] string IPAddress { get; set; }
        /// <summary>
        /// Port is a 16-bit short, so ports above 32767 only fit through a cast that wraps the
        /// value; for example, 50000 becomes -15536.
        /// </summary>
        [DispId(1745027085)] short Port { get; set; }
        [DispId(1745027084)] bool EnableSSL { get; set; }
        /// <summary>
        /// The property is typed with the CommMethod enum below, whose two values 0 and 1 are the
        /// numbers passed to and from the control.
        /// </summary>
        [DispId(1745027083)] CommMethod CommMethod { get; set; }
        [DispId(1745027082)] string Ticket { get; set; }
        [DispId(1745027081)] string CardSeqNum { get; set; }
        [DispId(1745027080)] string PromoCode { get; set; }
        [DispId(1745027079)] bool Partial { get; set; }
        [DispId(1745027078)] bool VirtualGiftCardFlag { get; set; }
        [DispId(1745027077)] string GiftPin { get; set; }
        [DispId(1745027076)] string Multi { get; set; }
        [DispId(1745027075)] string TableNumber { get; set; }
        [DispId(1745027074)] string TrackI { get; set; }
        [DispId(1745027073)] string GratuityAmount { get; set; }
        [DispId(1745027072)] bool CheckCard { get; set; }
    }

    /// <summary>
    /// How the control reaches the processor (same values as Charge.CommMethod).
    /// </summary>
    public enum CommMethod
    {
        File_Transfer = 0,
        TCPIP = 1,
    }

    /// <summary>
    /// The control's event (source) interface, called back by DispId (same events as BatchNet.__OCXBatchNet).
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface __OCXGiftCard
    {
        /// <summary>
        /// The control invokes these callbacks through IDispatch using DispIds 1 to 11, so each
        /// number, not the method name, decides which sink method runs.
        /// </summary>
        [DispId(1)] void Resize();
        [DispId(2)] void Click();
        [DispId(3)] void DblClick();
        /// <summary>
        /// The ref arguments let the sink hand values that a handler changed back to the control
        /// before the callback returns.
        /// </summary>
        [DispId(4)] void KeyDown(ref short KeyCode, ref short Shift);
        [DispId(5)] void KeyPress(ref short KeyAscii);
        [DispId(6)] void KeyUp(ref short KeyCode, ref short Shift);
        [DispId(7)] void MouseDown(ref short Button, ref short Shift, ref float x, ref float y);
        [DispId(8)] void MouseMove(ref short Button, ref short Shift, ref float x, ref float y);
        [DispId(9)] void MouseUp(ref short Button, ref short Shift, ref float x, ref float y);
        [DispId(10)] void Finish();
        [DispId(11)] void Error();
    }
}
