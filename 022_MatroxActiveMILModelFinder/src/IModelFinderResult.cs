/*
 * Represents one occurrence found by a search. Read-only properties give its angle, model index,
 * position, scale and score. Get copies a chosen result type into a caller's VARIANT, and Draw
 * renders the occurrence.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using Matrox.ActiveMIL;

namespace Matrox.ActiveMIL.ModelFinder
{
	[Guid("BFDAECE5-6E2B-401F-AB12-9F61803B1085")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
	[ComImport]
	public interface IModelFinderResult
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x18)]
		void Draw([In][MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] ModDrawOperationConstants Operation);

		/// <summary>
		/// UserArray is an in/out VARIANT passed by reference, so whatever the component stores in
		/// it replaces the caller's variable after the call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x22)]
		void Get([In] ModResultTypeConstants ResultType, [In][Out][MarshalAs(UnmanagedType.Struct)] ref object UserArray);

		[DispId(1)]
		double Angle { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] get; }

		[DispId(2)]
		int ModelIndex { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(2)] get; }

		[DispId(3)]
		double PositionX { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(3)] get; }

		[DispId(4)]
		double PositionY { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(4)] get; }

		[DispId(5)]
		double Scale { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(5)] get; }

		[DispId(6)]
		double Score { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(6)] get; }
	}
}
