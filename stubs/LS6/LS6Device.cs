// Stands in for the LS6 kitchen keyboard/display control (LS6Lib.LS6), which no program can create here: a manager of
// keyboard/display stations on a bus. Created by its ProgId. The stations are the outside world: Attach plugs one in
// at an address, PressKey presses a key on it. KmRun starts the manager, which then reports the stations' connection
// and keys as the control's events; each station keeps an 80 x 25 text screen and a list of kitchen orders.
// The control's other calls are not made by any caller here and throw NotSupportedException.
namespace LS6StandIn
{
    using System;
    using System.Collections.Generic;
    using System.Linq;
    using System.Runtime.InteropServices;
    using LS6Lib;

    [ProgId("LS6Lib.LS6"), ClassInterface(ClassInterfaceType.None)]
    public class LS6Device : ConnectionPoints.ConnectionPointContainer, LS6
    {
        public const int Columns = 80, Rows = 25;
        private static readonly Dictionary<short, char[,]> Bus = new Dictionary<short, char[,]>();
        private static readonly List<LS6Device> Managers = new List<LS6Device>();
        private readonly Dictionary<short, Dictionary<string, List<string>>> orders = new Dictionary<short, Dictionary<string, List<string>>>();
        private readonly _DLS6Events_Event events;
        private bool running;

        public LS6Device()
        {
            AddConnectionPoint(typeof(_DLS6Events));
            events = EventProvider<_DLS6Events_Event>();
        }

        /// <summary>A station is plugged into the bus at this address; running managers report it.</summary>
        public static void Attach(short address)
        {
            lock (Bus) { if (Bus.ContainsKey(address)) return; Bus.Add(address, Blank()); }
            foreach (var manager in Running()) manager.Fire<_DLS6Events>(s => s.OnKsConnected(address));
        }

        /// <summary>A key is pressed on the station at this address; running managers report it.</summary>
        public static void PressKey(short address, char key)
        {
            lock (Bus) if (!Bus.ContainsKey(address)) return;
            foreach (var manager in Running()) manager.Fire<_DLS6Events>(s => s.OnKsReturnKey(address, (short)key));
        }

        private static LS6Device[] Running() { lock (Bus) return Managers.ToArray(); }

        private static short[] Stations() { lock (Bus) return Bus.Keys.ToArray(); }

        private static char[,] Blank()
        {
            var screen = new char[Rows, Columns];
            for (int y = 0; y < Rows; y++) for (int x = 0; x < Columns; x++) screen[y, x] = ' ';
            return screen;
        }

        private char[,] Screen(short address) { lock (Bus) return running && Bus.TryGetValue(address, out var screen) ? screen : null; }

        private Dictionary<string, List<string>> Orders(short address)
        {
            if (Screen(address) == null) return null;
            lock (orders) return orders.TryGetValue(address, out var list) ? list : orders[address] = new Dictionary<string, List<string>>();
        }

        /// <summary>
        /// BackColor is only stored and read back in this stub; it changes nothing on any station's
        /// screen, whereas on the ActiveX control it sets the control's background colour.
        /// </summary>
        public uint BackColor { get; set; }

