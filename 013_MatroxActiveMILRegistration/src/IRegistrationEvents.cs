/*
 * Declares the dispatch-only event interface the registration object raises. Its one event,
 * ResultsModified, is bound by DispId 100 and keeps its signature untransformed through
 * PreserveSig.
 */
namespace Matrox.ActiveMIL.Registration
{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;


	[ComImport, TypeLibType(0x1000), Guid("5FC4313E-560E-11DA-9BC5-00123F70602D"), InterfaceType(2)]
	public interface IRegistrationEvents
	{
		[PreserveSig, DispId(100)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		void ResultsModified();
	}
}
