/*
 * Forwards the COM control's ResultsModified event, received through the IPatternMatchingEvents
 * sink, to the owning AxMPatternMatching, which raises it with itself as sender and empty
 * EventArgs.
 */
using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Matrox.ActiveMIL.PatternMatching;
namespace AxMatrox.ActiveMIL.PatternMatching
{
	/// <summary>
	/// No class interface is generated, so COM sees only the implemented event interface.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public class AxMPatternMatchingEventMulticaster : IPatternMatchingEvents
	{
		AxMPatternMatching parent;
		public AxMPatternMatchingEventMulticaster(AxMPatternMatching parent)
		{
			this.parent = parent;
		}
		#region IPatternMatchingEvents Members
		public virtual void ResultsModified()
		{
			EventArgs e = new EventArgs();
			parent.RaiseOnResultsModified(parent, e);
		}
		#endregion
	} //end of root class
} //end of namespace AxMatrox.ActiveMIL.PatternMatching
