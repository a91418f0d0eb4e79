// Stands in for the batch-settlement OCX (BatchNet._OCXBatchNet), which no program can create here and whose
// processor cannot be reached. Created by its ProgId. Send settles the sales that the Charge stand-in (stubs/Charge)
// captured since the last batch: it counts them, totals them, numbers the batch and raises Finish on the
// __OCXBatchNet connection point (Error for a request it cannot run). The control's other calls are not made by any
// caller here and throw NotSupportedException.
namespace BatchStandIn
{
    using System;
    using System.Globalization;
    using System.Linq;
    using System.Runtime.InteropServices;
    using BatchNet;
    using ChargeStandIn;

    [ProgId("BatchNet.OCXBatchNet"), ClassInterface(ClassInterfaceType.None)]
    public class BatchOcx : ConnectionPoints.ConnectionPointContainer, _OCXBatchNet
    {
        private static int batchNumber;
        private string result = "", errorDesc = "";
        private int items, errorCode;
        private decimal amount;
        private bool processed;

        public BatchOcx()
        {
            AddConnectionPoint(typeof(__OCXBatchNet));
        }

        public string GetResult() => result;

        public string GetItemCount() => items.ToString(CultureInfo.InvariantCulture);

        public string GetBatchNumber() => batchNumber.ToString(CultureInfo.InvariantCulture);

        public bool GetProcessed() => processed;

        public object GetSettleAmount() => amount;

        public int GetErrorCode() => errorCode;

        public string GetErrorDesc() => errorDesc;

        public object Send(ref FileType FileType)
        {
            if (FileType != BatchNet.FileType.TTYPE_INP) { errorCode = 1; errorDesc = "Unsupported file type " + FileType; Fire<__OCXBatchNet>(s => s.Error()); return ""; }
            lock (ChargeOcx.Captured)
            {
                items = ChargeOcx.Captured.Count;
                amount = ChargeOcx.Captured.Sum(c => c.Amount);
                ChargeOcx.Captured.Clear();
            }
            batchNumber++;
            processed = true;
            result = items == 0 ? "NO TRANSACTIONS" : "SETTLED";
            Fire<__OCXBatchNet>(s => s.Finish());
            return result;
        }

        public void Clear()
        {
            result = errorDesc = "";
            items = errorCode = 0;
            amount = 0;
            processed = false;
        }

        public void Refresh() => throw new NotSupportedException();
        public string GetBatches() => throw new NotSupportedException();
        public string GetBalance() => throw new NotSupportedException();
        public string GetStatus() => throw new NotSupportedException();
        public bool GetTotals() => throw new NotSupportedException();
        public string GetRespCode() => throw new NotSupportedException();
        public string GetSettleNumber() => throw new NotSupportedException();
        public string GetMerchantNumber() => throw new NotSupportedException();
        public string GetProcessor() => throw new NotSupportedException();
        public string GetXMLResponse() => throw new NotSupportedException();
        public bool GetAccepted(ref short Record) => throw new NotSupportedException();
        public object GetSystemInfo(ref short Index) => throw new NotSupportedException();
        public short GetNumberIndexs() => throw new NotSupportedException();
        public object DeleteUserFiles() => throw new NotSupportedException();
        public string GetXMLRequest() => throw new NotSupportedException();
        public bool PccSysExists() => throw new NotSupportedException();
    }
}
