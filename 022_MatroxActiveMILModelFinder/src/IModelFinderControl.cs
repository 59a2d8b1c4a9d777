/*
 * Declares the managed view of a COM model-finder control object. Each member carries a DispId and
 * has no managed body, so every call is forwarded through COM to the component. Because the
 * interface is dual, member order here is the vtable order the runtime binds to, and inserting or
 * reordering members shifts every later slot. Settings are exchanged through Inquire and Control
 * as VARIANTs, while the lifecycle calls return nothing.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using Matrox.ActiveMIL;

namespace Matrox.ActiveMIL.ModelFinder
{
	[Guid("9C6D416D-1BB9-4065-8040-089B0A0D94CA")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden)]
	[ComImport]
	public interface IModelFinderControl : IModelFinder
	{
		/// <summary>
		/// Shares DispId 1 with the next member: this one passes a string in as a BSTR, and the
		/// other returns one. Both are hidden and non-browsable.
		/// </summary>
		[DispId(1)]
		[TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Name_Deprecated([In][MarshalAs(UnmanagedType.BStr)] string retval);
		[DispId(1)]
		[TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string Name_Deprecated();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(14)]
		void Allocate();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(15)]
		void Free();

		/// <summary>
		/// When a caller omits the argument and honours optional parameters, 268435456 is passed.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(16)]
		void Modified([In][Optional][DefaultParameterValue(268435456)] int ModificationType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(17)]
		void Load([In][MarshalAs(UnmanagedType.BStr)] string FileName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(18)]
		void Save([In][MarshalAs(UnmanagedType.BStr)] string FileName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(19)]
		void Preprocess();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(20)]
		void Find();

		/// <summary>
		/// Omitted arguments become all property pages, an empty caption, a parent handle of 0 and
		/// true for Reserved.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(21)]
		void ShowPropertyPages([In][Optional][DefaultParameterValue(ModPropertyPagesConstants.modAllPropertyPages)] ModPropertyPagesConstants Pages, [In][Optional][DefaultParameterValue("")][MarshalAs(UnmanagedType.BStr)] string Caption, [In][Optional][DefaultParameterValue(0)] int hWndParent, [In][Optional][DefaultParameterValue(true)] bool Reserved);

		/// <summary>
		/// The value comes back as a VARIANT, so its runtime type depends on the constant asked
		/// for, and the caller must cast it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(22)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object Inquire([In] ModInquireAndControlConstants ParamToInquire);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(23)]
		void Control([In] ModInquireAndControlConstants ControlType, [In][MarshalAs(UnmanagedType.Struct)] object ControlValue);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		[DispId(26)]
		bool CanChangePropertyNow([In][MarshalAs(UnmanagedType.BStr)] string PropertyName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(30)]
		void FindInEdgeFinderResults([In][MarshalAs(UnmanagedType.IDispatch)] object EdgeFinderControl);

		/// <summary>
		/// The first argument is an in/out VARIANT passed by reference, so whatever the component
		/// stores in it replaces the caller's variable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(31)]
		void LoadStream([In][Out][MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] ModStreamTypeConstants StreamType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FBindable)]
		[DispId(32)]
		int StreamSize([In] double Version);

		/// <summary>
		/// Version defaults to 268435456.0 when omitted.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(36)]
		void SaveStream([In][Out][MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] ModStreamTypeConstants StreamType, [In][Optional][DefaultParameterValue(268435456.0)] double Version);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(37)]
		void UndoPreprocessing();

		/// <summary>
		/// DispId -552 is the standard COM DISPID_ABOUTBOX slot.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(-552)]
		void AboutBox();
	}
}
