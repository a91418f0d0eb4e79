namespace CsTests
{
    using CASSCALELib;
    using Microsoft.VisualBasic;
    using ScaleStandIn;
    using Xunit;

    [Collection("devices")]
    public class ScaleTests
    {
        [Fact]
        public void CasScaleEventReachesHandlerThroughItsEventProvider()
        {
            var scale = (CasScale)Interaction.CreateObject("CASSCALELib.CasScale");
            int reported = 0;
            scale.DataEvent += status => reported = status;
            scale.Open("COM1");
            scale.Claim(0);
            CasScaleDevice.Place(800);
            scale.ZeroScale();
            CasScaleDevice.Place(1300);
            scale.Close();
            Assert.Equal(500, reported);
        }

        [Fact]
        public void AxGaltaViaHandsTheErrorResponseOfItsHandlerBackToTheScale()
        {
            var scale = new AxTellaZa.AxGaltaVia();
            scale.ErrorEvent += (sender, e) => { e.pErrorResponse = CasScaleDevice.OPOS_ER_RETRY; CasScaleDevice.Place(300); };
            scale.Open("COM2");
            scale.Claim(0);
            CasScaleDevice.Place(0);
            int grams = 0;
            int result = scale.ReadWeight(ref grams, 20);
            scale.Close();
            Assert.Equal((CasScaleDevice.OPOS_SUCCESS, 300), (result, grams));
        }
    }
}
