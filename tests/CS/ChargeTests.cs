namespace CsTests
{
    using Charge;
    using ChargeStandIn;
    using Microsoft.VisualBasic;
    using Xunit;

    public class ChargeTests
    {
        [Fact]
        public void OcxChargeEventProviderCallsOnlyTheHandlersOfTheRaisedEvent()
        {
            var charge = (ChargeOcx)Interaction.CreateObject("Charge.OCXCharge");
            var events = (__OCXCharge_Event)charge;
            string seen = "";
            events.Finish += () => seen += "Finish ";
            events.Error += () => seen += "Error:" + charge.GetTranError().Type;
            charge.Action = "VOID";
            var file = FileType.TTYPE_INP;
            charge.Send(ref file);
            Assert.Equal("Error:" + TranErrType.TRAN_ERR_INVALID_ACTION, seen);
        }
    }
}
