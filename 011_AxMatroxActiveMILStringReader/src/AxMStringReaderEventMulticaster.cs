using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AxMatrox.ActiveMIL.StringReader
{
	/// <summary>
	///MStringReaderEventMulticaster : this is an event multicaster for the MStringReader  ActiveX control.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public class AxMStringReaderEventMulticaster : Matrox.ActiveMIL.StringReader.IStringReaderEvents
	{
		private AxMStringReader parent;

		public				AxMStringReaderEventMulticaster(AxMStringReader parent)	{
			this.parent = parent;
		}
#region Event Framework
		/// <summary>
		/// Called by the ActiveX control through IStringReaderEvents when the read results change.
		/// </summary>
		public virtual			void ResultsModified()	{
			System.EventArgs e = new System.EventArgs();
			// The wrapper is passed as the event sender, so handlers see the Forms control rather
			// than this multicaster or the COM object.
			parent.RaiseOnResultsModified(parent, e);
		}
#endregion
	}
}
