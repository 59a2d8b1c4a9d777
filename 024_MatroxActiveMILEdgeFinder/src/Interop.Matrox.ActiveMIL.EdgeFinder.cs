/*
 * Declares the managed face of a COM edge-finding library: enums whose integer codes are passed
 * into native calls, creatable COM classes whose extern methods the runtime forwards to native
 * objects, and dual interfaces. A caller fills collections such as source points, sorting keys and
 * filters, then reads results back through EdgeResultsClass by position or label, in bulk through
 * Get, GetMultiple and CalculateStat, or as a stream. An EdgeResultTypeConstants code chooses what
 * is read. None of the methods here has a managed body: every call crosses into the COM object,
 * and a failing HRESULT comes back as an exception. Enum values, GUIDs, DispIds and the order of
 * declarations must match the native side exactly.
 */
namespace Matrox.ActiveMIL.EdgeFinder
{
    /// <summary>
    /// Codes passed as ResultType to EdgeResultsClass.Get and CalculateStat. The native side
    /// matches on the integer, so each value must stay exactly as written, even though the members
    /// are neither sorted nor consecutive. Checked one by one, no two members share a value, so
    /// turning a returned number back into a member name gives only one answer.
    /// </summary>
    public enum EdgeResultTypeConstants
    {
        edgeAverageStrengths = 57,
        edgeBoxXMinimums = 6,
        edgeBoxYMinimums = 7,
        edgeBoxXMaximums = 8,
        edgeBoxYMaximums = 9,
        edgeCentersOfGravityX = 34,
        edgeCentersOfGravityY = 35,
        edgeClosures = 77,
        edgeContactPointsXMinimumAtYMinimums = 21,
        edgeContactPointsXMaximumAtYMaximums = 22,
        edgeContactPointsYMinimumAtXMaximums = 23,
        edgeContactPointsYMaximumAtXMinimums = 24,
        edgeConvexPerimeters = 20,
        edgeMomentElongations = 50,
        edgeMomentElongationAngles = 999,
        edgeFastLengths = 52,
        edgeFeretElongations = 27,
        edgeFeretsX = 72,
        edgeFeretsY = 5,
        edgeLineFitsA = 82,
        edgeLineFitsB = 83,
        edgeLineFitsC = 31,
        edgeLineFitsError = 32,
        edgeLineFitsCoverage = 49,
        edgeCircleFitsCenterX = 41,
        edgeCircleFitsCenterY = 42,
        edgeCircleFitsRadius = 43,
        edgeCircleFitsError = 47,
        edgeCircleFitsCoverage = 48,
        edgeEllipseFitsCenterX = 85,
        edgeEllipseFitsCenterY = 86,
        edgeEllipseFitsMinorAxis = 87,
        edgeEllipseFitsMajorAxis = 88,
        edgeEllipseFitsAngle = 89,
        edgeEllipseFitsError = 74,
        edgeGeneralFerets = 1024,
        edgeLengths = 8192,
        edgeMaximumFeretAngles = 17,
        edgeMaximumFeretDiameters = 16,
        edgeMeanFeretDiameters = 18,
        edgeMinimumFeretAngles = 15,
        edgeMinimumFeretDiameters = 14,
        edgePositionsX = 13312,
        edgePositionsY = 17408,
        edgeFirstPointsX = 75,
        edgeFirstPointsY = 132,
        edgeSizes = 3072,
        edgeStrengths = 55,
        edgeTortuosities = 76,
        edgeNumberOfChains = 1897,
        edgeNumberOfChainedEdgels = 56,
        edgeChainsX = 65,
        edgeChainsY = 144,
        /// <summary>
        /// Each packed member is its own code, separate from the pair declared beside it, so the
        /// packed form is asked for with one Get call and its own ResultType.
        /// </summary>
        edgeChainsXAndChainsYPacked = 131281,
        edgeChainCodes = 58,
        edgeChainMagnitudes = 36,
        edgeChainAngles = 258,
        edgeChainMagnitudesAndAnglesPacked = 131366,
        edgeNumberOfVertices = 73,
        edgeVerticesX = 68,
        edgeVerticesY = 40,
        edgeVerticesXAndVerticesYPacked = 131180,
        edgeBulges = 145,
        edgeEdgeTypes = 162,
        /// <summary>
        /// Y is X + 1 here (1536, 1537), the same step that SizeX and SizeY keep in every image
        /// family below.
        /// </summary>
        edgeEdgeSizesX = 1536,
        edgeEdgeSizesY = 1537,
        edgeThresholdsLow = 3001,
        edgeThresholdsHigh = 3002,
        edgeChainIndex = 67,
        edgeVerticesIndex = 79,
        edgeVerticesChainIndex = 71,
        edgeResultLabelValue = 1,
        edgeGeneralFeretFirstEdgelIndex = 1664,
        edgeGeneralFeretSecondEdgelIndex = 1281,
        edgeMinimumFeretFirstEdgelIndex = 654,
        edgeMinimumFeretSecondEdgelIndex = 271,
        edgeMaximumFeretFirstEdgelIndex = 656,
        edgeMaximumFeretSecondEdgelIndex = 273,
        /// <summary>
        /// Each image family has six codes at fixed offsets from its SizeX value: SizeY is +1,
        /// NumberOfBands is -531, Sign is -522, Type is -528 and SizeBit is -529. For the magnitude
        /// family, 36352 gives 36353, 35821, 35830, 35824 and 35823. Every family below keeps these
        /// offsets.
        /// </summary>
        edgeAngleImageSizeX = 536872448,
        edgeAngleImageSizeY = 536872449,
        edgeAngleImageNumberOfBands = 536871917,
        edgeAngleImageSign = 536871926,
        edgeAngleImageType = 536871920,
        edgeAngleImageSizeBit = 536871919,
        edgeMagnitudeImageSizeX = 36352,
        edgeMagnitudeImageSizeY = 36353,
        edgeMagnitudeImageNumberOfBands = 35821,
        edgeMagnitudeImageSign = 35830,
        edgeMagnitudeImageType = 35824,
        edgeMagnitudeImageSizeBit = 35823,
        edgeFirstDerivativeXImageSizeX = 67072,
        edgeFirstDerivativeXImageSizeY = 67073,
        edgeFirstDerivativeXImageNumberOfBands = 66541,
        edgeFirstDerivativeXImageSign = 66550,
        edgeFirstDerivativeXImageType = 66544,
        edgeFirstDerivativeXImageSizeBit = 66543,
        edgeFirstDerivativeYImageSizeX = 34304,
        edgeFirstDerivativeYImageSizeY = 34305,
        edgeFirstDerivativeYImageNumberOfBands = 33773,
        edgeFirstDerivativeYImageSign = 33782,
        edgeFirstDerivativeYImageType = 33776,
        edgeFirstDerivativeYImageSizeBit = 33775,
        edgeSecondDerivativeXImageSizeX = 17920,
        edgeSecondDerivativeXImageSizeY = 17921,
        edgeSecondDerivativeXImageNumberOfBands = 17389,
        edgeSecondDerivativeXImageSign = 17398,
        edgeSecondDerivativeXImageType = 17392,
        edgeSecondDerivativeXImageSizeBit = 17391,
        edgeSecondDerivativeYImageSizeX = 5632,
        edgeSecondDerivativeYImageSizeY = 5633,
        edgeSecondDerivativeYImageNumberOfBands = 5101,
        edgeSecondDerivativeYImageSign = 5110,
        edgeSecondDerivativeYImageType = 5104,
        edgeSecondDerivativeYImageSizeBit = 5103,
        /// <summary>
        /// The cross-derivative family follows the same offsets: 16778752 + 1 = 16778753, 16778752
        /// - 531 = 16778221 and 16778752 - 522 = 16778230.
        /// </summary>
        edgeCrossDerivativeImageSizeX = 16778752,
        edgeCrossDerivativeImageSizeY = 16778753,
        edgeCrossDerivativeImageNumberOfBands = 16778221,
        edgeCrossDerivativeImageSign = 16778230,
        edgeCrossDerivativeImageType = 16778224,
        edgeCrossDerivativeImageSizeBit = 16778223,
        edgeTimeoutEnd = 10,
    }

