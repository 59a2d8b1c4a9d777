/*
 * Describes one model held by the component. Search settings are read and written through dispatch
 * properties as doubles, ints or BSTR strings marshalled on each call. DefineFromImage and Mask
 * take image objects as IDispatch, and Draw renders the model onto an image or graphics context.
 * As with the other interfaces, members must stay in their declared order for the dual vtable to
 * bind.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using Matrox.ActiveMIL;

namespace Matrox.ActiveMIL.ModelFinder
{
	[Guid("434D1BBC-EC93-4C96-807E-66C72936EFE6")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
	[ComImport]
	public interface IModelFinderModel
	{
		/// <summary>
		/// The target is passed as IDispatch, so any COM image or graphics-context object the
		/// component accepts can be given.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x19)]
		void Draw([In][MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] ModDrawOperationConstants Operation);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x1a)]
		void Mask([In][MarshalAs(UnmanagedType.IDispatch)] object MaskImage, [In] ModMaskTypeConstants MaskType);

		/// <summary>
		/// Uses the same constant enumeration as the control-level Inquire and Control pair, but is
		/// called on a single model object and returns a VARIANT.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x1b)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object Inquire([In] ModInquireAndControlConstants ParamToInquire);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x1c)]
		void Control([In] ModInquireAndControlConstants ControlType, [In][MarshalAs(UnmanagedType.Struct)] object ControlValue);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x21)]
		void DefineFromImage([In][MarshalAs(UnmanagedType.IDispatch)] object SourceImage);

		[DispId(1)]
		double Acceptance { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] [param: In] set; }

		/// <summary>
		/// The string crosses as a BSTR in both directions.
		/// </summary>
		[DispId(2)]
		string CalibrationName { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(2)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(2)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

		/// <summary>
		/// Read-only: only a getter is declared, and it returns the definition as a COM interface.
		/// </summary>
		[DispId(3)]
		ModelFinderModelImageDefinition ImageDefinition { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(3)] [return: MarshalAs(UnmanagedType.Interface)] get; }

		/// <summary>
		/// The most occurrences a search reports.
		/// </summary>
		[DispId(64)]
		int NumberOfOccurrences { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(64)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(64)] [param: In] set; }

		/// <summary>
		/// How far (in degrees, either way) the model is searched turned; 180 searches every angle.
		/// </summary>
		[DispId(65)]
		double SearchAngleRange { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(65)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(65)] [param: In] set; }

		/// <summary>
		/// The smallest scale the model is searched at.
		/// </summary>
		[DispId(66)]
		double MinimumScale { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(66)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(66)] [param: In] set; }

		/// <summary>
		/// The largest scale the model is searched at.
		/// </summary>
		[DispId(67)]
		double MaximumScale { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(67)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(67)] [param: In] set; }
	}
}
