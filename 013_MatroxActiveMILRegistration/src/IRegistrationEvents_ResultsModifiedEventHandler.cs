/*
 * Delegate matching ResultsModified with no arguments, hidden from COM.
 */
namespace Matrox.ActiveMIL.Registration
{
	using System.Runtime.InteropServices;


	[ComVisible(false)]
	public delegate void IRegistrationEvents_ResultsModifiedEventHandler();
}
