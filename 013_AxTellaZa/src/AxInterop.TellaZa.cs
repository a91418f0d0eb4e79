/*
 * Turns callbacks from a COM scale event interface into .NET events on an AxGaltaVia control. The
 * multicaster receives each callback, packs its arguments into an event-data object and passes it,
 * with the parent as sender, to the parent's raise methods; the two delegates give the handler
 * signatures.
 */
namespace AxTellaZa 
{    
    public class _DGaltaViaEvents_DataEventEvent 
    {
        public int status;

        public _DGaltaViaEvents_DataEventEvent(int status) { this.status = status; }
    }

    public class _DGaltaViaEvents_ErrorEventEvent 
    {
        public int resultCode;

        public int resultCodeExtended;

        public int errorLocus;

        /// <summary>
        /// Starts as the value the COM caller passed by reference; handlers may overwrite it to set
        /// the response handed back.
        /// </summary>
        public int pErrorResponse;

        public _DGaltaViaEvents_ErrorEventEvent(int resultCode, int resultCodeExtended, int errorLocus, int pErrorResponse) { 
            this.resultCode = resultCode; 
            this.resultCodeExtended = resultCodeExtended; 
            this.errorLocus = errorLocus; 
            this.pErrorResponse = pErrorResponse; 
        }
    }

    /// <summary>
    /// With no class interface generated, COM sees only the implemented event interface.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxGaltaViaEventMulticaster : CASSCALELib._DCasScaleEvents 
    {
        
        private AxGaltaVia parent;
        
        public AxGaltaViaEventMulticaster(AxGaltaVia parent) {
            this.parent = parent;
        }
        
        public virtual void DataEvent(int status) {
            _DGaltaViaEvents_DataEventEvent e = new _DGaltaViaEvents_DataEventEvent(status);
            parent.RaiseOnDataEvent(parent, e);
        }
        
        public virtual void ErrorEvent(int resultCode, int resultCodeExtended, int errorLocus, ref int pErrorResponse) {
            _DGaltaViaEvents_ErrorEventEvent e = new _DGaltaViaEvents_ErrorEventEvent(resultCode, resultCodeExtended, errorLocus, pErrorResponse);
            parent.RaiseOnErrorEvent(parent, e);
            // Copied back after the raise call so a handler's change to the field reaches the
            // caller through the ref parameter.
            pErrorResponse = e.pErrorResponse;
        }
    }

    public delegate void _DGaltaViaEvents_DataEventEventHandler(object sender, _DGaltaViaEvents_DataEventEvent e);

    public delegate void _DGaltaViaEvents_ErrorEventEventHandler(object sender, _DGaltaViaEvents_ErrorEventEvent e);
}
