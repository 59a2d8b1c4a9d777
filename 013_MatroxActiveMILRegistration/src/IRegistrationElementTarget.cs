/*
 * Declares a COM interface whose one method, Copy, takes a control or results object as IDispatch
 * plus a source element index and an optional target index.
 */
namespace Matrox.ActiveMIL.Registration
{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;


	[ComImport, TypeLibType(0x1040), Guid("5FC43144-560E-11DA-9BC5-00123F70602D")]
	public interface IRegistrationElementTarget
	{
		/// <summary>
		/// If the caller omits TargetElementIndex, interop passes 0x10000000.
		/// </summary>
		[DispId(4)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Copy([MarshalAs(UnmanagedType.IDispatch), In] object SourceRegistrationControlOrResults, [In] bool CopyCoordinateSystem, [In] int SourceElementIndex, [Optional, DefaultParameterValue((int)0x10000000), In] int TargetElementIndex);
	}
}
