// Stand-in for the OPOS cash drawer control object (OposCashDrawer_CCO.OPOSCashDrawer; its event
// interfaces are in 008_OposCashDrawerCCO). A drawer named N is there when N.txt exists in the device
// folder (see OposStandIns.OposDevice); each opening is appended to that file as a line.
namespace OposCashDrawer_CCO
{
    public class OPOSCashDrawer : OposStandIns.OposDevice
    {
        /// <summary>Opens the drawer of a claimed device; like the drivers winprtspl uses without its
        /// epson_drawers flag, it does not ask for DeviceEnabled.</summary>
        public int OpenDrawer() => Write("[drawer opened " + System.DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") + "]\r\n", false);
    }
}
