namespace CsTests
{
    using AxGiftCard;
    using GiftCard;
    using Xunit;

    public class GiftCardTests
    {
        [Fact]
        public void AxOCXGiftCardSetsItsPropertiesOnTheControlAndRaisesItsErrorEvent()
        {
            var pcGift = new AxOCXGiftCard();
            string seen = "";
            pcGift.Finish += (sender, e) => seen += "Finish ";
            pcGift.Error += (sender, e) => seen += "Error " + pcGift.GetErrorCode() + ": " + pcGift.GetErrorDesc();
            pcGift.User = "cashier";
            pcGift.Action = "99";
            pcGift.Send();
            Assert.Equal("Error " + (int)RespErrType.RESP_ERR_INVALID_ACTION + ": Unknown action 99", seen);
        }
    }
}
