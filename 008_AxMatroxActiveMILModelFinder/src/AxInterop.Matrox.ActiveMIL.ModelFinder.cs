/*
 * Receives the ResultsModified callback through the implemented event interface and passes it to
 * the wrapping control, which raises it as a .NET event.
 */
namespace AxMatrox.ActiveMIL.ModelFinder
{


    /// <summary>
    /// ClassInterfaceType.None means COM sees only the implemented event interface.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxMModelFinderEventMulticaster : Matrox.ActiveMIL.ModelFinder.IModelFinderEvents
    {

        /// <summary>
        /// Parent control.
        /// </summary>
        private AxMModelFinder parent;

        public AxMModelFinderEventMulticaster(AxMModelFinder parent)
        {
            this.parent = parent;
        }

        public virtual void ResultsModified()
        {
            System.EventArgs e = new System.EventArgs();
            // The control itself is the sender, with empty event data.
            this.parent.RaiseOnResultsModified(this.parent, e);
        }
    }
}
