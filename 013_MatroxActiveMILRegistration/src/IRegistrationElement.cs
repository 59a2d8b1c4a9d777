/*
 * Declares the COM interface for a single registration element, whose settings are written through
 * Control and read through Inquire, keyed by RegInquireAndControlConstants, with values carried as
 * VARIANTs.
 */
namespace Matrox.ActiveMIL.Registration
{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;


	[ComImport, TypeLibType(0x1040), Guid("5FC43142-560E-11DA-9BC5-00123F70602D")]
	public interface IRegistrationElement
	{
		[DispId(5)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Control([In] RegInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
		[DispId(6)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object Inquire([In] RegInquireAndControlConstants ParamToInquire);
	}
}
