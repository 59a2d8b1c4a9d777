namespace AxMatrox.ActiveMIL.ImageProcessing
{
    using System;
    using System.Runtime.InteropServices;

    using Matrox.ActiveMIL.ImageProcessing;

    /// <summary>
    /// ImageProcessing Event Multicaster class
    /// <para>This class is used to raise the events encountered in the COM class generated ImageProcessing</para>
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxMImageProcessingEventMulticaster : IImageProcessingEvents
    {

		private AxMImageProcessing Parent;
        //*********************************************************************
	    // Constructors:
	    //*********************************************************************

		public AxMImageProcessingEventMulticaster(AxMImageProcessing parent)
		{
			// Stored unchecked; a null parent fails only when an event arrives.
			Parent = parent;
		}
        /// <summary>
        /// Called through IImageProcessingEvents when processing results change; the notice is
        /// forwarded to the parent control.
        /// </summary>
        public virtual void ResultsModified()
        {
            System.EventArgs e = new System.EventArgs();
            // The parent is passed as sender, so form handlers see the control rather than this
            // multicaster.
            Parent.RaiseOnResultsModified(Parent, e);
        }
    }
}
