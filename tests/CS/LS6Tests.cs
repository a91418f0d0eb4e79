namespace CsTests
{
    using System.Drawing;
    using LS6StandIn;
    using Microsoft.VisualBasic;
    using Xunit;

    [Collection("devices")]
    public class LS6Tests
    {
        [Fact]
        public void LS6KeyEventReachesHandlerThroughItsEventProvider()
        {
            LS6Device.Attach(2);
            var ls6 = (LS6Lib.LS6)Interaction.CreateObject("LS6Lib.LS6");
            string seen = "";
            ls6.OnKsReturnKey += (address, key) => seen += address + ":" + (char)key;
            ls6.KmRun();
            LS6Device.PressKey(2, 'X');
            ls6.KmClose();
            Assert.Equal("2:X", seen);
        }

        [Fact]
        public void AxLS6SetsTheStationColourAndRaisesItsKeys()
        {
            LS6Device.Attach(3);
            var ls6 = new AxLS6Lib.AxLS6();
            string seen = "";
            ls6.OnKsReturnKey += (sender, e) => seen += e.address + ":" + (char)e.ascKeyCode;
            ls6.KmRun();
            ls6.CtlBackColor = Color.Red;
            LS6Device.PressKey(3, 'Y');
            ls6.KmClose();
            Assert.Equal((Color.Red.ToArgb(), "3:Y"), (ls6.CtlBackColor.ToArgb(), seen));
        }
    }
}
