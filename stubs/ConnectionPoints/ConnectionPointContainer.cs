// Stands in for COM's connection points (IConnectionPointContainer / IConnectionPoint), which Mono does not
// provide: a managed device stand-in derives from ConnectionPointContainer, so the interop parts' event providers
// and the Ax wrappers' event multicasters advise their sinks on it as they would on the ActiveX control.
namespace ConnectionPoints
{
    using System;
    using System.Collections.Generic;
    using System.Linq;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    public class ConnectionPoint : IConnectionPoint
    {
        internal const int CONNECT_E_NOCONNECTION = unchecked((int)0x80040200);
        private const int CONNECT_E_CANNOTCONNECT = unchecked((int)0x80040202);
        private readonly Dictionary<int, object> sinks = new Dictionary<int, object>();
        private readonly IConnectionPointContainer container;
        private int lastCookie;

        public ConnectionPoint(IConnectionPointContainer container, Type sinkInterface)
        {
            this.container = container;
            SinkInterface = sinkInterface;
        }

        public Type SinkInterface { get; }

        public void Advise(object pUnkSink, out int pdwCookie)
        {
            if (!SinkInterface.IsInstanceOfType(pUnkSink))
                throw new COMException("The sink does not implement " + SinkInterface.Name, CONNECT_E_CANNOTCONNECT);
            lock (sinks)
            {
                pdwCookie = ++lastCookie;
                sinks.Add(pdwCookie, pUnkSink);
            }
        }

        public void Unadvise(int dwCookie)
        {
            lock (sinks)
                if (!sinks.Remove(dwCookie))
                    throw new COMException("No connection for cookie " + dwCookie, CONNECT_E_NOCONNECTION);
        }

        public void GetConnectionInterface(out Guid pIID) => pIID = SinkInterface.GUID;

        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) => ppCPC = container;

        public void EnumConnections(out IEnumConnections ppEnum) => throw new NotSupportedException();

        /// <summary>Calls every advised sink, in the order they were advised.</summary>
        public void Fire<TSink>(Action<TSink> call)
        {
            object[] now;
            lock (sinks)
                now = sinks.OrderBy(s => s.Key).Select(s => s.Value).ToArray();
            foreach (TSink sink in now)
                call(sink);
        }
    }

    public class ConnectionPointContainer : IConnectionPointContainer
    {
        private readonly List<ConnectionPoint> points = new List<ConnectionPoint>();

        /// <summary>Offers a connection point for the given source (event) interface.</summary>
        protected void AddConnectionPoint(Type sinkInterface) => points.Add(new ConnectionPoint(this, sinkInterface));

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            Guid iid = riid;
            ppCP = points.FirstOrDefault(p => p.SinkInterface.GUID == iid);
            if (ppCP == null)
                throw new COMException("No connection point for " + iid, ConnectionPoint.CONNECT_E_NOCONNECTION);
        }

        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) => throw new NotSupportedException();

        /// <summary>Raises an event on every sink advised on the TSink connection point.</summary>
        protected void Fire<TSink>(Action<TSink> call) => points.First(p => p.SinkInterface == typeof(TSink)).Fire(call);

        /// <summary>
        /// What the runtime does when a COM object is used through an interop event interface (one marked
        /// ComEventInterface): creates that interface's event provider over this object.
        /// </summary>
        protected TEvents EventProvider<TEvents>()
        {
            var attr = typeof(TEvents).GetCustomAttribute<ComEventInterfaceAttribute>();
            return (TEvents)Activator.CreateInstance(attr.EventProvider, BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic, null, new object[] { this }, null);
        }
    }
}
