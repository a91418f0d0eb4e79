/*
 * Turns callbacks that arrive through the COM event interface LS6Lib._DLS6Events into calls on an
 * AxLS6 parent. For every callback, the multicaster copies the raw short and string arguments into
 * a small argument class whose public fields follow the callback's parameter order. It then hands
 * that object to the parent's matching RaiseOnOn method, passing the parent itself as sender. The
 * delegate types give each argument class a handler signature of the (object sender, args) shape.
 * Apart from the parent reference fixed at construction, no state is kept between callbacks.
 */
namespace AxLS6Lib
{
  using System;
  using System.Runtime.InteropServices;


  #region EventArgs

  /// <summary>
  /// Carries the OnKsReturnKey arguments exactly as received; the constructor does no conversion or
  /// range check, so what the shorts mean is decided by the COM source.
  /// </summary>
  public class _DLS6Events_OnKsReturnKeyEvent
  {
    /// <summary>
    /// Every argument class here starts with this same address field, copied unchanged from the
    /// callback's first parameter.
    /// </summary>
    public short address;
    public short ascKeyCode;

    public _DLS6Events_OnKsReturnKeyEvent(short address, short ascKeyCode)
    {
      this.address = address;
      this.ascKeyCode = ascKeyCode;
    }
  }

  /// <summary>
  /// strRet is stored as given with no null or empty check, so handlers should expect whatever
  /// string the COM side delivered.
  /// </summary>
  public class _DLS6Events_OnKsReturnStringEvent
  {
    public short address;
    public string strRet;

    public _DLS6Events_OnKsReturnStringEvent(short address, string strRet)
    {
      this.address = address;
      this.strRet = strRet;
    }
  }

  /// <summary>
  /// Same two-short shape as the COM2 data class below, but a separate type, so the two events
  /// cannot be confused at compile time.
  /// </summary>
  public class _DLS6Events_OnKsReturnRS232DataEvent
  {
    public short address;
    public short code;

    public _DLS6Events_OnKsReturnRS232DataEvent(short address, short code)
    {
      this.address = address;
      this.code = code;
    }
  }

  /// <summary>
  /// Holds only the address, because the buffer-full callback carries no other argument.
  /// </summary>
  public class _DLS6Events_OnKsRS232BufferFullEvent
  {
    public short address;

    public _DLS6Events_OnKsRS232BufferFullEvent(short address)
    {
      this.address = address;
    }
  }

  /// <summary>
  /// Has the same fields as the touch-up class but is a distinct type, so a handler written for one
  /// delegate cannot be attached to the other.
  /// </summary>
  public class _DLS6Events_OnKSReturnTouchDownEvent
  {
    public short address;
    public short x;
    public short y;

    public _DLS6Events_OnKSReturnTouchDownEvent(short address, short x, short y)
    {
      this.address = address;
      this.x = x;
      this.y = y;
    }
  }

  public class _DLS6Events_OnKSReturnTouchUpEvent
  {
    public short address;
    public short x;
    public short y;

    public _DLS6Events_OnKSReturnTouchUpEvent(short address, short x, short y)
    {
      this.address = address;
      this.x = x;
      this.y = y;
    }
  }

  /// <summary>
  /// Keeps cOMPort and status as separate raw shorts, in the order the callback supplies them.
  /// </summary>
  public class _DLS6Events_OnKSReturnRS232PortStatusEvent
  {
    public short address;
    public short cOMPort;
    public short status;

    public _DLS6Events_OnKSReturnRS232PortStatusEvent(short address, short cOMPort, short status)
    {
      this.address = address;
      this.cOMPort = cOMPort;
      this.status = status;
    }
  }

  public class _DLS6Events_OnKSReturnRS232COM2DataEvent
  {
    public short address;
    public short code;

    public _DLS6Events_OnKSReturnRS232COM2DataEvent(short address, short code)
    {
      this.address = address;
      this.code = code;
    }
  }

  public class _DLS6Events_OnKSRS232COM2BufferFullEvent
  {
    public short address;

    public _DLS6Events_OnKSRS232COM2BufferFullEvent(short address)
    {
      this.address = address;
    }
  }

  /// <summary>
  /// cOM1 and cOM2 are stored side by side as received, with no link between them checked here.
  /// </summary>
  public class _DLS6Events_OnKSReturnRS232DriverSettingEvent
  {
    public short address;
    public short cOM1;
    public short cOM2;

    public _DLS6Events_OnKSReturnRS232DriverSettingEvent(short address, short cOM1, short cOM2)
    {
      this.address = address;
      this.cOM1 = cOM1;
      this.cOM2 = cOM2;
    }
  }

  /// <summary>
  /// The five shorts are stored in constructor parameter order; nHour, nMinute and nSecond are not
  /// validated or combined into a time value.
  /// </summary>
  public class _DLS6Events_OnKSReturnTimerEvent
  {
    public short address;
    public short nTimer;
    public short nHour;
    public short nMinute;
    public short nSecond;

