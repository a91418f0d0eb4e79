/*
 * Declares the managed wrapper for a COM ActiveX control with a fixed CLSID, so .NET code can
 * create it with new and call it like an ordinary object. Every method, the BackColor property and
 * every event is extern with a runtime-supplied body, so each call crosses into the COM object.
 * Parameters are marshaled as 16-bit shorts, BSTR strings and COM booleans, plus one 32-bit int,
 * one VARIANT and one double result. Most methods take a short Address first and hand it to the
 * control. KmRun, KmClose, KmReset, KmSetTitle, KitchenSetPingTimerInterval, test and AboutBox
 * take none. Results come back through return values, two methods with ref parameters, and the
 * fourteen events raised through the _DLS6Events source interface.
 */
namespace LS6Lib
{
    using System.Runtime.InteropServices;

    using System.Runtime.CompilerServices;


    /// <summary>
    /// ComImport with this Guid makes new LS6Class() create the COM object by its CLSID, so the
    /// control must be registered on the machine or construction throws a COMException.
    /// ClassInterface None means no class interface is generated, and callers reach the members
    /// through _DLS6, LS6 and _DLS6Events_Event. FCanCreate and FControl mark the coclass as
    /// creatable and as an ActiveX control. ComSourceInterfaces names _DLS6Events as the event
    /// source; that attribute takes a null-separated list ending in a double null, hence the
    /// trailing \0 characters.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
    [Guid("785C818E-3B27-11D6-85F9-52544C194B3E")]
    [ComSourceInterfaces("LS6Lib._DLS6Events\0\0")]
    [ClassInterface(ClassInterfaceType.None)]
    public class LS6Class
        : _DLS6, LS6, _DLS6Events_Event
    {

        /// <summary>
        /// Takes no Address, so it is not tied to any one Address value, like KmClose and KmReset.
        /// A bool result in COM interop is marshaled as a VARIANT_BOOL by default. With PreserveSig
        /// the signature is used as declared, so the caller receives the bool itself, not an
        /// HRESULT turned into an exception.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KmRun();

        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KmClose();

        /// <summary>
        /// Address and nMode are 16-bit shorts and must fit in -32768 to 32767. C# rejects larger
        /// constants at compile time, but an explicit cast of an int variable wraps silently in an
        /// unchecked context. This rule holds for every short parameter in this class.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsSetDisplayMode([In] short Address, [In] short nMode);

        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsSetCursorPosition([In] short Address, [In] short X, [In] short Y);

        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsCursorOn([In] short Address);

        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsCursorOff([In] short Address);

        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsDisplayString([In] short Address, [In] short X, [In] short Y, [In, MarshalAs(UnmanagedType.BStr)] string strShow, [In] short Attribute);

        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsFillAttribute([In] short Address, [In] short X, [In] short Y, [In] short nWidth, [In] short nHeight, [In] short Attribute);

        /// <summary>
        /// Shares the exact six-short signature of KsFillAttribute, so passing arguments meant for
        /// one to the other still compiles. Only the method name and DispId separate the two.
        /// </summary>
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsDrawBox([In] short Address, [In] short X, [In] short Y, [In] short nWidth, [In] short nHeight, [In] short Attribute);

        /// <summary>
        /// chFill is a string, not a char, so it is sent as a whole BSTR like the other text
        /// parameters. No length limit is applied on this side.
        /// </summary>
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsFillChar([In] short Address, [In] short X, [In] short Y, [In] short nWidth, [In] short nHeight, [In, MarshalAs(UnmanagedType.BStr)] string chFill, [In] short Attribute);

        [DispId(12)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsSendRS232String([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strRS232);

        /// <summary>
        /// Takes only a length as a short. KsBeepWithPitch at DispId 110 adds a separate Pitch
        /// argument.
        /// </summary>
        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsBeep([In] short Address, [In] short nSoundLength);

        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsSetScanMode([In] short Address);

        [DispId(15)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsSetAsciiMode([In] short Address);

        /// <summary>
        /// Takes two corner points, X1,Y1 and X2,Y2. KsScrollWindow at DispId 41 instead takes an
        /// origin with Width, Height, a Lines count and a SpaceAttribute, so arguments cannot be
        /// moved between the two unchanged.
        /// </summary>
        [DispId(16)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsScrollWindowUp([In] short Address, [In] short X1, [In] short Y1, [In] short X2, [In] short Y2);

        [DispId(17)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsDisplayImage([In] short Address, [In] short X, [In] short Y, [In, MarshalAs(UnmanagedType.BStr)] string strFile);

        /// <summary>
        /// The BSTR the control returns is copied into a new managed string and then freed by the
        /// marshaler. A null BSTR arrives as null, so check the result before using it.
        /// </summary>
        [DispId(18)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [PreserveSig]
        public virtual extern string KsGetVersion([In] short Address);

        /// <summary>
        /// Returns a raw 16-bit value rather than a bool. Its meaning is set by the control, and
        /// this class does not interpret it.
        /// </summary>
        [DispId(19)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern short KsGetStatus([In] short Address);

        [DispId(20)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenClearScreen([In] short Address);

        [DispId(21)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenDrawScreen([In] short Address);

        [DispId(22)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenAddNewOrder([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strOrderID);

        [DispId(23)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenAddOrderItem([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strOrderID, [In] short nQty, [In, MarshalAs(UnmanagedType.BStr)] string strName, [In] short Attribute);

        [DispId(24)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenDeleteOrder([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strOrderID);

        [DispId(25)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenDeleteCurrentOrder([In] short Address);

        [DispId(26)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenSetFocusMoveNext([In] short Address);

        [DispId(27)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenSetFocusMovePrev([In] short Address);

        [DispId(28)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenSetBackScreenAttribute([In] short Address, [In] short Attribute);

        [DispId(29)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenSetOrderBackAttribute([In] short Address, [In] short Attribute);

        [DispId(30)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenSetOrderFocusAttr([In] short Address, [In] short Attribute);

        [DispId(31)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenSetOrderNormalAttr([In] short Address, [In] short Attribute);

        [DispId(32)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenSetFocusToOrder([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strOrderID);

        [DispId(33)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenSetFocusToFirst([In] short Address);

        /// <summary>
        /// Returns a short, not a bool, so the signature carries no separate success flag.
        /// </summary>
        [DispId(34)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern short KitchenGetReservedSpace([In] short Address);

        [DispId(35)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenRestoreDelOrder([In] short Address);

        [DispId(36)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenUpdateWaitTime([In] short Address);

        [DispId(37)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenSetSquareNumber([In] short Address, [In] short nSquare);

        /// <summary>
        /// KsSaveBox takes a full rectangle. KsRestoreBox at DispId 39 takes only X and Y and no
        /// size.
        /// </summary>
        [DispId(38)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsSaveBox([In] short Address, [In] short X, [In] short Y, [In] short nWidth, [In] short nHeight);

        [DispId(39)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsRestoreBox([In] short Address, [In] short X, [In] short Y);

        /// <summary>
        /// Lenght is the parameter's declared name and must be spelled that way when it is passed
        /// as a named argument. The result is a new managed string copied from the returned BSTR,
        /// or null when the BSTR is null.
        /// </summary>
        [DispId(40)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [PreserveSig]
        public virtual extern string KsCopyScreenString([In] short Address, [In] short X, [In] short Y, [In] short Lenght);

        [DispId(41)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsScrollWindow([In] short Address, [In] short X, [In] short Y, [In] short Width, [In] short Height, [In] short Lines, [In] short SpaceAttribute);

        /// <summary>
        /// Read has no Ks or Kitchen prefix but still takes the Address first. It returns a short,
        /// with no separate success flag in its signature.
        /// </summary>
        [DispId(42)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern short Read([In] short Address);

        [DispId(43)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenAddRushOrder([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strOrderID);

        /// <summary>
        /// bAdd is a C# bool converted to a COM boolean for the call. The order is named by
        /// strOrderID and the text by strName, both sent as BSTRs.
        /// </summary>
        [DispId(44)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenAddModifier([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strOrderID, [In] bool bAdd, [In, MarshalAs(UnmanagedType.BStr)] string strName, [In] short Attribute);

        [DispId(45)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenSetUpdateTimeInterval([In] short Address, [In] short nSecs);

        [DispId(46)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenStartUpdateTimeTimer([In] short Address);

        [DispId(47)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenStopUpdateTimeTimer([In] short Address);

        /// <summary>
        /// nUser is a short chosen by the caller. This method and its MultiUser siblings for the
        /// previous order and for restoring an order all take the same Address and nUser pair.
        /// </summary>
        [DispId(48)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenMultiUserSetFocusToNext([In] short Address, [In] short nUser);

        [DispId(49)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenMultiUserSetFocusToPrev([In] short Address, [In] short nUser);

        [DispId(50)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenMultiUserRestoreOrder([In] short Address, [In] short nUser);

        [DispId(51)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [PreserveSig]
        public virtual extern string KitchenGetCurrentOrderID([In] short Address);

        [DispId(52)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [PreserveSig]
        public virtual extern string KitchenMultiUserGetCurrentOrder([In] short Address, [In] short nUser);

        [DispId(53)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenSendOrderToKs([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strOrderID, [In] short ToAddress);

        [DispId(54)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsDisplaySpecialString([In] short Address, [In] short X, [In] short Y, [In, MarshalAs(UnmanagedType.BStr)] string strShow, [In] short nAttr);

        [DispId(55)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenSendMessage([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strInfo, [In] short nAttr);

        [DispId(56)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenHideMessage([In] short Address);

        [DispId(57)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenMarkedOrderItem([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strOrderID, [In] short nItemIndex, [In] bool bMarked);

        /// <summary>
        /// Returns the order count as a short, together with KitchenGetOrderID at DispId 59, which
        /// selects an order by its short nOrder index.
        /// </summary>
        [DispId(58)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern short KitchenGetOrdersCount([In] short Address);

        /// <summary>
        /// nOrder is a short index, and the ID comes back as a managed string copied from a BSTR,
        /// or null if the control returns a null BSTR.
        /// </summary>
        [DispId(59)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [PreserveSig]
        public virtual extern string KitchenGetOrderID([In] short Address, [In] short nOrder);

        /// <summary>
        /// Here the order is named by strCaption, where sibling methods use strOrderID; the name
        /// matters only for named arguments. nQty, strName and nAttr are In/Out ref parameters. The
        /// caller's current values are sent first, then replaced by what the control writes back,
        /// so pass initialized variables. For strName the incoming string goes as a BSTR and the
        /// returned BSTR becomes a new managed string.
        /// </summary>
        [DispId(60)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenGetOrderItem(
            [In] short Address,
            [In, MarshalAs(UnmanagedType.BStr)] string strCaption,
            [In] short nItem,
            [In, Out] ref short nQty,
            [In, Out, MarshalAs(UnmanagedType.BStr)] ref string strName,
            [In, Out] ref short nAttr);

        /// <summary>
        /// Returns the item count for one order as a short, a companion to KitchenGetOrderItem,
        /// which selects items by nItem.
        /// </summary>
        [DispId(61)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern short KitchenGetOrderItemsCount([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strOrderID);

        /// <summary>
        /// Names the user iUser, where the other MultiUser methods use nUser. It also comes second,
        /// before strOrderID, so the argument order differs from KitchenAddNewOrder.
        /// </summary>
        [DispId(62)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenMultiUserAddNewOrder([In] short Address, [In] short iUser, [In, MarshalAs(UnmanagedType.BStr)] string strOrderID);

        /// <summary>
        /// Returns void, so the signature gives the caller no success flag to check. The
        /// bool-returning KitchenMultiUserGetAutoArrange is at DispId 81.
        /// </summary>
        [DispId(63)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern void KitchenMultiUserAutoArrange([In] short Address, [In] bool bAuto);

        /// <summary>
        /// The only member with a double result, passed back as a 64-bit floating-point value
        /// rather than a short.
        /// </summary>
        [DispId(64)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern double KitchenGetOrderWaitSeconds([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strOrderID);

        [DispId(65)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenAddOrderTitle([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string OrderID, [In, MarshalAs(UnmanagedType.BStr)] string strStatus);

        [DispId(66)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenMultiUserSetLeftTitle([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strTitle);

        [DispId(67)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenMultiUserSetRightTitle([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strTitle);

        /// <summary>
        /// This method and the two after it each change one field of an item chosen by OrderID and
        /// nItemIndex: the quantity, the text or the attribute. Each call updates only its own
        /// field.
        /// </summary>
        [DispId(68)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenModifyOrderItemQty([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string OrderID, [In] short nItemIndex, [In] short nQty);

        [DispId(69)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenModifyOrderItemString([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string OrderID, [In] short nItemIndex, [In, MarshalAs(UnmanagedType.BStr)] string strItemTitle);

        [DispId(70)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenModifyOrderItemAttr([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string OrderID, [In] short nItemIndex, [In] short nAttr);

        /// <summary>
        /// Takes the same OrderID and nItemIndex pair as the Modify methods, plus quantity, text
        /// and attribute in one call. KitchenDeleteOrderItem at DispId 72 takes only the pair.
        /// </summary>
        [DispId(71)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenInsertOrderItem([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string OrderID, [In] short nItemIndex, [In] short nQty, [In, MarshalAs(UnmanagedType.BStr)] string strItemString, [In] short nAttr);

        [DispId(72)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenDeleteOrderItem([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string OrderID, [In] short nItemIndex);

        [DispId(73)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenDelModifier([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strOrderID, [In] short nItem, [In] short nModifier);

        /// <summary>
        /// Combines the bAdd, strName and Attribute arguments of KitchenAddModifier with an
        /// explicit nItem and nModifier position. Both indexes are shorts.
        /// </summary>
        [DispId(74)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenInsertModifier([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strOrderID, [In] short nItem, [In] short nModifier, [In] bool bAdd, [In, MarshalAs(UnmanagedType.BStr)] string strName, [In] short Attribute);

        [DispId(75)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenSetBackgroundChar([In] short Address, [In] short nHorizontal, [In] short nVertical, [In] short nCross);

        [DispId(76)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenSendBottomMessage([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strInfo, [In] short nAttr);

        [DispId(77)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenHideBottomMessage([In] short Address);

        [DispId(78)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenModifyItemModifierAttr([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string OrderID, [In] short nItemIndex, [In] short nModifierIndex, [In] short nAttr);

        [DispId(79)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenModifyItemModifierString([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string OrderID, [In] short nItemIndex, [In] short nModifierIndex, [In, MarshalAs(UnmanagedType.BStr)] string strModifierName);

        [DispId(80)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenCheckSingleUserMode([In] short Address);

        [DispId(81)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenMultiUserGetAutoArrange([In] short Address);

        [DispId(82)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern short KitchenGetSquareNumber([In] short Address);

        [DispId(83)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenSetDisplayPanelNumber([In] short Address, [In] bool bShow, [In] short Attribute);

        /// <summary>
        /// The target is chosen by strOrderID, nItem and nModifier, and bFlash is converted to a
        /// COM boolean. The two interval shorts in KitchenSetFlashFrequency are set separately.
        /// </summary>
        [DispId(84)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenSetFlash([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strOrderID, [In] short nItem, [In] short nModifier, [In] bool bFlash);

        [DispId(85)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenSetFlashFrequency([In] short Address, [In] short nFlashInterval, [In] short nShowHideInterval);

        [DispId(86)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsSetBlink([In] short Address, [In] bool bBlink);

        /// <summary>
        /// The rectangle, the attribute and the caption are all given in one call. The title,
        /// items, visibility, scrolling and clearing of the sum panel each have their own method
        /// with the same leading Address.
        /// </summary>
        [DispId(87)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenCreateSumPanel([In] short Address, [In] short X, [In] short Y, [In] short Width, [In] short Height, [In] short Attribute, [In, MarshalAs(UnmanagedType.BStr)] string strCaption);

        [DispId(88)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenSetSumPanelTitle([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strTitle, [In] short Attribute);

        [DispId(89)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenAddSumPanelItem([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strItem, [In] short Attribute);

        [DispId(90)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenShowSumPanel([In] short Address, [In] bool bShow);

        [DispId(91)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenScrollSumPanelUp([In] short Address, [In] short nLine);

        [DispId(92)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenScrollSumPanelDown([In] short Address, [In] short nLine);

        [DispId(93)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenClearSumPanel([In] short Address);

        [DispId(94)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenEnablePanelFooterMsg([In] short Address, [In] bool bEnable);

        [DispId(95)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenAddItemNote([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strOrderID, [In, MarshalAs(UnmanagedType.BStr)] string strNote, [In] short Attribute);

        [DispId(96)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenAddOrderFooterMsg([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strOrderID, [In] short nPanel, [In, MarshalAs(UnmanagedType.BStr)] string strNote, [In] short Attribute);

        [DispId(97)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenInsertItemNote([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strOrderID, [In] short nItem, [In] short nModifier, [In, MarshalAs(UnmanagedType.BStr)] string strName, [In] short Attribute);

        /// <summary>
        /// IP_Address is sent as a BSTR. Port_Number is a short, so port numbers above 32767 do not
        /// fit the parameter type. KmRemoveStation at DispId 99 takes only the Address.
        /// </summary>
        [DispId(98)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KmAddStation([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string IP_Address, [In] short Port_Number);

        [DispId(99)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KmRemoveStation([In] short Address);

        /// <summary>
        /// Unlike KsDisplayString, which takes one Attribute, this takes BAttr and FAttr as two
        /// separate shorts. Passing them in the wrong order still compiles.
        /// </summary>
        [DispId(100)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsDisplayStringWith256Color([In] short Address, [In] short X, [In] short Y, [In, MarshalAs(UnmanagedType.BStr)] string strShow, [In] short BAttr, [In] short FAttr);

        /// <summary>
        /// Returns only a bool and carries no data. The caller gets nothing back but that flag from
        /// this call itself.
        /// </summary>
        [DispId(101)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsRequestTimerValue([In] short Address, [In] short TimerNumber);

        [DispId(102)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsDisplayStringAtStatusLine([In] short Address, [In] short X, [In, MarshalAs(UnmanagedType.BStr)] string strShow, [In] short BAttr, [In] short FAttr);

        [DispId(103)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsRequestKeyboardStatus([In] short Address);

        [DispId(104)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsSetEthernetIconOn([In] short Address);

        [DispId(105)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsSetEthernetIconOff([In] short Address);

        [DispId(106)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsSetKeyboardIconOn([In] short Address);

        [DispId(107)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsSetKeyboardIconOff([In] short Address);

        /// <summary>
        /// Takes ten shorts in a row: X, Y, Width, Height, Columns, Rows, PanelAttr, BorderAttr and
        /// Style after Address. A misordered argument still compiles, so named arguments are the
        /// safer way to call it.
        /// </summary>
        [DispId(108)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsDrawPanelsWith256Color([In] short Address, [In] short X, [In] short Y, [In] short Width, [In] short Height, [In] short Columns, [In] short Rows, [In] short PanelAttr, [In] short BorderAttr, [In] short Style);

        [DispId(109)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsClearWindowsAreaWith256Color([In] short Address, [In] short X, [In] short Y, [In] short Width, [In] short Height, [In] short Attribute);

        [DispId(110)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsBeepWithPitch([In] short Address, [In] short Duration, [In] short Pitch);

        [DispId(111)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsRequestRS232PortStatus([In] short Address, [In] short COMPort);

        [DispId(112)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsRequestRS232DriverSetting([In] short Address);

        [DispId(113)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsCodePageSelect([In] short Address, [In] short CodePage);

        [DispId(114)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsRequestVersion([In] short Address);

        /// <summary>
        /// Spelled KSSendRS232COM2String with an upper-case S, unlike KsSendRS232String. C# names
        /// are case-sensitive, so callers must use this exact spelling.
        /// </summary>
        [DispId(115)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KSSendRS232COM2String([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strRS232);

        /// <summary>
        /// Hour, minute and second go as three separate shorts. The signature applies no range
        /// check, so any value from -32768 to 32767 reaches the control unchanged.
        /// </summary>
        [DispId(116)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsSetTimer([In] short Address, [In] short TimerNumber, [In] short nHour, [In] short nMinute, [In] short nSecond);

        [DispId(117)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsDisplayTimer([In] short Address, [In] short TimerNumber, [In] short X, [In] short Y, [In] short BAttr, [In] short FAttr);

        [DispId(118)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KsHideTimer([In] short Address, [In] short TimerNumber);

        /// <summary>
        /// Takes no Address and no arguments at all, and returns the control's bool result.
        /// </summary>
        [DispId(119)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KmReset();

        /// <summary>
        /// Returns a short count for one item of one order, a companion to KitchenGetItemContent,
        /// which picks an entry by nSubItem.
        /// </summary>
        [DispId(120)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern short KitchenGetItemContentCount([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string strOrderID, [In] short nItem);

        /// <summary>
        /// Works like KitchenGetOrderItem but adds nSubItem and has no quantity output. strName and
        /// nAttr are In/Out ref parameters: the caller's values are sent and then overwritten by
        /// the control's. strName is marshaled as a BSTR both ways.
        /// </summary>
        [DispId(121)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenGetItemContent(
            [In] short Address,
            [In, MarshalAs(UnmanagedType.BStr)] string strOrderID,
            [In] short nItem,
            [In] short nSubItem,
            [In, Out, MarshalAs(UnmanagedType.BStr)] ref string strName,
            [In, Out] ref short nAttr);

        /// <summary>
        /// Takes no Address and returns void. sTitle is sent as a BSTR that the runtime frees after
        /// the call.
        /// </summary>
        [DispId(122)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern void KmSetTitle([In, MarshalAs(UnmanagedType.BStr)] string sTitle);

        /// <summary>
        /// The only int parameter in the class and one of the few methods without an Address.
        /// Values outside the short range used elsewhere are therefore accepted by the signature.
        /// </summary>
        [DispId(123)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern bool KitchenSetPingTimerInterval([In] int nms);

        /// <summary>
        /// UnmanagedType.Struct on an object parameter marshals it as a VARIANT. The runtime picks
        /// the VARIANT type from the managed value, for example VT_I4 for an int and VT_BSTR for a
        /// string, and null becomes an empty VARIANT. The method returns void.
        /// </summary>
        [DispId(124)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern void test([In, MarshalAs(UnmanagedType.Struct)] object a);

        /// <summary>
        /// Returns a short rather than the bool returned by KitchenDeleteOrderItem, so callers
        /// cannot test its result the same way.
        /// </summary>
        [DispId(125)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern short KitchenDeleteAllOrderItems([In] short Address, [In, MarshalAs(UnmanagedType.BStr)] string OrderID);

        /// <summary>
        /// DispId -552 is the standard DISPID_ABOUTBOX reserved for ActiveX controls, which lets
        /// containers find this member by that fixed number.
        /// </summary>
        [DispId(-552)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [PreserveSig]
        public virtual extern void AboutBox();

        /// <summary>
        /// Both accessors are runtime-supplied and call into the control. The value travels as a
        /// 32-bit unsigned integer under dispatch ID 1.
        /// </summary>
        [DispId(1)]
        public virtual extern uint BackColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Each event is extern and is wired by the runtime through the _DLS6Events source
        /// interface. Adding the first handler connects a sink to the control's connection point,
        /// and removing the last one disconnects it. Each delegate type sets its own handler
        /// signature.
        /// </summary>
        public virtual extern event _DLS6Events_OnKsReturnKeyEventHandler OnKsReturnKey;
        public virtual extern event _DLS6Events_OnKsReturnStringEventHandler OnKsReturnString;
        public virtual extern event _DLS6Events_OnKsReturnRS232DataEventHandler OnKsReturnRS232Data;
        public virtual extern event _DLS6Events_OnKsRS232BufferFullEventHandler OnKsRS232BufferFull;
        /// <summary>
        /// Event names mix the OnKs and OnKS prefixes, as here against OnKsReturnKey. C# is
        /// case-sensitive, so subscribe with the exact spelling.
        /// </summary>
        public virtual extern event _DLS6Events_OnKSReturnTouchDownEventHandler OnKSReturnTouchDown;
        public virtual extern event _DLS6Events_OnKSReturnTouchUpEventHandler OnKSReturnTouchUp;
        public virtual extern event _DLS6Events_OnKSReturnRS232PortStatusEventHandler OnKSReturnRS232PortStatus;
        public virtual extern event _DLS6Events_OnKSReturnRS232COM2DataEventHandler OnKSReturnRS232COM2Data;
        public virtual extern event _DLS6Events_OnKSRS232COM2BufferFullEventHandler OnKSRS232COM2BufferFull;
        public virtual extern event _DLS6Events_OnKSReturnRS232DriverSettingEventHandler OnKSReturnRS232DriverSetting;
        public virtual extern event _DLS6Events_OnKSReturnTimerEventHandler OnKSReturnTimer;
        /// <summary>
        /// OnKsConnected and OnKsDisconnected use lower-case Ks like the first four events, unlike
        /// the OnKS events between them.
        /// </summary>
        public virtual extern event _DLS6Events_OnKsConnectedEventHandler OnKsConnected;
        public virtual extern event _DLS6Events_OnKsDisconnectedEventHandler OnKsDisconnected;
        /// <summary>
        /// None of the events carries a DispId attribute here. Their numbering belongs to the
        /// _DLS6Events source interface named on the class.
        /// </summary>
        public virtual extern event _DLS6Events_OnKSReturnKbStatusEventHandler OnKSReturnKbStatus;
    }
}