        public event _DLS6Events_OnKsReturnKeyEventHandler OnKsReturnKey { add { events.OnKsReturnKey += value; } remove { events.OnKsReturnKey -= value; } }
        public event _DLS6Events_OnKsReturnStringEventHandler OnKsReturnString { add { events.OnKsReturnString += value; } remove { events.OnKsReturnString -= value; } }
        public event _DLS6Events_OnKsReturnRS232DataEventHandler OnKsReturnRS232Data { add { events.OnKsReturnRS232Data += value; } remove { events.OnKsReturnRS232Data -= value; } }
        public event _DLS6Events_OnKsRS232BufferFullEventHandler OnKsRS232BufferFull { add { events.OnKsRS232BufferFull += value; } remove { events.OnKsRS232BufferFull -= value; } }
        public event _DLS6Events_OnKSReturnTouchDownEventHandler OnKSReturnTouchDown { add { events.OnKSReturnTouchDown += value; } remove { events.OnKSReturnTouchDown -= value; } }
        public event _DLS6Events_OnKSReturnTouchUpEventHandler OnKSReturnTouchUp { add { events.OnKSReturnTouchUp += value; } remove { events.OnKSReturnTouchUp -= value; } }
        public event _DLS6Events_OnKSReturnRS232PortStatusEventHandler OnKSReturnRS232PortStatus { add { events.OnKSReturnRS232PortStatus += value; } remove { events.OnKSReturnRS232PortStatus -= value; } }
        public event _DLS6Events_OnKSReturnRS232COM2DataEventHandler OnKSReturnRS232COM2Data { add { events.OnKSReturnRS232COM2Data += value; } remove { events.OnKSReturnRS232COM2Data -= value; } }
        public event _DLS6Events_OnKSRS232COM2BufferFullEventHandler OnKSRS232COM2BufferFull { add { events.OnKSRS232COM2BufferFull += value; } remove { events.OnKSRS232COM2BufferFull -= value; } }
        public event _DLS6Events_OnKSReturnRS232DriverSettingEventHandler OnKSReturnRS232DriverSetting { add { events.OnKSReturnRS232DriverSetting += value; } remove { events.OnKSReturnRS232DriverSetting -= value; } }
        public event _DLS6Events_OnKSReturnTimerEventHandler OnKSReturnTimer { add { events.OnKSReturnTimer += value; } remove { events.OnKSReturnTimer -= value; } }
        public event _DLS6Events_OnKsConnectedEventHandler OnKsConnected { add { events.OnKsConnected += value; } remove { events.OnKsConnected -= value; } }
        public event _DLS6Events_OnKsDisconnectedEventHandler OnKsDisconnected { add { events.OnKsDisconnected += value; } remove { events.OnKsDisconnected -= value; } }
        public event _DLS6Events_OnKSReturnKbStatusEventHandler OnKSReturnKbStatus { add { events.OnKSReturnKbStatus += value; } remove { events.OnKSReturnKbStatus -= value; } }

        public bool KmRun()
        {
            lock (Bus) { if (running) return false; running = true; Managers.Add(this); }
            foreach (short address in Stations()) Fire<_DLS6Events>(s => s.OnKsConnected(address));
            return true;
        }

        public bool KmClose()
        {
            lock (Bus) { if (!running) return false; running = false; Managers.Remove(this); }
            foreach (short address in Stations()) Fire<_DLS6Events>(s => s.OnKsDisconnected(address));
            return true;
        }

        /// <summary>
        /// Attribute is ignored in this stub: only the characters go into the station's screen
        /// array, so a caller cannot read back any colour or attribute, unlike the control, which
        /// shows the text with that attribute.
        /// </summary>
        public bool KsDisplayString(short Address, short X, short Y, string strShow, short Attribute)
        {
            var screen = Screen(Address);
            if (screen == null || Y < 0 || Y >= Rows || X < 0 || X + strShow.Length > Columns) return false;
            lock (screen) for (int i = 0; i < strShow.Length; i++) screen[Y, X + i] = strShow[i];
            return true;
        }

        public bool KitchenAddNewOrder(short Address, string strOrderID)
        {
            var orders = Orders(Address);
            if (orders == null || orders.ContainsKey(strOrderID)) return false;
            orders.Add(strOrderID, new List<string>());
            return true;
        }

        /// <summary>
        /// Attribute is ignored here as well: the item is kept only as the text of nQty, a space
        /// and strName, with no attribute stored beside it.
        /// </summary>
        public bool KitchenAddOrderItem(short Address, string strOrderID, short nQty, string strName, short Attribute)
        {
            var orders = Orders(Address);
            if (orders == null || !orders.TryGetValue(strOrderID, out var items) || nQty < 1) return false;
            items.Add(nQty + " " + strName);
            return true;
        }

        public bool KitchenDeleteOrder(short Address, string strOrderID) => Orders(Address)?.Remove(strOrderID) ?? false;

        public string KsCopyScreenString(short Address, short X, short Y, short Lenght)
        {
            var screen = Screen(Address);
            if (screen == null || Y < 0 || Y >= Rows || X < 0 || X + Lenght > Columns) return "";
            lock (screen) return new string(Enumerable.Range(X, Lenght).Select(x => screen[Y, x]).ToArray());
        }

        public short KitchenGetOrdersCount(short Address) => (short)(Orders(Address)?.Count ?? 0);

        public string KitchenGetOrderID(short Address, short nOrder) => Orders(Address)?.Keys.ElementAtOrDefault(nOrder) ?? "";

