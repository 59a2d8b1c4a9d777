/*
 * Declares the dispatch-only event interface with a single ResultsModified notification, plus a
 * delegate of the same empty signature for handlers.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using Matrox.ActiveMIL;

namespace Matrox.ActiveMIL.ModelFinder
{
	[Guid("1E9AED66-F28E-4E91-A16E-05FB00F29279")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable)]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[ComImport]
	public interface IModelFinderEvents
	{
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(100)]
		void ResultsModified();
	}
	
	[ComVisible(false)]
	public delegate void IModelFinderEvents_ResultsModifiedEventHandler();
}
