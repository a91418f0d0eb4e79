// Stands in for the CAS scale ActiveX control (CASSCALELib.CasScale, an OPOS-style scale), which no program can
// create here. Created by its ProgId; an item is put on the platter by Place (the outside world; every open control
// reports it), and it answers the control's calls with the OPOS result codes: open, claim, read the net weight, zero (tare).
namespace ScaleStandIn
{
    using System;
    using System.Collections.Generic;
    using System.Diagnostics;
    using System.Runtime.InteropServices;
    using System.Threading;
    using CASSCALELib;

    [ProgId("CASSCALELib.CasScale"), ClassInterface(ClassInterfaceType.None)]
    public class CasScaleDevice : ConnectionPoints.ConnectionPointContainer, CasScale
    {
        public const int OPOS_SUCCESS = 0, OPOS_E_CLOSED = 101, OPOS_E_NOTCLAIMED = 103, OPOS_E_ILLEGAL = 106, OPOS_E_TIMEOUT = 112;
        public const int OPOS_EL_INPUT = 2, OPOS_ER_RETRY = 11, OPOS_ER_CLEAR = 12;

        private static readonly List<CasScaleDevice> Opened = new List<CasScaleDevice>();
        private static int gross;
        private readonly _DCasScaleEvents_Event events;
        private string deviceName;
        private bool claimed;
        private int tare;

        public CasScaleDevice()
        {
            AddConnectionPoint(typeof(_DCasScaleEvents));
            events = EventProvider<_DCasScaleEvents_Event>();
        }

        public string Text { get; private set; } = "";

        /// <summary>An item of the given weight (grams) settles on the platter: the scale reports its net weight.</summary>
        public static void Place(int grams)
        {
            Interlocked.Exchange(ref gross, grams);
            CasScaleDevice[] open;
            lock (Opened) open = Opened.ToArray();
            foreach (var scale in open)
                scale.Fire<_DCasScaleEvents>(s => s.DataEvent(grams - scale.tare));
        }

        public event _DCasScaleEvents_DataEventEventHandler DataEvent { add { events.DataEvent += value; } remove { events.DataEvent -= value; } }
        public event _DCasScaleEvents_ErrorEventEventHandler ErrorEvent { add { events.ErrorEvent += value; } remove { events.ErrorEvent -= value; } }

        public int Open(object DeviceName)
        {
            if (deviceName != null) return OPOS_E_ILLEGAL;
            deviceName = Convert.ToString(DeviceName);
            lock (Opened) Opened.Add(this);
            return OPOS_SUCCESS;
        }

        public int Claim(int Timeout)
        {
            if (deviceName == null) return OPOS_E_CLOSED;
            claimed = true;
            return OPOS_SUCCESS;
        }

        public int Release()
        {
            if (deviceName == null) return OPOS_E_CLOSED;
            if (!claimed) return OPOS_E_NOTCLAIMED;
            claimed = false;
            return OPOS_SUCCESS;
        }

        public int Close()
        {
            if (deviceName == null) return OPOS_E_CLOSED;
            lock (Opened) Opened.Remove(this);
            claimed = false;
            deviceName = null;
            return OPOS_SUCCESS;
        }

        /// <summary>Waits up to Timeout ms for a weight on the platter; on a timeout the ErrorEvent handler may ask for a retry.</summary>
        public int ReadWeight(ref int pWeightData, int Timeout)
        {
            if (deviceName == null) return OPOS_E_CLOSED;
            if (!claimed) return OPOS_E_NOTCLAIMED;
            for (;;)
            {
                var wait = Stopwatch.StartNew();
                while (Volatile.Read(ref gross) == 0 && wait.ElapsedMilliseconds < Timeout)
                    Thread.Sleep(10);
                if (Volatile.Read(ref gross) != 0)
                {
                    pWeightData = gross - tare;
                    return OPOS_SUCCESS;
                }
                int response = OPOS_ER_CLEAR;
                Fire<_DCasScaleEvents>(s => s.ErrorEvent(OPOS_E_TIMEOUT, 0, OPOS_EL_INPUT, ref response));
                if (response != OPOS_ER_RETRY) return OPOS_E_TIMEOUT;
            }
        }

        public int ZeroScale()
        {
            if (!claimed) return OPOS_E_NOTCLAIMED;
            tare = gross;
            return OPOS_SUCCESS;
        }

        public int DisplayText(object Data)
        {
            if (deviceName == null) return OPOS_E_CLOSED;
            Text = Convert.ToString(Data);
            return OPOS_SUCCESS;
        }

        public int ClearInput() => deviceName == null ? OPOS_E_CLOSED : OPOS_SUCCESS;

        public int ClearOutput() => deviceName == null ? OPOS_E_CLOSED : OPOS_SUCCESS;

        public int CheckHealth(int Level) => deviceName == null ? OPOS_E_CLOSED : OPOS_SUCCESS;

        public int DirectIO(int Command, ref int pData, ref string pString) => OPOS_E_ILLEGAL;
    }
}
