/*
 * Connects COM connection-point events from the object given to the constructor to .NET delegates,
 * using one delegate slot per event kind on a shared sink type. Each add_ method runs Init on
 * first use to find the connection point, creates a fresh _DLS6Events_SinkHelper, advises it to
 * get a cookie, stores the cookie and the delegate on it, and appends it to m_aEventSinkHelpers.
 * Each remove_ method finds the first sink whose matching slot equals the handler and unadvises
 * its cookie. When that sink was the last one of any kind, the method releases the connection
 * point and drops the list, so a later add starts over through Init. Every add and remove locks on
 * the provider instance, and the explicit interface events forward to these methods.
 */
namespace LS6Lib
{


    internal sealed partial class _DLS6Events_EventProvider : LS6Lib._DLS6Events_Event, System.IDisposable
    {

        /// <summary>
        /// Set once by the constructor and read only by Init. It is the source object asked for the
        /// connection point each time the provider starts over after a full teardown.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// Holds every advised sink across all event kinds, in the order they were added. It is
        /// null before the first add and again after the last sink is removed, which is why the
        /// remove methods check it before searching.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// Null until the first add and again after the last removal. The add methods test it to
        /// decide whether Init must run before advising.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Looks up the connection point for the event interface and starts an empty sink list.
        /// Callers run it only while m_ConnectionPoint is null and while holding the instance lock,
        /// so each restart begins with an empty list.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tmpConnectionPoint = null;
            System.Guid tmpIID = default(System.Guid);
            // The byte array forms the identifier of the event interface whose connection point is
            // requested. The container matches it against the outgoing interfaces it supports.
            tmpIID = new System.Guid(new byte[] {
                    141,
                    129,
                    92,
                    120,
                    39,
                    59,
                    214,
                    17,
                    133,
                    249,
                    82,
                    84,
                    76,
                    25,
                    75,
                    62});
            // If the container does not expose that interface, the call fails with an exception
            // before m_ConnectionPoint is assigned. The field then stays null, so the next add
            // tries Init again.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tmpIID, out tmpConnectionPoint);
            // Assigned only after the lookup returns, which keeps m_ConnectionPoint null when the
            // lookup fails.
            m_ConnectionPoint = tmpConnectionPoint;
            // A new list is needed here because the final removal sets the field to null. The add
            // methods append to it right after Init returns.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Registers h for the key event by giving it its own sink and its own connection: one
        /// Advise per handler, not one per event kind. For example, adding the same handler twice
        /// advises two sinks with two cookies, and it then takes two removals to detach both.
        /// </summary>
        public void add_OnKsReturnKey(LS6Lib._DLS6Events_OnKsReturnKeyEventHandler h)
        {
            // Locking the instance makes the null check, Init, Advise and the append a single step
            // with respect to other add and remove calls, so two first adds cannot both run Init.
            lock (this)
            {
                // True both before the first add and after the last removal released the
                // connection point, so this check also restarts the provider after a full
                // teardown.
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                // The sink is the object the COM source calls back into. Only its OnKsReturnKey
                // slot is set here.
                LS6Lib._DLS6Events_SinkHelper tmpSink = new LS6Lib._DLS6Events_SinkHelper();
                int tmpCookie = 0;
                // Advise hands the sink to the source and returns the cookie that names this
                // connection. If it throws, the sink is never added to the list, so nothing is
                // left to unadvise later.
                this.m_ConnectionPoint.Advise(tmpSink, out tmpCookie);
                // The cookie is kept on the sink because the remove methods need it to call
                // Unadvise for exactly this connection.
                tmpSink.m_dwCookie = tmpCookie;
                tmpSink.m_OnKsReturnKeyDelegate = h;
                // Appending keeps the list order equal to the add order, which decides which
                // duplicate a later removal finds first.
                this.m_aEventSinkHelpers.Add(tmpSink);
            }
        }