    public _DLS6Events_OnKSReturnTimerEvent(short address, short nTimer, short nHour, short nMinute, short nSecond)
    {
      this.address = address;
      this.nTimer = nTimer;
      this.nHour = nHour;
      this.nMinute = nMinute;
      this.nSecond = nSecond;
    }
  }

  /// <summary>
  /// Connected and disconnected each get their own address-only class, so subscribers can tell them
  /// apart by type alone.
  /// </summary>
  public class _DLS6Events_OnKsConnectedEvent
  {
    public short address;

    public _DLS6Events_OnKsConnectedEvent(short address)
    {
      this.address = address;
    }
  }

  public class _DLS6Events_OnKsDisconnectedEvent
  {
    public short address;

    public _DLS6Events_OnKsDisconnectedEvent(short address)
    {
      this.address = address;
    }
  }

  /// <summary>
  /// nStatus is passed through untouched, so a handler sees whatever value the COM source sent.
  /// </summary>
  public class _DLS6Events_OnKSReturnKbStatusEvent
  {
    public short address;
    public short nStatus;

    public _DLS6Events_OnKSReturnKbStatusEvent(short address, short nStatus)
    {
      this.address = address;
      this.nStatus = nStatus;
    }
  }
  #endregion

  #region Delegates

  /// <summary>
  /// Each delegate pairs one argument class with an object sender; the multicaster below always
  /// fills sender with its parent.
  /// </summary>
  public delegate void _DLS6Events_OnKSRS232COM2BufferFullEventHandler(object sender, _DLS6Events_OnKSRS232COM2BufferFullEvent e);
  public delegate void _DLS6Events_OnKSReturnKbStatusEventHandler(object sender, _DLS6Events_OnKSReturnKbStatusEvent e);
  public delegate void _DLS6Events_OnKSReturnRS232COM2DataEventHandler(object sender, _DLS6Events_OnKSReturnRS232COM2DataEvent e);
  public delegate void _DLS6Events_OnKSReturnRS232DriverSettingEventHandler(object sender, _DLS6Events_OnKSReturnRS232DriverSettingEvent e);
  public delegate void _DLS6Events_OnKSReturnRS232PortStatusEventHandler(object sender, _DLS6Events_OnKSReturnRS232PortStatusEvent e);
  public delegate void _DLS6Events_OnKSReturnTimerEventHandler(object sender, _DLS6Events_OnKSReturnTimerEvent e);
  public delegate void _DLS6Events_OnKSReturnTouchDownEventHandler(object sender, _DLS6Events_OnKSReturnTouchDownEvent e);
  public delegate void _DLS6Events_OnKSReturnTouchUpEventHandler(object sender, _DLS6Events_OnKSReturnTouchUpEvent e);
  public delegate void _DLS6Events_OnKsConnectedEventHandler(object sender, _DLS6Events_OnKsConnectedEvent e);
  public delegate void _DLS6Events_OnKsDisconnectedEventHandler(object sender, _DLS6Events_OnKsDisconnectedEvent e);
  public delegate void _DLS6Events_OnKsRS232BufferFullEventHandler(object sender, _DLS6Events_OnKsRS232BufferFullEvent e);
  public delegate void _DLS6Events_OnKsReturnKeyEventHandler(object sender, _DLS6Events_OnKsReturnKeyEvent e);
  public delegate void _DLS6Events_OnKsReturnRS232DataEventHandler(object sender, _DLS6Events_OnKsReturnRS232DataEvent e);
  public delegate void _DLS6Events_OnKsReturnStringEventHandler(object sender, _DLS6Events_OnKsReturnStringEvent e);

  #endregion

  /// <summary>
  /// Handles the COM events from the COM object and delegates them to the
  /// appropriate parents.
  /// </summary>
  /// 
  [ClassInterface(ClassInterfaceType.None)]
  public class AxLS6EventMulticaster : LS6Lib._DLS6Events
  {
    /// <summary>
    /// Set once by the constructor and read by every callback; a null value makes each callback
    /// throw NullReferenceException when it calls the parent's Raise method.
    /// </summary>
    private AxLS6 parent;

    /// <summary>
    /// There is no null check here, so a null parent goes unnoticed until the first COM callback
    /// arrives.
    /// </summary>
    public AxLS6EventMulticaster(AxLS6 parent)
    {
      this.parent = parent;
    }

    // auto-generated event redirection stub

    public virtual void OnKsReturnKey(short address, short ascKeyCode)
    {
      // A new argument object is built on every callback, so two events never share one instance.
      _DLS6Events_OnKsReturnKeyEvent e = new _DLS6Events_OnKsReturnKeyEvent(address, ascKeyCode);
      // The parent, not this sink, is passed as sender, so subscribers see the owning control as
      // the source of the event.
      parent.RaiseOnOnKsReturnKey(parent, e);
    }