        public short KitchenGetOrderItemsCount(short Address, string strOrderID) => (short)(Orders(Address) != null && Orders(Address).TryGetValue(strOrderID, out var items) ? items.Count : 0);

        public bool KsSetDisplayMode(short Address, short nMode) => throw new NotSupportedException();
        public bool KsSetCursorPosition(short Address, short X, short Y) => throw new NotSupportedException();
        public bool KsCursorOn(short Address) => throw new NotSupportedException();
        public bool KsCursorOff(short Address) => throw new NotSupportedException();
        public bool KsFillAttribute(short Address, short X, short Y, short nWidth, short nHeight, short Attribute) => throw new NotSupportedException();
        public bool KsDrawBox(short Address, short X, short Y, short nWidth, short nHeight, short Attribute) => throw new NotSupportedException();
        public bool KsFillChar(short Address, short X, short Y, short nWidth, short nHeight, string chFill, short Attribute) => throw new NotSupportedException();
        public bool KsSendRS232String(short Address, string strRS232) => throw new NotSupportedException();
        public bool KsBeep(short Address, short nSoundLength) => throw new NotSupportedException();
        public bool KsSetScanMode(short Address) => throw new NotSupportedException();
        public bool KsSetAsciiMode(short Address) => throw new NotSupportedException();
        public bool KsScrollWindowUp(short Address, short X1, short Y1, short X2, short Y2) => throw new NotSupportedException();
        public bool KsDisplayImage(short Address, short X, short Y, string strFile) => throw new NotSupportedException();
        public string KsGetVersion(short Address) => throw new NotSupportedException();
        public short KsGetStatus(short Address) => throw new NotSupportedException();
        public bool KitchenClearScreen(short Address) => throw new NotSupportedException();
        public bool KitchenDrawScreen(short Address) => throw new NotSupportedException();
        public bool KitchenDeleteCurrentOrder(short Address) => throw new NotSupportedException();
        public bool KitchenSetFocusMoveNext(short Address) => throw new NotSupportedException();
        public bool KitchenSetFocusMovePrev(short Address) => throw new NotSupportedException();
        public bool KitchenSetBackScreenAttribute(short Address, short Attribute) => throw new NotSupportedException();
        public bool KitchenSetOrderBackAttribute(short Address, short Attribute) => throw new NotSupportedException();
        public bool KitchenSetOrderFocusAttr(short Address, short Attribute) => throw new NotSupportedException();
        public bool KitchenSetOrderNormalAttr(short Address, short Attribute) => throw new NotSupportedException();
        public bool KitchenSetFocusToOrder(short Address, string strOrderID) => throw new NotSupportedException();
        public bool KitchenSetFocusToFirst(short Address) => throw new NotSupportedException();
        public short KitchenGetReservedSpace(short Address) => throw new NotSupportedException();
        public bool KitchenRestoreDelOrder(short Address) => throw new NotSupportedException();
        public bool KitchenUpdateWaitTime(short Address) => throw new NotSupportedException();
        public bool KitchenSetSquareNumber(short Address, short nSquare) => throw new NotSupportedException();
        public bool KsSaveBox(short Address, short X, short Y, short nWidth, short nHeight) => throw new NotSupportedException();
        public bool KsRestoreBox(short Address, short X, short Y) => throw new NotSupportedException();
        public bool KsScrollWindow(short Address, short X, short Y, short Width, short Height, short Lines, short SpaceAttribute) => throw new NotSupportedException();
        public short Read(short Address) => throw new NotSupportedException();
        public bool KitchenAddRushOrder(short Address, string strOrderID) => throw new NotSupportedException();
        public bool KitchenAddModifier(short Address, string strOrderID, bool bAdd, string strName, short Attribute) => throw new NotSupportedException();
        public bool KitchenSetUpdateTimeInterval(short Address, short nSecs) => throw new NotSupportedException();
        public bool KitchenStartUpdateTimeTimer(short Address) => throw new NotSupportedException();
        public bool KitchenStopUpdateTimeTimer(short Address) => throw new NotSupportedException();
        public bool KitchenMultiUserSetFocusToNext(short Address, short nUser) => throw new NotSupportedException();
        public bool KitchenMultiUserSetFocusToPrev(short Address, short nUser) => throw new NotSupportedException();
        public bool KitchenMultiUserRestoreOrder(short Address, short nUser) => throw new NotSupportedException();
        public string KitchenGetCurrentOrderID(short Address) => throw new NotSupportedException();
        public string KitchenMultiUserGetCurrentOrder(short Address, short nUser) => throw new NotSupportedException();
        public bool KitchenSendOrderToKs(short Address, string strOrderID, short ToAddress) => throw new NotSupportedException();
        public bool KsDisplaySpecialString(short Address, short X, short Y, string strShow, short nAttr) => throw new NotSupportedException();
        public bool KitchenSendMessage(short Address, string strInfo, short nAttr) => throw new NotSupportedException();
        public bool KitchenHideMessage(short Address) => throw new NotSupportedException();
        public bool KitchenMarkedOrderItem(short Address, string strOrderID, short nItemIndex, bool bMarked) => throw new NotSupportedException();
        public bool KitchenGetOrderItem(short Address, string strCaption, short nItem, ref short nQty, ref string strName, ref short nAttr) => throw new NotSupportedException();
        public bool KitchenMultiUserAddNewOrder(short Address, short iUser, string strOrderID) => throw new NotSupportedException();
        public void KitchenMultiUserAutoArrange(short Address, bool bAuto) => throw new NotSupportedException();
        public double KitchenGetOrderWaitSeconds(short Address, string strOrderID) => throw new NotSupportedException();
        public bool KitchenAddOrderTitle(short Address, string OrderID, string strStatus) => throw new NotSupportedException();
        public bool KitchenMultiUserSetLeftTitle(short Address, string strTitle) => throw new NotSupportedException();
        public bool KitchenMultiUserSetRightTitle(short Address, string strTitle) => throw new NotSupportedException();
        public bool KitchenModifyOrderItemQty(short Address, string OrderID, short nItemIndex, short nQty) => throw new NotSupportedException();
        public bool KitchenModifyOrderItemString(short Address, string OrderID, short nItemIndex, string strItemTitle) => throw new NotSupportedException();
        public bool KitchenModifyOrderItemAttr(short Address, string OrderID, short nItemIndex, short nAttr) => throw new NotSupportedException();
        public bool KitchenInsertOrderItem(short Address, string OrderID, short nItemIndex, short nQty, string strItemString, short nAttr) => throw new NotSupportedException();
        public bool KitchenDeleteOrderItem(short Address, string OrderID, short nItemIndex) => throw new NotSupportedException();
        public bool KitchenDelModifier(short Address, string strOrderID, short nItem, short nModifier) => throw new NotSupportedException();
        public bool KitchenInsertModifier(short Address, string strOrderID, short nItem, short nModifier, bool bAdd, string strName, short Attribute) => throw new NotSupportedException();
        public bool KitchenSetBackgroundChar(short Address, short nHorizontal, short nVertical, short nCross) => throw new NotSupportedException();
        public bool KitchenSendBottomMessage(short Address, string strInfo, short nAttr) => throw new NotSupportedException();
        public bool KitchenHideBottomMessage(short Address) => throw new NotSupportedException();
        public bool KitchenModifyItemModifierAttr(short Address, string OrderID, short nItemIndex, short nModifierIndex, short nAttr) => throw new NotSupportedException();
        public bool KitchenModifyItemModifierString(short Address, string OrderID, short nItemIndex, short nModifierIndex, string strModifierName) => throw new NotSupportedException();
        public bool KitchenCheckSingleUserMode(short Address) => throw new NotSupportedException();
        public bool KitchenMultiUserGetAutoArrange(short Address) => throw new NotSupportedException();
        public short KitchenGetSquareNumber(short Address) => throw new NotSupportedException();
        public bool KitchenSetDisplayPanelNumber(short Address, bool bShow, short Attribute) => throw new NotSupportedException();
        public bool KitchenSetFlash(short Address, string strOrderID, short nItem, short nModifier, bool bFlash) => throw new NotSupportedException();
        public bool KitchenSetFlashFrequency(short Address, short nFlashInterval, short nShowHideInterval) => throw new NotSupportedException();
        public bool KsSetBlink(short Address, bool bBlink) => throw new NotSupportedException();
        public bool KitchenCreateSumPanel(short Address, short X, short Y, short Width, short Height, short Attribute, string strCaption) => throw new NotSupportedException();
        public bool KitchenSetSumPanelTitle(short Address, string strTitle, short Attribute) => throw new NotSupportedException();
        public bool KitchenAddSumPanelItem(short Address, string strItem, short Attribute) => throw new NotSupportedException();
        public bool KitchenShowSumPanel(short Address, bool bShow) => throw new NotSupportedException();
        public bool KitchenScrollSumPanelUp(short Address, short nLine) => throw new NotSupportedException();
        public bool KitchenScrollSumPanelDown(short Address, short nLine) => throw new NotSupportedException();
        public bool KitchenClearSumPanel(short Address) => throw new NotSupportedException();
        public bool KitchenEnablePanelFooterMsg(short Address, bool bEnable) => throw new NotSupportedException();
        public bool KitchenAddItemNote(short Address, string strOrderID, string strNote, short Attribute) => throw new NotSupportedException();
        public bool KitchenAddOrderFooterMsg(short Address, string strOrderID, short nPanel, string strNote, short Attribute) => throw new NotSupportedException();
        public bool KitchenInsertItemNote(short Address, string strOrderID, short nItem, short nModifier, string strName, short Attribute) => throw new NotSupportedException();
        public bool KmAddStation(short Address, string IP_Address, short Port_Number) => throw new NotSupportedException();
        public bool KmRemoveStation(short Address) => throw new NotSupportedException();
        public bool KsDisplayStringWith256Color(short Address, short X, short Y, string strShow, short BAttr, short FAttr) => throw new NotSupportedException();
        public bool KsRequestTimerValue(short Address, short TimerNumber) => throw new NotSupportedException();
        public bool KsDisplayStringAtStatusLine(short Address, short X, string strShow, short BAttr, short FAttr) => throw new NotSupportedException();
        public bool KsRequestKeyboardStatus(short Address) => throw new NotSupportedException();
        public bool KsSetEthernetIconOn(short Address) => throw new NotSupportedException();
        public bool KsSetEthernetIconOff(short Address) => throw new NotSupportedException();
        public bool KsSetKeyboardIconOn(short Address) => throw new NotSupportedException();
        public bool KsSetKeyboardIconOff(short Address) => throw new NotSupportedException();
        public bool KsDrawPanelsWith256Color(short Address, short X, short Y, short Width, short Height, short Columns, short Rows, short PanelAttr, short BorderAttr, short Style) => throw new NotSupportedException();
        public bool KsClearWindowsAreaWith256Color(short Address, short X, short Y, short Width, short Height, short Attribute) => throw new NotSupportedException();
        public bool KsBeepWithPitch(short Address, short Duration, short Pitch) => throw new NotSupportedException();
        public bool KsRequestRS232PortStatus(short Address, short COMPort) => throw new NotSupportedException();
        public bool KsRequestRS232DriverSetting(short Address) => throw new NotSupportedException();
        public bool KsCodePageSelect(short Address, short CodePage) => throw new NotSupportedException();
        public bool KsRequestVersion(short Address) => throw new NotSupportedException();
        public bool KSSendRS232COM2String(short Address, string strRS232) => throw new NotSupportedException();
        public bool KsSetTimer(short Address, short TimerNumber, short nHour, short nMinute, short nSecond) => throw new NotSupportedException();
        public bool KsDisplayTimer(short Address, short TimerNumber, short X, short Y, short BAttr, short FAttr) => throw new NotSupportedException();
        public bool KsHideTimer(short Address, short TimerNumber) => throw new NotSupportedException();
        public bool KmReset() => throw new NotSupportedException();
        public short KitchenGetItemContentCount(short Address, string strOrderID, short nItem) => throw new NotSupportedException();
        public bool KitchenGetItemContent(short Address, string strOrderID, short nItem, short nSubItem, ref string strName, ref short nAttr) => throw new NotSupportedException();
        public void KmSetTitle(string sTitle) => throw new NotSupportedException();
        public bool KitchenSetPingTimerInterval(int nms) => throw new NotSupportedException();
        public void test(object a) => throw new NotSupportedException();
        public short KitchenDeleteAllOrderItems(short Address, string OrderID) => throw new NotSupportedException();
        public void AboutBox() => throw new NotSupportedException();
    }
}
