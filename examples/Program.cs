// Calls the device parts through their interfaces on the devices' stand-ins (stubs/Scale, stubs/LS6, stubs/Charge,
// stubs/Batch): reads a weight from the scale, shows an order on an LS6 kitchen station and gets a key pressed on it
// back, runs a charge and settles it in a batch.
namespace DeviceExample
{
    using System;
    using Microsoft.VisualBasic;

    internal static class Program
    {
        private static void Main()
        {
            // 005 CASSCALELib: the scale through its coclass interface, created by ProgId as a program would.
            var scale = (CASSCALELib.CasScale)Interaction.CreateObject("CASSCALELib.CasScale");
            scale.DataEvent += status => Console.WriteLine("scale DataEvent: " + status + " g");
            scale.Open("COM1");
            scale.Claim(1000);
            ScaleStandIn.CasScaleDevice.Place(1250);
            int grams = 0;
            Console.WriteLine("scale ReadWeight: result " + scale.ReadWeight(ref grams, 1000) + ", " + grams + " g");
            scale.Close();

            // 013 AxTellaZa: the same scale hosted by AxGaltaVia; a timed-out read is retried from the ErrorEvent handler.
            var axScale = new AxTellaZa.AxGaltaVia();
            axScale.ErrorEvent += (sender, e) => { Console.WriteLine("AxGaltaVia ErrorEvent " + e.resultCode + ": retry"); e.pErrorResponse = 11; ScaleStandIn.CasScaleDevice.Place(300); };
            axScale.Open("COM1");
            axScale.Claim(1000);
            ScaleStandIn.CasScaleDevice.Place(0);
            Console.WriteLine("AxGaltaVia ReadWeight: result " + axScale.ReadWeight(ref grams, 100) + ", " + grams + " g");

            // 009 LS6Lib: a kitchen station through the LS6 interface.
            LS6StandIn.LS6Device.Attach(1);
            var ls6 = (LS6Lib.LS6)Interaction.CreateObject("LS6Lib.LS6");
            ls6.OnKsConnected += address => Console.WriteLine("LS6 station " + address + " connected");
            ls6.KmRun();
            ls6.KitchenAddNewOrder(1, "A-17");
            ls6.KitchenAddOrderItem(1, "A-17", 2, "Burger", 0);
            Console.WriteLine("LS6 orders on station 1: " + ls6.KitchenGetOrdersCount(1) + " (" + ls6.KitchenGetOrderID(1, 0) + ", " + ls6.KitchenGetOrderItemsCount(1, "A-17") + " item)");

            // 012 AxLS6Lib: the wrapper shows a line on the station and gets the key pressed there back as its event.
            var axLs6 = new AxLS6Lib.AxLS6();
            axLs6.OnKsReturnKey += (sender, e) => Console.WriteLine("AxLS6 OnKsReturnKey: station " + e.address + ", key '" + (char)e.ascKeyCode + "'");
            axLs6.KmRun();
            axLs6.KsDisplayString(1, 0, 0, "A-17  2 Burger", 0);
            Console.WriteLine("AxLS6 screen line 0: " + axLs6.KsCopyScreenString(1, 0, 0, 14));
            LS6StandIn.LS6Device.PressKey(1, 'B');
            axLs6.KmClose();
            ls6.KmClose();

            // 016 Charge: a sale, answered through the control's Finish event.
            var charge = (ChargeStandIn.ChargeOcx)Interaction.CreateObject("Charge.OCXCharge");
            ((Charge.__OCXCharge_Event)charge).Finish += () => Console.WriteLine("Charge Finish: " + charge.GetResult() + ", approval " + charge.GetAuth());
            charge.Card = "4111111111111111";
            charge.ExpDate = DateTime.Today.AddYears(2).ToString("MMyy");
            charge.Amount = "12.50";
            var chargeFile = Charge.FileType.TTYPE_INP;
            charge.Send(ref chargeFile);

            // 004 BatchNet: the batch settles the captured sale.
            var batch = (BatchNet._OCXBatchNet)Interaction.CreateObject("BatchNet.OCXBatchNet");
            var batchFile = BatchNet.FileType.TTYPE_INP;
            batch.Send(ref batchFile);
            Console.WriteLine("BatchNet batch " + batch.GetBatchNumber() + ": " + batch.GetResult() + ", " + batch.GetItemCount() + " item(s), " + batch.GetSettleAmount());
        }
    }
}
