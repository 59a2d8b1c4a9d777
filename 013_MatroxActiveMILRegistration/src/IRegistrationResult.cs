/*
 * Declares the COM interface for a single registration result. Matrix entries are read one at a
 * time by X and Y index, from either the transformation matrix or its reverse. Draw renders the
 * result onto an image or graphic context passed as IDispatch.
 */
namespace Matrox.ActiveMIL.Registration
{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;


	[ComImport, TypeLibType(0x1040), Guid("5FC43150-560E-11DA-9BC5-00123F70602D")]
	public interface IRegistrationResult
	{
		[DispId(2), TypeLibFunc(4)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		float ReverseTransformationMatrix([In] int X, [In] int Y);
		[TypeLibFunc(4), DispId(6)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		float TransformationMatrix([In] int X, [In] int Y);
		[DispId(15)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] RegDrawResultOperationConstants Operation);
	}
}
