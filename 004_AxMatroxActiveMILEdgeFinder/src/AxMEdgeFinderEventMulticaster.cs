namespace AxMatrox.ActiveMIL.EdgeFinder
{
	using System;
	using System.Runtime.InteropServices;



	/**
	 * @class AxMEdgeFinderEventMulticaster
	 * @desc Class that handles control events raised by the control.
	 */
	[ClassInterface(ClassInterfaceType.None)]
	public class AxMEdgeFinderEventMulticaster : Matrox.ActiveMIL.EdgeFinder.IEdgeFinderEvents
	{
		// Control instance.
		private AxMEdgeFinder parent;

		/**
		 * @constructor AxMEdgeFinderEventMulticaster
		 * @desc Constructor.
		 * @param [in] parent Top-level control instance.
		 */
		public AxMEdgeFinderEventMulticaster(AxMEdgeFinder parent)
		{
			// Assign members that need to be initialized for the methods to work.
			this.parent = parent;
		}

		/**
		 * @fn virtual void ResultsModified()
		 * @desc Handle the event.
		 */
		public virtual void ResultsModified()
		{
			// Local objects.
			System.EventArgs eventArgs = new System.EventArgs();
			// Call the specific control event handler.
			parent.RaiseOnResultsModified(parent, eventArgs);
		}
	}
}
