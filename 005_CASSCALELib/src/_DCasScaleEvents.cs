/*
 * Turns the scale's outgoing COM callbacks into .NET delegate calls. On the first add, the
 * provider finds a connection point on the component. Each handler then gets its own sink helper,
 * advised on that point and keyed by the cookie Advise returns. Removing a handler unadvises its
 * sink, and removing the last sink releases the point so a later add starts over. All four add and
 * remove methods serialize on a lock on the provider.
 */
namespace CASSCALELib
{


    using System;
    using System.Runtime.InteropServices;


    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable), Guid("17436937-E616-4FDD-9904-EC97A4261A5C")]
    public interface _DCasScaleEvents
    {
        [DispId(1)]
        void DataEvent(int Status);
        /// <summary>
        /// pErrorResponse is by reference so a handler can set a value the component reads back
        /// after the call.
        /// </summary>
        [DispId(2)]
        void ErrorEvent(int ResultCode, int ResultCodeExtended, int ErrorLocus, ref int pErrorResponse);
    }

    /// <summary>
    /// One instance per added handler, with only one delegate field set, so a data sink ignores
    /// error callbacks and the reverse.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DCasScaleEvents_SinkHelper : _DCasScaleEvents
    {
        public _DCasScaleEvents_DataEventEventHandler m_DataEventDelegate;
        public _DCasScaleEvents_ErrorEventEventHandler m_ErrorEventDelegate;
        /// <summary>
        /// Unadvise needs this value to detach exactly this sink.
        /// </summary>
        public int m_dwCookie;

        internal _DCasScaleEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_DataEventDelegate = null;
            m_ErrorEventDelegate = null;
        }
        
        public void DataEvent(int a)
        {
            // The null check also drops a callback arriving after Advise but before the add method
            // stores the delegate.
            if (m_DataEventDelegate != null)
                m_DataEventDelegate(a);
        }

        public void ErrorEvent(int a, int b, int c, ref int d)
        {
            if (m_ErrorEventDelegate != null)
                m_ErrorEventDelegate(a, b, c, ref d);
        }
    }
    internal sealed partial class _DCasScaleEvents_EventProvider : _DCasScaleEvents_Event, IDisposable
    {
        /// <summary>
        /// The sink list is shared by data and error handlers; it and m_ConnectionPoint are set
        /// together by Init and cleared together when the last sink goes.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnectionPoint = null;
            // Selects which outgoing interface FindConnectionPoint connects to; a failing lookup
            // surfaces as an exception.
            System.Guid iID = new System.Guid(new byte[] { 0x37, 0x69, 0x43, 0x17, 0x16, 0xE6, 0xDD, 0x4F, 0x99, 0x04, 0xEC, 0x97, 0xA4, 0x26, 0x1A, 0x5C });
            m_ConnectionPointContainer.FindConnectionPoint(ref iID, out pConnectionPoint);
            m_ConnectionPoint = pConnectionPoint;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Every call advises a new sink, so adding the same handler twice makes it run twice per
        /// event and needs two removes.
        /// </summary>
        public void add_DataEvent(_DCasScaleEvents_DataEventEventHandler h)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _DCasScaleEvents_SinkHelper aEventSinkHelper = new _DCasScaleEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(aEventSinkHelper, out cookie);
                aEventSinkHelper.m_dwCookie = cookie;
                aEventSinkHelper.m_DataEventDelegate = h;
                m_aEventSinkHelpers.Add(aEventSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes only the first sink whose data delegate Equals h; an unknown handler, or a call
        /// once the list is null, does nothing.
        /// </summary>
        public void remove_DataEvent(_DCasScaleEvents_DataEventEventHandler h)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int cookie = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < cookie)
                    {
                        do
                        {
                            _DCasScaleEvents_SinkHelper aEventSinkHelper = (_DCasScaleEvents_SinkHelper)m_aEventSinkHelpers[i];
                            if (aEventSinkHelper.m_DataEventDelegate != null && aEventSinkHelper.m_DataEventDelegate.Equals(h))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie);
                                // cookie holds the list count from before RemoveAt, so 1 means the
                                // last sink of either kind just went; with one data and one error
                                // handler the count is 2, and removing the data one keeps the
                                // point for the error sink.
                                if (cookie <= 1)
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i++;
                        }
                        while (i < cookie);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        public void add_ErrorEvent(_DCasScaleEvents_ErrorEventEventHandler h)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _DCasScaleEvents_SinkHelper aEventSinkHelper = new _DCasScaleEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(aEventSinkHelper, out cookie);
                aEventSinkHelper.m_dwCookie = cookie;
                aEventSinkHelper.m_ErrorEventDelegate = h;
                m_aEventSinkHelpers.Add(aEventSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Mirrors remove_DataEvent, matching on the error delegate over the same shared list.
        /// </summary>
        public void remove_ErrorEvent(_DCasScaleEvents_ErrorEventEventHandler h)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int cookie = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < cookie)
                    {
                        do
                        {
                            _DCasScaleEvents_SinkHelper aEventSinkHelper = (_DCasScaleEvents_SinkHelper)m_aEventSinkHelpers[i];
                            if (aEventSinkHelper.m_ErrorEventDelegate != null && aEventSinkHelper.m_ErrorEventDelegate.Equals(h))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie);
                                if (cookie <= 1)
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i++;
                        }
                        while (i < cookie);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Routes += and -= on the _DCasScaleEvents_Event interface to the add and remove methods
        /// above.
        /// </summary>
        event _DCasScaleEvents_DataEventEventHandler _DCasScaleEvents_Event.DataEvent { add { add_DataEvent(value); } remove { remove_DataEvent(value); } }
        event _DCasScaleEvents_ErrorEventEventHandler _DCasScaleEvents_Event.ErrorEvent { add { add_ErrorEvent(value); } remove { remove_ErrorEvent(value); } }

        /// <summary>
        /// The cast throws InvalidCastException if container lacks IConnectionPointContainer; no
        /// lookup happens until the first add.
        /// </summary>
        public _DCasScaleEvents_EventProvider(object container)
        {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }

        public void Dispose()
        {
            // MethodInfo.Invoke dispatches virtually, so the most-derived Finalize runs here, and
            // SuppressFinalize keeps the collector from running it again.
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }
    }
    [ComVisible(false)]
    public delegate void _DCasScaleEvents_DataEventEventHandler(int Status);
    /// <summary>
    /// The ref parameter lets a handler's write to pErrorResponse pass back through the sink to the
    /// component.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DCasScaleEvents_ErrorEventEventHandler(int ResultCode, int ResultCodeExtended, int ErrorLocus, ref int pErrorResponse);
}
