/*
 * Receives the Measurement control's ResultsModified callback through the IMeasurementEvents
 * interface and re-raises it on the owning AxMMeasurement wrapper as a .NET event.
 */
namespace AxMatrox.ActiveMIL.Measurement {
    using System;
    using System.Windows.Forms;

    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxMMeasurementEventMulticaster : Matrox.ActiveMIL.Measurement.IMeasurementEvents {
        private AxMMeasurement parent;
        
        public AxMMeasurementEventMulticaster(AxMMeasurement parent) {
            this.parent = parent;
        }
        
        public virtual void ResultsModified() {
            System.EventArgs e = new System.EventArgs();
            // The wrapper is passed as the sender, so handlers see the control rather than this
            // multicaster; the EventArgs carry no data.
            parent.RaiseOnResultsModified(parent, e);
        }
    }
}
