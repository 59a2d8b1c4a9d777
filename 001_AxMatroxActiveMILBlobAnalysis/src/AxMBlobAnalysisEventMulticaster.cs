/*
 * Receives the COM results-modified callback and forwards it to the owning wrapper, which raises
 * it as a .NET event.
 */
using System;
using System.Runtime.InteropServices;

namespace AxMatrox.ActiveMIL.BlobAnalysis
{
    [ClassInterface(ClassInterfaceType.None)]
    public class AxMBlobAnalysisEventMulticaster : Matrox.ActiveMIL.BlobAnalysis.IBlobAnalysisEvents
    {
        private AxMBlobAnalysis parent;

        public AxMBlobAnalysisEventMulticaster(AxMBlobAnalysis parent)
        {
            this.parent = parent;
        }

        public virtual void ResultsModified()
        {
            // The callback has no parameters, so empty event arguments are sent, with the parent
            // as sender.
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnResultsModified(parent, e);
        }
    }
}
