/*
 * Receives the calibration control's results-modified callback and re-raises it on the owning
 * wrapper, with the wrapper as sender.
 */
using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AxMatrox.ActiveMIL.Calibration {

    [ClassInterface(ClassInterfaceType.None)]
    public class AxMCalibrationEventMulticaster : Matrox.ActiveMIL.Calibration.ICalibrationEvents {
        private AxMCalibration parent;
        public AxMCalibrationEventMulticaster(AxMCalibration parent) {
            this.parent = parent;
        }
        public virtual void ResultsModified() {
            EventArgs e = new EventArgs();
            // The wrapper is passed as sender, not this sink, so handlers receive the control they
            // subscribed to.
            parent.RaiseOnResultsModified(parent, e);
        }
    }
}
