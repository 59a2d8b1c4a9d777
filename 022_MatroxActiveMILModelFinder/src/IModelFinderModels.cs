/*
 * Manages a model finder's collection of models. Models are reached by position through the Item
 * indexer or by a user label through ItemAtLabel, and can be removed either way. A family of Add
 * methods builds models from images, synthetic shapes, DXF files, edge-finder objects, merges of
 * two indexes or a result index, and each returns an int. Speed is a collection-wide setting, Draw
 * renders the models, and GetEnumerator lets foreach walk them.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using Matrox.ActiveMIL;

namespace Matrox.ActiveMIL.ModelFinder
{
	[Guid("D08316FA-6C12-4778-BB84-E3C6B4E7C0D0")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
	[ComImport]
	public interface IModelFinderModels : IEnumerable
	{
		/// <summary>
		/// IndexerName keeps the COM-visible name Item for this indexer, and DispId 0 makes it the
		/// default value member for late-bound callers.
		/// </summary>
		[DispId(0)]
		[IndexerName("Item")]
		ModelFinderModel this[[In] int Index] { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0)] [return: MarshalAs(UnmanagedType.Interface)] get; }

		[DispId(1)]
		int Count { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] get; }

		[DispId(5)]
		ModMediumHighConstants Speed { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(5)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(5)] [param: In] set; }

		/// <summary>
		/// Addresses a model by user label instead of by position; RemoveItemAtLabel is the
		/// matching removal call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ModelFinderModel ItemAtLabel([In] int UserLabel);

		/// <summary>
		/// Omitted offsets default to 0.0 and omitted sizes to -1.0. The source image is passed as
		/// IDispatch.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		int AddImageModel([In][MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In][Optional][DefaultParameterValue(0.0)] double OffsetX, [In][Optional][DefaultParameterValue(0.0)] double OffsetY, [In][Optional][DefaultParameterValue(-1.0)] double SizeX, [In][Optional][DefaultParameterValue(-1.0)] double SizeY);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		void Remove([In] int Index);

		/// <summary>
		/// Uses the same DISPID_NEWENUM enumerator adaptation as the edgel collection.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new IEnumerator GetEnumerator();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(15)]
		void RemoveItemAtLabel([In] int UserLabel);

		/// <summary>
		/// Each synthetic-shape adder takes a foreground constant first, followed by its dimensions
		/// as doubles.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x10)]
		int AddCircleModel([In] ModForegroundConstants ForegroundValue, [In] double Radius);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x11)]
		int AddEllipseModel([In] ModForegroundConstants ForegroundValue, [In] double Width, [In] double Height);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x12)]
		int AddRingModel([In] ModForegroundConstants ForegroundValue, [In] double InnerRingRadius, [In] double OuterRingRadius);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x13)]
		int AddRectangleModel([In] ModForegroundConstants ForegroundValue, [In] double Width, [In] double Height);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(20)]
		int AddSquareModel([In] ModForegroundConstants ForegroundValue, [In] double Width);

		/// <summary>
		/// Hidden from type-library browsers but still callable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		[DispId(0x15)]
		int AddLineModel([In] ModForegroundConstants ForegroundValue, [In] double Length);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x16)]
		int AddCrossModel([In] ModForegroundConstants ForegroundValue, [In] double Width, [In] double Height, [In] double HorizontalThickness, [In] double VerticalThickness);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x17)]
		int AddDxfModel([In][MarshalAs(UnmanagedType.BStr)] string FileName);

		/// <summary>
		/// Every omitted offset and size defaults to 268435456.0, unlike the 0.0 and -1.0 defaults
		/// of AddImageModel.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x18)]
		int AddEdgeModel([In][MarshalAs(UnmanagedType.IDispatch)] object EdgeFinderControl, [In][Optional][DefaultParameterValue(268435456.0)] double OffsetX, [In][Optional][DefaultParameterValue(268435456.0)] double OffsetY, [In][Optional][DefaultParameterValue(268435456.0)] double SizeX, [In][Optional][DefaultParameterValue(268435456.0)] double SizeY);

		/// <summary>
		/// SecondIndex has no In attribute, but as a by-value int it is still marshalled in.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x1b)]
		int AddFromMerge([In] int FirstIndex, int SecondIndex);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x1c)]
		int AddFromResult([In] int Index);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(30)]
		int AddTriangleModel([In] ModForegroundConstants ForegroundValue, [In] double Width, [In] double Height);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x1f)]
		int AddDiamondModel([In] ModForegroundConstants ForegroundValue, [In] double Width, [In] double Height);

		/// <summary>
		/// Takes a models-specific draw constant, distinct from the enumeration used by a single
		/// model's Draw.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x20)]
		void Draw([In][MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] ModDrawModelsOperationConstants Operation);

		/// <summary>
		/// Both displacement limits default to 268435456.0 when omitted.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x21)]
		int AddAutomatic([In][MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In][Optional][DefaultParameterValue(268435456.0)] double MaximumHorizontalDisplacement, [In][Optional][DefaultParameterValue(268435456.0)] double MaximumVerticalDisplacement);
	}
}
