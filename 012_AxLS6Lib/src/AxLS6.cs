/*
 * Wraps one LS6 control, found by its class id, as a Windows Forms control, so a form can call its
 * methods and receive its events as ordinary .NET members. AxHost creates the control and calls
 * AttachInterfaces, which stores the typed interface in ocx. It also calls CreateSink, which
 * connects an AxLS6EventMulticaster to the control's event connection point; under Mono the
 * constructor instead creates the object by ProgId and calls CreateSink itself. Every public
 * method and the CtlBackColor property throws InvalidActiveXStateException while ocx is null;
 * otherwise it forwards its arguments and returns the control's result. Events flow the other way:
 * subscribers sit in per-event delegate fields, and the internal RaiseOnOn methods invoke those
 * fields.
 */
namespace AxLS6Lib
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Runtime.InteropServices;
    using System.Threading;
    using System.Windows.Forms;
    

    /// <summary>
    /// The CLSID attribute tells AxHost which control class to instantiate and matches the string
    /// given to the base constructor. DefaultEvent makes OnKsReturnKey the event the designer wires
    /// up on double-click, and DesignTimeVisible lets the designer show the control.
    /// </summary>
    [DefaultEvent("OnKsReturnKey"), AxHost.ClsidAttribute("{785c818e-3b27-11d6-85f9-52544c194b3e}"), DesignTimeVisibleAttribute(true)]
    public class AxLS6 : AxHost
    {
        /// <summary>
        /// Typed interface to the hosted control. It stays null until AttachInterfaces stores
        /// GetOcx's result or, under Mono, the constructor's ProgId creation succeeds. Every
        /// forwarding member checks it first and throws while it is null.
        /// </summary>
        private LS6Lib._DLS6 ocx;
        /// <summary>
        /// Sink object advised on the control's connection point in CreateSink; it is built with a
        /// reference to this control.
        /// </summary>
        private AxLS6EventMulticaster eventMulticaster;
        /// <summary>
        /// Set only on the COM path of CreateSink, and disconnected by DetachSink.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        /// <summary>
        /// Backing delegate for OnKsReturnKey. Like the thirteen fields after it, it is null while
        /// nobody subscribes, its event's add and remove accessors replace it atomically, and the
        /// matching RaiseOnOn method reads it.
        /// </summary>
        private _DLS6Events_OnKsReturnKeyEventHandler _DLS6Events_OnKsReturnKeyEvent;
        private _DLS6Events_OnKsReturnStringEventHandler _DLS6Events_OnKsReturnStringEvent;
        private _DLS6Events_OnKsReturnRS232DataEventHandler _DLS6Events_OnKsReturnRS232DataEvent;
        private _DLS6Events_OnKsRS232BufferFullEventHandler _DLS6Events_OnKsRS232BufferFullEvent;
        private _DLS6Events_OnKSReturnTouchDownEventHandler _DLS6Events_OnKSReturnTouchDownEvent;
        private _DLS6Events_OnKSReturnTouchUpEventHandler _DLS6Events_OnKSReturnTouchUpEvent;
        private _DLS6Events_OnKSReturnRS232PortStatusEventHandler _DLS6Events_OnKSReturnRS232PortStatusEvent;
        private _DLS6Events_OnKSReturnRS232COM2DataEventHandler _DLS6Events_OnKSReturnRS232COM2DataEvent;
        private _DLS6Events_OnKSRS232COM2BufferFullEventHandler _DLS6Events_OnKSRS232COM2BufferFullEvent;
        private _DLS6Events_OnKSReturnRS232DriverSettingEventHandler _DLS6Events_OnKSReturnRS232DriverSettingEvent;
        private _DLS6Events_OnKSReturnTimerEventHandler _DLS6Events_OnKSReturnTimerEvent;
        private _DLS6Events_OnKsConnectedEventHandler _DLS6Events_OnKsConnectedEvent;
        private _DLS6Events_OnKsDisconnectedEventHandler _DLS6Events_OnKsDisconnectedEvent;
        private _DLS6Events_OnKSReturnKbStatusEventHandler _DLS6Events_OnKSReturnKbStatusEvent;

        /// <summary>
        /// ocx is assigned by AttachInterfaces, not by this constructor, except on Mono. The CLSID
        /// string here is what lets AxHost create the control where ActiveX hosting is available.
        /// </summary>
        public AxLS6() : 
            base("785c818e-3b27-11d6-85f9-52544c194b3e")
        {
            // Registers AboutBox as the about-box action AxHost exposes; AboutBox itself throws if
            // the control was never attached.
            base.SetAboutBoxDelegate(new AboutBoxDelegate(this.AboutBox));
            // Mono's AxHost cannot host an ActiveX control: the control's managed stand-in, found by its ProgId, takes its place.
            if (Type.GetType("Mono.Runtime") != null) try { this.ocx = (LS6Lib._DLS6)Microsoft.VisualBasic.Interaction.CreateObject("LS6Lib.LS6"); this.CreateSink(); } catch (Exception) { }
        }

        /// <summary>
        /// Hidden keeps the designer from writing this value into generated form code, so the color
        /// is read from the control at run time rather than restored from the form. DispId 1 and
        /// the UInt32 alias describe the COM property it maps to.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), ComAliasName("System.UInt32"), DispId(1)]
        public virtual System.Drawing.Color CtlBackColor
        {
            get
            {
                // Reading before the control is attached throws rather than returning a default
                // color.
                if (ocx == null)
                {
                    throw new InvalidActiveXStateException("CtlBackColor", ActiveXInvokeKind.PropertyGet);
                }
                // BackColor holds an OLE color laid out as 0x00BBGGRR. The cast to int keeps its
                // bits in an unchecked context, and FromOle then maps 255 (0x0000FF) to pure red.
                return ColorTranslator.FromOle((int)this.ocx.BackColor);
            }
            set
            {
                if (ocx == null)
                {
                    throw new InvalidActiveXStateException("CtlBackColor", ActiveXInvokeKind.PropertySet);
                }
                // ToOle reverses the mapping, so Color.Red becomes 255, and a system color keeps
                // its high flag bit through the cast to uint.
                this.ocx.BackColor = (uint)ColorTranslator.ToOle(value);
            }
        }

        /// <summary>
        /// Subscriptions go straight into the backing field without a lock, so handlers can be
        /// added or removed from any thread.
        /// </summary>
        public event _DLS6Events_OnKsReturnKeyEventHandler OnKsReturnKey
        {
            add
            {
                _DLS6Events_OnKsReturnKeyEventHandler handler2;
                // Snapshot of the current invocation list. The loop retries until its swap is
                // built on the list that is actually stored.
                _DLS6Events_OnKsReturnKeyEventHandler source = this._DLS6Events_OnKsReturnKeyEvent;
                do
                {
                    handler2 = source;
                    // Combine builds a new list and leaves the old one untouched. Combine(null, h)
                    // is just h, and adding the same h twice makes it run twice per event.
                    _DLS6Events_OnKsReturnKeyEventHandler handler3 = (_DLS6Events_OnKsReturnKeyEventHandler) Delegate.Combine(handler2, value);
                    // CompareExchange stores the new list only if the field still holds the
                    // snapshot, and returns what the field held. Example: this thread adds A while
                    // another adds B. The returned list differs from the snapshot, so the loop
                    // rebuilds from it, and both A and B survive.
                    source = Interlocked.CompareExchange<_DLS6Events_OnKsReturnKeyEventHandler>(ref this._DLS6Events_OnKsReturnKeyEvent, handler3, handler2);
                }
                while (source != handler2);
            }
            // Removal uses the same retry loop, so a concurrent add is not lost.
            remove
            {
                _DLS6Events_OnKsReturnKeyEventHandler handler2;
                _DLS6Events_OnKsReturnKeyEventHandler source = this._DLS6Events_OnKsReturnKeyEvent;
                do
                {
                    handler2 = source;
                    // Remove drops the last occurrence of the handler. Removing one that is absent
                    // leaves the list as it was, and removing the only handler stores null.
                    _DLS6Events_OnKsReturnKeyEventHandler handler3 = (_DLS6Events_OnKsReturnKeyEventHandler) Delegate.Remove(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKsReturnKeyEventHandler>(ref this._DLS6Events_OnKsReturnKeyEvent, handler3, handler2);
                }
                while (source != handler2);
            }
        }

        /// <summary>
        /// Same lock-free pattern as OnKsReturnKey, on its own field. Events never share a field,
        /// so subscriptions to different events do not contend.
        /// </summary>
        public event _DLS6Events_OnKsReturnStringEventHandler OnKsReturnString
        {
            add
            {
                _DLS6Events_OnKsReturnStringEventHandler handler2;
                _DLS6Events_OnKsReturnStringEventHandler source = this._DLS6Events_OnKsReturnStringEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKsReturnStringEventHandler handler3 = (_DLS6Events_OnKsReturnStringEventHandler) Delegate.Combine(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKsReturnStringEventHandler>(ref this._DLS6Events_OnKsReturnStringEvent, handler3, handler2);
                }
                while (source != handler2);
            }
            remove
            {
                _DLS6Events_OnKsReturnStringEventHandler handler2;
                _DLS6Events_OnKsReturnStringEventHandler source = this._DLS6Events_OnKsReturnStringEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKsReturnStringEventHandler handler3 = (_DLS6Events_OnKsReturnStringEventHandler) Delegate.Remove(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKsReturnStringEventHandler>(ref this._DLS6Events_OnKsReturnStringEvent, handler3, handler2);
                }
                while (source != handler2);
            }
        }

        /// <summary>
        /// Handlers here run when RaiseOnOnKsReturnRS232Data is called. Passing null to add or
        /// remove changes nothing, because Combine and Remove return the existing list for a null
        /// argument.
        /// </summary>
        public event _DLS6Events_OnKsReturnRS232DataEventHandler OnKsReturnRS232Data
        {
            add
            {
                _DLS6Events_OnKsReturnRS232DataEventHandler handler2;
                _DLS6Events_OnKsReturnRS232DataEventHandler source = this._DLS6Events_OnKsReturnRS232DataEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKsReturnRS232DataEventHandler handler3 = (_DLS6Events_OnKsReturnRS232DataEventHandler) Delegate.Combine(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKsReturnRS232DataEventHandler>(ref this._DLS6Events_OnKsReturnRS232DataEvent, handler3, handler2);
                }
                while (source != handler2);
            }
            remove
            {
                _DLS6Events_OnKsReturnRS232DataEventHandler handler2;
                _DLS6Events_OnKsReturnRS232DataEventHandler source = this._DLS6Events_OnKsReturnRS232DataEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKsReturnRS232DataEventHandler handler3 = (_DLS6Events_OnKsReturnRS232DataEventHandler) Delegate.Remove(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKsReturnRS232DataEventHandler>(ref this._DLS6Events_OnKsReturnRS232DataEvent, handler3, handler2);
                }
                while (source != handler2);
            }
        }

        /// <summary>
        /// Same retry pattern. The loop ends on its first pass whenever no other thread changed the
        /// field between the read and the exchange.
        /// </summary>
        public event _DLS6Events_OnKsRS232BufferFullEventHandler OnKsRS232BufferFull
        {
            add
            {
                _DLS6Events_OnKsRS232BufferFullEventHandler handler2;
                _DLS6Events_OnKsRS232BufferFullEventHandler source = this._DLS6Events_OnKsRS232BufferFullEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKsRS232BufferFullEventHandler handler3 = (_DLS6Events_OnKsRS232BufferFullEventHandler) Delegate.Combine(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKsRS232BufferFullEventHandler>(ref this._DLS6Events_OnKsRS232BufferFullEvent, handler3, handler2);
                }
                while (source != handler2);
            }
            remove
            {
                _DLS6Events_OnKsRS232BufferFullEventHandler handler2;
                _DLS6Events_OnKsRS232BufferFullEventHandler source = this._DLS6Events_OnKsRS232BufferFullEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKsRS232BufferFullEventHandler handler3 = (_DLS6Events_OnKsRS232BufferFullEventHandler) Delegate.Remove(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKsRS232BufferFullEventHandler>(ref this._DLS6Events_OnKsRS232BufferFullEvent, handler3, handler2);
                }
                while (source != handler2);
            }
        }

        /// <summary>
        /// The name uses OnKS rather than OnKs, so code that subscribes by name must use this exact
        /// spelling.
        /// </summary>
        public event _DLS6Events_OnKSReturnTouchDownEventHandler OnKSReturnTouchDown
        {
            add
            {
                _DLS6Events_OnKSReturnTouchDownEventHandler handler2;
                _DLS6Events_OnKSReturnTouchDownEventHandler source = this._DLS6Events_OnKSReturnTouchDownEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKSReturnTouchDownEventHandler handler3 = (_DLS6Events_OnKSReturnTouchDownEventHandler) Delegate.Combine(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKSReturnTouchDownEventHandler>(ref this._DLS6Events_OnKSReturnTouchDownEvent, handler3, handler2);
                }
                while (source != handler2);
            }
            remove
            {
                _DLS6Events_OnKSReturnTouchDownEventHandler handler2;
                _DLS6Events_OnKSReturnTouchDownEventHandler source = this._DLS6Events_OnKSReturnTouchDownEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKSReturnTouchDownEventHandler handler3 = (_DLS6Events_OnKSReturnTouchDownEventHandler) Delegate.Remove(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKSReturnTouchDownEventHandler>(ref this._DLS6Events_OnKSReturnTouchDownEvent, handler3, handler2);
                }
                while (source != handler2);
            }
        }

        /// <summary>
        /// Independent of OnKSReturnTouchDown: each event has its own field, so a handler for one
        /// never receives the other's events.
        /// </summary>
        public event _DLS6Events_OnKSReturnTouchUpEventHandler OnKSReturnTouchUp
        {
            add
            {
                _DLS6Events_OnKSReturnTouchUpEventHandler handler2;
                _DLS6Events_OnKSReturnTouchUpEventHandler source = this._DLS6Events_OnKSReturnTouchUpEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKSReturnTouchUpEventHandler handler3 = (_DLS6Events_OnKSReturnTouchUpEventHandler) Delegate.Combine(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKSReturnTouchUpEventHandler>(ref this._DLS6Events_OnKSReturnTouchUpEvent, handler3, handler2);
                }
                while (source != handler2);
            }
            remove
            {
                _DLS6Events_OnKSReturnTouchUpEventHandler handler2;
                _DLS6Events_OnKSReturnTouchUpEventHandler source = this._DLS6Events_OnKSReturnTouchUpEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKSReturnTouchUpEventHandler handler3 = (_DLS6Events_OnKSReturnTouchUpEventHandler) Delegate.Remove(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKSReturnTouchUpEventHandler>(ref this._DLS6Events_OnKSReturnTouchUpEvent, handler3, handler2);
                }
                while (source != handler2);
            }
        }

        /// <summary>
        /// An event already being raised keeps using the list it read, because each add or remove
        /// installs a new delegate instead of changing the old one.
        /// </summary>
        public event _DLS6Events_OnKSReturnRS232PortStatusEventHandler OnKSReturnRS232PortStatus
        {
            add
            {
                _DLS6Events_OnKSReturnRS232PortStatusEventHandler handler2;
                _DLS6Events_OnKSReturnRS232PortStatusEventHandler source = this._DLS6Events_OnKSReturnRS232PortStatusEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKSReturnRS232PortStatusEventHandler handler3 = (_DLS6Events_OnKSReturnRS232PortStatusEventHandler) Delegate.Combine(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKSReturnRS232PortStatusEventHandler>(ref this._DLS6Events_OnKSReturnRS232PortStatusEvent, handler3, handler2);
                }
                while (source != handler2);
            }
            remove
            {
                _DLS6Events_OnKSReturnRS232PortStatusEventHandler handler2;
                _DLS6Events_OnKSReturnRS232PortStatusEventHandler source = this._DLS6Events_OnKSReturnRS232PortStatusEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKSReturnRS232PortStatusEventHandler handler3 = (_DLS6Events_OnKSReturnRS232PortStatusEventHandler) Delegate.Remove(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKSReturnRS232PortStatusEventHandler>(ref this._DLS6Events_OnKSReturnRS232PortStatusEvent, handler3, handler2);
                }
                while (source != handler2);
            }
        }

        /// <summary>
        /// COM2 data has its own event, separate from OnKsReturnRS232Data, with the same
        /// subscription loop.
        /// </summary>
        public event _DLS6Events_OnKSReturnRS232COM2DataEventHandler OnKSReturnRS232COM2Data
        {
            add
            {
                _DLS6Events_OnKSReturnRS232COM2DataEventHandler handler2;
                _DLS6Events_OnKSReturnRS232COM2DataEventHandler source = this._DLS6Events_OnKSReturnRS232COM2DataEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKSReturnRS232COM2DataEventHandler handler3 = (_DLS6Events_OnKSReturnRS232COM2DataEventHandler) Delegate.Combine(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKSReturnRS232COM2DataEventHandler>(ref this._DLS6Events_OnKSReturnRS232COM2DataEvent, handler3, handler2);
                }
                while (source != handler2);
            }
            remove
            {
                _DLS6Events_OnKSReturnRS232COM2DataEventHandler handler2;
                _DLS6Events_OnKSReturnRS232COM2DataEventHandler source = this._DLS6Events_OnKSReturnRS232COM2DataEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKSReturnRS232COM2DataEventHandler handler3 = (_DLS6Events_OnKSReturnRS232COM2DataEventHandler) Delegate.Remove(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKSReturnRS232COM2DataEventHandler>(ref this._DLS6Events_OnKSReturnRS232COM2DataEvent, handler3, handler2);
                }
                while (source != handler2);
            }
        }

        /// <summary>
        /// Kept apart from OnKsRS232BufferFull in its own field, so each buffer-full event can be
        /// handled separately.
        /// </summary>
        public event _DLS6Events_OnKSRS232COM2BufferFullEventHandler OnKSRS232COM2BufferFull
        {
            add
            {
                _DLS6Events_OnKSRS232COM2BufferFullEventHandler handler2;
                _DLS6Events_OnKSRS232COM2BufferFullEventHandler source = this._DLS6Events_OnKSRS232COM2BufferFullEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKSRS232COM2BufferFullEventHandler handler3 = (_DLS6Events_OnKSRS232COM2BufferFullEventHandler) Delegate.Combine(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKSRS232COM2BufferFullEventHandler>(ref this._DLS6Events_OnKSRS232COM2BufferFullEvent, handler3, handler2);
                }
                while (source != handler2);
            }
            remove
            {
                _DLS6Events_OnKSRS232COM2BufferFullEventHandler handler2;
                _DLS6Events_OnKSRS232COM2BufferFullEventHandler source = this._DLS6Events_OnKSRS232COM2BufferFullEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKSRS232COM2BufferFullEventHandler handler3 = (_DLS6Events_OnKSRS232COM2BufferFullEventHandler) Delegate.Remove(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKSRS232COM2BufferFullEventHandler>(ref this._DLS6Events_OnKSRS232COM2BufferFullEvent, handler3, handler2);
                }
                while (source != handler2);
            }
        }

        /// <summary>
        /// Same accessors. Subscribing from inside a handler is allowed, since the accessors take
        /// no lock that a raise could hold.
        /// </summary>
        public event _DLS6Events_OnKSReturnRS232DriverSettingEventHandler OnKSReturnRS232DriverSetting
        {
            add
            {
                _DLS6Events_OnKSReturnRS232DriverSettingEventHandler handler2;
                _DLS6Events_OnKSReturnRS232DriverSettingEventHandler source = this._DLS6Events_OnKSReturnRS232DriverSettingEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKSReturnRS232DriverSettingEventHandler handler3 = (_DLS6Events_OnKSReturnRS232DriverSettingEventHandler) Delegate.Combine(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKSReturnRS232DriverSettingEventHandler>(ref this._DLS6Events_OnKSReturnRS232DriverSettingEvent, handler3, handler2);
                }
                while (source != handler2);
            }
            remove
            {
                _DLS6Events_OnKSReturnRS232DriverSettingEventHandler handler2;
                _DLS6Events_OnKSReturnRS232DriverSettingEventHandler source = this._DLS6Events_OnKSReturnRS232DriverSettingEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKSReturnRS232DriverSettingEventHandler handler3 = (_DLS6Events_OnKSReturnRS232DriverSettingEventHandler) Delegate.Remove(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKSReturnRS232DriverSettingEventHandler>(ref this._DLS6Events_OnKSReturnRS232DriverSettingEvent, handler3, handler2);
                }
                while (source != handler2);
            }
        }

        /// <summary>
        /// Timer events use the same loop. The handler type fixes which argument class
        /// RaiseOnOnKSReturnTimer passes.
        /// </summary>
        public event _DLS6Events_OnKSReturnTimerEventHandler OnKSReturnTimer
        {
            add
            {
                _DLS6Events_OnKSReturnTimerEventHandler handler2;
                _DLS6Events_OnKSReturnTimerEventHandler source = this._DLS6Events_OnKSReturnTimerEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKSReturnTimerEventHandler handler3 = (_DLS6Events_OnKSReturnTimerEventHandler) Delegate.Combine(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKSReturnTimerEventHandler>(ref this._DLS6Events_OnKSReturnTimerEvent, handler3, handler2);
                }
                while (source != handler2);
            }
            remove
            {
                _DLS6Events_OnKSReturnTimerEventHandler handler2;
                _DLS6Events_OnKSReturnTimerEventHandler source = this._DLS6Events_OnKSReturnTimerEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKSReturnTimerEventHandler handler3 = (_DLS6Events_OnKSReturnTimerEventHandler) Delegate.Remove(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKSReturnTimerEventHandler>(ref this._DLS6Events_OnKSReturnTimerEvent, handler3, handler2);
                }
                while (source != handler2);
            }
        }

        /// <summary>
        /// Subscribers run when RaiseOnOnKsConnected is invoked; the add and remove loops match the
        /// other events.
        /// </summary>
        public event _DLS6Events_OnKsConnectedEventHandler OnKsConnected
        {
            add
            {
                _DLS6Events_OnKsConnectedEventHandler handler2;
                _DLS6Events_OnKsConnectedEventHandler source = this._DLS6Events_OnKsConnectedEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKsConnectedEventHandler handler3 = (_DLS6Events_OnKsConnectedEventHandler) Delegate.Combine(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKsConnectedEventHandler>(ref this._DLS6Events_OnKsConnectedEvent, handler3, handler2);
                }
                while (source != handler2);
            }
            remove
            {
                _DLS6Events_OnKsConnectedEventHandler handler2;
                _DLS6Events_OnKsConnectedEventHandler source = this._DLS6Events_OnKsConnectedEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKsConnectedEventHandler handler3 = (_DLS6Events_OnKsConnectedEventHandler) Delegate.Remove(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKsConnectedEventHandler>(ref this._DLS6Events_OnKsConnectedEvent, handler3, handler2);
                }
                while (source != handler2);
            }
        }

        /// <summary>
        /// Paired in name with OnKsConnected but stored in its own field, so unsubscribing from one
        /// leaves the other intact.
        /// </summary>
        public event _DLS6Events_OnKsDisconnectedEventHandler OnKsDisconnected
        {
            add
            {
                _DLS6Events_OnKsDisconnectedEventHandler handler2;
                _DLS6Events_OnKsDisconnectedEventHandler source = this._DLS6Events_OnKsDisconnectedEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKsDisconnectedEventHandler handler3 = (_DLS6Events_OnKsDisconnectedEventHandler) Delegate.Combine(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKsDisconnectedEventHandler>(ref this._DLS6Events_OnKsDisconnectedEvent, handler3, handler2);
                }
                while (source != handler2);
            }
            remove
            {
                _DLS6Events_OnKsDisconnectedEventHandler handler2;
                _DLS6Events_OnKsDisconnectedEventHandler source = this._DLS6Events_OnKsDisconnectedEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKsDisconnectedEventHandler handler3 = (_DLS6Events_OnKsDisconnectedEventHandler) Delegate.Remove(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKsDisconnectedEventHandler>(ref this._DLS6Events_OnKsDisconnectedEvent, handler3, handler2);
                }
                while (source != handler2);
            }
        }

        /// <summary>
        /// Last of the fourteen events, using the same compare-and-swap subscription as the rest.
        /// </summary>
        public event _DLS6Events_OnKSReturnKbStatusEventHandler OnKSReturnKbStatus
        {
            add
            {
                _DLS6Events_OnKSReturnKbStatusEventHandler handler2;
                _DLS6Events_OnKSReturnKbStatusEventHandler source = this._DLS6Events_OnKSReturnKbStatusEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKSReturnKbStatusEventHandler handler3 = (_DLS6Events_OnKSReturnKbStatusEventHandler) Delegate.Combine(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKSReturnKbStatusEventHandler>(ref this._DLS6Events_OnKSReturnKbStatusEvent, handler3, handler2);
                }
                while (source != handler2);
            }
            remove
            {
                _DLS6Events_OnKSReturnKbStatusEventHandler handler2;
                _DLS6Events_OnKSReturnKbStatusEventHandler source = this._DLS6Events_OnKSReturnKbStatusEvent;
                do
                {
                    handler2 = source;
                    _DLS6Events_OnKSReturnKbStatusEventHandler handler3 = (_DLS6Events_OnKSReturnKbStatusEventHandler) Delegate.Remove(handler2, value);
                    source = Interlocked.CompareExchange<_DLS6Events_OnKSReturnKbStatusEventHandler>(ref this._DLS6Events_OnKSReturnKbStatusEvent, handler3, handler2);
                }
                while (source != handler2);
            }
        }


        /// <summary>
        /// Like each public method from here to KitchenSetFlash, it throws
        /// InvalidActiveXStateException naming itself when ocx is null. Otherwise it hands its
        /// three shorts to the control unchanged.
        /// </summary>
        public virtual bool KitchenSetFlashFrequency(short address, short nFlashInterval, short nShowHideInterval)
        {
            // The guard runs first so no argument reaches a control that was never attached. The
            // exception names the member, which shows the caller which call came too early.
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenSetFlashFrequency", ActiveXInvokeKind.MethodInvoke);
            }
            // The bool comes straight from the control; the wrapper neither interprets false nor
            // retries.
            bool ret =  this.ocx.KitchenSetFlashFrequency(address, nFlashInterval, nShowHideInterval);
            return ret;
        }

        /// <summary>
        /// The address and the bBlink flag go through as given, and the control's bool is returned
        /// unchanged.
        /// </summary>
        public virtual bool KsSetBlink(short address, bool bBlink)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsSetBlink", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsSetBlink(address, bBlink);
            return ret;
        }

        /// <summary>
        /// Forwards the address, then x, y, width and height, then the attribute and the caption.
        /// Swapping two short arguments still compiles, so the order matters.
        /// </summary>
        public virtual bool KitchenCreateSumPanel(short address, short x, short y, short width, short height, short attribute, string strCaption)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenCreateSumPanel", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenCreateSumPanel(address, x, y, width, height, attribute, strCaption);
            return ret;
        }

        /// <summary>
        /// The title string comes before the attribute here; both follow the address.
        /// </summary>
        public virtual bool KitchenSetSumPanelTitle(short address, string strTitle, short attribute)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenSetSumPanelTitle", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenSetSumPanelTitle(address, strTitle, attribute);
            return ret;
        }

        /// <summary>
        /// Forwards one item string and its attribute. Any acceptance or rejection is decided by
        /// the control and reported only through the bool.
        /// </summary>
        public virtual bool KitchenAddSumPanelItem(short address, string strItem, short attribute)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenAddSumPanelItem", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenAddSumPanelItem(address, strItem, attribute);
            return ret;
        }

        /// <summary>
        /// bShow is passed as a bool, so showing and hiding both go through this one call.
        /// </summary>
        public virtual bool KitchenShowSumPanel(short address, bool bShow)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenShowSumPanel", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenShowSumPanel(address, bShow);
            return ret;
        }

        /// <summary>
        /// nLine is forwarded as given. The wrapper checks neither its sign nor its range, so those
        /// rules rest with the control.
        /// </summary>
        public virtual bool KitchenScrollSumPanelUp(short address, short nLine)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenScrollSumPanelUp", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenScrollSumPanelUp(address, nLine);
            return ret;
        }

        /// <summary>
        /// Counterpart of KitchenScrollSumPanelUp, with the same two arguments and the same
        /// unchecked nLine.
        /// </summary>
        public virtual bool KitchenScrollSumPanelDown(short address, short nLine)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenScrollSumPanelDown", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenScrollSumPanelDown(address, nLine);
            return ret;
        }

        /// <summary>
        /// Takes only the address and returns the control's bool as-is.
        /// </summary>
        public virtual bool KitchenClearSumPanel(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenClearSumPanel", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenClearSumPanel(address);
            return ret;
        }

        /// <summary>
        /// bEnable goes through as a bool. The wrapper keeps no state, so the current setting lives
        /// only in the control.
        /// </summary>
        public virtual bool KitchenEnablePanelFooterMsg(short address, bool bEnable)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenEnablePanelFooterMsg", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenEnablePanelFooterMsg(address, bEnable);
            return ret;
        }

        /// <summary>
        /// The order ID and the note are strings passed by value. No null or empty check happens
        /// here.
        /// </summary>
        public virtual bool KitchenAddItemNote(short address, string strOrderID, string strNote, short attribute)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenAddItemNote", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenAddItemNote(address, strOrderID, strNote, attribute);
            return ret;
        }

        /// <summary>
        /// Unlike KitchenAddItemNote, this takes a panel number between the order ID and the note;
        /// all five values reach the control in this order.
        /// </summary>
        public virtual bool KitchenAddOrderFooterMsg(short address, string strOrderID, short nPanel, string strNote, short attribute)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenAddOrderFooterMsg", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenAddOrderFooterMsg(address, strOrderID, nPanel, strNote, attribute);
            return ret;
        }

        /// <summary>
        /// nItem and nModifier are forwarded without range checks; whatever they refer to is
        /// resolved by the control.
        /// </summary>
        public virtual bool KitchenInsertItemNote(short address, string strOrderID, short nItem, short nModifier, string strName, short attribute)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenInsertItemNote", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenInsertItemNote(address, strOrderID, nItem, nModifier, strName, attribute);
            return ret;
        }

        /// <summary>
        /// The IP address travels as a string and the port as a short. This signature can carry
        /// ports only up to 32767, so a value such as 50000 does not fit the type.
        /// </summary>
        public virtual bool KmAddStation(short address, string iP_Address, short port_Number)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KmAddStation", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KmAddStation(address, iP_Address, port_Number);
            return ret;
        }

        /// <summary>
        /// Only the address is sent. The wrapper keeps no list of stations, so it cannot tell
        /// whether that address was ever added.
        /// </summary>
        public virtual bool KmRemoveStation(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KmRemoveStation", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KmRemoveStation(address);
            return ret;
        }

        /// <summary>
        /// Takes two attribute shorts, bAttr then fAttr, after the text; both reach the control in
        /// that order.
        /// </summary>
        public virtual bool KsDisplayStringWith256Color(short address, short x, short y, string strShow, short bAttr, short fAttr)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsDisplayStringWith256Color", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsDisplayStringWith256Color(address, x, y, strShow, bAttr, fAttr);
            return ret;
        }

        /// <summary>
        /// Returns only the control's bool; timerNumber goes through unchecked.
        /// </summary>
        public virtual bool KsRequestTimerValue(short address, short timerNumber)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsRequestTimerValue", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsRequestTimerValue(address, timerNumber);
            return ret;
        }

        /// <summary>
        /// Unlike KsDisplayStringWith256Color there is no y argument: x, the text and the two
        /// attributes follow the address.
        /// </summary>
        public virtual bool KsDisplayStringAtStatusLine(short address, short x, string strShow, short bAttr, short fAttr)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsDisplayStringAtStatusLine", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsDisplayStringAtStatusLine(address, x, strShow, bAttr, fAttr);
            return ret;
        }

        /// <summary>
        /// Forwards only the address; the bool result is the control's.
        /// </summary>
        public virtual bool KsRequestKeyboardStatus(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsRequestKeyboardStatus", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsRequestKeyboardStatus(address);
            return ret;
        }

        /// <summary>
        /// On and off are separate calls that each take only the address.
        /// </summary>
        public virtual bool KsSetEthernetIconOn(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsSetEthernetIconOn", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsSetEthernetIconOn(address);
            return ret;
        }

        /// <summary>
        /// Counterpart of KsSetEthernetIconOn, with the same single argument.
        /// </summary>
        public virtual bool KsSetEthernetIconOff(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsSetEthernetIconOff", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsSetEthernetIconOff(address);
            return ret;
        }

        /// <summary>
        /// Same shape as the ethernet icon calls: the address in, the control's bool out.
        /// </summary>
        public virtual bool KsSetKeyboardIconOn(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsSetKeyboardIconOn", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsSetKeyboardIconOn(address);
            return ret;
        }

        /// <summary>
        /// Counterpart of KsSetKeyboardIconOn.
        /// </summary>
        public virtual bool KsSetKeyboardIconOff(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsSetKeyboardIconOff", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsSetKeyboardIconOff(address);
            return ret;
        }

        /// <summary>
        /// Ten shorts in one call: address, x, y, width, height, columns, rows, then panelAttr,
        /// borderAttr and style. The line break inside the call does not change the order
        /// forwarded.
        /// </summary>
        public virtual bool KsDrawPanelsWith256Color(short address, short x, short y, short width, short height, short columns, short rows, short panelAttr, short borderAttr, short style)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsDrawPanelsWith256Color", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsDrawPanelsWith256Color(address, x, y, width, height, columns, rows, 
                panelAttr, borderAttr, style);
            return ret;
        }

        /// <summary>
        /// Takes a rectangle as x, y, width and height plus one attribute, all forwarded as given.
        /// </summary>
        public virtual bool KsClearWindowsAreaWith256Color(short address, short x, short y, short width, short height, 
            short attribute)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsClearWindowsAreaWith256Color", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsClearWindowsAreaWith256Color(address, x, y, width, height, attribute);
            return ret;
        }

        /// <summary>
        /// duration and pitch are shorts passed in that order after the address; swapping them
        /// would still compile.
        /// </summary>
        public virtual bool KsBeepWithPitch(short address, short duration, short pitch)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsBeepWithPitch", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsBeepWithPitch(address, duration, pitch);
            return ret;
        }

        /// <summary>
        /// cOMPort goes through as a short; the wrapper does not limit it to particular port
        /// numbers.
        /// </summary>
        public virtual bool KsRequestRS232PortStatus(short address, short cOMPort)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsRequestRS232PortStatus", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsRequestRS232PortStatus(address, cOMPort);
            return ret;
        }

        /// <summary>
        /// Only the address is sent. The return is the control's bool; no setting value comes back
        /// through this method.
        /// </summary>
        public virtual bool KsRequestRS232DriverSetting(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsRequestRS232DriverSetting", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsRequestRS232DriverSetting(address);
            return ret;
        }

        /// <summary>
        /// codePage is a short, so a code page number must lie between -32768 and 32767 at this
        /// signature; 65001, for example, does not fit.
        /// </summary>
        public virtual bool KsCodePageSelect(short address, short codePage)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsCodePageSelect", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsCodePageSelect(address, codePage);
            return ret;
        }

        /// <summary>
        /// Returns a bool, whereas KsGetVersion returns a string for the same address.
        /// </summary>
        public virtual bool KsRequestVersion(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsRequestVersion", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsRequestVersion(address);
            return ret;
        }

        /// <summary>
        /// Spelled KSSend, unlike KsSendRS232String; both forward an address and a string.
        /// </summary>
        public virtual bool KSSendRS232COM2String(short address, string strRS232)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KSSendRS232COM2String", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KSSendRS232COM2String(address, strRS232);
            return ret;
        }

        /// <summary>
        /// Hour, minute and second are separate shorts forwarded without range checks; for example,
        /// 1, 30 and 0 reach the control exactly as given.
        /// </summary>
        public virtual bool KsSetTimer(short address, short timerNumber, short nHour, short nMinute, short nSecond)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsSetTimer", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsSetTimer(address, timerNumber, nHour, nMinute, nSecond);
            return ret;
        }

        /// <summary>
        /// Uses the same position and attribute layout as KsDisplayStringWith256Color, but with
        /// timerNumber placed before x and no text.
        /// </summary>
        public virtual bool KsDisplayTimer(short address, short timerNumber, short x, short y, short bAttr, short fAttr)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsDisplayTimer", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsDisplayTimer(address, timerNumber, x, y, bAttr, fAttr);
            return ret;
        }

        /// <summary>
        /// Takes the same address and timerNumber pair as KsDisplayTimer.
        /// </summary>
        public virtual bool KsHideTimer(short address, short timerNumber)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsHideTimer", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsHideTimer(address, timerNumber);
            return ret;
        }

        /// <summary>
        /// One of the few address-free calls, along with KmRun, KmClose and KmSetTitle.
        /// </summary>
        public virtual bool KmReset()
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KmReset", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KmReset();
            return ret;
        }

        /// <summary>
        /// Returns a short count straight from the control; nothing is cached, so each call reaches
        /// the control.
        /// </summary>
        public virtual short KitchenGetItemContentCount(short address, string strOrderID, short nItem)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenGetItemContentCount", ActiveXInvokeKind.MethodInvoke);
            }
            short ret =  this.ocx.KitchenGetItemContentCount(address, strOrderID, nItem);
            return ret;
        }

        /// <summary>
        /// strName and nAttr are ref: the caller's values go in, and whatever the control writes
        /// comes back in the same variables, alongside the bool result.
        /// </summary>
        public virtual bool KitchenGetItemContent(short address, string strOrderID, short nItem, short nSubItem, ref string strName, ref short nAttr)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenGetItemContent", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenGetItemContent(address, strOrderID, nItem, nSubItem, ref strName, ref nAttr);
            return ret;
        }

        /// <summary>
        /// Returns nothing, so a failure reaches the caller only if the control raises an
        /// exception.
        /// </summary>
        public virtual void KmSetTitle(string sTitle)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KmSetTitle", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.KmSetTitle(sTitle);

        }

        /// <summary>
        /// nms is the only parameter typed int, so it can exceed 32767, for example 60000, unlike
        /// the short arguments elsewhere.
        /// </summary>
        public virtual bool KitchenSetPingTimerInterval(int nms)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenSetPingTimerInterval", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenSetPingTimerInterval(nms);
            return ret;
        }

        /// <summary>
        /// Forwards the object argument as given and returns nothing.
        /// </summary>
        public virtual void test(object a)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("test", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.test(a);

        }

        /// <summary>
        /// Returns a short rather than a bool; the value is passed back uninterpreted.
        /// </summary>
        public virtual short KitchenDeleteAllOrderItems(short address, string orderID)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenDeleteAllOrderItems", ActiveXInvokeKind.MethodInvoke);
            }
            short ret =  this.ocx.KitchenDeleteAllOrderItems(address, orderID);
            return ret;
        }

        /// <summary>
        /// Target of the delegate registered in the constructor; it throws if reached before the
        /// control is attached.
        /// </summary>
        public virtual void AboutBox()
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("AboutBox", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AboutBox();

        }

        /// <summary>
        /// No arguments; the result is the control's bool.
        /// </summary>
        public virtual bool KmRun()
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KmRun", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KmRun();
            return ret;
        }

        /// <summary>
        /// Same shape as KmRun: no arguments, and the control's bool returned.
        /// </summary>
        public virtual bool KmClose()
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KmClose", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KmClose();
            return ret;
        }

        /// <summary>
        /// nMode goes through as a short; any rule about valid modes belongs to the control.
        /// </summary>
        public virtual bool KsSetDisplayMode(short address, short nMode)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsSetDisplayMode", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsSetDisplayMode(address, nMode);
            return ret;
        }

        /// <summary>
        /// x comes before y, the same order the display calls use.
        /// </summary>
        public virtual bool KsSetCursorPosition(short address, short x, short y)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsSetCursorPosition", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsSetCursorPosition(address, x, y);
            return ret;
        }

        /// <summary>
        /// Address only; paired with KsCursorOff.
        /// </summary>
        public virtual bool KsCursorOn(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsCursorOn", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsCursorOn(address);
            return ret;
        }

        /// <summary>
        /// Counterpart of KsCursorOn.
        /// </summary>
        public virtual bool KsCursorOff(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsCursorOff", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsCursorOff(address);
            return ret;
        }

        /// <summary>
        /// Single-attribute form: address, x, y, text, attribute. KsDisplayStringWith256Color takes
        /// two attributes instead.
        /// </summary>
        public virtual bool KsDisplayString(short address, short x, short y, string strShow, short attribute)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsDisplayString", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsDisplayString(address, x, y, strShow, attribute);
            return ret;
        }

        /// <summary>
        /// The rectangle is x, y, nWidth, nHeight followed by the attribute, the same order as
        /// KsDrawBox.
        /// </summary>
        public virtual bool KsFillAttribute(short address, short x, short y, short nWidth, short nHeight, short attribute)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsFillAttribute", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsFillAttribute(address, x, y, nWidth, nHeight, attribute);
            return ret;
        }

        /// <summary>
        /// Same six arguments, in the same order, as KsFillAttribute.
        /// </summary>
        public virtual bool KsDrawBox(short address, short x, short y, short nWidth, short nHeight, short attribute)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsDrawBox", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsDrawBox(address, x, y, nWidth, nHeight, attribute);
            return ret;
        }

        /// <summary>
        /// chFill is a string, not a char; its length is not checked here.
        /// </summary>
        public virtual bool KsFillChar(short address, short x, short y, short nWidth, short nHeight, string chFill, 
            short attribute)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsFillChar", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsFillChar(address, x, y, nWidth, nHeight, chFill, attribute);
            return ret;
        }

        /// <summary>
        /// Forwards the address and the string unchanged; nothing is buffered or split here.
        /// </summary>
        public virtual bool KsSendRS232String(short address, string strRS232)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsSendRS232String", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsSendRS232String(address, strRS232);
            return ret;
        }

        /// <summary>
        /// nSoundLength is the only tuning value; KsBeepWithPitch adds a pitch.
        /// </summary>
        public virtual bool KsBeep(short address, short nSoundLength)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsBeep", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsBeep(address, nSoundLength);
            return ret;
        }

        /// <summary>
        /// Address only; KsSetAsciiMode is the separate call for the other mode.
        /// </summary>
        public virtual bool KsSetScanMode(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsSetScanMode", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsSetScanMode(address);
            return ret;
        }

        /// <summary>
        /// Counterpart of KsSetScanMode.
        /// </summary>
        public virtual bool KsSetAsciiMode(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsSetAsciiMode", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsSetAsciiMode(address);
            return ret;
        }

        /// <summary>
        /// The area is given by two corners, x1, y1 and x2, y2, unlike KsScrollWindow, which takes
        /// a width and a height.
        /// </summary>
        public virtual bool KsScrollWindowUp(short address, short x1, short y1, short x2, short y2)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsScrollWindowUp", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsScrollWindowUp(address, x1, y1, x2, y2);
            return ret;
        }

        /// <summary>
        /// strFile is forwarded as a string; the wrapper does not check that it names an existing
        /// file.
        /// </summary>
        public virtual bool KsDisplayImage(short address, short x, short y, string strFile)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsDisplayImage", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsDisplayImage(address, x, y, strFile);
            return ret;
        }

        /// <summary>
        /// The control's string is returned without conversion.
        /// </summary>
        public virtual string KsGetVersion(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsGetVersion", ActiveXInvokeKind.MethodInvoke);
            }
            string ret =  this.ocx.KsGetVersion(address);
            return ret;
        }

        /// <summary>
        /// Returns the control's short status as-is; the wrapper attaches no meaning to its values.
        /// </summary>
        public virtual short KsGetStatus(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsGetStatus", ActiveXInvokeKind.MethodInvoke);
            }
            short ret =  this.ocx.KsGetStatus(address);
            return ret;
        }

        /// <summary>
        /// Address only, returning the control's bool.
        /// </summary>
        public virtual bool KitchenClearScreen(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenClearScreen", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenClearScreen(address);
            return ret;
        }

        /// <summary>
        /// Address only, returning the control's bool.
        /// </summary>
        public virtual bool KitchenDrawScreen(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenDrawScreen", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenDrawScreen(address);
            return ret;
        }

        /// <summary>
        /// The order ID is a string passed as given; the wrapper does not detect duplicates.
        /// </summary>
        public virtual bool KitchenAddNewOrder(short address, string strOrderID)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenAddNewOrder", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenAddNewOrder(address, strOrderID);
            return ret;
        }

        /// <summary>
        /// nQty sits between the order ID and the item name; all five values are forwarded in that
        /// order.
        /// </summary>
        public virtual bool KitchenAddOrderItem(short address, string strOrderID, short nQty, string strName, 
            short attribute)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenAddOrderItem", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenAddOrderItem(address, strOrderID, nQty, strName, attribute);
            return ret;
        }

        /// <summary>
        /// Identifies the order by its ID string, whereas KitchenDeleteCurrentOrder takes only the
        /// address.
        /// </summary>
        public virtual bool KitchenDeleteOrder(short address, string strOrderID)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenDeleteOrder", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenDeleteOrder(address, strOrderID);
            return ret;
        }

        /// <summary>
        /// Address only; which order is current is decided by the control.
        /// </summary>
        public virtual bool KitchenDeleteCurrentOrder(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenDeleteCurrentOrder", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenDeleteCurrentOrder(address);
            return ret;
        }

        /// <summary>
        /// Address only; paired with KitchenSetFocusMovePrev.
        /// </summary>
        public virtual bool KitchenSetFocusMoveNext(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenSetFocusMoveNext", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenSetFocusMoveNext(address);
            return ret;
        }

        /// <summary>
        /// Counterpart of KitchenSetFocusMoveNext.
        /// </summary>
        public virtual bool KitchenSetFocusMovePrev(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenSetFocusMovePrev", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenSetFocusMovePrev(address);
            return ret;
        }

        /// <summary>
        /// The address and one attribute short, forwarded unchanged.
        /// </summary>
        public virtual bool KitchenSetBackScreenAttribute(short address, short attribute)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenSetBackScreenAttribute", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenSetBackScreenAttribute(address, attribute);
            return ret;
        }

        /// <summary>
        /// Same two-short shape as KitchenSetBackScreenAttribute.
        /// </summary>
        public virtual bool KitchenSetOrderBackAttribute(short address, short attribute)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenSetOrderBackAttribute", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenSetOrderBackAttribute(address, attribute);
            return ret;
        }

        /// <summary>
        /// Same shape; the focus and normal attributes are set by separate calls.
        /// </summary>
        public virtual bool KitchenSetOrderFocusAttr(short address, short attribute)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenSetOrderFocusAttr", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenSetOrderFocusAttr(address, attribute);
            return ret;
        }

        /// <summary>
        /// Counterpart of KitchenSetOrderFocusAttr.
        /// </summary>
        public virtual bool KitchenSetOrderNormalAttr(short address, short attribute)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenSetOrderNormalAttr", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenSetOrderNormalAttr(address, attribute);
            return ret;
        }

        /// <summary>
        /// Moves focus by order ID string rather than by relative step.
        /// </summary>
        public virtual bool KitchenSetFocusToOrder(short address, string strOrderID)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenSetFocusToOrder", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenSetFocusToOrder(address, strOrderID);
            return ret;
        }

        /// <summary>
        /// Address only, returning the control's bool.
        /// </summary>
        public virtual bool KitchenSetFocusToFirst(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenSetFocusToFirst", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenSetFocusToFirst(address);
            return ret;
        }

        /// <summary>
        /// Returns a short straight from the control.
        /// </summary>
        public virtual short KitchenGetReservedSpace(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenGetReservedSpace", ActiveXInvokeKind.MethodInvoke);
            }
            short ret =  this.ocx.KitchenGetReservedSpace(address);
            return ret;
        }

        /// <summary>
        /// Address only, returning the control's bool.
        /// </summary>
        public virtual bool KitchenRestoreDelOrder(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenRestoreDelOrder", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenRestoreDelOrder(address);
            return ret;
        }

        /// <summary>
        /// Address only, returning the control's bool.
        /// </summary>
        public virtual bool KitchenUpdateWaitTime(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenUpdateWaitTime", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenUpdateWaitTime(address);
            return ret;
        }

        /// <summary>
        /// nSquare is forwarded unchecked; KitchenGetSquareNumber returns the value the control
        /// holds.
        /// </summary>
        public virtual bool KitchenSetSquareNumber(short address, short nSquare)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenSetSquareNumber", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenSetSquareNumber(address, nSquare);
            return ret;
        }

        /// <summary>
        /// KsSaveBox takes a position and a size, while KsRestoreBox takes only a position. The
        /// wrapper tracks nothing that was saved.
        /// </summary>
        public virtual bool KsSaveBox(short address, short x, short y, short nWidth, short nHeight)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsSaveBox", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsSaveBox(address, x, y, nWidth, nHeight);
            return ret;
        }

        /// <summary>
        /// Only x and y follow the address; any saved region is kept by the control, not here.
        /// </summary>
        public virtual bool KsRestoreBox(short address, short x, short y)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsRestoreBox", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsRestoreBox(address, x, y);
            return ret;
        }

        /// <summary>
        /// lenght is the parameter's name as declared. It and the position are forwarded, and the
        /// control's string is returned.
        /// </summary>
        public virtual string KsCopyScreenString(short address, short x, short y, short lenght)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsCopyScreenString", ActiveXInvokeKind.MethodInvoke);
            }
            string ret =  this.ocx.KsCopyScreenString(address, x, y, lenght);
            return ret;
        }

        /// <summary>
        /// lines and spaceAttribute follow the rectangle, all forwarded as shorts in this order.
        /// </summary>
        public virtual bool KsScrollWindow(short address, short x, short y, short width, short height, 
            short lines, short spaceAttribute)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsScrollWindow", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsScrollWindow(address, x, y, width, height, lines, spaceAttribute);
            return ret;
        }

        /// <summary>
        /// Returns the control's short for the address unchanged.
        /// </summary>
        public virtual short Read(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("Read", ActiveXInvokeKind.MethodInvoke);
            }
            short ret =  this.ocx.Read(address);
            return ret;
        }

        /// <summary>
        /// Same shape as KitchenAddNewOrder: the address and an order ID string.
        /// </summary>
        public virtual bool KitchenAddRushOrder(short address, string strOrderID)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenAddRushOrder", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenAddRushOrder(address, strOrderID);
            return ret;
        }

        /// <summary>
        /// bAdd is a bool between the order ID and the name; the attribute comes last.
        /// </summary>
        public virtual bool KitchenAddModifier(short address, string strOrderID, bool bAdd, string strName, 
            short attribute)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenAddModifier", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenAddModifier(address, strOrderID, bAdd, strName, attribute);
            return ret;
        }

        /// <summary>
        /// nSecs is a short, so at most 32767 can be passed.
        /// </summary>
        public virtual bool KitchenSetUpdateTimeInterval(short address, short nSecs)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenSetUpdateTimeInterval", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenSetUpdateTimeInterval(address, nSecs);
            return ret;
        }

        /// <summary>
        /// Address only; paired with KitchenStopUpdateTimeTimer.
        /// </summary>
        public virtual bool KitchenStartUpdateTimeTimer(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenStartUpdateTimeTimer", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenStartUpdateTimeTimer(address);
            return ret;
        }

        /// <summary>
        /// Counterpart of KitchenStartUpdateTimeTimer.
        /// </summary>
        public virtual bool KitchenStopUpdateTimeTimer(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenStopUpdateTimeTimer", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenStopUpdateTimeTimer(address);
            return ret;
        }

        /// <summary>
        /// nUser follows the address and is forwarded unchecked.
        /// </summary>
        public virtual bool KitchenMultiUserSetFocusToNext(short address, short nUser)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenMultiUserSetFocusToNext", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenMultiUserSetFocusToNext(address, nUser);
            return ret;
        }

        /// <summary>
        /// Same arguments as KitchenMultiUserSetFocusToNext.
        /// </summary>
        public virtual bool KitchenMultiUserSetFocusToPrev(short address, short nUser)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenMultiUserSetFocusToPrev", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenMultiUserSetFocusToPrev(address, nUser);
            return ret;
        }

        /// <summary>
        /// Same address and nUser pair as the multi-user focus calls.
        /// </summary>
        public virtual bool KitchenMultiUserRestoreOrder(short address, short nUser)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenMultiUserRestoreOrder", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenMultiUserRestoreOrder(address, nUser);
            return ret;
        }

        /// <summary>
        /// Returns the control's string for the address without conversion.
        /// </summary>
        public virtual string KitchenGetCurrentOrderID(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenGetCurrentOrderID", ActiveXInvokeKind.MethodInvoke);
            }
            string ret =  this.ocx.KitchenGetCurrentOrderID(address);
            return ret;
        }

        /// <summary>
        /// Multi-user form of KitchenGetCurrentOrderID, taking nUser as well.
        /// </summary>
        public virtual string KitchenMultiUserGetCurrentOrder(short address, short nUser)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenMultiUserGetCurrentOrder", ActiveXInvokeKind.MethodInvoke);
            }
            string ret =  this.ocx.KitchenMultiUserGetCurrentOrder(address, nUser);
            return ret;
        }

        /// <summary>
        /// Two address shorts: the first comes first, toAddress comes last, and the order ID sits
        /// between them.
        /// </summary>
        public virtual bool KitchenSendOrderToKs(short address, string strOrderID, short toAddress)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenSendOrderToKs", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenSendOrderToKs(address, strOrderID, toAddress);
            return ret;
        }

        /// <summary>
        /// Same argument layout as KsDisplayString, with the attribute named nAttr.
        /// </summary>
        public virtual bool KsDisplaySpecialString(short address, short x, short y, string strShow, short nAttr)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KsDisplaySpecialString", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KsDisplaySpecialString(address, x, y, strShow, nAttr);
            return ret;
        }

        /// <summary>
        /// The string and its attribute follow the address; paired with KitchenHideMessage.
        /// </summary>
        public virtual bool KitchenSendMessage(short address, string strInfo, short nAttr)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenSendMessage", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenSendMessage(address, strInfo, nAttr);
            return ret;
        }

        /// <summary>
        /// Address only; counterpart of KitchenSendMessage.
        /// </summary>
        public virtual bool KitchenHideMessage(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenHideMessage", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenHideMessage(address);
            return ret;
        }

        /// <summary>
        /// bMarked follows the item index, which is forwarded without range checks.
        /// </summary>
        public virtual bool KitchenMarkedOrderItem(short address, string strOrderID, short nItemIndex, bool bMarked)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenMarkedOrderItem", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenMarkedOrderItem(address, strOrderID, nItemIndex, bMarked);
            return ret;
        }

        /// <summary>
        /// Returns the control's short count; no caching happens in this wrapper.
        /// </summary>
        public virtual short KitchenGetOrdersCount(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenGetOrdersCount", ActiveXInvokeKind.MethodInvoke);
            }
            short ret =  this.ocx.KitchenGetOrdersCount(address);
            return ret;
        }

        /// <summary>
        /// nOrder is forwarded unchecked, and the control's string is returned.
        /// </summary>
        public virtual string KitchenGetOrderID(short address, short nOrder)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenGetOrderID", ActiveXInvokeKind.MethodInvoke);
            }
            string ret =  this.ocx.KitchenGetOrderID(address, nOrder);
            return ret;
        }

        /// <summary>
        /// The order is named strCaption here. nQty, strName and nAttr are ref, so the caller's
        /// variables receive what the control writes back.
        /// </summary>
        public virtual bool KitchenGetOrderItem(short address, string strCaption, short nItem, 
            ref short nQty, ref string strName, ref short nAttr)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenGetOrderItem", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenGetOrderItem(address, strCaption, nItem, ref nQty, ref strName, ref nAttr);
            return ret;
        }

        /// <summary>
        /// Returns the control's short count for the given order ID.
        /// </summary>
        public virtual short KitchenGetOrderItemsCount(short address, string strOrderID)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenGetOrderItemsCount", ActiveXInvokeKind.MethodInvoke);
            }
            short ret =  this.ocx.KitchenGetOrderItemsCount(address, strOrderID);
            return ret;
        }

        /// <summary>
        /// iUser comes before the order ID, unlike most multi-user calls, where the user number is
        /// the second argument.
        /// </summary>
        public virtual bool KitchenMultiUserAddNewOrder(short address, short iUser, string strOrderID)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenMultiUserAddNewOrder", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenMultiUserAddNewOrder(address, iUser, strOrderID);
            return ret;
        }

        /// <summary>
        /// Returns nothing; KitchenMultiUserGetAutoArrange reads the setting back from the control.
        /// </summary>
        public virtual void KitchenMultiUserAutoArrange(short address, bool bAuto)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenMultiUserAutoArrange", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.KitchenMultiUserAutoArrange(address, bAuto);

        }

        /// <summary>
        /// The control's result is cast to double before being returned.
        /// </summary>
        public virtual double KitchenGetOrderWaitSeconds(short address, string strOrderID)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenGetOrderWaitSeconds", ActiveXInvokeKind.MethodInvoke);
            }
            double ret = (double) this.ocx.KitchenGetOrderWaitSeconds(address, strOrderID);
            return ret;
        }

        /// <summary>
        /// The order ID and the status string are forwarded in that order.
        /// </summary>
        public virtual bool KitchenAddOrderTitle(short address, string orderID, string strStatus)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenAddOrderTitle", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenAddOrderTitle(address, orderID, strStatus);
            return ret;
        }

        /// <summary>
        /// Forwards the title string for the address; KitchenMultiUserSetRightTitle sets the other
        /// side.
        /// </summary>
        public virtual bool KitchenMultiUserSetLeftTitle(short address, string strTitle)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenMultiUserSetLeftTitle", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenMultiUserSetLeftTitle(address, strTitle);
            return ret;
        }

        /// <summary>
        /// Counterpart of KitchenMultiUserSetLeftTitle.
        /// </summary>
        public virtual bool KitchenMultiUserSetRightTitle(short address, string strTitle)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenMultiUserSetRightTitle", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenMultiUserSetRightTitle(address, strTitle);
            return ret;
        }

        /// <summary>
        /// nItemIndex and nQty are forwarded unchecked; the order ID selects the order.
        /// </summary>
        public virtual bool KitchenModifyOrderItemQty(short address, string orderID, short nItemIndex, short nQty)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenModifyOrderItemQty", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenModifyOrderItemQty(address, orderID, nItemIndex, nQty);
            return ret;
        }

        /// <summary>
        /// Same order and index arguments as KitchenModifyOrderItemQty, with a string in place of
        /// the quantity.
        /// </summary>
        public virtual bool KitchenModifyOrderItemString(short address, string orderID, short nItemIndex, 
            string strItemTitle)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenModifyOrderItemString", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenModifyOrderItemString(address, orderID, nItemIndex, strItemTitle);
            return ret;
        }

        /// <summary>
        /// Same shape, with nAttr as the new value.
        /// </summary>
        public virtual bool KitchenModifyOrderItemAttr(short address, string orderID, short nItemIndex, short nAttr)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenModifyOrderItemAttr", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenModifyOrderItemAttr(address, orderID, nItemIndex, nAttr);
            return ret;
        }

        /// <summary>
        /// Mirrors KitchenAddOrderItem but adds nItemIndex to choose the position.
        /// </summary>
        public virtual bool KitchenInsertOrderItem(short address, string orderID, short nItemIndex, short nQty, 
            string strItemString, short nAttr)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenInsertOrderItem", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenInsertOrderItem(address, orderID, nItemIndex, nQty, strItemString, nAttr);
            return ret;
        }

        /// <summary>
        /// Takes the order ID and one item index; KitchenDeleteAllOrderItems clears all items
        /// instead.
        /// </summary>
        public virtual bool KitchenDeleteOrderItem(short address, string orderID, short nItemIndex)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenDeleteOrderItem", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenDeleteOrderItem(address, orderID, nItemIndex);
            return ret;
        }

        /// <summary>
        /// nItem and nModifier together pick the modifier, both forwarded unchecked.
        /// </summary>
        public virtual bool KitchenDelModifier(short address, string strOrderID, short nItem, short nModifier)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenDelModifier", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenDelModifier(address, strOrderID, nItem, nModifier);
            return ret;
        }

        /// <summary>
        /// Adds nItem and nModifier positions in front of the arguments KitchenAddModifier takes.
        /// </summary>
        public virtual bool KitchenInsertModifier(short address, string strOrderID, short nItem, short nModifier,
            bool bAdd, string strName, short attribute)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenInsertModifier", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenInsertModifier(address, strOrderID, nItem, nModifier, bAdd, strName, 
                attribute);
            return ret;
        }

        /// <summary>
        /// Three shorts after the address, passed in horizontal, vertical, cross order.
        /// </summary>
        public virtual bool KitchenSetBackgroundChar(short address, short nHorizontal, short nVertical, short nCross)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenSetBackgroundChar", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenSetBackgroundChar(address, nHorizontal, nVertical, nCross);
            return ret;
        }

        /// <summary>
        /// Same arguments as KitchenSendMessage; KitchenHideBottomMessage is its counterpart.
        /// </summary>
        public virtual bool KitchenSendBottomMessage(short address, string strInfo, short nAttr)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenSendBottomMessage", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenSendBottomMessage(address, strInfo, nAttr);
            return ret;
        }

        /// <summary>
        /// Address only; counterpart of KitchenSendBottomMessage.
        /// </summary>
        public virtual bool KitchenHideBottomMessage(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenHideBottomMessage", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenHideBottomMessage(address);
            return ret;
        }

        /// <summary>
        /// Item and modifier indices come before the new attribute, all forwarded unchecked.
        /// </summary>
        public virtual bool KitchenModifyItemModifierAttr(short address, string orderID, short nItemIndex, 
            short nModifierIndex, short nAttr)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenModifyItemModifierAttr", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenModifyItemModifierAttr(address, orderID, nItemIndex, nModifierIndex, nAttr);
            return ret;
        }

        /// <summary>
        /// Same indices as KitchenModifyItemModifierAttr, with a string in place of the attribute.
        /// </summary>
        public virtual bool KitchenModifyItemModifierString(short address, string orderID, short nItemIndex, 
            short nModifierIndex, string strModifierName)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenModifyItemModifierString", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenModifyItemModifierString(address, orderID, nItemIndex, nModifierIndex, 
                strModifierName);
            return ret;
        }

        /// <summary>
        /// Address only, returning the control's bool.
        /// </summary>
        public virtual bool KitchenCheckSingleUserMode(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenCheckSingleUserMode", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenCheckSingleUserMode(address);
            return ret;
        }

        /// <summary>
        /// Reads back the setting that KitchenMultiUserAutoArrange writes.
        /// </summary>
        public virtual bool KitchenMultiUserGetAutoArrange(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenMultiUserGetAutoArrange", 
                    ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenMultiUserGetAutoArrange(address);
            return ret;
        }

        /// <summary>
        /// Reads back the value that KitchenSetSquareNumber writes.
        /// </summary>
        public virtual short KitchenGetSquareNumber(short address)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenGetSquareNumber", ActiveXInvokeKind.MethodInvoke);
            }
            short ret =  this.ocx.KitchenGetSquareNumber(address);
            return ret;
        }

        /// <summary>
        /// bShow and the attribute are forwarded together.
        /// </summary>
        public virtual bool KitchenSetDisplayPanelNumber(short address, bool bShow, short attribute)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenSetDisplayPanelNumber", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenSetDisplayPanelNumber(address, bShow, attribute);
            return ret;
        }

        /// <summary>
        /// Last forwarding method: order ID, item and modifier indices, then the bFlash flag.
        /// </summary>
        public virtual bool KitchenSetFlash(short address, string strOrderID, short nItem, short nModifier, 
            bool bFlash)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("KitchenSetFlash", ActiveXInvokeKind.MethodInvoke);
            }
            bool ret =  this.ocx.KitchenSetFlash(address, strOrderID, nItem, nModifier, bFlash);
            return ret;
        }

        /// <summary>
        /// Hooks up events. It builds the multicaster and advises it on the control's _DLS6Events
        /// connection point; under Mono the constructor calls this directly after creating the
        /// object.
        /// </summary>
        protected override void CreateSink()
        {
            // Any exception is swallowed, so a control whose connection fails still answers method
            // calls but raises no events.
            try
            {
                // Built before the connection attempt and given this control.
                this.eventMulticaster = new AxLS6EventMulticaster(this);
                // A runtime-callable wrapper goes through ConnectionPointCookie, which finds the
                // _DLS6Events connection point and keeps the connection so DetachSink can undo it.
                // Any other object takes the branch that follows.
                if (Marshal.IsComObject(this.ocx))
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(LS6Lib._DLS6Events));
                // A managed control (no COM): the sink is advised on its connection point directly, as the cookie does through COM.
                else { Guid iid = typeof(LS6Lib._DLS6Events).GUID; ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)this.ocx).FindConnectionPoint(ref iid, out var point); point.Advise(this.eventMulticaster, out _); }
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Stops event delivery: Disconnect releases the connection held by cookie.
        /// </summary>
        protected override void DetachSink()
        {
            // Exceptions are swallowed, which includes the case where cookie was never set because
            // CreateSink took the managed branch or failed.
            try
            {
                this.cookie.Disconnect();
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Called after the control instance exists. GetOcx returns that instance, and the cast
        /// yields the typed interface that every forwarding member uses.
        /// </summary>
        protected override void AttachInterfaces()
        {
            // If the object does not implement _DLS6, the cast throws and the exception is
            // swallowed. ocx then keeps its previous value, so later calls throw
            // InvalidActiveXStateException while it is still null.
            try
            {
                this.ocx = (LS6Lib._DLS6) this.GetOcx();
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Invokes the handlers subscribed to OnKsReturnKey, in subscription order, with the sender
        /// and argument passed unchanged; with no subscribers it does nothing. A handler that
        /// throws stops the rest, and the exception propagates to the caller of this method.
        /// </summary>
        internal void RaiseOnOnKsReturnKey(object sender, AxLS6Lib._DLS6Events_OnKsReturnKeyEvent e)
        {
            if (this._DLS6Events_OnKsReturnKeyEvent != null)
            {
                this._DLS6Events_OnKsReturnKeyEvent(sender, e);
            }
        }

        /// <summary>
        /// Same check-then-invoke as RaiseOnOnKsReturnKey, for OnKsReturnString subscribers.
        /// </summary>
        internal void RaiseOnOnKsReturnString(object sender, AxLS6Lib._DLS6Events_OnKsReturnStringEvent e)
        {
            if (this._DLS6Events_OnKsReturnStringEvent != null)
            {
                this._DLS6Events_OnKsReturnStringEvent(sender, e);
            }
        }

        /// <summary>
        /// Invokes OnKsReturnRS232Data subscribers; does nothing when there are none.
        /// </summary>
        internal void RaiseOnOnKsReturnRS232Data(object sender, AxLS6Lib._DLS6Events_OnKsReturnRS232DataEvent e)
        {
            if (this._DLS6Events_OnKsReturnRS232DataEvent != null)
            {
                this._DLS6Events_OnKsReturnRS232DataEvent(sender, e);
            }
        }

        /// <summary>
        /// Invokes OnKsRS232BufferFull subscribers with the given sender and argument.
        /// </summary>
        internal void RaiseOnOnKsRS232BufferFull(object sender, AxLS6Lib._DLS6Events_OnKsRS232BufferFullEvent e)
        {
            if (this._DLS6Events_OnKsRS232BufferFullEvent != null)
            {
                this._DLS6Events_OnKsRS232BufferFullEvent(sender, e);
            }
        }

        /// <summary>
        /// Invokes OnKSReturnTouchDown subscribers; an exception from one handler skips the
        /// handlers after it.
        /// </summary>
        internal void RaiseOnOnKSReturnTouchDown(object sender, AxLS6Lib._DLS6Events_OnKSReturnTouchDownEvent e)
        {
            if (this._DLS6Events_OnKSReturnTouchDownEvent != null)
            {
                this._DLS6Events_OnKSReturnTouchDownEvent(sender, e);
            }
        }

        /// <summary>
        /// Invokes OnKSReturnTouchUp subscribers, in the order they were added.
        /// </summary>
        internal void RaiseOnOnKSReturnTouchUp(object sender, AxLS6Lib._DLS6Events_OnKSReturnTouchUpEvent e)
        {
            if (this._DLS6Events_OnKSReturnTouchUpEvent != null)
            {
                this._DLS6Events_OnKSReturnTouchUpEvent(sender, e);
            }
        }

        /// <summary>
        /// Invokes OnKSReturnRS232PortStatus subscribers; does nothing when there are none.
        /// </summary>
        internal void RaiseOnOnKSReturnRS232PortStatus(object sender, AxLS6Lib._DLS6Events_OnKSReturnRS232PortStatusEvent e)
        {
            if (this._DLS6Events_OnKSReturnRS232PortStatusEvent != null)
            {
                this._DLS6Events_OnKSReturnRS232PortStatusEvent(sender, e);
            }
        }

        /// <summary>
        /// Invokes OnKSReturnRS232COM2Data subscribers with the argument unchanged.
        /// </summary>
        internal void RaiseOnOnKSReturnRS232COM2Data(object sender, AxLS6Lib._DLS6Events_OnKSReturnRS232COM2DataEvent e)
        {
            if (this._DLS6Events_OnKSReturnRS232COM2DataEvent != null)
            {
                this._DLS6Events_OnKSReturnRS232COM2DataEvent(sender, e);
            }
        }

        /// <summary>
        /// Invokes OnKSRS232COM2BufferFull subscribers.
        /// </summary>
        internal void RaiseOnOnKSRS232COM2BufferFull(object sender, AxLS6Lib._DLS6Events_OnKSRS232COM2BufferFullEvent e)
        {
            if (this._DLS6Events_OnKSRS232COM2BufferFullEvent != null)
            {
                this._DLS6Events_OnKSRS232COM2BufferFullEvent(sender, e);
            }
        }

        /// <summary>
        /// Invokes OnKSReturnRS232DriverSetting subscribers; does nothing when there are none.
        /// </summary>
        internal void RaiseOnOnKSReturnRS232DriverSetting(object sender, AxLS6Lib._DLS6Events_OnKSReturnRS232DriverSettingEvent e)
        {
            if (this._DLS6Events_OnKSReturnRS232DriverSettingEvent != null)
            {
                this._DLS6Events_OnKSReturnRS232DriverSettingEvent(sender, e);
            }
        }

        /// <summary>
        /// Invokes OnKSReturnTimer subscribers with the given sender and argument.
        /// </summary>
        internal void RaiseOnOnKSReturnTimer(object sender, AxLS6Lib._DLS6Events_OnKSReturnTimerEvent e)
        {
            if (this._DLS6Events_OnKSReturnTimerEvent != null)
            {
                this._DLS6Events_OnKSReturnTimerEvent(sender, e);
            }
        }

        /// <summary>
        /// Invokes OnKsConnected subscribers in subscription order.
        /// </summary>
        internal void RaiseOnOnKsConnected(object sender, AxLS6Lib._DLS6Events_OnKsConnectedEvent e)
        {
            if (this._DLS6Events_OnKsConnectedEvent != null)
            {
                this._DLS6Events_OnKsConnectedEvent(sender, e);
            }
        }

        /// <summary>
        /// Invokes OnKsDisconnected subscribers; with none subscribed the call does nothing.
        /// </summary>
        internal void RaiseOnOnKsDisconnected(object sender, AxLS6Lib._DLS6Events_OnKsDisconnectedEvent e)
        {
            if (this._DLS6Events_OnKsDisconnectedEvent != null)
            {
                this._DLS6Events_OnKsDisconnectedEvent(sender, e);
            }
        }

        /// <summary>
        /// Invokes OnKSReturnKbStatus subscribers, the last of the fourteen raise methods.
        /// </summary>
        internal void RaiseOnOnKSReturnKbStatus(object sender, AxLS6Lib._DLS6Events_OnKSReturnKbStatusEvent e)
        {
            if (this._DLS6Events_OnKSReturnKbStatusEvent != null)
            {
                this._DLS6Events_OnKSReturnKbStatusEvent(sender, e);
            }
        }
    }
}
