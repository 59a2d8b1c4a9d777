/*
 * Declares the COM collection of registration results. Single results are fetched by index through
 * Item or walked with foreach. The whole set can be drawn, or copied into a caller array with Get,
 * and it moves to files or buffers through Load, Save and the stream methods. Settings pass
 * through Control and Inquire, keyed by RegInquireAndControlConstants.
 */
namespace Matrox.ActiveMIL.Registration
{
	using System;
	using System.Reflection;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;


	[ComImport, TypeLibType(0x1040), Guid("5FC4313A-560E-11DA-9BC5-00123F70602D"), DefaultMember("Item")]
	public interface IRegistrationResults : System.Collections.IEnumerable
	{
		/// <summary>
		/// DispId -4 is the COM new-enum id. The custom marshaler turns the native enumerator into
		/// a .NET IEnumerator, and new hides the inherited IEnumerable.GetEnumerator so that
		/// foreach uses this one.
		/// </summary>
		[DispId(-4), TypeLibFunc(0x40)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new System.Collections.IEnumerator GetEnumerator();

		/// <summary>
		/// DispId 0 together with DefaultMember("Item") makes Item the default, indexed member of
		/// the collection.
		/// </summary>
		[DispId(0)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		RegistrationResult Item([In] int Index);
		[DispId(7)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] RegDrawResultsOperationConstants Operation);
		/// <summary>
		/// UserArray is a VARIANT passed by reference, so the callee can fill it or return a new
		/// array for the requested ResultType.
		/// </summary>
		[DispId(8)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Get([In] RegResultTypeConstants ResultType, [MarshalAs(UnmanagedType.Struct), In, Out] ref object UserArray);
		[DispId(9)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Load([MarshalAs(UnmanagedType.BStr), In] string FileName);
		[DispId(10)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Save([In, MarshalAs(UnmanagedType.BStr)] string FileName);
		/// <summary>
		/// The argument is marshaled both ways, so the native side may replace the value the caller
		/// passed in.
		/// </summary>
		[DispId(11)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void LoadStream([MarshalAs(UnmanagedType.Struct), In, Out] ref object ArrayOfBytesOrFileName, [In] RegStreamTypeConstants StreamType);
		/// <summary>
		/// SaveStream takes the same Version argument as StreamSize.
		/// </summary>
		[DispId(12)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SaveStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] RegStreamTypeConstants StreamType, [In] double Version);
		/// <summary>
		/// Takes the same Version argument as SaveStream.
		/// </summary>
		[DispId(13), TypeLibFunc(4)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		int StreamSize([In] double Version);
		[DispId(14)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Control([In] RegInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
		[DispId(15)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object Inquire([In] RegInquireAndControlConstants ParamToInquire);
	}
}
