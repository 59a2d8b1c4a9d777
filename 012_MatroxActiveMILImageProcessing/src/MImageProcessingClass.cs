namespace Matrox.ActiveMIL.ImageProcessing
{
	using System;
	using System.Runtime.InteropServices;
	using System.Runtime.CompilerServices;

	/// <summary>
	/// The Guid is the CLSID the runtime hands to COM when this class is created with new.
	/// FLicensed marks the class as licensed, so creation can fail where COM's licence check does
	/// not pass, and FControl marks it as an ActiveX control. The ComSourceInterfaces string is a
	/// null-separated list ending in a double null and names one event interface.
	/// ClassInterfaceType.None means no class interface is generated, so COM sees the class only
	/// through the interfaces it lists.
	/// </summary>
	[Guid("4FD68BB6-A7E7-11D1-9F0D-00608CC9F9FB")]
	[ComSourceInterfaces("Matrox.ActiveMIL.ImageProcessing.IImageProcessingEvents\0\0")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)]
	[ClassInterface(ClassInterfaceType.None)]
	[ComImport]
	public class MImageProcessingClass : IImageProcessingControl, MImageProcessing, IImageProcessingEvents_Event, IImageProcessing
	{
		/// <summary>
		/// Shares DispId 1 with the next overload because, under COM automation, a property's put
		/// and get use one dispatch id. This overload is the put side and sends its string, the
		/// parameter named retval, as a BSTR. FBindable marks the property as supporting
		/// data-binding notifications.
		/// </summary>
		[DispId(1)]
		[TypeLibFunc(TypeLibFuncFlags.FBindable)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Name_Deprecated([In][MarshalAs(UnmanagedType.BStr)] string retval);

		/// <summary>
		/// This is the get side of the same DispId 1 property: the BSTR the COM object returns is
		/// converted to a managed string on the way back.
		/// </summary>
		[DispId(1)]
		[TypeLibFunc(TypeLibFuncFlags.FBindable)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string Name_Deprecated();

		/// <summary>
		/// Allocate and Free take nothing and return nothing, so the caller only sees failure as an
		/// exception raised from the COM HRESULT. The allocation state itself is read through
		/// IsAllocated, which exists only on the IImageProcessing side.
		/// </summary>
		[DispId(21)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Allocate();

		[DispId(22)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Free();

		/// <summary>
		/// Optional parameters are bound at the call site: Add() compiles as Add(false), so
		/// changing this default only affects callers that are recompiled.
		/// </summary>
		[DispId(23)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Add([In] bool Saturation = false);

		/// <summary>
		/// Both flags are positional: Subtract(true) sets AbsoluteValue to true and leaves
		/// Saturation false. To set only Saturation, call Subtract(Saturation: true), which sends
		/// false, true.
		/// </summary>
		[DispId(24)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Subtract([In] bool AbsoluteValue = false, [In] bool Saturation = false);

		/// <summary>
		/// And, Nand, Or, Xor, Nor and the later Xnor take no arguments at all, so their operands
		/// are whatever the COM object already holds when the call is made.
		/// </summary>
		[DispId(25)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void And();

		[DispId(26)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Nand();

		[DispId(27)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Or();

		[DispId(28)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Xor();

		/// <summary>
		/// Nor has DispId 29 while Xnor, declared near the end, has 89. The ids do not follow
		/// declaration order, so a new member's DispId cannot be inferred from where it sits.
		/// </summary>
		[DispId(29)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Nor();

		/// <summary>
		/// Minimum and Maximum are void and take no arguments, so any result can only land in the
		/// COM object's own state.
		/// </summary>
		[DispId(30)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Minimum();

		[DispId(31)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Maximum();

		/// <summary>
		/// Here MethodImpl precedes DispId, unlike most neighbours; attribute order has no effect
		/// in C#, so the declaration is equivalent to the others.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(32)]
		public virtual extern void Multiply([In] bool Saturation = false);

		/// <summary>
		/// FixedPoint, like every bool parameter on this COM class, is marshalled as a
		/// VARIANT_BOOL, so true crosses as -1 rather than 1.
		/// </summary>
		[DispId(33)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Divide([In] bool FixedPoint = false);

		/// <summary>
		/// Negate, Not and AbsoluteValue also take no arguments and return nothing.
		/// </summary>
		[DispId(34)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Negate();

		[DispId(35)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Not();

		[DispId(36)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void AbsoluteValue();

		/// <summary>
		/// OffsetGain and WeightedAverage share Add's single Saturation flag with the same false
		/// default.
		/// </summary>
		[DispId(37)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void OffsetGain([In] bool Saturation = false);

		[DispId(38)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void WeightedAverage([In] bool Saturation = false);

		/// <summary>
		/// MultiplyAndAccumulate1 and MultiplyAndAccumulate2 have identical signatures and differ
		/// only in name and DispId (39 versus 40), so nothing in the types stops a caller from
		/// picking the wrong one.
		/// </summary>
		[DispId(39)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void MultiplyAndAccumulate1([In] bool Saturation = false);

		[DispId(40)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void MultiplyAndAccumulate2([In] bool Saturation = false);

		/// <summary>
		/// ShiftFactor has no default and is the only argument, so Shift() does not compile.
		/// </summary>
		[DispId(41)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Shift([In] int ShiftFactor);

		/// <summary>
		/// Condition and LowValue are required and HighValue defaults to 0.0, so Binarize(cond, 10)
		/// sends HighValue 0.0 rather than leaving it unset.
		/// </summary>
		[DispId(42)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Binarize([In] ImpConditionConstants Condition, [In] double LowValue, [In] double HighValue = 0.0);

		/// <summary>
		/// Clip needs four values before its single optional one: Clip(cond, 10, 200, 0) sends
		/// HighReplaceValue 0.0. Because all five are doubles, a swapped pair still compiles, so
		/// named arguments keep them straight.
		/// </summary>
		[DispId(43)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Clip([In] ImpConditionConstants Condition, [In] double LowValue, [In] double HighValue, [In] double LowReplaceValue, [In] double HighReplaceValue = 0.0);

		/// <summary>
		/// Index defaults to 1 here, while Dilate, Erode, Thin and Thick default their Index to 0,
		/// so LUTMap() sends 1. The LUTs collection property is reachable only through
		/// IImageProcessing.
		/// </summary>
		[DispId(44)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void LUTMap([In] int Index = 1);

		/// <summary>
		/// Close and Open take no Index, unlike Dilate and Erode; called bare, they send one
		/// iteration in impGrayscale mode.
		/// </summary>
		[DispId(45)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Close([In] int NumberOfIterations = 1, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[DispId(46)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Open([In] int NumberOfIterations = 1, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		/// <summary>
		/// Index comes first, so passing only an iteration count needs a named argument.
		/// Dilate(NumberOfIterations: 3) sends 0, 3, impGrayscale, while Dilate(3) sends Index 3
		/// with one iteration.
		/// </summary>
		[DispId(47)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Dilate([In] int Index = 0, [In] int NumberOfIterations = 1, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		/// <summary>
		/// Erode mirrors Dilate's parameters and defaults exactly, so the same positional trap
		/// applies.
		/// </summary>
		[DispId(48)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Erode([In] int Index = 0, [In] int NumberOfIterations = 1, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[DispId(49)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Thin([In] int Index = 0, [In] int NumberOfIterations = 1, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[DispId(50)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Thick([In] int Index = 0, [In] int NumberOfIterations = 1, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		/// <summary>
		/// HitOrMiss and Match default Index to 1 and take no iteration count.
		/// </summary>
		[DispId(51)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void HitOrMiss([In] int Index = 1, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[DispId(52)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Match([In] int Index = 1, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[DispId(53)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void ConnectMap([In] int Index = 1);

		/// <summary>
		/// Distance defaults to impChamfer34 while ZoneOfInfluence defaults to impChessboard, so
		/// calling both without arguments uses different transforms.
		/// </summary>
		[DispId(54)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Distance([In] ImpDistanceTransformConstants DistanceTransform = ImpDistanceTransformConstants.impChamfer34);

		/// <summary>
		/// Label defaults to imp8Connected, whereas Watershed's Lattice defaults to imp4Connected,
		/// so the two use different connectivity unless one is passed explicitly.
		/// </summary>
		[DispId(55)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Label([In] ImpLatticeConstants Lattice = ImpLatticeConstants.imp8Connected, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[DispId(56)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void ZoneOfInfluence([In] ImpDistanceTransformConstants DistanceTransform = ImpDistanceTransformConstants.impChessboard);

		/// <summary>
		/// The scale factors are required. Interpolation defaults to impNearestNeighbor and
		/// overscan to impOverscanEnable, the same pair used by Rotate, Warp, PolarToRectangular
		/// and RectangularToPolar.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(57)]
		public virtual extern void Resize([In] double ScaleFactorX, [In] double ScaleFactorY, [In] ImpInterpolationModeConstants InterpolationMode = ImpInterpolationModeConstants.impNearestNeighbor, [In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		/// <summary>
		/// Both displacements are required; only the overscan mode is optional.
		/// </summary>
		[DispId(58)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Translate([In] double DisplacementX, [In] double DisplacementY, [In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		/// <summary>
		/// Only Angle is required. Rotate(45) sends impNearestNeighbor, impOverscanEnable and
		/// 268435456.0 for all four centre coordinates. Naming just SourceCenterX still sends that
		/// default for the other three.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(59)]
		public virtual extern void Rotate([In] double Angle, [In] ImpInterpolationModeConstants InterpolationMode = ImpInterpolationModeConstants.impNearestNeighbor, [In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable, [In] double SourceCenterX = 268435456.0, [In] double SourceCenterY = 268435456.0, [In] double DestinationCenterX = 268435456.0, [In] double DestinationCenterY = 268435456.0);

		/// <summary>
		/// Flip has no default, so an ImpFlipConstants value must always be supplied.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(60)]
		public virtual extern void Flip([In] ImpFlipConstants Operation);

		/// <summary>
		/// The fixed filters from Smooth through LaplacianEdge2 share one shape: a single overscan
		/// mode defaulting to impOverscanEnable, so each can be called with no arguments.
		/// </summary>
		[DispId(61)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Smooth([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[DispId(62)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Sharpen1([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[DispId(63)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Sharpen2([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[DispId(64)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void HorizontalEdge([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[DispId(65)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void VerticalEdge([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		/// <summary>
		/// EdgeDetect1 and EdgeDetect2 are separate members from the parameterised EdgeDetect at
		/// DispId 72; these two take only the overscan mode.
		/// </summary>
		[DispId(66)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void EdgeDetect1([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[DispId(67)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void EdgeDetect2([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[DispId(68)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void LaplacianEdge1([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[DispId(69)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void LaplacianEdge2([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		/// <summary>
		/// Index defaults to 1; the Kernels collection property is reachable only through
		/// IImageProcessing.
		/// </summary>
		[DispId(70)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Convolve([In] int Index = 1);

		/// <summary>
		/// Index is required here, unlike every other Index-taking operation. Number defaults to
		/// 65536, so Rank(2) sends 2, 65536, impGrayscale.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(71)]
		public virtual extern void Rank([In] int Index, [In] int Number = 65536, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		/// <summary>
		/// Both speed flags default to true and Threshold to 0, so EdgeDetect(false) turns off only
		/// FastAngleComputation.
		/// </summary>
		[DispId(72)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void EdgeDetect([In] bool FastAngleComputation = true, [In] bool FastGradientComputation = true, [In] int Threshold = 0, [In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		/// <summary>
		/// ComputationMode is required and three flags follow it. FastFourierTransform(mode) sends
		/// true, false, false, and FastFourierTransform(mode, false) sends ForwardTransform false
		/// with the other two flags still false.
		/// </summary>
		[DispId(73)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void FastFourierTransform([In] ImpFFTComputationModeConstants ComputationMode, [In] bool ForwardTransform = true, [In] bool Normalize = false, [In] bool CenterSpectrum = false);

		/// <summary>
		/// Uses the same ForwardTransform and Normalize defaults as the Fourier call, without a
		/// mode or a spectrum flag.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(74)]
		public virtual extern void DiscreteCosineTransform([In] bool ForwardTransform = true, [In] bool Normalize = false);

		/// <summary>
		/// The ImpConversionConstants value has no default.
		/// </summary>
		[DispId(75)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Convert([In] ImpConversionConstants ConversionType);

		/// <summary>
		/// Histogram returns nothing. Data can only come back through the IImageProcessing
		/// properties such as Results, Destination1 and Destination2.
		/// </summary>
		[DispId(76)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Histogram();

		/// <summary>
		/// Only EqualizationMethod is required: HistogramEqualize(method) sends 0.0, 255.0, 0.0 and
		/// 0. Changing the range needs both bounds, for example HistogramEqualize(method, 16, 235),
		/// which keeps Alpha and the LUT index at 0.
		/// </summary>
		[DispId(77)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void HistogramEqualize([In] ImpEqualizationMethodConstants EqualizationMethod, [In] double MinimumValue = 0.0, [In] double MaximumValue = 255.0, [In] double Alpha = 0.0, [In] int TransformLUTIndex = 0);

		/// <summary>
		/// ProjectionAngle has no default.
		/// </summary>
		[DispId(78)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Project([In] double ProjectionAngle);

		/// <summary>
		/// Both flags default to true, so FindExtremes() asks for both and FindExtremes(false)
		/// sends false, true. FindExtremesAbsolute has the same shape and defaults.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(79)]
		public virtual extern void FindExtremes([In] bool FindMinimum = true, [In] bool FindMaximum = true);

		/// <summary>
		/// Has the same Condition, LowValue and HighValue shape as Binarize, with HighValue again
		/// defaulting to 0.0.
		/// </summary>
		[DispId(80)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void LocateEvents([In] ImpConditionConstants Condition, [In] double LowValue, [In] double HighValue = 0.0);

		/// <summary>
		/// The method is void and takes no arguments, so any count it computes is not returned by
		/// this call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(81)]
		public virtual extern void CountDifferences();

		/// <summary>
		/// Takes only interpolation and overscan. The WarpParameters property, reachable through
		/// IImageProcessing, is the only warp-related configuration member on the class.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(82)]
		public virtual extern void Warp([In] ImpInterpolationModeConstants InterpolationMode = ImpInterpolationModeConstants.impNearestNeighbor, [In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		/// <summary>
		/// All eight parameters are optional, so Watershed() sends 1, impWatershed, three false
		/// flags, imp4Connected and two more false flags. With five bools split by the lattice
		/// argument, named arguments keep each flag in the right slot. The WatershedAlgorithm
		/// property is separate from ComputationMode.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(83)]
		public virtual extern void Watershed([In] int MinimumVariation = 1, [In] ImpWatershedComputationModeConstants ComputationMode = ImpWatershedComputationModeConstants.impWatershed, [In] bool MaximaFilled = false, [In] bool StraightLines = false, [In] bool SkipLastLevel = false, [In] ImpLatticeConstants Lattice = ImpLatticeConstants.imp4Connected, [In] bool LabeledMarker = false, [In] bool FillSource = false);

		/// <summary>
		/// PolarToRectangular and RectangularToPolar share Warp's parameter shape; the
		/// PolarParameters property is exposed only through IImageProcessing.
		/// </summary>
		[DispId(84)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void PolarToRectangular([In] ImpInterpolationModeConstants InterpolationMode = ImpInterpolationModeConstants.impNearestNeighbor, [In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(85)]
		public virtual extern void RectangularToPolar([In] ImpInterpolationModeConstants InterpolationMode = ImpInterpolationModeConstants.impNearestNeighbor, [In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		/// <summary>
		/// ShowPropertyPages() sends impAllPropertyPages, an empty caption marshalled as a BSTR, 0
		/// for hWndParent and true for Reserved.
		/// </summary>
		[DispId(88)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void ShowPropertyPages([In] ImpPropertyPagesConstants Pages = ImpPropertyPagesConstants.impAllPropertyPages, [In][MarshalAs(UnmanagedType.BStr)] string Caption = "", [In] int hWndParent = 0, [In] bool Reserved = true);

		/// <summary>
		/// Xnor sits at DispId 89, right after ShowPropertyPages, rather than beside the other
		/// logical operations.
		/// </summary>
		[DispId(89)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Xnor();

		/// <summary>
		/// ModificationType defaults to 268435456, which is sent unchanged when Modified() is
		/// called bare.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(91)]
		public virtual extern void Modified([In] int ModificationType = 268435456);

		/// <summary>
		/// FHidden keeps this out of type browsers, but it remains a public method callable from
		/// C#. It sends the name as a BSTR and converts the COM boolean it gets back to bool.
		/// </summary>
		[DispId(92)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		public virtual extern bool CanChangePropertyNow([In][MarshalAs(UnmanagedType.BStr)] string PropertyName);

		/// <summary>
		/// StatType is required, and the rest default to impNoCondition with both bounds 0.0, so
		/// CalculateStats(type) applies no condition. When a condition is passed, the bounds follow
		/// the Binarize pattern.
		/// </summary>
		[DispId(94)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void CalculateStats([In] ImpStatTypeConstants StatType, [In] ImpConditionConstants Condition = ImpConditionConstants.impNoCondition, [In] double LowValue = 0.0, [In] double HighValue = 0.0);

		/// <summary>
		/// Shen and Deriche take the same two required arguments with no defaults and differ only
		/// in name and DispId (95 and 96).
		/// </summary>
		[DispId(95)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Shen([In] ImpFilterOperationConstants FilterOperation, [In] int FilterSmoothness);

		[DispId(96)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Deriche([In] ImpFilterOperationConstants FilterOperation, [In] int FilterSmoothness);

		/// <summary>
		/// Both arrays cross as VARIANTs (UnmanagedType.Struct on object), so a managed array
		/// passed here is wrapped as a SAFEARRAY inside a VARIANT. The DeinterlaceParameters
		/// property is reachable only through IImageProcessing.
		/// </summary>
		[DispId(98)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Deinterlace([In][MarshalAs(UnmanagedType.Struct)] object SourceImagesArray, [In][MarshalAs(UnmanagedType.Struct)] object DestinationImagesArray);

		/// <summary>
		/// AreaClose and AreaOpen require a predefined structuring element and a minimum area, plus
		/// the impGrayscale default used by the morphology methods.
		/// </summary>
		[DispId(100)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void AreaClose([In] ImpPredefinedStructuringElementConstants StructuringElement, [In] int MinimumArea, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[DispId(101)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void AreaOpen([In] ImpPredefinedStructuringElementConstants StructuringElement, [In] int MinimumArea, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		/// <summary>
		/// Four arguments are required. PeakDetectionDirection defaults to 16416 and is a plain int
		/// rather than an enum, so any int compiles here.
		/// </summary>
		[DispId(102)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void LocatePeak1d([In] bool CalculateDensityValues, [In] int DestinationRow, [In] int PeakWidth, [In] double MinimumIntensity, [In] int PeakDetectionDirection = 16416);

		/// <summary>
		/// ImageOrGraphicContext is marshalled as an IDispatch pointer, so the object passed must
		/// be one the runtime can hand over as IDispatch; all five arguments are required.
		/// </summary>
		[DispId(103)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Draw([In][MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] ImpDrawOperationConstants Operation, [In] double SourceRow, [In] double RepresentationSize, [In] int NumberOfFractionalBits);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(105)]
		public virtual extern void FindExtremesAbsolute([In] bool FindMinimumAbsolute = true, [In] bool FindMaximumAbsolute = true);

		/// <summary>
		/// Load and Save each hand a single file name over as a BSTR; neither has a default.
		/// </summary>
		[DispId(106)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Load([In][MarshalAs(UnmanagedType.BStr)] string FileName);

		/// <summary>
		/// ArrayOfBytesOrFileName is an in-out VARIANT passed by ref, so the COM object can replace
		/// the caller's value, and after the call the variable may hold a different object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(107)]
		public virtual extern void LoadStream([In][Out][MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] ImpStreamTypeConstants StreamType);

		[DispId(108)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Save([In][MarshalAs(UnmanagedType.BStr)] string FileName);

		/// <summary>
		/// SaveStream uses the same in-out VARIANT, so the caller reads back whatever the COM
		/// object writes into ArrayOfBytesOrFileName; Version is a double, the same type StreamSize
		/// takes.
		/// </summary>
		[DispId(109)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void SaveStream([In][Out][MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] ImpStreamTypeConstants StreamType, [In] double Version);

		/// <summary>
		/// Among the public members, only StreamSize, CanChangePropertyNow and the Name_Deprecated
		/// getter return a value; this one returns an int from the COM call.
		/// </summary>
		[TypeLibFunc(TypeLibFuncFlags.FBindable)]
		[DispId(110)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern int StreamSize([In] double Version);

		/// <summary>
		/// PolarToCartesian and CartesianToPolar each require a computation mode. They are distinct
		/// from PolarToRectangular and RectangularToPolar, which take interpolation and overscan
		/// modes instead.
		/// </summary>
		[DispId(111)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void PolarToCartesian([In] ImpPolarCartesianComputationModeConstants ComputationMode);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(112)]
		public virtual extern void CartesianToPolar([In] ImpPolarCartesianComputationModeConstants ComputationMode);

		/// <summary>
		/// -552 is the OLE-reserved dispatch id for a control's About box (DISPID_ABOUTBOX);
		/// negative ids come from that predefined range, not from the control's own positive
		/// numbering.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(-552)]
		public virtual extern void AboutBox();

		/// <summary>
		/// From here on every member is an explicit IImageProcessing implementation. These have no
		/// DispId attributes and cannot be called on a class-typed variable, only through a cast
		/// such as ((IImageProcessing)ip).Name_Deprecated().
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[TypeLibFunc(TypeLibFuncFlags.FBindable)]
		extern void IImageProcessing.Name_Deprecated([In][MarshalAs(UnmanagedType.BStr)] string retval);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[TypeLibFunc(TypeLibFuncFlags.FBindable)]
		[return: MarshalAs(UnmanagedType.BStr)]
		extern string IImageProcessing.Name_Deprecated();

		/// <summary>
		/// Like every property in this class, AutomaticAllocation exists only as an explicit
		/// IImageProcessing member, so reading or setting it needs an IImageProcessing reference;
		/// both accessors are FBindable.
		/// </summary>
		extern bool IImageProcessing.AutomaticAllocation
		{
			[TypeLibFunc(TypeLibFuncFlags.FBindable)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: In]
			[TypeLibFunc(TypeLibFuncFlags.FBindable)]
			set;
		}

		/// <summary>
		/// PropertyValidation is a read-write bool with bindable accessors; no managed code checks
		/// the value before it crosses to COM.
		/// </summary>
		extern bool IImageProcessing.PropertyValidation
		{
			[TypeLibFunc(TypeLibFuncFlags.FBindable)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
			[TypeLibFunc(TypeLibFuncFlags.FBindable)]
			[param: In]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			set;
		}

		/// <summary>
		/// IsAllocated has only a getter, so assigning it does not compile. Allocate and Free are
		/// public on the class while this getter is not, so code that allocates and then checks
		/// uses both the class reference and an IImageProcessing cast of it.
		/// </summary>
		extern bool IImageProcessing.IsAllocated
		{
			[TypeLibFunc(TypeLibFuncFlags.FBindable)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
		}

		/// <summary>
		/// OwnerSystem crosses as an IDispatch pointer in both directions and is FNonBrowsable.
		/// OwnerSystemName is a separate string property, and since the class holds no managed
		/// state, any link between the two exists only in the COM object.
		/// </summary>
		extern object IImageProcessing.OwnerSystem
		{
			[return: MarshalAs(UnmanagedType.IDispatch)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
			get;
			[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: In]
			[param: MarshalAs(UnmanagedType.IDispatch)]
			set;
		}

		/// <summary>
		/// Source1 is a VARIANT (UnmanagedType.Struct), not a typed interface. The setter accepts
		/// any object the runtime can wrap in a VARIANT, and the getter returns whatever the COM
		/// object stores, typed only as object.
		/// </summary>
		extern object IImageProcessing.Source1
		{
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
			[return: MarshalAs(UnmanagedType.Struct)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Struct)]
			set;
		}

		/// <summary>
		/// Source2 through Source5 repeat Source1's VARIANT marshalling; only the attribute order
		/// differs, and that has no effect.
		/// </summary>
		extern object IImageProcessing.Source2
		{
			[return: MarshalAs(UnmanagedType.Struct)]
			[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Struct)]
			set;
		}

		extern object IImageProcessing.Source3
		{
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
			[return: MarshalAs(UnmanagedType.Struct)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Struct)]
			set;
		}

		extern object IImageProcessing.Source4
		{
			[return: MarshalAs(UnmanagedType.Struct)]
			[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Struct)]
			set;
		}

		extern object IImageProcessing.Source5
		{
			[return: MarshalAs(UnmanagedType.Struct)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: MarshalAs(UnmanagedType.Struct)]
			[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
			[param: In]
			set;
		}

		/// <summary>
		/// Destination1 and Destination2 use the same VARIANT marshalling as the sources, so the
		/// concrete type read back depends on what the COM side returns.
		/// </summary>
		extern object IImageProcessing.Destination1
		{
			[return: MarshalAs(UnmanagedType.Struct)]
			[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Struct)]
			set;
		}

		extern object IImageProcessing.Destination2
		{
			[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
			[return: MarshalAs(UnmanagedType.Struct)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
			[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Struct)]
			set;
		}

		/// <summary>
		/// ResultType, ResultSize and ResultDataType are bindable read-write settings. ResultType
		/// and ResultDataType are enum-typed, while ResultSize is a plain int.
		/// </summary>
		extern ImpResultTypeConstants IImageProcessing.ResultType
		{
			[TypeLibFunc(TypeLibFuncFlags.FBindable)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
			[TypeLibFunc(TypeLibFuncFlags.FBindable)]
			[param: In]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			set;
		}

		extern int IImageProcessing.ResultSize
		{
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[TypeLibFunc(TypeLibFuncFlags.FBindable)]
			get;
			[param: In]
			[TypeLibFunc(TypeLibFuncFlags.FBindable)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			set;
		}

		/// <summary>
		/// LUTs, Kernels, StructuringElements, Results, PolarParameters and WarpParameters are
		/// getter-only. Each returns a COM interface pointer wrapped in a runtime callable wrapper,
		/// and assigning any of them does not compile.
		/// </summary>
		extern LUTs IImageProcessing.LUTs
		{
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		extern Kernels IImageProcessing.Kernels
		{
			[return: MarshalAs(UnmanagedType.Interface)]
			[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
		}

		extern StructuringElements IImageProcessing.StructuringElements
		{
			[return: MarshalAs(UnmanagedType.Interface)]
			[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
		}

		extern ImageProcessingResults IImageProcessing.Results
		{
			[return: MarshalAs(UnmanagedType.Interface)]
			[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
		}

		extern PolarParameters IImageProcessing.PolarParameters
		{
			[return: MarshalAs(UnmanagedType.Interface)]
			[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
		}

		extern WarpParameters IImageProcessing.WarpParameters
		{
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// These mirror the public Allocate and Free without DispId. A call through
		/// IImageProcessing lands here, while a call on the class lands on the public virtual
		/// version.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Allocate();

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Free();

		/// <summary>
		/// C# callers never use default values on explicit interface implementations, because such
		/// members are only called through the interface, whose declared defaults apply; editing a
		/// default here changes nothing.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Add([In] bool Saturation = false);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Subtract([In] bool AbsoluteValue = false, [In] bool Saturation = false);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.And();

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Nand();

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Or();

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Xor();

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Nor();

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Minimum();

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Maximum();

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Multiply([In] bool Saturation = false);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Divide([In] bool FixedPoint = false);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Negate();

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Not();

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.AbsoluteValue();

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.OffsetGain([In] bool Saturation = false);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.WeightedAverage([In] bool Saturation = false);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.MultiplyAndAccumulate1([In] bool Saturation = false);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.MultiplyAndAccumulate2([In] bool Saturation = false);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Shift([In] int ShiftFactor);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Binarize([In] ImpConditionConstants Condition, [In] double LowValue, [In] double HighValue = 0.0);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Clip([In] ImpConditionConstants Condition, [In] double LowValue, [In] double HighValue, [In] double LowReplaceValue, [In] double HighReplaceValue = 0.0);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.LUTMap([In] int Index = 1);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Close([In] int NumberOfIterations = 1, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Open([In] int NumberOfIterations = 1, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Dilate([In] int Index = 0, [In] int NumberOfIterations = 1, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Erode([In] int Index = 0, [In] int NumberOfIterations = 1, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Thin([In] int Index = 0, [In] int NumberOfIterations = 1, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Thick([In] int Index = 0, [In] int NumberOfIterations = 1, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.HitOrMiss([In] int Index = 1, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Match([In] int Index = 1, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.ConnectMap([In] int Index = 1);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Distance([In] ImpDistanceTransformConstants DistanceTransform = ImpDistanceTransformConstants.impChamfer34);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Label([In] ImpLatticeConstants Lattice = ImpLatticeConstants.imp8Connected, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.ZoneOfInfluence([In] ImpDistanceTransformConstants DistanceTransform = ImpDistanceTransformConstants.impChessboard);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Resize([In] double ScaleFactorX, [In] double ScaleFactorY, [In] ImpInterpolationModeConstants InterpolationMode = ImpInterpolationModeConstants.impNearestNeighbor, [In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Translate([In] double DisplacementX, [In] double DisplacementY, [In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		/// <summary>
		/// The 268435456.0 centre defaults repeated here are not what callers get through
		/// IImageProcessing; the interface declaration supplies those.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Rotate([In] double Angle, [In] ImpInterpolationModeConstants InterpolationMode = ImpInterpolationModeConstants.impNearestNeighbor, [In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable, [In] double SourceCenterX = 268435456.0, [In] double SourceCenterY = 268435456.0, [In] double DestinationCenterX = 268435456.0, [In] double DestinationCenterY = 268435456.0);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Flip([In] ImpFlipConstants Operation);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Smooth([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Sharpen1([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Sharpen2([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.HorizontalEdge([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.VerticalEdge([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.EdgeDetect1([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.EdgeDetect2([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.LaplacianEdge1([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.LaplacianEdge2([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Convolve([In] int Index = 1);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Rank([In] int Index, [In] int Number = 65536, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.EdgeDetect([In] bool FastAngleComputation = true, [In] bool FastGradientComputation = true, [In] int Threshold = 0, [In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.FastFourierTransform([In] ImpFFTComputationModeConstants ComputationMode, [In] bool ForwardTransform = true, [In] bool Normalize = false, [In] bool CenterSpectrum = false);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.DiscreteCosineTransform([In] bool ForwardTransform = true, [In] bool Normalize = false);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Convert([In] ImpConversionConstants ConversionType);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Histogram();

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.HistogramEqualize([In] ImpEqualizationMethodConstants EqualizationMethod, [In] double MinimumValue = 0.0, [In] double MaximumValue = 255.0, [In] double Alpha = 0.0, [In] int TransformLUTIndex = 0);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Project([In] double ProjectionAngle);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.FindExtremes([In] bool FindMinimum = true, [In] bool FindMaximum = true);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.LocateEvents([In] ImpConditionConstants Condition, [In] double LowValue, [In] double HighValue = 0.0);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.CountDifferences();

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Warp([In] ImpInterpolationModeConstants InterpolationMode = ImpInterpolationModeConstants.impNearestNeighbor, [In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Watershed([In] int MinimumVariation = 1, [In] ImpWatershedComputationModeConstants ComputationMode = ImpWatershedComputationModeConstants.impWatershed, [In] bool MaximaFilled = false, [In] bool StraightLines = false, [In] bool SkipLastLevel = false, [In] ImpLatticeConstants Lattice = ImpLatticeConstants.imp4Connected, [In] bool LabeledMarker = false, [In] bool FillSource = false);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.PolarToRectangular([In] ImpInterpolationModeConstants InterpolationMode = ImpInterpolationModeConstants.impNearestNeighbor, [In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.RectangularToPolar([In] ImpInterpolationModeConstants InterpolationMode = ImpInterpolationModeConstants.impNearestNeighbor, [In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		/// <summary>
		/// TypeLibFunc 0x440 combines FNonBrowsable (0x400) and FHidden (0x40). ScriptText is
		/// hidden and unbrowsable, yet read-write through IImageProcessing, with BSTR conversion
		/// each way.
		/// </summary>
		extern string IImageProcessing.ScriptText
		{
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[return: MarshalAs(UnmanagedType.BStr)]
			[TypeLibFunc((short)0x440)]
			get;
			[TypeLibFunc((short)0x440)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			set;
		}

		/// <summary>
		/// Script carries the same hidden, unbrowsable flags but is getter-only. It returns an
		/// IDispatch pointer typed as object, so its members are reached by late binding, for
		/// example through dynamic.
		/// </summary>
		extern object IImageProcessing.Script
		{
			[return: MarshalAs(UnmanagedType.IDispatch)]
			[TypeLibFunc((short)0x440)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
		}

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.ShowPropertyPages([In] ImpPropertyPagesConstants Pages = ImpPropertyPagesConstants.impAllPropertyPages, [In][MarshalAs(UnmanagedType.BStr)] string Caption = "", [In] int hWndParent = 0, [In] bool Reserved = true);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Xnor();

		/// <summary>
		/// OwnerSystemName is a bindable BSTR property, read and written independently of the
		/// IDispatch-typed OwnerSystem.
		/// </summary>
		extern string IImageProcessing.OwnerSystemName
		{
			[TypeLibFunc(TypeLibFuncFlags.FBindable)]
			[return: MarshalAs(UnmanagedType.BStr)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			[TypeLibFunc(TypeLibFuncFlags.FBindable)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			set;
		}

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Modified([In] int ModificationType = 268435456);

		/// <summary>
		/// Keeps the FHidden flag of the public CanChangePropertyNow; the returned COM boolean is
		/// converted to bool.
		/// </summary>
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern bool IImageProcessing.CanChangePropertyNow([In][MarshalAs(UnmanagedType.BStr)] string PropertyName);

		extern ImpResultDataTypeConstants IImageProcessing.ResultDataType
		{
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[TypeLibFunc(TypeLibFuncFlags.FBindable)]
			get;
			[param: In]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[TypeLibFunc(TypeLibFuncFlags.FBindable)]
			set;
		}

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.CalculateStats([In] ImpStatTypeConstants StatType, [In] ImpConditionConstants Condition = ImpConditionConstants.impNoCondition, [In] double LowValue = 0.0, [In] double HighValue = 0.0);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Shen([In] ImpFilterOperationConstants FilterOperation, [In] int FilterSmoothness);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Deriche([In] ImpFilterOperationConstants FilterOperation, [In] int FilterSmoothness);

		/// <summary>
		/// WatershedAlgorithm is a bindable enum property, separate from the ComputationMode
		/// argument that each Watershed call passes.
		/// </summary>
		extern ImpWatershedAlgorithmConstants IImageProcessing.WatershedAlgorithm
		{
			[TypeLibFunc(TypeLibFuncFlags.FBindable)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
			[TypeLibFunc(TypeLibFuncFlags.FBindable)]
			[param: In]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			set;
		}

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Deinterlace([In][MarshalAs(UnmanagedType.Struct)] object SourceImagesArray, [In][MarshalAs(UnmanagedType.Struct)] object DestinationImagesArray);

		/// <summary>
		/// DeinterlaceParameters is getter-only and returned as a COM interface pointer, like the
		/// other configuration objects.
		/// </summary>
		extern DeinterlaceParameters IImageProcessing.DeinterlaceParameters
		{
			[return: MarshalAs(UnmanagedType.Interface)]
			[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
		}

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.AreaClose([In] ImpPredefinedStructuringElementConstants StructuringElement, [In] int MinimumArea, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.AreaOpen([In] ImpPredefinedStructuringElementConstants StructuringElement, [In] int MinimumArea, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.LocatePeak1d([In] bool CalculateDensityValues, [In] int DestinationRow, [In] int PeakWidth, [In] double MinimumIntensity, [In] int PeakDetectionDirection = 16416);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Draw([In][MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] ImpDrawOperationConstants Operation, [In] double SourceRow, [In] double RepresentationSize, [In] int NumberOfFractionalBits);

		/// <summary>
		/// Matrices is another getter-only interface property, marked FNonBrowsable like the other
		/// collection properties.
		/// </summary>
		extern Matrices IImageProcessing.Matrices
		{
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.FindExtremesAbsolute([In] bool FindMinimumAbsolute = true, [In] bool FindMaximumAbsolute = true);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Load([In][MarshalAs(UnmanagedType.BStr)] string FileName);

		/// <summary>
		/// Through IImageProcessing, ArrayOfBytesOrFileName is still passed by ref, so the caller
		/// must supply a variable, not a literal or an expression.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.LoadStream([In][Out][MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] ImpStreamTypeConstants StreamType);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.Save([In][MarshalAs(UnmanagedType.BStr)] string FileName);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.SaveStream([In][Out][MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] ImpStreamTypeConstants StreamType, [In] double Version);

		/// <summary>
		/// The explicit StreamSize keeps its FBindable flag; its int result is whatever the COM
		/// call returns.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[TypeLibFunc(TypeLibFuncFlags.FBindable)]
		extern int IImageProcessing.StreamSize([In] double Version);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.PolarToCartesian([In] ImpPolarCartesianComputationModeConstants ComputationMode);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.CartesianToPolar([In] ImpPolarCartesianComputationModeConstants ComputationMode);

		/// <summary>
		/// The explicit AboutBox carries no DispId; the -552 id is attached only to the public
		/// version.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		extern void IImageProcessing.AboutBox();
	}
}
