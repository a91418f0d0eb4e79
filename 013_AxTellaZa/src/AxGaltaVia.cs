/*
 * Wraps an ActiveX scale control in a Windows Forms host. Open, Claim, ReadWeight, Release and
 * Close are passed to the control object held in ocx, and the control's data and error events are
 * raised again as .NET events. AttachInterfaces sets that object when the host creates the
 * control, or the constructor sets it under Mono. CreateSink then connects a multicaster that
 * calls back into RaiseOnDataEvent and RaiseOnErrorEvent. Until ocx is set, each method throws
 * InvalidActiveXStateException naming the member that was called.
 */
namespace AxTellaZa
{
    using System;
    using System.Windows.Forms;

    /// <summary>
    /// Hosts the scale control (CASSCALELib.CasScale) and raises its events through AxGaltaViaEventMulticaster.
    /// </summary>
    [AxHost.Clsid("{82219d00-56e9-43bb-87c6-d07329d36df2}")]
    public class AxGaltaVia : AxHost
    {
        /// <summary>
        /// Null until AttachInterfaces or the Mono constructor path assigns it; every forwarding
        /// method reaches it only through Ocx.
        /// </summary>
        private CASSCALELib._DCasScale ocx;
        private AxGaltaViaEventMulticaster eventMulticaster;
        /// <summary>
        /// Set only when ocx is a COM object; the Advise path keeps no cookie.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;

        public AxGaltaVia() : base("82219d00-56e9-43bb-87c6-d07329d36df2")
        {
            // Mono's AxHost cannot host an ActiveX control: the control's managed stand-in, found by its ProgId, takes its place.
            if (Type.GetType("Mono.Runtime") != null) try { this.ocx = (CASSCALELib._DCasScale)Microsoft.VisualBasic.Interaction.CreateObject("CASSCALELib.CasScale"); this.CreateSink(); } catch (Exception) { }
        }

        public event _DGaltaViaEvents_DataEventEventHandler DataEvent;
        public event _DGaltaViaEvents_ErrorEventEventHandler ErrorEvent;

        public virtual int Open(object deviceName) => Ocx("Open").Open(deviceName);
        public virtual int Claim(int timeout) => Ocx("Claim").Claim(timeout);
        public virtual int ReadWeight(ref int pWeightData, int timeout) => Ocx("ReadWeight").ReadWeight(ref pWeightData, timeout);
        public virtual int Release() => Ocx("Release").Release();
        public virtual int Close() => Ocx("Close").Close();

        /// <summary>
        /// Returns the control, or throws with the member name so the error says which call came
        /// before the control existed.
        /// </summary>
        private CASSCALELib._DCasScale Ocx(string member) => ocx ?? throw new InvalidActiveXStateException(member, ActiveXInvokeKind.MethodInvoke);

        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxGaltaViaEventMulticaster(this);
                // COM objects are connected through ConnectionPointCookie; any other object is
                // cast to IConnectionPointContainer in Advise.
                if (System.Runtime.InteropServices.Marshal.IsComObject(this.ocx))
                    this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(CASSCALELib._DCasScaleEvents));
                else
                    Advise(this.ocx, this.eventMulticaster, typeof(CASSCALELib._DCasScaleEvents));
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// A managed control (no COM): the sink is advised on its connection point directly, as ConnectionPointCookie does through COM.
        /// </summary>
        internal static void Advise(object control, object sink, Type events)
        {
            // The connection point is looked up by the GUID of the events interface.
            Guid iid = events.GUID;
            ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)control).FindConnectionPoint(ref iid, out var point);
            // The advise cookie is discarded, so this connection is not undone anywhere here.
            point.Advise(sink, out _);
        }

        protected override void DetachSink()
        {
            try
            {
                // Any exception from disconnecting is swallowed, so detaching never throws.
                this.cookie.Disconnect();
            }
            catch (Exception)
            {
            }
        }

        protected override void AttachInterfaces()
        {
            try
            {
                // If GetOcx fails or returns another type, ocx stays null and later calls throw
                // through Ocx.
                this.ocx = (CASSCALELib._DCasScale)this.GetOcx();
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// With no subscribers the null-conditional invoke drops the event.
        /// </summary>
        internal void RaiseOnDataEvent(object sender, _DGaltaViaEvents_DataEventEvent e) => DataEvent?.Invoke(sender, e);

        internal void RaiseOnErrorEvent(object sender, _DGaltaViaEvents_ErrorEventEvent e) => ErrorEvent?.Invoke(sender, e);
    }
}
