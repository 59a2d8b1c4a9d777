/*
 * Declares the COM collection of registration elements. Elements are created with Add or
 * AddMultiple, fetched by index through Item, removed with Remove, and walked with foreach through
 * the inherited IEnumerable. Settings for the whole collection pass through Control and Inquire.
 */
namespace Matrox.ActiveMIL.Registration
{
	using System;
	using System.Reflection;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;


	[ComImport, TypeLibType(0x1040), Guid("5FC43140-560E-11DA-9BC5-00123F70602D"), DefaultMember("Item")]
	public interface IRegistrationElements : System.Collections.IEnumerable
	{
		/// <summary>
		/// DispId -4 is the COM new-enum id. The custom marshaler wraps the native enumerator as a
		/// .NET IEnumerator, and new hides the inherited IEnumerable.GetEnumerator so that foreach
		/// binds to this method.
		/// </summary>
		[DispId(-4), TypeLibFunc(0x40)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new System.Collections.IEnumerator GetEnumerator();

		/// <summary>
		/// DispId 0 marks Item as the default member, matching DefaultMember("Item"), so late-bound
		/// callers can index the collection directly.
		/// </summary>
		[DispId(0)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		RegistrationElement Item([In] int Index);
		[DispId(2)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		int Add();
		[DispId(3)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void AddMultiple([In] int NumberOfElements);
		[DispId(4)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Control([In] RegInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
		[DispId(5)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object Inquire([In] RegInquireAndControlConstants ParamToInquire);
		[DispId(6)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Remove([In] int Index);
	}
}
