/*
 * Groups the occurrences of a search. Count and the Item indexer address single results, and Get
 * and GetMultiple copy result values into a caller-supplied VARIANT. Draw renders the results, and
 * GetEnumerator supports foreach.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using Matrox.ActiveMIL;

namespace Matrox.ActiveMIL.ModelFinder
{
	[Guid("0A338E1C-8B26-440E-8488-7A9005141906")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
	[ComImport]
	public interface IModelFinderResults : IEnumerable
	{
		[DispId(0)]
		[IndexerName("Item")]
		ModelFinderResult this[[In] int Index] { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0)] [return: MarshalAs(UnmanagedType.Interface)] get; }

		[DispId(1)]
		int Count { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] get; }

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		void Get([In] ModResultTypeConstants ResultType, [In][Out][MarshalAs(UnmanagedType.Struct)] ref object UserArray);

		/// <summary>
		/// The index and type arrays go in by value as VARIANTs, while UserArray is passed by
		/// reference, so only UserArray carries data back to the caller.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(5)]
		void GetMultiple([In][MarshalAs(UnmanagedType.Struct)] object ResultIndexArray, [In][MarshalAs(UnmanagedType.Struct)] object ResultTypeArray, [In][Out][MarshalAs(UnmanagedType.Struct)] ref object UserArray);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(7)]
		void Draw([In][MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] ModDrawResultsOperationConstants Operation);

		/// <summary>
		/// Adapts the DISPID_NEWENUM enumerator in the same way as the other collections.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new IEnumerator GetEnumerator();
	}
}