    public virtual void OnKsReturnString(short address, string strRet)
    {
      _DLS6Events_OnKsReturnStringEvent e = new _DLS6Events_OnKsReturnStringEvent(address, strRet);
      // The string goes straight from the COM parameter into the argument object, with no copy or
      // trim.
      parent.RaiseOnOnKsReturnString(parent, e);
    }

    public virtual void OnKsReturnRS232Data(short address, short code)
    {
      _DLS6Events_OnKsReturnRS232DataEvent e = new _DLS6Events_OnKsReturnRS232DataEvent(address, code);
      // Data callbacks for the first port go to RaiseOnOnKsReturnRS232Data, while COM2 data
      // further down uses its own method and argument type.
      parent.RaiseOnOnKsReturnRS232Data(parent, e);
    }

    public virtual void OnKsRS232BufferFull(short address)
    {
      _DLS6Events_OnKsRS232BufferFullEvent e = new _DLS6Events_OnKsRS232BufferFullEvent(address);
      parent.RaiseOnOnKsRS232BufferFull(parent, e);
    }

    public virtual void OnKSReturnTouchDown(short address, short x, short y)
    {
      _DLS6Events_OnKSReturnTouchDownEvent e = new _DLS6Events_OnKSReturnTouchDownEvent(address, x, y);
      // x and y are forwarded in the order received, so any coordinate scaling must happen in the
      // handler.
      parent.RaiseOnOnKSReturnTouchDown(parent, e);
    }

    public virtual void OnKSReturnTouchUp(short address, short x, short y)
    {
      _DLS6Events_OnKSReturnTouchUpEvent e = new _DLS6Events_OnKSReturnTouchUpEvent(address, x, y);
      parent.RaiseOnOnKSReturnTouchUp(parent, e);
    }

    public virtual void OnKSReturnRS232PortStatus(short address, short cOMPort, short status)
    {
      _DLS6Events_OnKSReturnRS232PortStatusEvent e = new _DLS6Events_OnKSReturnRS232PortStatusEvent(address, cOMPort, status);
      // Port number and status reach the handler together, in the same order as the callback
      // parameters.
      parent.RaiseOnOnKSReturnRS232PortStatus(parent, e);
    }

    public virtual void OnKSReturnRS232COM2Data(short address, short code)
    {
      _DLS6Events_OnKSReturnRS232COM2DataEvent e = new _DLS6Events_OnKSReturnRS232COM2DataEvent(address, code);
      parent.RaiseOnOnKSReturnRS232COM2Data(parent, e);
    }

    public virtual void OnKSRS232COM2BufferFull(short address)
    {
      _DLS6Events_OnKSRS232COM2BufferFullEvent e = new _DLS6Events_OnKSRS232COM2BufferFullEvent(address);
      // Works like the first-port buffer-full callback, but raises a separate parent method so the
      // two ports stay distinguishable.
      parent.RaiseOnOnKSRS232COM2BufferFull(parent, e);
    }

    public virtual void OnKSReturnRS232DriverSetting(short address, short cOM1, short cOM2)
    {
      _DLS6Events_OnKSReturnRS232DriverSettingEvent e = new _DLS6Events_OnKSReturnRS232DriverSettingEvent(address, cOM1, cOM2);
      parent.RaiseOnOnKSReturnRS232DriverSetting(parent, e);
    }

    public virtual void OnKSReturnTimer(short address, short nTimer, short nHour, short nMinute, short nSecond)
    {
      _DLS6Events_OnKSReturnTimerEvent e = new _DLS6Events_OnKSReturnTimerEvent(address, nTimer, nHour, nMinute, nSecond);
      // Arguments reach the constructor in callback order: address, nTimer, nHour, nMinute,
      // nSecond; swapping any of them here would silently mislabel the fields.
      parent.RaiseOnOnKSReturnTimer(parent, e);
    }

    public virtual void OnKsConnected(short address)
    {
      _DLS6Events_OnKsConnectedEvent e = new _DLS6Events_OnKsConnectedEvent(address);
      // Connection and disconnection each forward only the address through their own Raise method.
      parent.RaiseOnOnKsConnected(parent, e);
    }

    public virtual void OnKsDisconnected(short address)
    {
      _DLS6Events_OnKsDisconnectedEvent e = new _DLS6Events_OnKsDisconnectedEvent(address);
      parent.RaiseOnOnKsDisconnected(parent, e);
    }

    public virtual void OnKSReturnKbStatus(short address, short nStatus)
    {
      _DLS6Events_OnKSReturnKbStatusEvent e = new _DLS6Events_OnKSReturnKbStatusEvent(address, nStatus);
      // The last callback follows the same build-then-raise pattern as all the others, passing
      // nStatus through unchanged.
      parent.RaiseOnOnKSReturnKbStatus(parent, e);
    }

  }
}
