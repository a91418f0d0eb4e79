/*
 * Declares a hidden, dispatch-only COM interface that managed code uses to call a COM control
 * late-bound. Each call goes through IDispatch::Invoke using the member's DispId, not a vtable
 * slot. The Km members act on the control as a whole, including running, closing, resetting and
 * adding or removing stations. Almost every Ks and Kitchen member takes a short Address first; Ks
 * members draw text, boxes, timers and icons or send serial strings, and Kitchen members build
 * order lists, items, modifiers, notes and panels keyed by order ID strings. Most calls return a
 * bool, and strings cross the boundary as BSTRs.
 */
namespace LS6Lib
{
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	
    /// <summary>
    /// ComImport with this Guid means a cast of a COM object to _DLS6 does a QueryInterface for
    /// this IID, so a changed GUID makes the cast throw InvalidCastException. Being an interface,
    /// it cannot be created with new; an instance has to come from a COM object that answers for
    /// this IID.
    /// </summary>
    [ComImport]
    [Guid("785C818C-3B27-11D6-85F9-52544C194B3E")]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface _DLS6
	{
		/// <summary>
		/// Members have no managed body: the runtime forwards each one to IDispatch::Invoke with
		/// the DispId shown. Because dispatch goes by DispId, the order of members here does not
		/// matter, but changing a DispId makes the call reach a different member of the control.
		/// The bool result travels as a VARIANT_BOOL and arrives as a .NET bool.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(2)]
		bool KmRun();
		/// <summary>
		/// KmClose and KmRun take no Address, so unlike the Ks and Kitchen calls they do not pick
		/// out one station.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(3)]
		bool KmClose();
		/// <summary>
		/// Every short parameter travels as a 16-bit signed value (VT_I2), so a C# caller holding
		/// an int must cast it. An unchecked cast wraps rather than failing: (short)40000 becomes
		/// -25536, which is what the control would receive.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(4)]
		bool KsSetDisplayMode(short Address, short nMode);
		/// <summary>
		/// X and Y give a screen position to the control; no range check happens on this side, so
		/// any short value is passed through unchanged.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(5)]
		bool KsSetCursorPosition(short Address, short X, short Y);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(6)]
		bool KsCursorOn(short Address);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(7)]
		bool KsCursorOff(short Address);
		/// <summary>
		/// A managed string is marshaled as a newly allocated BSTR for the duration of the call,
		/// and Attribute is passed as a separate short beside the text.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(8)]
		bool KsDisplayString(short Address, short X, short Y, [MarshalAs(UnmanagedType.BStr)] string strShow, short Attribute);
		/// <summary>
		/// KsFillAttribute, KsDrawBox and KsFillChar all describe a rectangle the same way: a
		/// corner at X, Y followed by nWidth and nHeight, then the Attribute to apply.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(9)]
		bool KsFillAttribute(short Address, short X, short Y, short nWidth, short nHeight, short Attribute);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(10)]
		bool KsDrawBox(short Address, short X, short Y, short nWidth, short nHeight, short Attribute);
		/// <summary>
		/// The fill character is declared as a BSTR string, not a char, so the caller passes a
		/// string such as "*" rather than '*'.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(11)]
		bool KsFillChar(short Address, short X, short Y, short nWidth, short nHeight, [MarshalAs(UnmanagedType.BStr)] string chFill, short Attribute);
		/// <summary>
		/// The serial text goes out as a BSTR; KSSendRS232COM2String further down is the separate
		/// member that takes the same kind of string.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(12)]
		bool KsSendRS232String(short Address, [MarshalAs(UnmanagedType.BStr)] string strRS232);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(13)]
		bool KsBeep(short Address, short nSoundLength);
		/// <summary>
		/// KsSetScanMode and KsSetAsciiMode take only the Address and carry no mode value, so
		/// switching is done by choosing which member to call.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(14)]
		bool KsSetScanMode(short Address);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(15)]
		bool KsSetAsciiMode(short Address);
		/// <summary>
		/// KsScrollWindowUp describes its region by two corners, X1,Y1 and X2,Y2, while
		/// KsScrollWindow further down uses a corner plus Width and Height and adds a Lines count.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(16)]
		bool KsScrollWindowUp(short Address, short X1, short Y1, short X2, short Y2);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(17)]
		bool KsDisplayImage(short Address, short X, short Y, [MarshalAs(UnmanagedType.BStr)] string strFile);
		/// <summary>
		/// A returned BSTR is converted by the marshaler into a managed string, so the caller gets
		/// an ordinary string and does not free anything.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(18)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string KsGetVersion(short Address);
		/// <summary>
		/// The status comes back as a short return value, not a bool success flag like most members
		/// here.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(19)]
		short KsGetStatus(short Address);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(20)]
		bool KitchenClearScreen(short Address);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(21)]
		bool KitchenDrawScreen(short Address);
		/// <summary>
		/// Orders are identified by the strOrderID string passed here; later Kitchen calls that
		/// take an order ID refer back to an order by that same string.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(22)]
		bool KitchenAddNewOrder(short Address, [MarshalAs(UnmanagedType.BStr)] string strOrderID);
		/// <summary>
		/// nQty and Attribute are shorts, so quantities above 32767 cannot be expressed in this
		/// call.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(23)]
		bool KitchenAddOrderItem(short Address, [MarshalAs(UnmanagedType.BStr)] string strOrderID, short nQty, [MarshalAs(UnmanagedType.BStr)] string strName, short Attribute);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(24)]
		bool KitchenDeleteOrder(short Address, [MarshalAs(UnmanagedType.BStr)] string strOrderID);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(25)]
		bool KitchenDeleteCurrentOrder(short Address);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(26)]
		bool KitchenSetFocusMoveNext(short Address);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(27)]
		bool KitchenSetFocusMovePrev(short Address);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(28)]
		bool KitchenSetBackScreenAttribute(short Address, short Attribute);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(29)]
		bool KitchenSetOrderBackAttribute(short Address, short Attribute);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(30)]
		bool KitchenSetOrderFocusAttr(short Address, short Attribute);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(31)]
		bool KitchenSetOrderNormalAttr(short Address, short Attribute);
		/// <summary>
		/// KitchenSetFocusToOrder moves focus by order ID string, while KitchenSetFocusToFirst,
		/// MoveNext and MovePrev move it by position without naming an order.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(32)]
		bool KitchenSetFocusToOrder(short Address, [MarshalAs(UnmanagedType.BStr)] string strOrderID);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(33)]
		bool KitchenSetFocusToFirst(short Address);
		/// <summary>
		/// Returns a short count instead of a success flag.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(34)]
		short KitchenGetReservedSpace(short Address);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(35)]
		bool KitchenRestoreDelOrder(short Address);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(36)]
		bool KitchenUpdateWaitTime(short Address);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(37)]
		bool KitchenSetSquareNumber(short Address, short nSquare);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(38)]
		bool KsSaveBox(short Address, short X, short Y, short nWidth, short nHeight);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(39)]
		bool KsRestoreBox(short Address, short X, short Y);
		/// <summary>
		/// KsCopyScreenString reads a stretch of Lenght characters starting at X, Y and returns it
		/// as a managed string built from the BSTR the control sends back.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(40)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string KsCopyScreenString(short Address, short X, short Y, short Lenght);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(41)]
		bool KsScrollWindow(short Address, short X, short Y, short Width, short Height, short Lines, short SpaceAttribute);
		/// <summary>
		/// Read returns a short directly; the meaning of the value is defined by the control, not
		/// by this interface.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(42)]
		short Read(short Address);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(43)]
		bool KitchenAddRushOrder(short Address, [MarshalAs(UnmanagedType.BStr)] string strOrderID);
		/// <summary>
		/// bAdd is a bool that crosses as a VARIANT_BOOL. The modifier is attached to the order
		/// named by strOrderID; KitchenInsertModifier further down does the same at a given item
		/// and modifier index.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(44)]
		bool KitchenAddModifier(short Address, [MarshalAs(UnmanagedType.BStr)] string strOrderID, bool bAdd, [MarshalAs(UnmanagedType.BStr)] string strName, short Attribute);
		/// <summary>
		/// nSecs sets the interval in seconds; KitchenStartUpdateTimeTimer and
		/// KitchenStopUpdateTimeTimer are separate calls that take no interval.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(45)]
		bool KitchenSetUpdateTimeInterval(short Address, short nSecs);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(46)]
		bool KitchenStartUpdateTimeTimer(short Address);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(47)]
		bool KitchenStopUpdateTimeTimer(short Address);
		/// <summary>
		/// The MultiUser members take an nUser short beside the Address, so the same station can be
		/// driven for more than one user index.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(48)]
		bool KitchenMultiUserSetFocusToNext(short Address, short nUser);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(49)]
		bool KitchenMultiUserSetFocusToPrev(short Address, short nUser);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(50)]
		bool KitchenMultiUserRestoreOrder(short Address, short nUser);
		/// <summary>
		/// Returns the ID of the order in focus as a managed string;
		/// KitchenMultiUserGetCurrentOrder does the same for one nUser.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(51)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string KitchenGetCurrentOrderID(short Address);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(52)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string KitchenMultiUserGetCurrentOrder(short Address, short nUser);
		/// <summary>
		/// Takes two addresses: Address picks the station the order is on, and ToAddress picks the
		/// one it is sent to.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(53)]
		bool KitchenSendOrderToKs(short Address, [MarshalAs(UnmanagedType.BStr)] string strOrderID, short ToAddress);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(54)]
		bool KsDisplaySpecialString(short Address, short X, short Y, [MarshalAs(UnmanagedType.BStr)] string strShow, short nAttr);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(55)]
		bool KitchenSendMessage(short Address, [MarshalAs(UnmanagedType.BStr)] string strInfo, short nAttr);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(56)]
		bool KitchenHideMessage(short Address);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(57)]
		bool KitchenMarkedOrderItem(short Address, [MarshalAs(UnmanagedType.BStr)] string strOrderID, short nItemIndex, bool bMarked);
		/// <summary>
		/// KitchenGetOrdersCount gives the count that KitchenGetOrderID then indexes with nOrder,
		/// so a caller can list orders by looping nOrder over that range.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(58)]
		short KitchenGetOrdersCount(short Address);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(59)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string KitchenGetOrderID(short Address, short nOrder);
		/// <summary>
		/// nQty, strName and nAttr are passed by reference, so the control can write values back
		/// into the caller's variables. C# requires each to be assigned before the call, for
		/// example short q = 0; string n = ""; short a = 0; and they hold the item's values
		/// afterwards when the call succeeds.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(60)]
		bool KitchenGetOrderItem(short Address, [MarshalAs(UnmanagedType.BStr)] string strCaption, short nItem, ref short nQty, [MarshalAs(UnmanagedType.BStr)] ref string strName, ref short nAttr);
		/// <summary>
		/// Gives the item count used to bound nItem in KitchenGetOrderItem.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(61)]
		short KitchenGetOrderItemsCount(short Address, [MarshalAs(UnmanagedType.BStr)] string strOrderID);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(62)]
		bool KitchenMultiUserAddNewOrder(short Address, short iUser, [MarshalAs(UnmanagedType.BStr)] string strOrderID);
		/// <summary>
		/// Returns nothing, so a caller gets no status from this call;
		/// KitchenMultiUserGetAutoArrange is the matching getter that reads the setting back as a
		/// bool.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(63)]
		void KitchenMultiUserAutoArrange(short Address, bool bAuto);
		/// <summary>
		/// The wait time comes back as a double (VT_R8), the only floating-point value in this
		/// interface.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(64)]
		double KitchenGetOrderWaitSeconds(short Address, [MarshalAs(UnmanagedType.BStr)] string strOrderID);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(65)]
		bool KitchenAddOrderTitle(short Address, [MarshalAs(UnmanagedType.BStr)] string OrderID, [MarshalAs(UnmanagedType.BStr)] string strStatus);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(66)]
		bool KitchenMultiUserSetLeftTitle(short Address, [MarshalAs(UnmanagedType.BStr)] string strTitle);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(67)]
		bool KitchenMultiUserSetRightTitle(short Address, [MarshalAs(UnmanagedType.BStr)] string strTitle);
		/// <summary>
		/// The KitchenModifyOrderItem members change one field each (quantity, text or attribute)
		/// of the item at nItemIndex inside the order named by OrderID.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(68)]
		bool KitchenModifyOrderItemQty(short Address, [MarshalAs(UnmanagedType.BStr)] string OrderID, short nItemIndex, short nQty);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(69)]
		bool KitchenModifyOrderItemString(short Address, [MarshalAs(UnmanagedType.BStr)] string OrderID, short nItemIndex, [MarshalAs(UnmanagedType.BStr)] string strItemTitle);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(70)]
		bool KitchenModifyOrderItemAttr(short Address, [MarshalAs(UnmanagedType.BStr)] string OrderID, short nItemIndex, short nAttr);
		/// <summary>
		/// Unlike KitchenAddOrderItem, this takes an nItemIndex, so the new item is placed at a
		/// given index rather than added without one.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(71)]
		bool KitchenInsertOrderItem(short Address, [MarshalAs(UnmanagedType.BStr)] string OrderID, short nItemIndex, short nQty, [MarshalAs(UnmanagedType.BStr)] string strItemString, short nAttr);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(72)]
		bool KitchenDeleteOrderItem(short Address, [MarshalAs(UnmanagedType.BStr)] string OrderID, short nItemIndex);
		/// <summary>
		/// Modifiers are addressed by two indexes: nItem picks the item within the order, and
		/// nModifier picks the modifier within that item.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(73)]
		bool KitchenDelModifier(short Address, [MarshalAs(UnmanagedType.BStr)] string strOrderID, short nItem, short nModifier);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(74)]
		bool KitchenInsertModifier(short Address, [MarshalAs(UnmanagedType.BStr)] string strOrderID, short nItem, short nModifier, bool bAdd, [MarshalAs(UnmanagedType.BStr)] string strName, short Attribute);
		/// <summary>
		/// The three shorts give separate characters for horizontal lines, vertical lines and
		/// crossings of the background.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(75)]
		bool KitchenSetBackgroundChar(short Address, short nHorizontal, short nVertical, short nCross);
		/// <summary>
		/// KitchenSendBottomMessage and KitchenHideBottomMessage form a show and hide pair, like
		/// KitchenSendMessage and KitchenHideMessage above.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(76)]
		bool KitchenSendBottomMessage(short Address, [MarshalAs(UnmanagedType.BStr)] string strInfo, short nAttr);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(77)]
		bool KitchenHideBottomMessage(short Address);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(78)]
		bool KitchenModifyItemModifierAttr(short Address, [MarshalAs(UnmanagedType.BStr)] string OrderID, short nItemIndex, short nModifierIndex, short nAttr);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(79)]
		bool KitchenModifyItemModifierString(short Address, [MarshalAs(UnmanagedType.BStr)] string OrderID, short nItemIndex, short nModifierIndex, [MarshalAs(UnmanagedType.BStr)] string strModifierName);
		/// <summary>
		/// The mode is queried with a bool result rather than set; no member here takes a
		/// single-user flag.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(80)]
		bool KitchenCheckSingleUserMode(short Address);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(81)]
		bool KitchenMultiUserGetAutoArrange(short Address);
		/// <summary>
		/// Reads back the value that KitchenSetSquareNumber sets.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(82)]
		short KitchenGetSquareNumber(short Address);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(83)]
		bool KitchenSetDisplayPanelNumber(short Address, bool bShow, short Attribute);
		/// <summary>
		/// Flashing is aimed at one order, item and modifier by string ID and two indexes;
		/// KitchenSetFlashFrequency sets the timing for flashing as a whole.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(84)]
		bool KitchenSetFlash(short Address, [MarshalAs(UnmanagedType.BStr)] string strOrderID, short nItem, short nModifier, bool bFlash);
		/// <summary>
		/// Takes two intervals, one for the flash and one for the show/hide cycle, both as shorts.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(85)]
		bool KitchenSetFlashFrequency(short Address, short nFlashInterval, short nShowHideInterval);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(86)]
		bool KsSetBlink(short Address, bool bBlink);
		/// <summary>
		/// The summary panel is made here with a position, size, Attribute and caption. The
		/// remaining SumPanel calls (title, add item, show, scroll up or down, clear) take no panel
		/// handle, only the Address, so they work on the panel belonging to that station.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(87)]
		bool KitchenCreateSumPanel(short Address, short X, short Y, short Width, short Height, short Attribute, [MarshalAs(UnmanagedType.BStr)] string strCaption);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(88)]
		bool KitchenSetSumPanelTitle(short Address, [MarshalAs(UnmanagedType.BStr)] string strTitle, short Attribute);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(89)]
		bool KitchenAddSumPanelItem(short Address, [MarshalAs(UnmanagedType.BStr)] string strItem, short Attribute);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(90)]
		bool KitchenShowSumPanel(short Address, bool bShow);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(91)]
		bool KitchenScrollSumPanelUp(short Address, short nLine);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(92)]
		bool KitchenScrollSumPanelDown(short Address, short nLine);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(93)]
		bool KitchenClearSumPanel(short Address);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(94)]
		bool KitchenEnablePanelFooterMsg(short Address, bool bEnable);
		/// <summary>
		/// KitchenAddItemNote adds a note to an order by ID only, while KitchenInsertItemNote takes
		/// item and modifier indexes and places the note at a given spot.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(95)]
		bool KitchenAddItemNote(short Address, [MarshalAs(UnmanagedType.BStr)] string strOrderID, [MarshalAs(UnmanagedType.BStr)] string strNote, short Attribute);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(96)]
		bool KitchenAddOrderFooterMsg(short Address, [MarshalAs(UnmanagedType.BStr)] string strOrderID, short nPanel, [MarshalAs(UnmanagedType.BStr)] string strNote, short Attribute);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(97)]
		bool KitchenInsertItemNote(short Address, [MarshalAs(UnmanagedType.BStr)] string strOrderID, short nItem, short nModifier, [MarshalAs(UnmanagedType.BStr)] string strName, short Attribute);
		/// <summary>
		/// Pairs an Address with an IP address string and a port, so later calls can refer to the
		/// station by that Address; KmRemoveStation takes only the Address. Port_Number is a signed
		/// short, so ports above 32767 must be cast: port 50000 is passed as -15536, and how the
		/// control reads that value is up to the control.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(98)]
		bool KmAddStation(short Address, [MarshalAs(UnmanagedType.BStr)] string IP_Address, short Port_Number);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(99)]
		bool KmRemoveStation(short Address);
		/// <summary>
		/// The 256Color members take separate background (BAttr) and foreground (FAttr) shorts
		/// instead of the single Attribute used by the older drawing calls.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(100)]
		bool KsDisplayStringWith256Color(short Address, short X, short Y, [MarshalAs(UnmanagedType.BStr)] string strShow, short BAttr, short FAttr);
		/// <summary>
		/// The Request members return only a bool; the requested timer value, keyboard status, port
		/// status, driver setting or version does not come back from the call itself.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(101)]
		bool KsRequestTimerValue(short Address, short TimerNumber);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(102)]
		bool KsDisplayStringAtStatusLine(short Address, short X, [MarshalAs(UnmanagedType.BStr)] string strShow, short BAttr, short FAttr);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(103)]
		bool KsRequestKeyboardStatus(short Address);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(104)]
		bool KsSetEthernetIconOn(short Address);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(105)]
		bool KsSetEthernetIconOff(short Address);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(106)]
		bool KsSetKeyboardIconOn(short Address);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(107)]
		bool KsSetKeyboardIconOff(short Address);
		/// <summary>
		/// Draws a grid of Columns by Rows panels within the given rectangle, with separate
		/// attributes for panels and borders and a Style selector.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(108)]
		bool KsDrawPanelsWith256Color(short Address, short X, short Y, short Width, short Height, short Columns, short Rows, short PanelAttr, short BorderAttr, short Style);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(109)]
		bool KsClearWindowsAreaWith256Color(short Address, short X, short Y, short Width, short Height, short Attribute);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(110)]
		bool KsBeepWithPitch(short Address, short Duration, short Pitch);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(111)]
		bool KsRequestRS232PortStatus(short Address, short COMPort);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(112)]
		bool KsRequestRS232DriverSetting(short Address);
		/// <summary>
		/// CodePage is a short, so only values up to 32767 can be passed without wrapping.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(113)]
		bool KsCodePageSelect(short Address, short CodePage);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(114)]
		bool KsRequestVersion(short Address);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(115)]
		bool KSSendRS232COM2String(short Address, [MarshalAs(UnmanagedType.BStr)] string strRS232);
		/// <summary>
		/// A timer is set by its TimerNumber from hour, minute and second shorts; KsDisplayTimer
		/// and KsHideTimer then show or hide that same numbered timer at a position.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(116)]
		bool KsSetTimer(short Address, short TimerNumber, short nHour, short nMinute, short nSecond);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(117)]
		bool KsDisplayTimer(short Address, short TimerNumber, short X, short Y, short BAttr, short FAttr);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(118)]
		bool KsHideTimer(short Address, short TimerNumber);
		/// <summary>
		/// KmReset takes no Address, so it applies to the control as a whole rather than to one
		/// station.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(119)]
		bool KmReset();
		/// <summary>
		/// Counts the sub-entries of one item; KitchenGetItemContent then reads each one by
		/// nSubItem into the by-reference strName and nAttr. As with KitchenGetOrderItem, both must
		/// be assigned before the call.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(120)]
		short KitchenGetItemContentCount(short Address, [MarshalAs(UnmanagedType.BStr)] string strOrderID, short nItem);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(121)]
		bool KitchenGetItemContent(short Address, [MarshalAs(UnmanagedType.BStr)] string strOrderID, short nItem, short nSubItem, [MarshalAs(UnmanagedType.BStr)] ref string strName, ref short nAttr);
		/// <summary>
		/// Returns nothing, so there is no success flag to check.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(122)]
		void KmSetTitle([MarshalAs(UnmanagedType.BStr)] string sTitle);
		/// <summary>
		/// The only member whose parameter is an int (32-bit, VT_I4), and it takes no Address; the
		/// interval is given in nms.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(123)]
		bool KitchenSetPingTimerInterval(int nms);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(124)]
		void test([MarshalAs(UnmanagedType.Struct)] object a);
		/// <summary>
		/// Returns a short rather than the bool that KitchenDeleteOrderItem returns, so callers
		/// cannot test the result as true or false.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(125)]
		short KitchenDeleteAllOrderItems(short Address, [MarshalAs(UnmanagedType.BStr)] string OrderID);
		/// <summary>
		/// DispId -552 is the standard OLE DISPID_ABOUTBOX, which a control uses to show its About
		/// dialog; this member takes no arguments and returns nothing.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[DispId(-552)]
		void AboutBox();
		/// <summary>
		/// The getter and setter share DispId 1 and are invoked as property get and property put.
		/// The uint type matches the unsigned 32-bit OLE_COLOR form that COM uses for colors, not
		/// System.Drawing.Color.
		/// </summary>
		[DispId(1)]
		uint BackColor { get; set; }
	}
}
