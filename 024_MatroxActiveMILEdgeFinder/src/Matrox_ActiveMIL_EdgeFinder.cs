/*
 * Declares managed views of a COM edge-finding component so .NET code can drive it: an events
 * interface with a matching delegate, a single result, six indexed collections (results, edgels,
 * vertices, sorting keys, source points and source-point neighbors), a nearest-neighbor helper,
 * and the control interface that configures, runs, saves and loads the finder. None of these types
 * holds managed state; the runtime forwards each call made on a COM object cast to one of them.
 * Interfaces without an InterfaceType attribute are treated as dual and bound by slot order, so
 * declaration order is part of the contract, while late-bound callers go by DispId. Arrays travel
 * as VARIANTs in object parameters, and outputs come back through ref object arguments.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Reflection;

namespace Matrox.ActiveMIL.EdgeFinder{
	// public delegates for events
	[ComVisible(false)]
	public delegate void IEdgeFinderEvents_ResultsModifiedEventHandler();

	/// <summary>
	/// InterfaceType 2 is ComInterfaceType.InterfaceIsIDispatch, so the callback is matched by its
	/// DispId through IDispatch.Invoke, not by position. The delegate above has the same
	/// parameterless void shape as ResultsModified, so a handler of that type fits this callback.
	/// </summary>
	[ComImport()]
	[System.Runtime.InteropServices.InterfaceTypeAttribute((short)2)]
	[System.Runtime.InteropServices.GuidAttribute("3AC9027D-C4E9-4113-865E-0E543BE62C3B")]
	[System.Runtime.InteropServices.TypeLibTypeAttribute((short)4096)]
	public interface IEdgeFinderEvents 
	{
		/// <summary>
		/// PreserveSig keeps the signature as written, with no HRESULT-to-exception translation.
		/// The component reaches this member by DispId 100, so changing that number would stop its
		/// Invoke call from arriving here.
		/// </summary>
		[System.Runtime.InteropServices.PreserveSigAttribute()]
		[System.Runtime.InteropServices.DispIdAttribute(100)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig )]
		void  ResultsModified();
	}
	
	/// <summary>
	/// Dual interface bound by slot order: GetNeighbors takes the first slot after the IDispatch
	/// methods and GetNeighborsInUserArrays the second, whatever their DispIds 13 and 14.
	/// </summary>
	[ComImport()]
	[System.Runtime.InteropServices.GuidAttribute("4FF2D33E-634C-4AE1-8467-D1F9DA56F87B")]
	[System.Runtime.InteropServices.TypeLibTypeAttribute((short)4160)]
	public interface IEdgeNearestNeighbors 
	{
		[System.Runtime.InteropServices.DispIdAttribute(13)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  GetNeighbors();
		
		/// <summary>
		/// The three source arrays are input-only VARIANTs. The four neighbor arguments are in/out,
		/// so the callee can fill or replace them, and results must be read from the caller's
		/// variables after the call.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(14)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  GetNeighborsInUserArrays(
			[In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
			object   SourceXArray, 
			[In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
			object   SourceYArray, 
			[In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
			object   SourceAngleArray,
			[In, Out, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
			ref object   NeighborXArray, 
			[In, Out, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
			ref object   NeighborYArray, 
			[In, Out, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
			ref object   NeighborIndexArray, 
			[In, Out, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
			ref object   NeighborLabelArray);
	}



	/// <summary>
	/// For a dual interface, slot order follows declaration, not DispId. Draw (DispId 24) sits
	/// before the MeanFeretDiameter getter (DispId 18), and swapping them would send early-bound
	/// calls to the wrong method.
	/// </summary>
	[ComImport()]
	[System.Runtime.InteropServices.GuidAttribute("4652AAF8-8DA0-4B98-9AAF-1D7C2FA5E554")]
	[System.Runtime.InteropServices.TypeLibTypeAttribute((short)4160)]
	public interface IEdgeResult 
	{
		
		/// <summary>
		/// The target is marshaled as an IDispatch pointer, and Operation is passed as the enum's
		/// integer value.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(24)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  Draw(
			[In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
			object   ImageOrGraphicContext, [In]
			EdgeDrawOperationConstants Operation);

		/// <summary>
		/// Only a getter is declared, so the property takes one slot; adding a setter would insert
		/// a slot and shift any member declared after it.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(18)]
		double MeanFeretDiameter
		{
			[System.Runtime.InteropServices.DispIdAttribute(18)]
			[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
			get;
		}
	}
	/// <summary>
	/// Each collection interface here follows one pattern. DefaultMember("Item") plus Item at
	/// DispId 0 make Item the default member for late-bound callers, and GetEnumerator at DispId -4
	/// (DISPID_NEWENUM) lets foreach walk the collection.
	/// </summary>
	[ComImport()]
	[System.Runtime.InteropServices.GuidAttribute("CB0F335C-7219-4B34-9AA6-27851821024B")]
	[System.Runtime.InteropServices.TypeLibTypeAttribute((short)4160)]
	[DefaultMember("Item")]
	public interface IEdgeResultEdgels : System.Collections.IEnumerable
	{
		/// <summary>
		/// Item takes an int index and returns the element as a COM interface pointer, usable
		/// directly as EdgeResultEdgel.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(0)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		[return:MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		EdgeResultEdgel Item([In]	int Index);

		/// <summary>
		/// The custom marshaler wraps the IEnumVARIANT returned by the component in a managed
		/// IEnumerator, which IEnumerable.GetEnumerator requires. The type string is resolved by
		/// name when the call is marshaled.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(-4)]
		[System.Runtime.InteropServices.TypeLibFuncAttribute((short)64)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		[return:MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, 
										 MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		System.Collections.IEnumerator GetEnumerator();
		
	}

	/// <summary>
	/// Same layout as the edgel collection: Item, then GetEnumerator, with DispIds 0 and -4.
	/// </summary>
	[ComImport()]
	[System.Runtime.InteropServices.GuidAttribute("3FAA61AC-828D-43C9-99C6-5A80A7C23281")]
	[System.Runtime.InteropServices.TypeLibTypeAttribute((short)4160)]
	[DefaultMember("Item")]
	public interface IEdgeResultVertices : System.Collections.IEnumerable
	{
		[System.Runtime.InteropServices.DispIdAttribute(0)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		[return:MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		EdgeResultVertex 
			Item([In]	int Index);

		[System.Runtime.InteropServices.DispIdAttribute(-4)]
		[System.Runtime.InteropServices.TypeLibFuncAttribute((short)64)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		[return:MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, 
		MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		System.Collections.IEnumerator GetEnumerator();
		
	}

	/// <summary>
	/// Item and ItemAtLabel give two lookups into the results, by position and by label value.
	/// Count, drawing, saving, bulk Get and statistics follow, and their slot order is the
	/// declaration order below.
	/// </summary>
	[ComImport()]
	[System.Runtime.InteropServices.GuidAttribute("DFF26C9B-C427-4322-A69D-227CB4A7E599")]
	[System.Runtime.InteropServices.TypeLibTypeAttribute((short)4160)]
	[DefaultMember("Item")]
	public interface IEdgeResults : System.Collections.IEnumerable
	{
		[System.Runtime.InteropServices.DispIdAttribute(0)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		[return:MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		EdgeResult Item([In]	int Index);

		/// <summary>
		/// Count has only a getter, so it fills one slot between Item and Draw.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(1)]
		int Count
		{
			[System.Runtime.InteropServices.DispIdAttribute(1)]
			[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
			get;
		}

		
		/// <summary>
		/// Criterion is optional. A caller that passes only the target and the operation gets
		/// edgeIncludedEdges, filled in at the call site by the compiler, so changing this default
		/// only affects code compiled afterwards.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(5)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  
			Draw(
				[In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
				object ImageOrGraphicContext, 
				[In] EdgeDrawOperationConstants Operation, 
				[In] EdgeCriterionConstants 	Criterion = EdgeCriterionConstants.edgeIncludedEdges);

		
		/// <summary>
		/// ItemAtLabel finds an element by label value, unlike Item, which takes a position.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(13)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		[return:MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		EdgeResult ItemAtLabel([In] int LabelValue);
		
		/// <summary>
		/// ItemToSave and FileType are enum values passed as integers with no defaults, so callers
		/// supply both alongside the file name.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(14)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  Save([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
				   string FileName, 
				   [In] EdgeSaveConstants    ItemToSave, 
				   [In] EdgeFileTypeConstants FileType);

		/// <summary>
		/// UserArray is in/out: the callee may hand back a different array, so read the result from
		/// the variable after the call. The optional IndexOrLabelValue defaults to 0x10000000
		/// (268435456) when omitted.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(15)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  Get(
			[In] EdgeResultTypeConstants ResultType, 
			[In, Out, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
			ref object UserArray, 
			[In] int    IndexOrLabelValue = 0x10000000);

		
		/// <summary>
		/// GetMultiple pairs a list of indices or labels with a list of result types and returns
		/// everything through one in/out VARIANT, in place of several Get calls.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(20)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  GetMultiple(
				[In,     MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
			object  ResultIndexOrLabelArray,
			[In,     MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
			object  ResultTypeArray,
			[In, Out, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
			ref object  UserArray);

		
		/// <summary>
		/// CalculateStat returns its value directly as a double rather than through an array.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(22)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		double 
			CalculateStat([In] EdgeStatTypeConstants   StatType, 
						  [In] EdgeResultTypeConstants ResultType);

		
		/// <summary>
		/// Version's default, 2.68435456E+08, is 268435456, numerically 0x10000000. That is the
		/// same default Get uses for IndexOrLabelValue and the control's SaveStream uses for
		/// Version. The first argument is in/out, so whatever the callee writes back is read from
		/// the caller's variable.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(23)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  
			SaveStream(
				[In, Out, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
				ref object   ArrayOfBytesOrFileName, 
				[In] 			 EdgeStreamTypeConstants   StreamType, 
				[In] 			 EdgeChainTypeConstants ChainTypeToStream = EdgeChainTypeConstants.edgeStreamDefault, 
				[In] 			 double 				Version = 2.68435456E+08);

		/// <summary>
		/// StreamSize declares no defaults, so callers pass both the chain type and the version
		/// explicitly; the int result is returned directly.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(24)]
		[System.Runtime.InteropServices.TypeLibFuncAttribute((short)4)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		int StreamSize( [In] EdgeChainTypeConstants ChainTypeToStream, 
					   [In] double Version);

		
		[System.Runtime.InteropServices.DispIdAttribute(-4)]
		[System.Runtime.InteropServices.TypeLibFuncAttribute((short)64)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		[return:MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, 
				MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		System.Collections.IEnumerator GetEnumerator();
		
	}
	/// <summary>
	/// Add, Remove, IncreasePriority and DecreasePriority each take or return an int. The interface
	/// is bound by slot order, so these members must keep their declaration order.
	/// </summary>
	[ComImport()]
	[System.Runtime.InteropServices.GuidAttribute("348FA940-CF6C-4BE9-8B69-E446F5980692")]
	[System.Runtime.InteropServices.TypeLibTypeAttribute((short)4160)]
	[DefaultMember("Item")]
	public interface IEdgeSortingKeys : System.Collections.IEnumerable
	{
		
		[System.Runtime.InteropServices.DispIdAttribute(0)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		[return:MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		EdgeSortingKey Item([In]	int Index);

		
		/// <summary>
		/// Calling Add() with no arguments passes edgeLabelValue, edgeIncreasing and edgePriority1,
		/// the compiled-in defaults.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(1)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		int  			Add([In] 	EdgeFeatureConstants  Feature = EdgeFeatureConstants.edgeLabelValue, 
							[In] 	EdgeOrderingConstants Ordering = EdgeOrderingConstants.edgeIncreasing, 
							[In] 	EdgePriorityConstants Priority = EdgePriorityConstants.edgePriority1);

		
		[System.Runtime.InteropServices.DispIdAttribute(2)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  Remove([In] int Index);

		
		/// <summary>
		/// IncreasePriority and DecreasePriority each take an index and return an int from the
		/// component.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(4)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		int  IncreasePriority([In] int Index);

		
		[System.Runtime.InteropServices.DispIdAttribute(5)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		int  DecreasePriority([In] int Index);

		
		[System.Runtime.InteropServices.DispIdAttribute(-4)]
		[System.Runtime.InteropServices.TypeLibFuncAttribute((short)64)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		[return:MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, 
										 MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		System.Collections.IEnumerator GetEnumerator();

	}
	/// <summary>
	/// Only Item and GetEnumerator are declared, so managed code can read and enumerate neighbors
	/// through this interface but not add or remove them.
	/// </summary>
	[ComImport()]
	[System.Runtime.InteropServices.GuidAttribute("E170D104-BEA3-43A1-AAA3-C91164634D19")]
	[System.Runtime.InteropServices.TypeLibTypeAttribute((short)4160)]
	[DefaultMember("Item")]
	public interface IEdgeSourcePointNeighbors : System.Collections.IEnumerable
	{
		
		[System.Runtime.InteropServices.DispIdAttribute(0)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		[return:MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		EdgeSourcePointNeighbor Item([In]	int Index);

		
		[System.Runtime.InteropServices.DispIdAttribute(-4)]
		[System.Runtime.InteropServices.TypeLibFuncAttribute((short)64)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		[return:MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, 
										 MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		System.Collections.IEnumerator GetEnumerator();
		
	}
	/// <summary>
	/// Source points can be added one at a time with Add or as three parallel arrays with
	/// AddMultiple, and removed by index.
	/// </summary>
	[ComImport()]
	[System.Runtime.InteropServices.GuidAttribute("0A691F0A-F5FD-4DC2-8C3B-DF50E36937D8")]
	[System.Runtime.InteropServices.TypeLibTypeAttribute((short)4160)]
	[DefaultMember("Item")]
	public interface IEdgeSourcePoints : System.Collections.IEnumerable
	{
		
		[System.Runtime.InteropServices.DispIdAttribute(0)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		[return:MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		EdgeSourcePoint Item([In] int Index);

		/// <summary>
		/// Each coordinate defaults to 0, so Add() passes X 0, Y 0, Angle 0, and Add(5, 7) passes
		/// Angle 0.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(2)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		int  
			Add([In] double X         = 0, 
				[In] double Y         = 0, 
				[In] double Angle     = 0);

		
		/// <summary>
		/// XArray, YArray and AngleArray go in as input-only VARIANTs; the int result comes back
		/// directly.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(3)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		int  
			AddMultiple([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
						object XArray, 
						[In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
						object YArray, 
						[In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
						object AngleArray);

		[System.Runtime.InteropServices.DispIdAttribute(4)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  Remove([In] int Index);

		
		[System.Runtime.InteropServices.DispIdAttribute(-4)]
		[System.Runtime.InteropServices.TypeLibFuncAttribute((short)64)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		[return:MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, 
										 MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		System.Collections.IEnumerator GetEnumerator();
		
	}

	/// <summary>
	/// TypeLibType 4176 is dual, dispatchable and nonextensible. This control interface derives
	/// from IEdgeFinder, but the runtime lays none of IEdgeFinder's slots into its table, so it
	/// repeats every IEdgeFinder member, the properties too, in IEdgeFinder's order; adding,
	/// dropping or moving one moves every slot below.
	/// </summary>
	[ComImport()]
	[System.Runtime.InteropServices.TypeLibTypeAttribute((short)4176)]	/* TLBTYPE_DUAL */
	[System.Runtime.InteropServices.GuidAttribute("94EDE021-3A7B-4CBE-A8E2-8288A4302FDC")]
	public interface IEdgeFinderControl : IEdgeFinder
	{
		/// <summary>
		/// MilID has only a getter, so it takes one slot; properties with both accessors take two,
		/// getter then setter. The new keyword hides IEdgeFinder's member of the same name when
		/// called through this interface.
		/// </summary>
		[DispId(1)]
		new int MilID { [MethodImpl(MethodImplOptions.InternalCall), DispId(1), TypeLibFunc((short) 4)] get; }

		/// <summary>
		/// Both Name_Deprecated methods carry DispId 2, so late-bound callers see one member. The
		/// slot table holds two entries: this string-taking one first, the string-returning one
		/// second.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute( 2)]
		[System.Runtime.InteropServices.TypeLibFuncAttribute((short)1088)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  
			Name_Deprecated(
				[In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
				string retval);

		[System.Runtime.InteropServices.DispIdAttribute( 2)]
		[System.Runtime.InteropServices.TypeLibFuncAttribute((short)1088)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		[return:MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
		string  Name_Deprecated();

		/// <summary>
		/// A read-write property fills two consecutive slots, getter then setter, both under DispId
		/// 3.
		/// </summary>
		[DispId(3)]
		new bool AutomaticAllocation { [MethodImpl(MethodImplOptions.InternalCall), DispId(3), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(3), TypeLibFunc((short) 4)] [param: In] set; }
		[DispId(4)]
		new bool PropertyValidation { [MethodImpl(MethodImplOptions.InternalCall), DispId(4), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(4), TypeLibFunc((short) 4)] [param: In] set; }
		[DispId(5)]
		new bool IsAllocated { [DispId(5), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] get; }
		/// <summary>
		/// OwnerSystem and Image marshal as IDispatch both ways, so the value set must be a COM
		/// dispatch object; OwnerSystemName and ImageName take BStr strings instead.
		/// </summary>
		[DispId(6)]
		new object OwnerSystem { [TypeLibFunc((short) 0x400), DispId(6), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.IDispatch)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400), DispId(6)] [param: In, MarshalAs(UnmanagedType.IDispatch)] set; }
		[DispId(7)]
		new string OwnerSystemName { [MethodImpl(MethodImplOptions.InternalCall), DispId(7), TypeLibFunc((short) 4)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(7), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
		[DispId(8)]
		new object Image { [DispId(8), TypeLibFunc((short) 0x400), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.IDispatch)] get; [DispId(8), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400)] [param: In, MarshalAs(UnmanagedType.IDispatch)] set; }
		[DispId(9)]
		new string ImageName { [DispId(9), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(9), TypeLibFunc((short) 4)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
		/// <summary>
		/// Results has only a getter, returned as a COM interface pointer.
		/// </summary>
		[DispId(10)]
		new EdgeResults Results { [MethodImpl(MethodImplOptions.InternalCall), DispId(10), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }

		
		/// <summary>
		/// Allocate and Free take no arguments. Neither is marked PreserveSig, so a failing HRESULT
		/// reaches the caller as an exception.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(11)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  Allocate();
		
		[System.Runtime.InteropServices.DispIdAttribute(12)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  Free();
		
		/// <summary>
		/// Inquire and Control share EdgeInquireAndControlConstants, so one enum value names a
		/// setting for both reading and writing. Values travel as VARIANTs, and Inquire's result
		/// arrives as an object to cast.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(13)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		[return:MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
		object  
			Inquire(
			[In] EdgeInquireAndControlConstants ParamToInquire);
		
		[System.Runtime.InteropServices.DispIdAttribute(14)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  
			Control(
			[In] EdgeInquireAndControlConstants ControlType, 
			[In,  MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
			object  ControlValue);
		
		/// <summary>
		/// Modified() with no argument passes 0x10000000 (268435456) as ModificationType.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(15)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  
			Modified([In] int ModificationType = 0x10000000);

		/// <summary>
		/// ScriptText is read-write and fills two slots. Script, below, has only a getter and fills
		/// one.
		/// </summary>
		[DispId(0x10)]
		new string ScriptText { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10), TypeLibFunc((short) 0x440)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10), TypeLibFunc((short) 0x440)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
		[DispId(0x11)]
		new object Script { [DispId(0x11), TypeLibFunc((short) 0x440), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }

		/// <summary>
		/// Omitted arguments take their compiled defaults: edgeAllPropertyPages, hWndParent 0 and
		/// Reserved true. hWndParent is declared as an int.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(18)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  
			ShowPropertyPages(
				[In] EdgePropertyPagesConstants Pages = EdgePropertyPagesConstants.edgeAllPropertyPages, 
				[In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
				string Caption = "", 
				[In] int hWndParent = 0, 
				[In] bool Reserved = true);
		
		/// <summary>
		/// The bool result comes back through the usual HRESULT-to-return-value conversion, with
		/// the property name passed as a BStr.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(19)]
		[System.Runtime.InteropServices.TypeLibFuncAttribute((short)64)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		bool  
			CanChangePropertyNow(
				[In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
				string PropertyName);

		/// <summary>
		/// Down this interface, DispIds rise by one with declaration order, written sometimes in
		/// hex (0x15 is 21, 0x1d is 29), so a new member's DispId and slot both depend on where it
		/// is placed.
		/// </summary>
		[DispId(20)]
		new EdgeTypeConstants EdgeType { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(20)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(20), TypeLibFunc((short) 4)] [param: In, Optional] set; }
		[DispId(0x15)]
		new EdgeMagnitudeTypeConstants MagnitudeType { [TypeLibFunc((short) 4), DispId(0x15), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }
		[DispId(0x16)]
		new bool ChainAllNeighbors { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x16), TypeLibFunc((short) 4)] get; [DispId(0x16), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }
		[DispId(0x17)]
		new EdgeAccuracyConstants Accuracy { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(0x17)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x17), TypeLibFunc((short) 4)] [param: In] set; }
		[DispId(0x18)]
		new EdgeForegroundValueConstants ForegroundValue { [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [DispId(0x18), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
		[DispId(0x19)]
		new bool FloatMode { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x19), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x19), TypeLibFunc((short) 4)] [param: In] set; }
		/// <summary>
		/// Threshold, ExtractionFilter, FeatureList and SourceDerivativeImages have only getters
		/// returning interface pointers, so they cannot be replaced by assignment through this
		/// interface.
		/// </summary>
		[DispId(0x1a)]
		new EdgeThreshold Threshold { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400), DispId(0x1a)] [return: MarshalAs(UnmanagedType.Interface)] get; }
		[DispId(0x1b)]
		new EdgeExtractionFilter ExtractionFilter { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400), DispId(0x1b)] [return: MarshalAs(UnmanagedType.Interface)] get; }
		[DispId(0x1c)]
		new EdgeFeatureList FeatureList { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1c), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }
		[DispId(0x1d)]
		new EdgeDerivativeImage SourceDerivativeImages { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1d), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }

		/// <summary>
		/// Calculate (DispId 30) sits between SourceDerivativeImages (0x1d, 29) and
		/// FillGapParameters (0x1f, 31), keeping DispIds in step with declaration order.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(30)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  Calculate();

		[DispId(0x1f)]
		new EdgeFillGapParameters FillGapParameters { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400), DispId(0x1f)] [return: MarshalAs(UnmanagedType.Interface)] get; }
		[DispId(0x20)]
		new EdgeDrawingParameters DrawingParameters { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x20), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }

		/// <summary>
		/// Omitting both arguments calls ApplyFilter(1, true).
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(33)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]	
		void  
			ApplyFilter([In] int Index= 1, 
						[In] bool Cumulative = true);

		[DispId(0x22)]
		new EdgeFilters Filters { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x22), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }
		[DispId(0x23)]
		new EdgeChainApproximationConstants ChainApproximation { [DispId(0x23), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [DispId(0x23), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
		[DispId(0x24)]
		new EdgeImageFeature ImageFeature { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x24), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }
		[DispId(0x25)]
		new EdgeSortingKeys SortingKeys { [TypeLibFunc((short) 0x400), DispId(0x25), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

		/// <summary>
		/// Mask takes the mask image as an IDispatch. MaskSizeX and MaskSizeY below are read-only.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(38)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  
			Mask(	[In][MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
				 object MaskImage);

		[DispId(0x27)]
		new int MaskSizeX { [TypeLibFunc((short) 4), DispId(0x27), MethodImpl(MethodImplOptions.InternalCall)] get; }
		[DispId(0x28)]
		new int MaskSizeY { [DispId(0x28), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] get; }
		[DispId(0x29)]
		new int NumberOfFeretAngles { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall), DispId(0x29)] get; [DispId(0x29), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }

		[System.Runtime.InteropServices.DispIdAttribute(42)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  CalculateFromResult();

		/// <summary>
		/// Load and Save take a file name as a BStr. This Save is the finder's own method at DispId
		/// 44, separate from the results collection's three-argument Save.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(43)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  Load([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
				   string FileName);

		[System.Runtime.InteropServices.DispIdAttribute(44)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  Save([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
				   string FileName);

		[DispId(0x2d)]
		new double ApproximationTolerance { [DispId(0x2d), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x2d), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }



		/// <summary>
		/// This Draw takes EdgeGeneralDrawOperationConstants, while IEdgeResult.Draw and
		/// IEdgeResults.Draw take EdgeDrawOperationConstants, so a value from one enum does not fit
		/// the other without a cast.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(46)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  Draw(
			[In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
			object ImageOrGraphicContext, 
			[In]   EdgeGeneralDrawOperationConstants Operation);

		[DispId(0x2f)]
		new bool ModelFinderCompatible { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2f), TypeLibFunc((short) 4)] get; [DispId(0x2f), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }
		[DispId(0x30)]
		new EdgeDetailLevelConstants DetailLevel { [TypeLibFunc((short) 4), DispId(0x30), MethodImpl(MethodImplOptions.InternalCall)] get; [TypeLibFunc((short) 4), DispId(0x30), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
		[DispId(0x31)]
		new double TimeOut { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x31), TypeLibFunc((short) 4)] get; [DispId(0x31), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }
		[DispId(50)]
		new EdgeNearestNeighbors NearestNeighbors { [TypeLibFunc((short) 0x400), DispId(50), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
			
		

		/// <summary>
		/// The first argument is in/out, so the callee may write back into the caller's variable.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(51)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  
			LoadStream(
				[In, Out, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
				ref object ArrayOfBytesOrFileName, 
				[In] EdgeStreamTypeConstants StreamType);
		
		/// <summary>
		/// Version has no default here, unlike SaveStream below, so every caller must pass it;
		/// SaveStream's default is 268435456.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(52)]
		[System.Runtime.InteropServices.TypeLibFuncAttribute((short)4)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		int 
			StreamSize(double Version);
		
		/// <summary>
		/// Version defaults to 268435456, the same number as IEdgeResults.SaveStream's default
		/// 2.68435456E+08.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(53)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void 
			SaveStream(
				[In, Out, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
				ref object ArrayOfBytesOrFileName, 
				[In] EdgeStreamTypeConstants StreamType, 
				[In] double Version = 268435456);

		/// <summary>
		/// ModificationCount has only a getter; ExtractionScale, below, is read-write.
		/// </summary>
		[DispId(0x36)]
		new int ModificationCount { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x36), TypeLibFunc((short) 4)] get; }
		[DispId(0x37)]
		new double ExtractionScale { [DispId(0x37), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall), DispId(0x37)] [param: In] set; }
		
		/// <summary>
		/// PutEdgeResults takes five input-only VARIANT arrays and returns nothing, so a rejection
		/// by the component surfaces as an exception from its HRESULT.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(56)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  PutEdgeResults(
			[In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
			object   UserChainIndexArray, 
			[In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
			object   UserXArray, 
			[In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
			object   UserYArray, 
			[In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
			object   UserAngleArray, 
			[In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
			object   UserMagnitudeArray);

		
		/// <summary>
		/// DispId -552 is the standard DISPID_ABOUTBOX, which COM containers use to find the About
		/// box member.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(-552)]
		[System.Runtime.CompilerServices.MethodImplAttribute(MethodImplOptions.InternalCall)]
		void  AboutBox();



	}


}
