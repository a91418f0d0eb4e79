/*
 * Forwards each event callback of the _DLS6Events interface to a matching public delegate field,
 * so .NET handlers can receive events that arrive through that interface. Each callback method
 * checks its own delegate field and, if it is set, invokes it with the same arguments in the same
 * order. If the field is null, the event is dropped. Callers can only get an instance from code
 * inside this assembly, because the constructor is internal. Whoever holds the instance assigns or
 * combines handlers into the public fields and may store a value in m_dwCookie.
 */
[assembly:System.Reflection.AssemblyVersionAttribute("1.0.0.0")]
namespace LS6Lib
{
    
    /// <summary>
    /// With ClassInterfaceType.None no class interface is generated, so COM callers reach this
    /// object only through _DLS6Events. FHidden marks the type as hidden in the type library, so
    /// browsers do not list it.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _DLS6Events_SinkHelper : _DLS6Events
    {
        /// <summary>
        /// Each delegate field serves exactly one callback method below, and null means no handler
        /// is attached. Several handlers can share one field through Delegate.Combine, and invoking
        /// the field then runs them in invocation-list order.
        /// </summary>
        public _DLS6Events_OnKsReturnKeyEventHandler m_OnKsReturnKeyDelegate;
        
        public _DLS6Events_OnKsReturnStringEventHandler m_OnKsReturnStringDelegate;
        
        public _DLS6Events_OnKsReturnRS232DataEventHandler m_OnKsReturnRS232DataDelegate;
        
        public _DLS6Events_OnKsRS232BufferFullEventHandler m_OnKsRS232BufferFullDelegate;
        
        public _DLS6Events_OnKSReturnTouchDownEventHandler m_OnKSReturnTouchDownDelegate;
        
        public _DLS6Events_OnKSReturnTouchUpEventHandler m_OnKSReturnTouchUpDelegate;
        
        public _DLS6Events_OnKSReturnRS232PortStatusEventHandler m_OnKSReturnRS232PortStatusDelegate;
        
        public _DLS6Events_OnKSReturnRS232COM2DataEventHandler m_OnKSReturnRS232COM2DataDelegate;
        
        public _DLS6Events_OnKSRS232COM2BufferFullEventHandler m_OnKSRS232COM2BufferFullDelegate;
        
        public _DLS6Events_OnKSReturnRS232DriverSettingEventHandler m_OnKSReturnRS232DriverSettingDelegate;
        
        public _DLS6Events_OnKSReturnTimerEventHandler m_OnKSReturnTimerDelegate;
        
        public _DLS6Events_OnKsConnectedEventHandler m_OnKsConnectedDelegate;
        
        public _DLS6Events_OnKsDisconnectedEventHandler m_OnKsDisconnectedDelegate;
        
        public _DLS6Events_OnKSReturnKbStatusEventHandler m_OnKSReturnKbStatusDelegate;
        
        /// <summary>
        /// Starts at zero in the constructor and is public. Nothing in this class reads or changes
        /// it afterwards, so its value is whatever the owner stores there.
        /// </summary>
        public int m_dwCookie;
        
        // Event implementation that raises all of the subscribed delegates.
        public void OnKsReturnKey(short a, short b)
        {
            // The check prevents a NullReferenceException when the callback fires before any
            // handler is attached or after all handlers were removed.
            if ((this.m_OnKsReturnKeyDelegate != null))
            {
                // Arguments pass through unchanged. An exception thrown by a handler goes back to
                // whoever called OnKsReturnKey, and any handlers later in the invocation list are
                // not run.
                this.m_OnKsReturnKeyDelegate(a, b);
            }
            else
            {
                // With no handler the call returns at once, and the event is neither queued nor
                // replayed for handlers attached later.
                return;
            }
        }
        
        // Event implementation that raises all of the subscribed delegates.
        public void OnKsReturnString(short a, string b)
        {
            // The string reference is passed as received, so handlers should allow for it being
            // null or empty.
            if ((this.m_OnKsReturnStringDelegate != null))
            {
                this.m_OnKsReturnStringDelegate(a, b);
            }
            else
            {
                return;
            }
        }
        
        // Event implementation that raises all of the subscribed delegates.
        public void OnKsReturnRS232Data(short a, short b)
        {
            if ((this.m_OnKsReturnRS232DataDelegate != null))
            {
                this.m_OnKsReturnRS232DataDelegate(a, b);
            }
            else
            {
                return;
            }
        }
        
        // Event implementation that raises all of the subscribed delegates.
        public void OnKsRS232BufferFull(short a)
        {
            if ((this.m_OnKsRS232BufferFullDelegate != null))
            {
                this.m_OnKsRS232BufferFullDelegate(a);
            }
            else
            {
                return;
            }
        }
        
        // Event implementation that raises all of the subscribed delegates.
        public void OnKSReturnTouchDown(short a, short b, short c)
        {
            if ((this.m_OnKSReturnTouchDownDelegate != null))
            {
                // All three shorts go to the handler in their original order. The touch-up
                // callback below follows the same pattern with its own field.
                this.m_OnKSReturnTouchDownDelegate(a, b, c);
            }
            else
            {
                return;
            }
        }
        
        // Event implementation that raises all of the subscribed delegates.
        public void OnKSReturnTouchUp(short a, short b, short c)
        {
            if ((this.m_OnKSReturnTouchUpDelegate != null))
            {
                this.m_OnKSReturnTouchUpDelegate(a, b, c);
            }
            else
            {
                return;
            }
        }
        
        // Event implementation that raises all of the subscribed delegates.
        public void OnKSReturnRS232PortStatus(short a, short b, short c)
        {
            if ((this.m_OnKSReturnRS232PortStatusDelegate != null))
            {
                this.m_OnKSReturnRS232PortStatusDelegate(a, b, c);
            }
            else
            {
                return;
            }
        }
        
        // Event implementation that raises all of the subscribed delegates.
        public void OnKSReturnRS232COM2Data(short a, short b)
        {
            // This COM2 path has its own delegate field, separate from the OnKsReturnRS232Data
            // field. A handler attached to one is never called for the other.
            if ((this.m_OnKSReturnRS232COM2DataDelegate != null))
            {
                this.m_OnKSReturnRS232COM2DataDelegate(a, b);
            }
            else
            {
                return;
            }
        }
        
        // Event implementation that raises all of the subscribed delegates.
        public void OnKSRS232COM2BufferFull(short a)
        {
            if ((this.m_OnKSRS232COM2BufferFullDelegate != null))
            {
                this.m_OnKSRS232COM2BufferFullDelegate(a);
            }
            else
            {
                return;
            }
        }
        
        // Event implementation that raises all of the subscribed delegates.
        public void OnKSReturnRS232DriverSetting(short a, short b, short c)
        {
            if ((this.m_OnKSReturnRS232DriverSettingDelegate != null))
            {
                this.m_OnKSReturnRS232DriverSettingDelegate(a, b, c);
            }
            else
            {
                return;
            }
        }
        
        // Event implementation that raises all of the subscribed delegates.
        public void OnKSReturnTimer(short a, short b, short c, short d, short e)
        {
            if ((this.m_OnKSReturnTimerDelegate != null))
            {
                // This callback has the most parameters in the class. All five values are
                // forwarded positionally, so a handler must declare them in the same a, b, c, d, e
                // order.
                this.m_OnKSReturnTimerDelegate(a, b, c, d, e);
            }
            else
            {
                return;
            }
        }
        
        // Event implementation that raises all of the subscribed delegates.
        public void OnKsConnected(short a)
        {
            if ((this.m_OnKsConnectedDelegate != null))
            {
                // Connection events go through the same null check. Attaching a handler after a
                // connect callback has fired does not recover that event.
                this.m_OnKsConnectedDelegate(a);
            }
            else
            {
                return;
            }
        }
        
        // Event implementation that raises all of the subscribed delegates.
        public void OnKsDisconnected(short a)
        {
            if ((this.m_OnKsDisconnectedDelegate != null))
            {
                this.m_OnKsDisconnectedDelegate(a);
            }
            else
            {
                return;
            }
        }
        
        // Event implementation that raises all of the subscribed delegates.
        public void OnKSReturnKbStatus(short a, short b)
        {
            if ((this.m_OnKSReturnKbStatusDelegate != null))
            {
                this.m_OnKSReturnKbStatusDelegate(a, b);
            }
            else
            {
                return;
            }
        }
        
        // Constructor.
        internal _DLS6Events_SinkHelper()  : 
                base()
        {
            // These assignments match the field defaults the runtime already provides, so a new
            // instance starts with a zero cookie and no handlers on any callback.
            this.m_dwCookie = 0;
            this.m_OnKsReturnKeyDelegate = null;
            this.m_OnKsReturnStringDelegate = null;
            this.m_OnKsReturnRS232DataDelegate = null;
            this.m_OnKsRS232BufferFullDelegate = null;
            this.m_OnKSReturnTouchDownDelegate = null;
            this.m_OnKSReturnTouchUpDelegate = null;
            this.m_OnKSReturnRS232PortStatusDelegate = null;
            this.m_OnKSReturnRS232COM2DataDelegate = null;
            this.m_OnKSRS232COM2BufferFullDelegate = null;
            this.m_OnKSReturnRS232DriverSettingDelegate = null;
            this.m_OnKSReturnTimerDelegate = null;
            this.m_OnKsConnectedDelegate = null;
            this.m_OnKsDisconnectedDelegate = null;
            this.m_OnKSReturnKbStatusDelegate = null;
        }
    }
}
