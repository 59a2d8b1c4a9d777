/*
 * Receives the ResultsModified notification through IRegistrationEvents and hands it to the owning
 * AxMRegistration's RaiseOnResultsModified method.
 */
using System;
using System.Runtime.InteropServices;
using Matrox.ActiveMIL.Registration;

namespace AxMatrox.ActiveMIL.Registration;

[ClassInterface(ClassInterfaceType.None)]
public class AxMRegistrationEventMulticaster : IRegistrationEvents
{
	private AxMRegistration parent;

	public AxMRegistrationEventMulticaster(AxMRegistration parent)
	{
		this.parent = parent;
	}

	public virtual void ResultsModified()
	{
		EventArgs e = new EventArgs();
		// The owning wrapper is passed as the sender, with empty arguments.
		parent.RaiseOnResultsModified(parent, e);
	}
}