        /// <summary>
        /// Detaches the first sink whose key-event delegate equals handler. Delegate equality
        /// compares target and method, so a new delegate built from the same instance method still
        /// matches. A handler that was never added, or a call while the list is null, changes
        /// nothing and does not throw.
        /// </summary>
        public void remove_OnKsReturnKey(LS6Lib._DLS6Events_OnKsReturnKeyEventHandler handler)
        {
            lock (this)
            {
                // The list is null before any add and after the final removal, so skipping the
                // search makes removal a no-op in those states.
                if ((this.m_aEventSinkHelpers != null))
                {
                    // Captured before the loop. The loop exits right after its single RemoveAt, so
                    // the shifted indexes are never read.
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < tmpCount; index++)
                    {
                        LS6Lib._DLS6Events_SinkHelper tmpCurrent = ((LS6Lib._DLS6Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        // The null test skips sinks created for other event kinds, since each add
                        // method fills only one delegate slot on its sink.
                        if (((tmpCurrent.m_OnKsReturnKeyDelegate != null) && tmpCurrent.m_OnKsReturnKeyDelegate.Equals(handler)))
                        {
                            // Taking the sink off the list before Unadvise means that even if
                            // Unadvise throws, the sink is no longer in the list.
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(tmpCurrent.m_dwCookie);
                            // tmpCount is the size of the whole list across all event kinds before
                            // this removal, so the connection point is kept while any sink of any
                            // kind remains. For example, with one key sink and one OnKsConnected
                            // sink, tmpCount is 2 here and the loop just stops; when the connected
                            // handler goes later, tmpCount is 1 and the teardown below runs.
                            if ((tmpCount > 1))
                            {
                                break;
                            }
                            // Releases the runtime callable wrapper's reference to the connection
                            // point now, instead of waiting for garbage collection.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            // Clearing both fields returns the provider to its starting state, so
                            // the next add runs Init and looks the connection point up again.
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            // At most one sink is removed per call, even if the same handler was
                            // added more than once.
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Works like the key-event registration but fills the string-event slot. The sink shares
        /// m_aEventSinkHelpers and the connection point with every other event kind.
        /// </summary>
        public void add_OnKsReturnString(LS6Lib._DLS6Events_OnKsReturnStringEventHandler h)
        {
            lock (this)
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                LS6Lib._DLS6Events_SinkHelper tmpSink = new LS6Lib._DLS6Events_SinkHelper();
                int tmpCookie = 0;
                // Each handler gets its own cookie from the source, so removing one string handler
                // leaves the other string handlers connected.
                this.m_ConnectionPoint.Advise(tmpSink, out tmpCookie);
                tmpSink.m_dwCookie = tmpCookie;
                tmpSink.m_OnKsReturnStringDelegate = h;
                this.m_aEventSinkHelpers.Add(tmpSink);
            }
        }

        /// <summary>
        /// Searches the shared list but tests only the string-event slot, so the same delegate
        /// registered for another event kind stays attached there.
        /// </summary>
        public void remove_OnKsReturnString(LS6Lib._DLS6Events_OnKsReturnStringEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < tmpCount; index++)
                    {
                        LS6Lib._DLS6Events_SinkHelper tmpCurrent = ((LS6Lib._DLS6Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((tmpCurrent.m_OnKsReturnStringDelegate != null) && tmpCurrent.m_OnKsReturnStringDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(tmpCurrent.m_dwCookie);
                            // With three sinks of mixed kinds, removing a string handler sees
                            // tmpCount 3 and keeps the connection point. Only a removal that
                            // starts from a list of one tears it down.
                            if ((tmpCount > 1))
                            {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Registers an RS232 data handler. If this is the first handler since construction or
        /// since the last full removal, Init runs first, and its lookup can throw before any sink
        /// exists.
        /// </summary>
        public void add_OnKsReturnRS232Data(LS6Lib._DLS6Events_OnKsReturnRS232DataEventHandler h)
        {
            lock (this)
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                LS6Lib._DLS6Events_SinkHelper tmpSink = new LS6Lib._DLS6Events_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(tmpSink, out tmpCookie);
                tmpSink.m_dwCookie = tmpCookie;
                // The delegate is stored only after Advise succeeds, and the sink joins the list
                // only after both steps.
                tmpSink.m_OnKsReturnRS232DataDelegate = h;
                this.m_aEventSinkHelpers.Add(tmpSink);
            }
        }

        /// <summary>
        /// Removes one RS232 data registration by delegate equality and leaves any further copies
        /// of the same handler for later calls.
        /// </summary>
        public void remove_OnKsReturnRS232Data(LS6Lib._DLS6Events_OnKsReturnRS232DataEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < tmpCount; index++)
                    {
                        LS6Lib._DLS6Events_SinkHelper tmpCurrent = ((LS6Lib._DLS6Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((tmpCurrent.m_OnKsReturnRS232DataDelegate != null) && tmpCurrent.m_OnKsReturnRS232DataDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(tmpCurrent.m_dwCookie);
                            if ((tmpCount > 1))
                            {
                                break;
                            }
                            // Reached only when this sink was the only one in the list. After this
                            // point m_ConnectionPoint must not be used until Init assigns it
                            // again.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Registers a buffer-full handler through its own advised sink. It takes the same instance
        /// lock as every other add and remove.
        /// </summary>
        public void add_OnKsRS232BufferFull(LS6Lib._DLS6Events_OnKsRS232BufferFullEventHandler h)
        {
            lock (this)
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                LS6Lib._DLS6Events_SinkHelper tmpSink = new LS6Lib._DLS6Events_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(tmpSink, out tmpCookie);
                tmpSink.m_dwCookie = tmpCookie;
                tmpSink.m_OnKsRS232BufferFullDelegate = h;
                this.m_aEventSinkHelpers.Add(tmpSink);
            }
        }

        /// <summary>
        /// If the list holds only sinks of other kinds, every slot test fails and the method
        /// returns without touching the connection point.
        /// </summary>
        public void remove_OnKsRS232BufferFull(LS6Lib._DLS6Events_OnKsRS232BufferFullEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < tmpCount; index++)
                    {
                        LS6Lib._DLS6Events_SinkHelper tmpCurrent = ((LS6Lib._DLS6Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((tmpCurrent.m_OnKsRS232BufferFullDelegate != null) && tmpCurrent.m_OnKsRS232BufferFullDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(tmpCurrent.m_dwCookie);
                            // A count of 1 before removal means the list is now empty, so the
                            // teardown path follows.
                            if ((tmpCount > 1))
                            {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Registers a touch-down handler. Touch-down and touch-up use separate delegate slots and
        /// separate sinks, even when the same object handles both.
        /// </summary>
        public void add_OnKSReturnTouchDown(LS6Lib._DLS6Events_OnKSReturnTouchDownEventHandler h)
        {
            lock (this)
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                LS6Lib._DLS6Events_SinkHelper tmpSink = new LS6Lib._DLS6Events_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(tmpSink, out tmpCookie);
                tmpSink.m_dwCookie = tmpCookie;
                tmpSink.m_OnKSReturnTouchDownDelegate = h;
                this.m_aEventSinkHelpers.Add(tmpSink);
            }
        }

        /// <summary>
        /// Tests only the touch-down slot, so removing a handler here does not detach the same
        /// handler from touch-up.
        /// </summary>
        public void remove_OnKSReturnTouchDown(LS6Lib._DLS6Events_OnKSReturnTouchDownEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < tmpCount; index++)
                    {
                        LS6Lib._DLS6Events_SinkHelper tmpCurrent = ((LS6Lib._DLS6Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((tmpCurrent.m_OnKSReturnTouchDownDelegate != null) && tmpCurrent.m_OnKSReturnTouchDownDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(tmpCurrent.m_dwCookie);
                            if ((tmpCount > 1))
                            {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Registers a touch-up handler with a fresh sink and its own cookie. A second registration
        /// of the same delegate advises a second connection.
        /// </summary>
        public void add_OnKSReturnTouchUp(LS6Lib._DLS6Events_OnKSReturnTouchUpEventHandler h)
        {
            lock (this)
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                LS6Lib._DLS6Events_SinkHelper tmpSink = new LS6Lib._DLS6Events_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(tmpSink, out tmpCookie);
                tmpSink.m_dwCookie = tmpCookie;
                tmpSink.m_OnKSReturnTouchUpDelegate = h;
                this.m_aEventSinkHelpers.Add(tmpSink);
            }
        }

        /// <summary>
        /// Detaches the first touch-up sink holding an equal delegate and unadvises its cookie. It
        /// releases the connection point only if that sink was the last in the list.
        /// </summary>
        public void remove_OnKSReturnTouchUp(LS6Lib._DLS6Events_OnKSReturnTouchUpEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < tmpCount; index++)
                    {
                        LS6Lib._DLS6Events_SinkHelper tmpCurrent = ((LS6Lib._DLS6Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((tmpCurrent.m_OnKSReturnTouchUpDelegate != null) && tmpCurrent.m_OnKSReturnTouchUpDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(tmpCurrent.m_dwCookie);
                            if ((tmpCount > 1))
                            {
                                break;
                            }
                            // The release comes after Unadvise, so the connection is dropped at
                            // the source before the wrapper's reference is let go.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Registers a port-status handler. Like the other adds, it relies on the container set by
        /// the constructor supporting the event interface that Init asks for.
        /// </summary>
        public void add_OnKSReturnRS232PortStatus(LS6Lib._DLS6Events_OnKSReturnRS232PortStatusEventHandler h)
        {
            lock (this)
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                LS6Lib._DLS6Events_SinkHelper tmpSink = new LS6Lib._DLS6Events_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(tmpSink, out tmpCookie);
                tmpSink.m_dwCookie = tmpCookie;
                tmpSink.m_OnKSReturnRS232PortStatusDelegate = h;
                this.m_aEventSinkHelpers.Add(tmpSink);
            }
        }

        /// <summary>
        /// Removes one port-status registration. Calling it more often than handlers were added is
        /// harmless once no match remains.
        /// </summary>
        public void remove_OnKSReturnRS232PortStatus(LS6Lib._DLS6Events_OnKSReturnRS232PortStatusEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < tmpCount; index++)
                    {
                        LS6Lib._DLS6Events_SinkHelper tmpCurrent = ((LS6Lib._DLS6Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((tmpCurrent.m_OnKSReturnRS232PortStatusDelegate != null) && tmpCurrent.m_OnKSReturnRS232PortStatusDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(tmpCurrent.m_dwCookie);
                            if ((tmpCount > 1))
                            {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Registers a COM2 data handler in its own delegate slot, separate from the slot that
        /// add_OnKsReturnRS232Data fills.
        /// </summary>
        public void add_OnKSReturnRS232COM2Data(LS6Lib._DLS6Events_OnKSReturnRS232COM2DataEventHandler h)
        {
            lock (this)
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                LS6Lib._DLS6Events_SinkHelper tmpSink = new LS6Lib._DLS6Events_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(tmpSink, out tmpCookie);
                tmpSink.m_dwCookie = tmpCookie;
                tmpSink.m_OnKSReturnRS232COM2DataDelegate = h;
                this.m_aEventSinkHelpers.Add(tmpSink);
            }
        }

        /// <summary>
        /// Tests only the COM2 data slot, so RS232 data sinks holding an equal delegate are left in
        /// place.
        /// </summary>
        public void remove_OnKSReturnRS232COM2Data(LS6Lib._DLS6Events_OnKSReturnRS232COM2DataEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < tmpCount; index++)
                    {
                        LS6Lib._DLS6Events_SinkHelper tmpCurrent = ((LS6Lib._DLS6Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((tmpCurrent.m_OnKSReturnRS232COM2DataDelegate != null) && tmpCurrent.m_OnKSReturnRS232COM2DataDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(tmpCurrent.m_dwCookie);
                            if ((tmpCount > 1))
                            {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Registers a COM2 buffer-full handler. The sink is advised before its delegate slot and
        /// cookie are stored.
        /// </summary>
        public void add_OnKSRS232COM2BufferFull(LS6Lib._DLS6Events_OnKSRS232COM2BufferFullEventHandler h)
        {
            lock (this)
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                LS6Lib._DLS6Events_SinkHelper tmpSink = new LS6Lib._DLS6Events_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(tmpSink, out tmpCookie);
                tmpSink.m_dwCookie = tmpCookie;
                tmpSink.m_OnKSRS232COM2BufferFullDelegate = h;
                this.m_aEventSinkHelpers.Add(tmpSink);
            }
        }

        /// <summary>
        /// Removes the first COM2 buffer-full sink whose delegate equals handler; earlier sinks of
        /// other kinds are passed over by the null test.
        /// </summary>
        public void remove_OnKSRS232COM2BufferFull(LS6Lib._DLS6Events_OnKSRS232COM2BufferFullEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < tmpCount; index++)
                    {
                        LS6Lib._DLS6Events_SinkHelper tmpCurrent = ((LS6Lib._DLS6Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((tmpCurrent.m_OnKSRS232COM2BufferFullDelegate != null) && tmpCurrent.m_OnKSRS232COM2BufferFullDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(tmpCurrent.m_dwCookie);
                            if ((tmpCount > 1))
                            {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Registers a driver-setting handler with its own sink and its own cookie from Advise.
        /// </summary>
        public void add_OnKSReturnRS232DriverSetting(LS6Lib._DLS6Events_OnKSReturnRS232DriverSettingEventHandler h)
        {
            lock (this)
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                LS6Lib._DLS6Events_SinkHelper tmpSink = new LS6Lib._DLS6Events_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(tmpSink, out tmpCookie);
                tmpSink.m_dwCookie = tmpCookie;
                tmpSink.m_OnKSReturnRS232DriverSettingDelegate = h;
                this.m_aEventSinkHelpers.Add(tmpSink);
            }
        }
        
        /// <summary>
        /// Detaches one driver-setting registration. If the list was already null because every
        /// handler was removed, it returns immediately.
        /// </summary>
        public void remove_OnKSReturnRS232DriverSetting(LS6Lib._DLS6Events_OnKSReturnRS232DriverSettingEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < tmpCount; index++)
                    {
                        LS6Lib._DLS6Events_SinkHelper tmpCurrent = ((LS6Lib._DLS6Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((tmpCurrent.m_OnKSReturnRS232DriverSettingDelegate != null) && tmpCurrent.m_OnKSReturnRS232DriverSettingDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(tmpCurrent.m_dwCookie);
                            if ((tmpCount > 1))
                            {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Registers a timer handler. A first add after a full teardown runs Init again and gets a
        /// fresh connection point and list.
        /// </summary>
        public void add_OnKSReturnTimer(LS6Lib._DLS6Events_OnKSReturnTimerEventHandler h)
        {
            lock (this)
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                LS6Lib._DLS6Events_SinkHelper tmpSink = new LS6Lib._DLS6Events_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(tmpSink, out tmpCookie);
                tmpSink.m_dwCookie = tmpCookie;
                tmpSink.m_OnKSReturnTimerDelegate = h;
                this.m_aEventSinkHelpers.Add(tmpSink);
            }
        }

        /// <summary>
        /// Removes one timer registration and unadvises only that sink's cookie, so other timer
        /// handlers keep receiving calls.
        /// </summary>
        public void remove_OnKSReturnTimer(LS6Lib._DLS6Events_OnKSReturnTimerEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < tmpCount; index++)
                    {
                        LS6Lib._DLS6Events_SinkHelper tmpCurrent = ((LS6Lib._DLS6Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((tmpCurrent.m_OnKSReturnTimerDelegate != null) && tmpCurrent.m_OnKSReturnTimerDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(tmpCurrent.m_dwCookie);
                            if ((tmpCount > 1))
                            {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Registers a connected-event handler in the OnKsConnected slot of a new sink.
        /// </summary>
        public void add_OnKsConnected(LS6Lib._DLS6Events_OnKsConnectedEventHandler h)
        {
            lock (this)
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                LS6Lib._DLS6Events_SinkHelper tmpSink = new LS6Lib._DLS6Events_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(tmpSink, out tmpCookie);
                tmpSink.m_dwCookie = tmpCookie;
                tmpSink.m_OnKsConnectedDelegate = h;
                this.m_aEventSinkHelpers.Add(tmpSink);
            }
        }

        /// <summary>
        /// Tests only the connected slot. When this removal empties the whole list, the connection
        /// point is released and both fields are cleared.
        /// </summary>
        public void remove_OnKsConnected(LS6Lib._DLS6Events_OnKsConnectedEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < tmpCount; index++)
                    {
                        LS6Lib._DLS6Events_SinkHelper tmpCurrent = ((LS6Lib._DLS6Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((tmpCurrent.m_OnKsConnectedDelegate != null) && tmpCurrent.m_OnKsConnectedDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(tmpCurrent.m_dwCookie);
                            if ((tmpCount > 1))
                            {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Registers a disconnected-event handler. Connected and disconnected handlers are kept as
        /// separate sinks even for the same object.
        /// </summary>
        public void add_OnKsDisconnected(LS6Lib._DLS6Events_OnKsDisconnectedEventHandler h)
        {
            lock (this)
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                LS6Lib._DLS6Events_SinkHelper tmpSink = new LS6Lib._DLS6Events_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(tmpSink, out tmpCookie);
                tmpSink.m_dwCookie = tmpCookie;
                tmpSink.m_OnKsDisconnectedDelegate = h;
                this.m_aEventSinkHelpers.Add(tmpSink);
            }
        }

        /// <summary>
        /// Removes one disconnected registration. A handler also registered for the connected event
        /// remains advised for that event.
        /// </summary>
        public void remove_OnKsDisconnected(LS6Lib._DLS6Events_OnKsDisconnectedEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < tmpCount; index++)
                    {
                        LS6Lib._DLS6Events_SinkHelper tmpCurrent = ((LS6Lib._DLS6Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((tmpCurrent.m_OnKsDisconnectedDelegate != null) && tmpCurrent.m_OnKsDisconnectedDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(tmpCurrent.m_dwCookie);
                            if ((tmpCount > 1))
                            {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Registers a keyboard-status handler with its own sink, cookie and list entry.
        /// </summary>
        public void add_OnKSReturnKbStatus(LS6Lib._DLS6Events_OnKSReturnKbStatusEventHandler h)
        {
            lock (this)
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                LS6Lib._DLS6Events_SinkHelper tmpSink = new LS6Lib._DLS6Events_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(tmpSink, out tmpCookie);
                tmpSink.m_dwCookie = tmpCookie;
                tmpSink.m_OnKSReturnKbStatusDelegate = h;
                this.m_aEventSinkHelpers.Add(tmpSink);
            }
        }

        /// <summary>
        /// Detaches the first keyboard-status sink with an equal delegate. With two sinks in the
        /// list it only removes this one, and with one sink it also tears down the connection
        /// point.
        /// </summary>
        public void remove_OnKSReturnKbStatus(LS6Lib._DLS6Events_OnKSReturnKbStatusEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < tmpCount; index++)
                    {
                        LS6Lib._DLS6Events_SinkHelper tmpCurrent = ((LS6Lib._DLS6Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((tmpCurrent.m_OnKSReturnKbStatusDelegate != null) && tmpCurrent.m_OnKSReturnKbStatusDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(tmpCurrent.m_dwCookie);
                            if ((tmpCount > 1))
                            {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Explicit implementations of the _DLS6Events_Event events. Subscribing through the
        /// interface runs the matching add_ method and unsubscribing runs remove_, so the lock and
        /// the one-sink-per-handler rule apply to both routes.
        /// </summary>
        event _DLS6Events_OnKsReturnKeyEventHandler _DLS6Events_Event.OnKsReturnKey { add { add_OnKsReturnKey(value); } remove { remove_OnKsReturnKey(value); } }
        event _DLS6Events_OnKsReturnStringEventHandler _DLS6Events_Event.OnKsReturnString { add { add_OnKsReturnString(value); } remove { remove_OnKsReturnString(value); } }
        event _DLS6Events_OnKsReturnRS232DataEventHandler _DLS6Events_Event.OnKsReturnRS232Data { add { add_OnKsReturnRS232Data(value); } remove { remove_OnKsReturnRS232Data(value); } }
        event _DLS6Events_OnKsRS232BufferFullEventHandler _DLS6Events_Event.OnKsRS232BufferFull { add { add_OnKsRS232BufferFull(value); } remove { remove_OnKsRS232BufferFull(value); } }
        event _DLS6Events_OnKSReturnTouchDownEventHandler _DLS6Events_Event.OnKSReturnTouchDown { add { add_OnKSReturnTouchDown(value); } remove { remove_OnKSReturnTouchDown(value); } }
        event _DLS6Events_OnKSReturnTouchUpEventHandler _DLS6Events_Event.OnKSReturnTouchUp { add { add_OnKSReturnTouchUp(value); } remove { remove_OnKSReturnTouchUp(value); } }
        event _DLS6Events_OnKSReturnRS232PortStatusEventHandler _DLS6Events_Event.OnKSReturnRS232PortStatus { add { add_OnKSReturnRS232PortStatus(value); } remove { remove_OnKSReturnRS232PortStatus(value); } }
        event _DLS6Events_OnKSReturnRS232COM2DataEventHandler _DLS6Events_Event.OnKSReturnRS232COM2Data { add { add_OnKSReturnRS232COM2Data(value); } remove { remove_OnKSReturnRS232COM2Data(value); } }
        event _DLS6Events_OnKSRS232COM2BufferFullEventHandler _DLS6Events_Event.OnKSRS232COM2BufferFull { add { add_OnKSRS232COM2BufferFull(value); } remove { remove_OnKSRS232COM2BufferFull(value); } }
        event _DLS6Events_OnKSReturnRS232DriverSettingEventHandler _DLS6Events_Event.OnKSReturnRS232DriverSetting { add { add_OnKSReturnRS232DriverSetting(value); } remove { remove_OnKSReturnRS232DriverSetting(value); } }
        event _DLS6Events_OnKSReturnTimerEventHandler _DLS6Events_Event.OnKSReturnTimer { add { add_OnKSReturnTimer(value); } remove { remove_OnKSReturnTimer(value); } }
        event _DLS6Events_OnKsConnectedEventHandler _DLS6Events_Event.OnKsConnected { add { add_OnKsConnected(value); } remove { remove_OnKsConnected(value); } }
        event _DLS6Events_OnKsDisconnectedEventHandler _DLS6Events_Event.OnKsDisconnected { add { add_OnKsDisconnected(value); } remove { remove_OnKsDisconnected(value); } }
        event _DLS6Events_OnKSReturnKbStatusEventHandler _DLS6Events_Event.OnKSReturnKbStatus { add { add_OnKSReturnKbStatus(value); } remove { remove_OnKSReturnKbStatus(value); } }

        /// <summary>
        /// Only stores the container; no connection point is looked up until the first handler is
        /// added. The cast throws InvalidCastException when container does not implement
        /// IConnectionPointContainer, so a bad argument fails here rather than at the first
        /// subscription.
        /// </summary>
        public _DLS6Events_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }

        /// <summary>
        /// Runs Finalize through reflection; invoking a MethodInfo dispatches virtually, so an
        /// override on this instance is the one that runs. SuppressFinalize then stops the garbage
        /// collector from calling it a second time.
        /// </summary>
        public void Dispose()
        {
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }
    }


    /// <summary>
    /// Serial port choices, where each value is the port number minus one, so COM1 is 0 and COM4 is
    /// 3.
    /// </summary>
    public enum COMNUMBER
    {

        COM1 = 0,

        COM2 = 1,

        COM3 = 2,

        COM4 = 3,

    }

}
