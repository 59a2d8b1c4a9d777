/*
 * Declares the COM interface for warp coefficients. Single coefficients are written and read by X
 * and Y index. The other methods reset the coefficients or apply a rotation, scale, shear or
 * translation to them, and all of that work happens in the native object.
 */
namespace Matrox.ActiveMIL.Registration
{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;


	[ComImport, TypeLibType(0x1040), Guid("5FC4314A-560E-11DA-9BC5-00123F70602D")]
	public interface IRegistrationElementTargetWarpParameters
	{
		/// <summary>
		/// This setter and the getter below share DispId 1, which makes them one indexed COM
		/// property. The new value comes last in the setter, after the X and Y indices.
		/// </summary>
		[DispId(1), TypeLibFunc(4)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Coefficients([In] int X, [In] int Y, [In] float newValue);
		[TypeLibFunc(4), DispId(1)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		float Coefficients([In] int X, [In] int Y);
		[DispId(4)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void ResetCoefficients();
		[DispId(5)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RotateCoefficients([In] double Angle);
		[DispId(6)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void ScaleCoefficients([In] double ScaleFactorX, [In] double ScaleFactorY);
		[DispId(7)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void ShearCoefficients([In] double ShearingFactorX, [In] double ShearingFactorY);
		[DispId(8)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void TranslateCoefficients([In] double DisplacementX, [In] double DisplacementY);
	}
}