    /// <summary>
    /// Creatable COM class: new activates the class registered under this GUID, and activation
    /// throws when that class isn't registered. Only Item and enumeration are declared here, so
    /// vertices can be read through this class but not added or removed.
    /// </summary>
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate), System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None), System.Runtime.InteropServices.GuidAttribute("624FF3B4-3A60-45C5-90D5-C1D0C96DAC08"), System.Reflection.DefaultMemberAttribute("Item")]
    public class EdgeResultVerticesClass : IEdgeResultVertices, EdgeResultVertices, System.Collections.IEnumerable
    {
        /// <summary>
        /// DispId 0 makes Item the default member for late-bound callers. In C# it is a plain
        /// method, so write Item(i) rather than indexing. The native object decides which indexes
        /// are valid, and a failing HRESULT it returns is thrown as an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern EdgeResultVertex Item([System.Runtime.InteropServices.In] int Index);
        /// <summary>
        /// DispId -4 is the standard new-enum id. The custom marshaler turns the IEnumVARIANT the
        /// native side returns into an IEnumerator, which lets foreach walk the collection. Current
        /// is typed object, so cast it to EdgeResultVertex.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden), System.Runtime.InteropServices.DispId(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Result collection: items can be reached by position through Item or by label through
    /// ItemAtLabel. Bulk values are copied out by Get and GetMultiple, and summary numbers by
    /// CalculateStat, without walking the items.
    /// </summary>
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None), System.Reflection.DefaultMemberAttribute("Item"), System.Runtime.InteropServices.GuidAttribute("EFAD093A-D35E-45F5-B28B-F7158C717E9A"), System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class EdgeResultsClass : IEdgeResults, EdgeResults, System.Collections.IEnumerable
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern EdgeResult Item([System.Runtime.InteropServices.In] int Index);
        /// <summary>
        /// Each read of Count is a COM call, so a loop bound such as i &lt; Count crosses into
        /// native code once per iteration.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        public virtual extern int Count { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1)] get; }
        /// <summary>
        /// ImageOrGraphicContext is marshaled as IDispatch, so whatever is passed must expose that
        /// interface to the native side. Criterion falls back to edgeIncludedEdges when omitted.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(5)]
        public virtual extern void Draw([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object ImageOrGraphicContext, [System.Runtime.InteropServices.In] EdgeDrawOperationConstants Operation, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(EdgeCriterionConstants.edgeIncludedEdges)] EdgeCriterionConstants Criterion);
        /// <summary>
        /// Selects by label value rather than by the position that Item takes.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(13)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern EdgeResult ItemAtLabel([System.Runtime.InteropServices.In] int LabelValue);
        /// <summary>
        /// FileName crosses as a BSTR and the file is written by the native side. A failure there
        /// reaches the caller as an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(14)]
        public virtual extern void Save([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.In] EdgeSaveConstants ItemToSave, [System.Runtime.InteropServices.In] EdgeFileTypeConstants FileType);
        /// <summary>
        /// UserArray is an in/out VARIANT: pass a variable, the native side writes into it, and the
        /// caller reads it after the call returns. When IndexOrLabelValue is omitted, 268435456 is
        /// sent, the same integer as edgeSmoothnessDefault. Passing that number explicitly
        /// therefore cannot be told apart from leaving it out.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(15)]
        public virtual extern void Get([System.Runtime.InteropServices.In] EdgeResultTypeConstants ResultType, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object UserArray, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(268435456)] int IndexOrLabelValue);
        /// <summary>
        /// All three arguments travel as VARIANTs, but only UserArray is in/out. The two selector
        /// arrays are sent once and are not read back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(20)]
        public virtual extern void GetMultiple([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object ResultIndexOrLabelArray, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object ResultTypeArray, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object UserArray);
        /// <summary>
        /// Takes one EdgeStatTypeConstants value and one result code and returns a single double
        /// that the native side computes, so no values are copied into managed arrays for it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(22)]
        public virtual extern double CalculateStat([System.Runtime.InteropServices.In] EdgeStatTypeConstants StatType, [System.Runtime.InteropServices.In] EdgeResultTypeConstants ResultType);
        /// <summary>
        /// ArrayOfBytesOrFileName is an in/out VARIANT, so pass a variable and read it after the
        /// call. When omitted, ChainTypeToStream falls back to edgeStreamDefault and Version to
        /// 268435456.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(23)]
        public virtual extern void SaveStream([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [System.Runtime.InteropServices.In] EdgeStreamTypeConstants StreamType, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(EdgeChainTypeConstants.edgeStreamDefault)] EdgeChainTypeConstants ChainTypeToStream, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(268435456d)] double Version);
        /// <summary>
        /// Takes the same chain type and version arguments as SaveStream, but neither is optional
        /// here, so both must be given. The FBindable flag is type-library metadata only and
        /// changes nothing in the managed call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable), System.Runtime.InteropServices.DispId(24)]
        public virtual extern int StreamSize([System.Runtime.InteropServices.In] EdgeChainTypeConstants ChainTypeToStream, [System.Runtime.InteropServices.In] double Version);
        /// <summary>
        /// Same new-enum pattern as the other collections. Current is typed object and needs a cast
        /// to the element type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden), System.Runtime.InteropServices.DispId(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Codes for Save's ItemToSave argument. Save takes a single value, and the enum carries no
    /// Flags attribute.
    /// </summary>
    public enum EdgeSaveConstants
    {
        edgeChains = 209,
        edgeChainApproximation = 66048,
    }

    /// <summary>
    /// edgeSearchAngleSignSame is -1 while the other two members are 4 and 5, so the values are no
    /// simple sequence and must be passed exactly as declared.
    /// </summary>
    public enum EdgeSearchAngleSignConstants
    {
        edgeSearchAngleSignSame = -1,
        edgeSearchAngleSignReverse = 4,
        edgeSearchAngleSignSameOrReverse = 5,
    }

    /// <summary>
    /// This single value, 268435456, is also the default for Get's IndexOrLabelValue and
    /// SaveStream's Version, and it equals edgeStandardDeviation. Those are different types, so
    /// comparing them needs a cast to int.
    /// </summary>
    public enum EdgeSmoothnessDefaultConstants
    {
        edgeSmoothnessDefault = 268435456,
    }

    /// <summary>
    /// Key collection whose entries are added, removed and moved in priority by index. Every
    /// mutation is a COM call on the native object.
    /// </summary>
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.GuidAttribute("6005CA4C-8A3C-4792-BC2D-69F3B47B2843"), System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None), System.Reflection.DefaultMemberAttribute("Item"), System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class EdgeSortingKeysClass : IEdgeSortingKeys, EdgeSortingKeys, System.Collections.IEnumerable
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern EdgeSortingKey Item([System.Runtime.InteropServices.In] int Index);
        /// <summary>
        /// Each omitted argument is filled from its DefaultParameterValue, so Add() on its own
        /// sends edgeLabelValue, edgeIncreasing and edgePriority1. The returned int comes from the
        /// native side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1)]
        public virtual extern int Add([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(EdgeFeatureConstants.edgeLabelValue)] EdgeFeatureConstants Feature, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(EdgeOrderingConstants.edgeIncreasing)] EdgeOrderingConstants Ordering, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(EdgePriorityConstants.edgePriority1)] EdgePriorityConstants Priority);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(2)]
        public virtual extern void Remove([System.Runtime.InteropServices.In] int Index);
        /// <summary>
        /// IncreasePriority and DecreasePriority both take a key index, the same kind Remove takes,
        /// and each returns an int from the native side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(4)]
        public virtual extern int IncreasePriority([System.Runtime.InteropServices.In] int Index);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(5)]
        public virtual extern int DecreasePriority([System.Runtime.InteropServices.In] int Index);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden), System.Runtime.InteropServices.DispId(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Read-only from managed code: only Item and enumeration are declared, so neighbors can be
    /// read through this class but not added or removed.
    /// </summary>
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.GuidAttribute("5D710E5C-7237-4032-94F0-90D3EBFF9A4A"), System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate), System.Reflection.DefaultMemberAttribute("Item"), System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class EdgeSourcePointNeighborsClass : IEdgeSourcePointNeighbors, EdgeSourcePointNeighbors, System.Collections.IEnumerable
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern EdgeSourcePointNeighbor Item([System.Runtime.InteropServices.In] int Index);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden), System.Runtime.InteropServices.DispId(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    [System.Runtime.InteropServices.ComImport, System.Reflection.DefaultMemberAttribute("Item"), System.Runtime.InteropServices.GuidAttribute("6149DD2B-E8EE-480C-B4BD-5A9C75DD0319"), System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate), System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class EdgeSourcePointsClass : IEdgeSourcePoints, EdgeSourcePoints, System.Collections.IEnumerable
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern EdgeSourcePoint Item([System.Runtime.InteropServices.In] int Index);
        /// <summary>
        /// All three arguments default to 0.0, so Add() with no arguments sends X = 0, Y = 0 and
        /// Angle = 0.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(2)]
        public virtual extern int Add([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0d)] double X, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0d)] double Y, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0d)] double Angle);
        /// <summary>
        /// The three arrays cross as input-only VARIANTs in one COM call, where Add needs one call
        /// per point.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(3)]
        public virtual extern int AddMultiple([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object XArray, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object YArray, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object AngleArray);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(4)]
        public virtual extern void Remove([System.Runtime.InteropServices.In] int Index);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden), System.Runtime.InteropServices.DispId(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Each value is a single power of two, in declaration order 2^25, 2^26, 2^21, 2^23, 2^27 and
    /// 2^28. edgeStandardDeviation (2^28 = 268435456) equals edgeSmoothnessDefault.
    /// </summary>
    public enum EdgeStatTypeConstants
    {
        edgeMinimum = 33554432,
        edgeMaximum = 67108864,
        edgeMinimumAbsolute = 2097152,
        edgeMaximumAbsolute = 8388608,
        edgeMean = 134217728,
        edgeStandardDeviation = 268435456,
    }

    /// <summary>
    /// These are the two values SaveStream's StreamType can name: edgeFile (25) and edgeMemory
    /// (15120).
    /// </summary>
    public enum EdgeStreamTypeConstants
    {
        edgeFile = 25,
        edgeMemory = 15120,
    }

    /// <summary>
    /// The preset levels run 1 to 4. edgeThresholdUserDefined is 21, and edgeThresholdDisable is
    /// -9999, the same number as EdgeTimeoutConstants.edgeTimeOutDisable, though the two enums are
    /// distinct types.
    /// </summary>
    public enum EdgeThresholdModeConstants
    {
        edgeThresholdLow = 1,
        edgeThresholdMedium = 2,
        edgeThresholdHigh = 3,
        edgeThresholdVeryHigh = 4,
        edgeThresholdUserDefined = 21,
        edgeThresholdDisable = -9999,
    }

    /// <summary>
    /// Sorted, the values are 20, 25 and 31, which is not declaration order, so a &lt; or &gt;
    /// comparison on this enum does not follow the order of the members.
    /// </summary>
    public enum EdgeThresholdTypeConstants
    {
        edgeHysteresis = 31,
        edgeNoHysteresis = 20,
        edgeFullHysteresis = 25,
    }

    public enum EdgeTimeoutConstants
    {
        edgeTimeOutDisable = -9999,
    }

    public enum EdgeTypeConstants
    {
        edgeContour = 2048,
        edgeCrest = 2049,
    }

    /// <summary>
    /// Dual interface: early-bound calls use the slot order of the declarations, and late-bound
    /// calls use the DispIds. Reordering the methods or changing a DispId breaks one of the two
    /// paths. Every feature interface below declares SelectAll and then DeselectAll with
    /// consecutive DispIds, but the numbers vary between interfaces.
    /// </summary>
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.GuidAttribute("144CC765-4B6A-449D-BA20-1EAE8BA45ED6"), System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual), System.Runtime.InteropServices.TypeLibTypeAttribute((short)4160)]
    public interface IEdgeFeatureBox
    {
        [System.Runtime.InteropServices.DispId(5)]
        void SelectAll();
        [System.Runtime.InteropServices.DispId(6)]
        void DeselectAll();
    }

    /// <summary>
    /// DispIds 3 and 4 are also used by IEdgeFeatureFirstPoint and IEdgeFeaturePosition. DispIds
    /// are resolved per interface, so the repeat does not make the calls collide.
    /// </summary>
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.GuidAttribute("C801D231-BC79-4B7D-BABB-616146BEDE06"), System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual), System.Runtime.InteropServices.TypeLibTypeAttribute((short)4160)]
    public interface IEdgeFeatureCenterOfGravity
    {
        [System.Runtime.InteropServices.DispId(3)]
        void SelectAll();
        [System.Runtime.InteropServices.DispId(4)]
        void DeselectAll();
    }

    /// <summary>
    /// DispIds 6 and 7 here, the same pair IEdgeFeatureLineFit uses.
    /// </summary>
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.GuidAttribute("F4227945-C42D-4419-8760-18E7C32ED296"), System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual), System.Runtime.InteropServices.TypeLibTypeAttribute((short)4160)]
    public interface IEdgeFeatureCircleFit
    {
        [System.Runtime.InteropServices.DispId(6)]
        void SelectAll();
        [System.Runtime.InteropServices.DispId(7)]
        void DeselectAll();
    }

    /// <summary>
    /// Uses 5 and 6, the same pair as IEdgeFeatureBox, so the two interfaces can only be told apart
    /// by their GUIDs.
    /// </summary>
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.GuidAttribute("AE94AE2E-2E85-48D9-93EE-576A7C7B1475"), System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual), System.Runtime.InteropServices.TypeLibTypeAttribute((short)4160)]
    public interface IEdgeFeatureContactPoints
    {
        [System.Runtime.InteropServices.DispId(5)]
        void SelectAll();
        [System.Runtime.InteropServices.DispId(6)]
        void DeselectAll();
    }

    /// <summary>
    /// DispIds 8 and 9 here. A late-bound call by name resolves through this interface's own type
    /// information, so these numbers need not line up with the other feature interfaces.
    /// </summary>
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.GuidAttribute("4D7C5AE6-44DC-41EB-9224-489627BFCBCA"), System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual), System.Runtime.InteropServices.TypeLibTypeAttribute((short)4160)]
    public interface IEdgeFeatureEllipseFit
    {
        [System.Runtime.InteropServices.DispId(8)]
        void SelectAll();
        [System.Runtime.InteropServices.DispId(9)]
        void DeselectAll();
    }

    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.GuidAttribute("6A5E91E7-2A0C-4DC2-BD2D-FADC807A9486"), System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual), System.Runtime.InteropServices.TypeLibTypeAttribute((short)4160)]
    public interface IEdgeFeatureFirstPoint
    {
        [System.Runtime.InteropServices.DispId(3)]
        void SelectAll();
        [System.Runtime.InteropServices.DispId(4)]
        void DeselectAll();
    }

    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.GuidAttribute("959A1F81-E1D6-4538-BA31-AFF4591AA51D"), System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual), System.Runtime.InteropServices.TypeLibTypeAttribute((short)4160)]
    public interface IEdgeFeatureLineFit
    {
        [System.Runtime.InteropServices.DispId(6)]
        void SelectAll();
        [System.Runtime.InteropServices.DispId(7)]
        void DeselectAll();
    }

    /// <summary>
    /// 13 and 14 are the highest DispIds among the feature interfaces, but the slot order of the
    /// two methods is the same as in the others.
    /// </summary>
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.GuidAttribute("72AAE036-8D11-4C15-AA81-2B5BC974E6C0"), System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual), System.Runtime.InteropServices.TypeLibTypeAttribute((short)4160)]
    public interface IEdgeFeatureList
    {
        [System.Runtime.InteropServices.DispId(13)]
        void SelectAll();
        [System.Runtime.InteropServices.DispId(14)]
        void DeselectAll();
    }

    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.GuidAttribute("C6B585FA-A31A-47BD-90DC-B93D976A4241"), System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual), System.Runtime.InteropServices.TypeLibTypeAttribute((short)4160)]
    public interface IEdgeFeaturePosition
    {
        [System.Runtime.InteropServices.DispId(3)]
        void SelectAll();
        [System.Runtime.InteropServices.DispId(4)]
        void DeselectAll();
    }

    /// <summary>
    /// Unlike the class collections above, this is an interface. It redeclares GetEnumerator with
    /// new so that DispId -4 and the custom marshaler attach to the enumerator that foreach finds
    /// on an IEdgeFilters reference, hiding the undecorated IEnumerable.GetEnumerator.
    /// </summary>
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.GuidAttribute("DDE9D261-7A35-49DA-8DAA-D31B03AFC000"), System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual), System.Runtime.InteropServices.TypeLibTypeAttribute((short)4160), System.Reflection.DefaultMemberAttribute("Item")]
    public interface IEdgeFilters : System.Collections.IEnumerable
    {
        [System.Runtime.InteropServices.DispId(0)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        EdgeFilter Item([System.Runtime.InteropServices.In] int Index);
        /// <summary>
        /// Omitted arguments fall back to edgeExclude, edgeLabelValue, edgeLessThan, 0.0 and 0.0,
        /// so Add() on its own sends an exclude filter on the label value with condition
        /// edgeLessThan and value 0. SecondValue is marshaled on every call, whatever the
        /// condition.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        int Add([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(EdgeFilterTypeConstants.edgeExclude)] EdgeFilterTypeConstants FilterType, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(EdgeFeatureConstants.edgeLabelValue)] EdgeFeatureConstants Feature, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(EdgeFilterConditionConstants.edgeLessThan)] EdgeFilterConditionConstants Condition, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0d)] double FirstValue, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0d)] double SecondValue);
        /// <summary>
        /// Index is passed straight to the native object, which decides whether it is in range. A
        /// failing HRESULT is thrown as an exception.
        /// </summary>
        [System.Runtime.InteropServices.DispId(2)]
        void Remove([System.Runtime.InteropServices.In] int Index);
        /// <summary>
        /// Same new-enum id (-4) and marshaler as the class collections, so Current arrives as
        /// object and needs a cast to EdgeFilter.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-4), System.Runtime.InteropServices.TypeLibFuncAttribute((short)64)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }
}
