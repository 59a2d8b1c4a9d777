/*
 * Declares the managed view of a COM image-processing object, so .NET code can call it through the
 * runtime's COM interop layer; no member has a managed body, and every call crosses into the COM
 * object. Settings live on the object as properties: five source and two destination operand slots
 * passed as VARIANTs, result settings, and read-only accessors that return companion objects such
 * as LUTs, kernels, structuring elements and results. The operation methods take only tuning
 * arguments and never image operands, so the Source and Destination properties are the only
 * operand slots the interface exposes. Allocate, Free and IsAllocated deal with allocation state.
 * Load, Save and their stream forms take a file name or a VARIANT that is passed both ways.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Matrox.ActiveMIL.ImageProcessing
{
	/// <summary>
	/// The Guid must match the interface id the COM object answers to, because the runtime queries
	/// the object for exactly this id when it casts. ComImport with no InterfaceType attribute
	/// makes the runtime treat the interface as dual, so early-bound calls go through vtable slots
	/// assigned in declaration order. Inserting, removing or reordering members shifts every later
	/// slot and sends calls to the wrong native method, even though the DispId values still work
	/// for late-bound callers.
	/// </summary>
	[Guid("4FD68BB4-A7E7-11D1-9F0D-00608CC9F9FB")]
	[TypeLibType(4160)]
	[ComImport]
	public interface IImageProcessing
	{
		/// <summary>
		/// Both Name_Deprecated members share dispatch id 1. This one passes a BSTR in and the next
		/// returns one, so together they act as the write and read halves of one COM member,
		/// written as methods. Each still takes its own vtable slot, so the pair must keep this
		/// order.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		[TypeLibFunc(4)]
		void Name_Deprecated([In][MarshalAs(UnmanagedType.BStr)] string retval);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		[TypeLibFunc(4)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string Name_Deprecated();

		/// <summary>
		/// Every property's getter and setter share one DispId, as here with 2. A late-bound caller
		/// tells a read from a write by the invoke kind, not by the id.
		/// </summary>
		[DispId(2)]
		bool AutomaticAllocation
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(2)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(2)]
			[TypeLibFunc(4)]
			[param: In]
			set;
		}

		[DispId(3)]
		bool PropertyValidation
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(3)]
			[TypeLibFunc(4)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(3)]
			[TypeLibFunc(4)]
			[param: In]
			set;
		}

		/// <summary>
		/// IsAllocated has no setter, so managed code can only observe it; any change to its value
		/// happens inside the COM object.
		/// </summary>
		[DispId(4)]
		bool IsAllocated
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(4)]
			[TypeLibFunc(4)]
			get;
		}

		/// <summary>
		/// Marshaled as IDispatch in both directions, so the value assigned must be a COM object
		/// that exposes IDispatch. The getter hands back a runtime callable wrapper typed as
		/// object, which callers cast or use late-bound.
		/// </summary>
		[DispId(5)]
		object OwnerSystem
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(5)]
			[return: MarshalAs(UnmanagedType.IDispatch)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(5)]
			[param: In]
			[param: MarshalAs(UnmanagedType.IDispatch)]
			set;
		}

		/// <summary>
		/// MarshalAs Struct on an object parameter maps to a VARIANT, so Source1 through Source5
		/// and both Destination slots accept anything the interop layer can wrap in a VARIANT.
		/// There is no compile-time check of what the object accepts; a mismatch shows up only at
		/// run time, as an exception raised from the failing HRESULT.
		/// </summary>
		[DispId(6)]
		object Source1
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(6)]
			[return: MarshalAs(UnmanagedType.Struct)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(6)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Struct)]
			set;
		}

		[DispId(7)]
		object Source2
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(7)]
			[return: MarshalAs(UnmanagedType.Struct)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(7)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Struct)]
			set;
		}

		[DispId(8)]
		object Source3
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(8)]
			[TypeLibFunc(1024)]
			[return: MarshalAs(UnmanagedType.Struct)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(8)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Struct)]
			set;
		}

		[DispId(9)]
		object Source4
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(9)]
			[return: MarshalAs(UnmanagedType.Struct)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(9)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Struct)]
			set;
		}

		[DispId(10)]
		object Source5
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(10)]
			[TypeLibFunc(1024)]
			[return: MarshalAs(UnmanagedType.Struct)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(10)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Struct)]
			set;
		}

		/// <summary>
		/// Apart from CanChangePropertyNow and StreamSize, every method returns void. An
		/// operation's outcome is therefore not handed back by the call itself and has to be read
		/// from the object's state afterwards.
		/// </summary>
		[DispId(11)]
		object Destination1
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(11)]
			[TypeLibFunc(1024)]
			[return: MarshalAs(UnmanagedType.Struct)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(11)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Struct)]
			set;
		}

		[DispId(12)]
		object Destination2
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(12)]
			[TypeLibFunc(1024)]
			[return: MarshalAs(UnmanagedType.Struct)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(12)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Struct)]
			set;
		}

		/// <summary>
		/// Enum-typed members are passed as the enum's underlying integer. Casting an undefined
		/// integer to the enum compiles and is sent unchanged, and no range check happens on the
		/// managed side; the same holds for ResultDataType and WatershedAlgorithm.
		/// </summary>
		[DispId(13)]
		ImpResultTypeConstants ResultType
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(13)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(13)]
			[TypeLibFunc(4)]
			[param: In]
			set;
		}

		[DispId(14)]
		int ResultSize
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(14)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(14)]
			[TypeLibFunc(4)]
			[param: In]
			set;
		}

		/// <summary>
		/// This property is read-only and returns the companion object itself, so callers change
		/// its contents through the returned wrapper and cannot assign a new one. The same holds
		/// for Kernels, StructuringElements, Results, PolarParameters, WarpParameters,
		/// DeinterlaceParameters and Matrices.
		/// </summary>
		[DispId(15)]
		LUTs LUTs
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(15)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(16)]
		Kernels Kernels
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(16)]
			[TypeLibFunc(1024)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(17)]
		StructuringElements StructuringElements
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(17)]
			[TypeLibFunc(1024)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(18)]
		ImageProcessingResults Results
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(18)]
			[TypeLibFunc(1024)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(19)]
		PolarParameters PolarParameters
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(19)]
			[TypeLibFunc(1024)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(20)]
		WarpParameters WarpParameters
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(20)]
			[TypeLibFunc(1024)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// When one of these calls returns a failing HRESULT, the runtime throws an exception,
		/// typically COMException, so callers handle errors with try/catch rather than by checking
		/// return codes.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(21)]
		void Allocate();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(22)]
		void Free();

		/// <summary>
		/// A C# bool with no MarshalAs is marshaled as the COM default, a VARIANT_BOOL.
		/// Optional-parameter defaults are compiled into each C# call site, so changing a default
		/// here affects only callers recompiled against it; callers built earlier keep sending the
		/// old value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(23)]
		void Add([In] bool Saturation = false);

		/// <summary>
		/// Positional order matters: Subtract(true) sets AbsoluteValue and leaves Saturation false.
		/// A caller who wants saturation alone must write Subtract(Saturation: true).
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(24)]
		void Subtract([In] bool AbsoluteValue = false, [In] bool Saturation = false);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(25)]
		void And();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(26)]
		void Nand();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(27)]
		void Or();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(28)]
		void Xor();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(29)]
		void Nor();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(30)]
		void Minimum();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(31)]
		void Maximum();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(32)]
		void Multiply([In] bool Saturation = false);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(33)]
		void Divide([In] bool FixedPoint = false);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(34)]
		void Negate();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(35)]
		void Not();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(36)]
		void AbsoluteValue();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(37)]
		void OffsetGain([In] bool Saturation = false);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(38)]
		void WeightedAverage([In] bool Saturation = false);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(39)]
		void MultiplyAndAccumulate1([In] bool Saturation = false);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(40)]
		void MultiplyAndAccumulate2([In] bool Saturation = false);

		/// <summary>
		/// ShiftFactor has no default, so every call must supply it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(41)]
		void Shift([In] int ShiftFactor);

		/// <summary>
		/// HighValue defaults to 0.0, so Binarize(condition, 10) sends LowValue 10 and HighValue
		/// 0.0. LocateEvents has the same parameter shape and defaults.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(42)]
		void Binarize([In] ImpConditionConstants Condition, [In] double LowValue, [In] double HighValue = 0.0);

		/// <summary>
		/// The first four numeric arguments are required and only HighReplaceValue is optional, so
		/// Clip(c, 1, 2, 3) sends 0.0 as the fifth.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(43)]
		void Clip([In] ImpConditionConstants Condition, [In] double LowValue, [In] double HighValue, [In] double LowReplaceValue, [In] double HighReplaceValue = 0.0);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(44)]
		void LUTMap([In] int Index = 1);

		/// <summary>
		/// Close and Open take no Index, unlike the four morphology calls below them; both default
		/// to one iteration in grayscale mode.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(45)]
		void Close([In] int NumberOfIterations = 1, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(46)]
		void Open([In] int NumberOfIterations = 1, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		/// <summary>
		/// Dilate, Erode, Thin and Thick default Index to 0, while HitOrMiss, Match, ConnectMap,
		/// LUTMap and Convolve default it to 1. Keep each default as it is, because callers that
		/// omit Index send whatever value was compiled in.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(47)]
		void Dilate([In] int Index = 0, [In] int NumberOfIterations = 1, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(48)]
		void Erode([In] int Index = 0, [In] int NumberOfIterations = 1, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(49)]
		void Thin([In] int Index = 0, [In] int NumberOfIterations = 1, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(50)]
		void Thick([In] int Index = 0, [In] int NumberOfIterations = 1, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(51)]
		void HitOrMiss([In] int Index = 1, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(52)]
		void Match([In] int Index = 1, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(53)]
		void ConnectMap([In] int Index = 1);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(54)]
		void Distance([In] ImpDistanceTransformConstants DistanceTransform = ImpDistanceTransformConstants.impChamfer34);

		/// <summary>
		/// Label defaults to 8-connected, whereas Watershed further down defaults its Lattice to
		/// 4-connected.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(55)]
		void Label([In] ImpLatticeConstants Lattice = ImpLatticeConstants.imp8Connected, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(56)]
		void ZoneOfInfluence([In] ImpDistanceTransformConstants DistanceTransform = ImpDistanceTransformConstants.impChessboard);

		/// <summary>
		/// Nearest-neighbor interpolation and overscan-enabled are the defaults here, and the same
		/// overscan default recurs on Translate, Rotate and every filter through EdgeDetect.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(57)]
		void Resize([In] double ScaleFactorX, [In] double ScaleFactorY, [In] ImpInterpolationModeConstants InterpolationMode = ImpInterpolationModeConstants.impNearestNeighbor, [In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(58)]
		void Translate([In] double DisplacementX, [In] double DisplacementY, [In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		/// <summary>
		/// All four center coordinates default to 268435456.0. Because they come last, Rotate(30,
		/// DestinationCenterX: 100) sends 268435456.0 for the other three centers along with the
		/// default interpolation and overscan. Setting a later center positionally requires
		/// spelling out every argument before it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(59)]
		void Rotate([In] double Angle, [In] ImpInterpolationModeConstants InterpolationMode = ImpInterpolationModeConstants.impNearestNeighbor, [In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable, [In] double SourceCenterX = 268435456.0, [In] double SourceCenterY = 268435456.0, [In] double DestinationCenterX = 268435456.0, [In] double DestinationCenterY = 268435456.0);

		/// <summary>
		/// Operation has no default, so every Flip call must name one.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(60)]
		void Flip([In] ImpFlipConstants Operation);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(61)]
		void Smooth([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(62)]
		void Sharpen1([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(63)]
		void Sharpen2([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(64)]
		void HorizontalEdge([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(65)]
		void VerticalEdge([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(66)]
		void EdgeDetect1([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(67)]
		void EdgeDetect2([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(68)]
		void LaplacianEdge1([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(69)]
		void LaplacianEdge2([In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(70)]
		void Convolve([In] int Index = 1);

		/// <summary>
		/// Index is required here, unlike the other indexed operations, and Number defaults to
		/// 65536.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(71)]
		void Rank([In] int Index, [In] int Number = 65536, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		/// <summary>
		/// Both fast-computation flags default to true and Threshold defaults to 0, so EdgeDetect()
		/// sends true, true, 0 and overscan-enabled.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(72)]
		void EdgeDetect([In] bool FastAngleComputation = true, [In] bool FastGradientComputation = true, [In] int Threshold = 0, [In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		/// <summary>
		/// ComputationMode is required. The flags default to a forward, unnormalized, uncentered
		/// transform, and DiscreteCosineTransform below uses the same direction and normalization
		/// defaults.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(73)]
		void FastFourierTransform([In] ImpFFTComputationModeConstants ComputationMode, [In] bool ForwardTransform = true, [In] bool Normalize = false, [In] bool CenterSpectrum = false);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(74)]
		void DiscreteCosineTransform([In] bool ForwardTransform = true, [In] bool Normalize = false);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(75)]
		void Convert([In] ImpConversionConstants ConversionType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(76)]
		void Histogram();

		/// <summary>
		/// Only EqualizationMethod is required: HistogramEqualize(m) sends MinimumValue 0.0,
		/// MaximumValue 255.0, Alpha 0.0 and TransformLUTIndex 0.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(77)]
		void HistogramEqualize([In] ImpEqualizationMethodConstants EqualizationMethod, [In] double MinimumValue = 0.0, [In] double MaximumValue = 255.0, [In] double Alpha = 0.0, [In] int TransformLUTIndex = 0);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(78)]
		void Project([In] double ProjectionAngle);

		/// <summary>
		/// Both flags default to true, so FindExtremes() asks for the minimum and the maximum;
		/// FindExtremesAbsolute follows the same pattern.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(79)]
		void FindExtremes([In] bool FindMinimum = true, [In] bool FindMaximum = true);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(80)]
		void LocateEvents([In] ImpConditionConstants Condition, [In] double LowValue, [In] double HighValue = 0.0);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(81)]
		void CountDifferences();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(82)]
		void Warp([In] ImpInterpolationModeConstants InterpolationMode = ImpInterpolationModeConstants.impNearestNeighbor, [In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		/// <summary>
		/// All eight parameters are optional. A caller that changes only FillSource should use a
		/// named argument, otherwise the seven parameters before it have to be written out in
		/// order.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(83)]
		void Watershed([In] int MinimumVariation = 1, [In] ImpWatershedComputationModeConstants ComputationMode = ImpWatershedComputationModeConstants.impWatershed, [In] bool MaximaFilled = false, [In] bool StraightLines = false, [In] bool SkipLastLevel = false, [In] ImpLatticeConstants Lattice = ImpLatticeConstants.imp4Connected, [In] bool LabeledMarker = false, [In] bool FillSource = false);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(84)]
		void PolarToRectangular([In] ImpInterpolationModeConstants InterpolationMode = ImpInterpolationModeConstants.impNearestNeighbor, [In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(85)]
		void RectangularToPolar([In] ImpInterpolationModeConstants InterpolationMode = ImpInterpolationModeConstants.impNearestNeighbor, [In] ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable);

		[DispId(86)]
		string ScriptText
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(86)]
			[TypeLibFunc(1088)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1088)]
			[DispId(86)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		[DispId(87)]
		object Script
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1088)]
			[DispId(87)]
			[return: MarshalAs(UnmanagedType.IDispatch)]
			get;
		}

		/// <summary>
		/// hWndParent is a 32-bit int. A caller holding an IntPtr handle must convert it, for
		/// example with ToInt32, which throws OverflowException in a 64-bit process if the value
		/// does not fit.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(88)]
		void ShowPropertyPages([In] ImpPropertyPagesConstants Pages = ImpPropertyPagesConstants.impAllPropertyPages, [In][MarshalAs(UnmanagedType.BStr)] string Caption = "", [In] int hWndParent = 0, [In] bool Reserved = true);

		/// <summary>
		/// Xnor sits here, at dispatch id 89, and not beside Xor. Moving it to group the logic
		/// operations would shift the vtable slots of every member between them.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(89)]
		void Xnor();

		[DispId(90)]
		string OwnerSystemName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(90)]
			[TypeLibFunc(4)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(90)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		/// <summary>
		/// The default ModificationType, 268435456, is the same integer value that Rotate uses as
		/// its center default.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(91)]
		void Modified([In] int ModificationType = 268435456);

		/// <summary>
		/// The property name travels as a BSTR and the answer comes back as a bool, so callers can
		/// query before assigning a property.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(92)]
		[TypeLibFunc(64)]
		bool CanChangePropertyNow([In][MarshalAs(UnmanagedType.BStr)] string PropertyName);

		[DispId(93)]
		ImpResultDataTypeConstants ResultDataType
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(93)]
			[TypeLibFunc(4)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(93)]
			[param: In]
			set;
		}

		/// <summary>
		/// CalculateStats(s) sends the no-condition constant with both bounds at 0.0; a condition
		/// is applied only when the caller passes one explicitly.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(94)]
		void CalculateStats([In] ImpStatTypeConstants StatType, [In] ImpConditionConstants Condition = ImpConditionConstants.impNoCondition, [In] double LowValue = 0.0, [In] double HighValue = 0.0);

		/// <summary>
		/// Shen and Deriche share one signature, and both of their arguments are required.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(95)]
		void Shen([In] ImpFilterOperationConstants FilterOperation, [In] int FilterSmoothness);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(96)]
		void Deriche([In] ImpFilterOperationConstants FilterOperation, [In] int FilterSmoothness);

		[DispId(97)]
		ImpWatershedAlgorithmConstants WatershedAlgorithm
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(97)]
			[TypeLibFunc(4)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(97)]
			[param: In]
			set;
		}

		/// <summary>
		/// Both arguments are VARIANTs. A managed array placed in either one is marshaled as a
		/// SAFEARRAY inside the VARIANT, so the element types must be ones the interop layer can
		/// convert.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(98)]
		void Deinterlace([In][MarshalAs(UnmanagedType.Struct)] object SourceImagesArray, [In][MarshalAs(UnmanagedType.Struct)] object DestinationImagesArray);

		[DispId(99)]
		DeinterlaceParameters DeinterlaceParameters
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(99)]
			[TypeLibFunc(1024)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// AreaClose and AreaOpen take a predefined structuring-element constant rather than an
		/// integer Index, unlike Dilate and Erode.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(100)]
		void AreaClose([In] ImpPredefinedStructuringElementConstants StructuringElement, [In] int MinimumArea, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(101)]
		void AreaOpen([In] ImpPredefinedStructuringElementConstants StructuringElement, [In] int MinimumArea, [In] ImpProcessingModeConstants ProcessingMode = ImpProcessingModeConstants.impGrayscale);

		/// <summary>
		/// PeakDetectionDirection is a plain int defaulting to 16416 rather than an enum, so any
		/// integer compiles and is passed unchanged.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(102)]
		void LocatePeak1d([In] bool CalculateDensityValues, [In] int DestinationRow, [In] int PeakWidth, [In] double MinimumIntensity, [In] int PeakDetectionDirection = 16416);

		/// <summary>
		/// ImageOrGraphicContext is marshaled as IDispatch, so it must be a COM object that exposes
		/// IDispatch; every other argument is required.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(103)]
		void Draw([In][MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] ImpDrawOperationConstants Operation, [In] double SourceRow, [In] double RepresentationSize, [In] int NumberOfFractionalBits);

		[DispId(104)]
		Matrices Matrices
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(104)]
			[TypeLibFunc(1024)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(105)]
		void FindExtremesAbsolute([In] bool FindMinimumAbsolute = true, [In] bool FindMaximumAbsolute = true);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(106)]
		void Load([In][MarshalAs(UnmanagedType.BStr)] string FileName);

		/// <summary>
		/// The VARIANT is passed both in and out, so after the call the variable may hold a
		/// different object than before. C# needs an object variable here, as in object buf =
		/// bytes; LoadStream(ref buf, type); a byte[] variable cannot be passed by ref directly.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(107)]
		void LoadStream([In][Out][MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] ImpStreamTypeConstants StreamType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(108)]
		void Save([In][MarshalAs(UnmanagedType.BStr)] string FileName);

		/// <summary>
		/// Same in/out VARIANT contract as LoadStream; Version is a double with no default.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(109)]
		void SaveStream([In][Out][MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] ImpStreamTypeConstants StreamType, [In] double Version);

		/// <summary>
		/// Takes the same double Version argument as SaveStream and returns the size as an int.
		/// </summary>
		[DispId(110)]
		[TypeLibFunc(4)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		int StreamSize([In] double Version);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(111)]
		void PolarToCartesian([In] ImpPolarCartesianComputationModeConstants ComputationMode);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(112)]
		void CartesianToPolar([In] ImpPolarCartesianComputationModeConstants ComputationMode);

		/// <summary>
		/// AboutBox uses the negative dispatch id -552, which OLE reserves for AboutBox; every
		/// other member uses the positive run from 1 to 112.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(-552)]
		void AboutBox();
	}
}
