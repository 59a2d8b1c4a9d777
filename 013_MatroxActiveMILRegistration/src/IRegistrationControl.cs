/*
 * Declares the dual COM interface through which .NET code drives a registration control object.
 * Every member is an InternalCall stub, so the runtime forwards each call to the COM object and no
 * managed body runs. Settings go through Control and Inquire, keyed by
 * RegInquireAndControlConstants. Work runs through Calculate, ConvertCoordinate,
 * ConvertCoordinateList and ComposeMosaic. State moves to files or buffers through Load, Save and
 * the stream methods. The declaration order sets each method's vtable slot, so reordering or
 * removing a member sends calls to the wrong native method.
 */
namespace Matrox.ActiveMIL.Registration
{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;


	[ComImport, TypeLibType(4176), Guid("5FC4313D-560E-11DA-9BC5-00123F70602D")]
	public interface IRegistrationControl : IRegistration
	{
		/// <summary>
		/// This setter and the getter below share DispId 2, so COM treats them as the put and get
		/// halves of one property.
		/// </summary>
		[TypeLibFunc(1088), DispId(2)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Name_Deprecated([In, MarshalAs(UnmanagedType.BStr)] string retval);
		[TypeLibFunc(1088), DispId(2)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string Name_Deprecated();
		[DispId(9)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Allocate();
		[DispId(10)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Free();
		[DispId(11)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object Inquire([In] RegInquireAndControlConstants ParamToInquire);
		[DispId(12)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Control([In] RegInquireAndControlConstants ControlType, [MarshalAs(UnmanagedType.Struct), In] object ControlValue);
		/// <summary>
		/// If the caller omits ModificationType, interop passes 0x10000000.
		/// </summary>
		[DispId(13)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Modified([Optional, DefaultParameterValue((int)0x10000000), In] int ModificationType);
		/// <summary>
		/// Each argument has a default, so a bare call opens all property pages with an empty
		/// caption, no parent window and Reserved set to true.
		/// </summary>
		[DispId(16)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void ShowPropertyPages([In] RegPropertyPagesConstants Pages = RegPropertyPagesConstants.regAllPropertyPages, [MarshalAs(UnmanagedType.BStr), In] string Caption = "", [In] int hWndParent = 0, [In] bool Reserved = true);
		[TypeLibFunc(0x40), DispId(0x11)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool CanChangePropertyNow([MarshalAs(UnmanagedType.BStr), In] string PropertyName);
		/// <summary>
		/// Takes the same Version argument as SaveStream.
		/// </summary>
		[DispId(0x17), TypeLibFunc(4)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		int StreamSize([In] double Version);
		[DispId(0x19)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Calculate([MarshalAs(UnmanagedType.Struct), In] object SourceObjectsArray);
		[DispId(0x1a)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Load([MarshalAs(UnmanagedType.BStr), In] string FileName);
		[DispId(0x1b)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Save([MarshalAs(UnmanagedType.BStr), In] string FileName);
		/// <summary>
		/// The argument is a VARIANT passed by reference, so the native side can read it and also
		/// write a new value back.
		/// </summary>
		[DispId(0x1c)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void LoadStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] RegStreamTypeConstants StreamType);
		[DispId(0x1d)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SaveStream([In, MarshalAs(UnmanagedType.Struct), Out] ref object ArrayOfBytesOrFileName, [In] RegStreamTypeConstants StreamType, [In] double Version);
		/// <summary>
		/// ResultX and ResultY are marshaled in and out, so the caller must pass variables that
		/// receive the converted point.
		/// </summary>
		[DispId(30)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void ConvertCoordinate([In] int SourceCoordinateSystem, [In] int DestinationCoordinateSystem, [In] double X, [In] double Y, [In, Out] ref double ResultX, [In, Out] ref double ResultY);
		/// <summary>
		/// The source arrays go in as VARIANTs; the result arrays are passed by reference so the
		/// callee can fill or replace them.
		/// </summary>
		[DispId(0x1f)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void ConvertCoordinateList([In] int SourceCoordinateSystem, [In] int DestinationCoordinateSystem, [In, MarshalAs(UnmanagedType.Struct)] object SourceArrayX, [MarshalAs(UnmanagedType.Struct), In] object SourceArrayY, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ResultArrayX, [MarshalAs(UnmanagedType.Struct), In, Out] ref object ResultArrayY);
		[DispId(0x20)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void ComposeMosaic([MarshalAs(UnmanagedType.Struct), In] object SourceImagesArray, [In, MarshalAs(UnmanagedType.IDispatch)] object DestinationImage);
		/// <summary>
		/// DispId -552 is the standard COM dispatch id for an about box.
		/// </summary>
		[DispId(-552)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void AboutBox();
	}
}
