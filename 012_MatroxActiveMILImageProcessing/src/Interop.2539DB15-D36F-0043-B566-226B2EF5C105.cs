/*
 * Declares a COM-imported dual interface through which managed code drives a native
 * image-processing object. Every member is an InternalCall stub with no managed body, so the
 * runtime callable wrapper forwards each call either through the native vtable or, when late
 * bound, through IDispatch using the member's DispId. Early-bound calls match members by
 * declaration order, after the slots inherited from IImageProcessing, so reordering, inserting or
 * removing members here would send calls to the wrong native slots. Most operations carry only
 * option flags, bounds and enum constants and return nothing, so their operands and results are
 * not passed through these signatures. Optional parameters have default values that C# compiles
 * into each call site whenever an argument is omitted.
 */
namespace Matrox.ActiveMIL.ImageProcessing {
    using System;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ComImport and Guid bind this type to the native interface with that GUID. Casting a COM
    /// wrapper to this type makes the runtime query the object for the interface, and the cast
    /// throws InvalidCastException if the object does not implement it. FHidden keeps the interface
    /// out of type browsers. FDual together with FDispatchable means it can be reached both through
    /// its vtable and through IDispatch by DispId.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("82E8593E-53EC-4C0B-9B31-194B0EAA930B")]
    public interface IImageProcessingControl : IImageProcessing {
        
        /// <summary>
        /// Setter half of a property pair. It shares DispId 1 with the getter below and receives
        /// the new value as a BStr. FBindable marks the property in the type library as one that
        /// supports data-binding notifications.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        void Name_Deprecated([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string retval);

        /// <summary>
        /// Getter half of the pair, returning a BStr that the marshaler converts into a managed
        /// string. The two members differ only by signature, so each keeps its own vtable slot in
        /// this declared order.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string Name_Deprecated();

        /// <summary>
        ///Allocate method (ID 21)
        ///</summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(21)]
        void Allocate();

        /// <summary>
        /// Takes no arguments and returns nothing. No member sets PreserveSig, so a failing HRESULT
        /// from the native side surfaces here, as on every member, as a managed exception rather
        /// than a return code. DispIds run consecutively from 21 for Allocate to 85 for
        /// RectangularToPolar, and late-bound callers that cache these ids depend on them staying
        /// fixed.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(22)]
        void Free();

        /// <summary>
        /// Saturation is the only argument and is marshaled as a VARIANT_BOOL, the default for bool
        /// in COM interop. Add() therefore compiles to Add(false), and no image is named in the
        /// call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(23)]
        void Add([System.Runtime.InteropServices.InAttribute()] bool Saturation = false);

        /// <summary>
        /// Both flags default to false, so Subtract() sends (false, false). Because the flags are
        /// positional, setting only Saturation from C# needs a named argument, Subtract(Saturation:
        /// true), or an explicit false for AbsoluteValue first.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(24)]
        void Subtract([System.Runtime.InteropServices.InAttribute()] bool AbsoluteValue = false, [System.Runtime.InteropServices.InAttribute()] bool Saturation = false);

        /// <summary>
        /// Parameterless, so nothing in the call chooses operands or a destination, and the void
        /// return hands no result back to the caller.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        void And();

        /// <summary>
        /// Like And, a parameterless call. Its DispId of 26 is all a late-bound caller needs to
        /// invoke it by number.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(26)]
        void Nand();

        /// <summary>
        /// Parameterless. When reached late bound, the name Or is resolved to DispId 27 through
        /// IDispatch before the call is made.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(27)]
        void Or();

        /// <summary>
        /// Parameterless. Its counterpart Xnor is declared far below with DispId 89, so the two are
        /// not adjacent in the vtable.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(28)]
        void Xor();

        /// <summary>
        /// Parameterless, as are Minimum, Maximum, Negate, Not and AbsoluteValue below. Each is a
        /// single forward to the native object with no managed logic in between.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(29)]
        void Nor();

        /// <summary>
        /// Takes no arguments, so the call itself does not say which values are compared.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(30)]
        void Minimum();

        /// <summary>
        /// Returns void like every operation in this interface, so any output is not delivered
        /// through a return value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(31)]
        void Maximum();

        /// <summary>
        /// Saturation defaults to false, so Multiply() compiles to Multiply(false).
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(32)]
        void Multiply([System.Runtime.InteropServices.InAttribute()] bool Saturation = false);

        /// <summary>
        /// FixedPoint, false by default, is the only option the call carries. Divide() therefore
        /// sends false.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(33)]
        void Divide([System.Runtime.InteropServices.InAttribute()] bool FixedPoint = false);

        /// <summary>
        /// Parameterless unary operation reached through DispId 34.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(34)]
        void Negate();

        /// <summary>
        /// Parameterless. It has a different DispId from Nand and Nor, so the three are separate
        /// native entry points.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(35)]
        void Not();

        /// <summary>
        /// Parameterless. It is distinct from the AbsoluteValue flag of Subtract, which is a
        /// parameter of another call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(36)]
        void AbsoluteValue();

        /// <summary>
        /// Only the saturation flag crosses this call. The offset and gain values are not among its
        /// arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(37)]
        void OffsetGain([System.Runtime.InteropServices.InAttribute()] bool Saturation = false);

        /// <summary>
        /// The weights are not parameters here; only the saturation flag, false by default, is
        /// passed.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(38)]
        void WeightedAverage([System.Runtime.InteropServices.InAttribute()] bool Saturation = false);

        /// <summary>
        /// MultiplyAndAccumulate1 and MultiplyAndAccumulate2 have identical signatures and
        /// defaults. A caller selects between them only by name, DispId (39 or 40) or vtable slot.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(39)]
        void MultiplyAndAccumulate1([System.Runtime.InteropServices.InAttribute()] bool Saturation = false);

        /// <summary>
        /// Same signature as the variant above. MultiplyAndAccumulate2() sends false for
        /// Saturation.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(40)]
        void MultiplyAndAccumulate2([System.Runtime.InteropServices.InAttribute()] bool Saturation = false);

        /// <summary>
        /// ShiftFactor is required and passed as a 32-bit int. Nothing on the managed side checks
        /// its sign or range before the call reaches the native object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(41)]
        void Shift([System.Runtime.InteropServices.InAttribute()] int ShiftFactor);

        /// <summary>
        /// Condition and LowValue are required. HighValue defaults to 0, so Binarize(c, 100) sends
        /// (c, 100.0, 0.0), and a call that relies on an upper bound must pass HighValue
        /// explicitly.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(42)]
        void Binarize([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpConditionConstants Condition, [System.Runtime.InteropServices.InAttribute()] double LowValue, [System.Runtime.InteropServices.InAttribute()] double HighValue = 0d);

        /// <summary>
        /// Only HighReplaceValue is optional and defaults to 0. The four doubles before it are
        /// positional, so swapping LowValue and LowReplaceValue still compiles; named arguments
        /// guard against that.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(43)]
        void Clip([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpConditionConstants Condition, [System.Runtime.InteropServices.InAttribute()] double LowValue, [System.Runtime.InteropServices.InAttribute()] double HighValue, [System.Runtime.InteropServices.InAttribute()] double LowReplaceValue, [System.Runtime.InteropServices.InAttribute()] double HighReplaceValue = 0d);

        /// <summary>
        /// Index defaults to 1, so LUTMap() sends 1, not 0. HitOrMiss, Match, ConnectMap and
        /// Convolve also default their Index to 1, while Dilate, Erode, Thin and Thick default
        /// theirs to 0.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(44)]
        void LUTMap([System.Runtime.InteropServices.InAttribute()] int Index = 1);

        /// <summary>
        /// NumberOfIterations defaults to 1 and ProcessingMode to impGrayscale, so Close() sends
        /// (1, impGrayscale).
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(45)]
        void Close([System.Runtime.InteropServices.InAttribute()] int NumberOfIterations = 1, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants ProcessingMode = Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.impGrayscale);

        /// <summary>
        /// Same signature and defaults as Close. Any mode other than impGrayscale has to be passed
        /// explicitly through ProcessingMode.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(46)]
        void Open([System.Runtime.InteropServices.InAttribute()] int NumberOfIterations = 1, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants ProcessingMode = Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.impGrayscale);

        /// <summary>
        /// Unlike Close and Open, the first parameter is an Index that defaults to 0. Dilate(3)
        /// therefore means Index 3 with one iteration, not three iterations; use
        /// Dilate(NumberOfIterations: 3) for the latter.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(47)]
        void Dilate([System.Runtime.InteropServices.InAttribute()] int Index = 0, [System.Runtime.InteropServices.InAttribute()] int NumberOfIterations = 1, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants ProcessingMode = Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.impGrayscale);

        /// <summary>
        /// Same parameter order and defaults as Dilate, so Erode() sends (0, 1, impGrayscale).
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(48)]
        void Erode([System.Runtime.InteropServices.InAttribute()] int Index = 0, [System.Runtime.InteropServices.InAttribute()] int NumberOfIterations = 1, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants ProcessingMode = Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.impGrayscale);

        /// <summary>
        /// Thin and Thick also share Dilate's signature, so the rule that Index comes before
        /// NumberOfIterations applies to positional calls to them too.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(49)]
        void Thin([System.Runtime.InteropServices.InAttribute()] int Index = 0, [System.Runtime.InteropServices.InAttribute()] int NumberOfIterations = 1, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants ProcessingMode = Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.impGrayscale);

        /// <summary>
        /// Differs from Thin only in its DispId of 50 and its vtable slot.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(50)]
        void Thick([System.Runtime.InteropServices.InAttribute()] int Index = 0, [System.Runtime.InteropServices.InAttribute()] int NumberOfIterations = 1, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants ProcessingMode = Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.impGrayscale);

        /// <summary>
        /// Index comes first and defaults to 1. There is no iteration count, so a second positional
        /// argument is the ProcessingMode.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(51)]
        void HitOrMiss([System.Runtime.InteropServices.InAttribute()] int Index = 1, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants ProcessingMode = Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.impGrayscale);

        /// <summary>
        /// Same shape and defaults as HitOrMiss: Match() sends (1, impGrayscale).
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(52)]
        void Match([System.Runtime.InteropServices.InAttribute()] int Index = 1, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants ProcessingMode = Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.impGrayscale);

        /// <summary>
        /// Only an Index is passed, defaulting to 1.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(53)]
        void ConnectMap([System.Runtime.InteropServices.InAttribute()] int Index = 1);

        /// <summary>
        /// If DistanceTransform is omitted it is impChamfer34, while ZoneOfInfluence defaults the
        /// same enum type to impChessboard. Omitting the argument therefore gives the two calls
        /// different transforms.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(54)]
        void Distance([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpDistanceTransformConstants DistanceTransform = Matrox.ActiveMIL.ImageProcessing.ImpDistanceTransformConstants.impChamfer34);

        /// <summary>
        /// Lattice defaults to imp8Connected here, but Watershed defaults its Lattice to
        /// imp4Connected. Leaving it out gives the two operations different connectivity.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(55)]
        void Label([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpLatticeConstants Lattice = Matrox.ActiveMIL.ImageProcessing.ImpLatticeConstants.imp8Connected, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants ProcessingMode = Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.impGrayscale);

        /// <summary>
        /// Takes only the distance-transform choice, impChessboard when omitted.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(56)]
        void ZoneOfInfluence([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpDistanceTransformConstants DistanceTransform = Matrox.ActiveMIL.ImageProcessing.ImpDistanceTransformConstants.impChessboard);

        /// <summary>
        /// The scale factors are required doubles, X then Y. Interpolation defaults to
        /// impNearestNeighbor and overscan to impOverscanEnable, so Resize(0.5, 0.5) sends both
        /// enum defaults with it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(57)]
        void Resize([System.Runtime.InteropServices.InAttribute()] double ScaleFactorX, [System.Runtime.InteropServices.InAttribute()] double ScaleFactorY, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpInterpolationModeConstants InterpolationMode = Matrox.ActiveMIL.ImageProcessing.ImpInterpolationModeConstants.impNearestNeighbor, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants OverscanMode = Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.impOverscanEnable);

        /// <summary>
        /// Takes the two displacements and an overscan mode but, unlike Resize and Rotate, no
        /// interpolation mode.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(58)]
        void Translate([System.Runtime.InteropServices.InAttribute()] double DisplacementX, [System.Runtime.InteropServices.InAttribute()] double DisplacementY, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants OverscanMode = Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.impOverscanEnable);

        /// <summary>
        /// Only Angle is required. Each of the four center coordinates defaults to 268435456.0, the
        /// value compiled in when it is omitted, so passing only SourceCenterX leaves the other
        /// three at that value rather than 0.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(59)]
        void Rotate([System.Runtime.InteropServices.InAttribute()] double Angle, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpInterpolationModeConstants InterpolationMode = Matrox.ActiveMIL.ImageProcessing.ImpInterpolationModeConstants.impNearestNeighbor, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants OverscanMode = Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.impOverscanEnable, [System.Runtime.InteropServices.InAttribute()] double SourceCenterX = 268435456d, [System.Runtime.InteropServices.InAttribute()] double SourceCenterY = 268435456d, [System.Runtime.InteropServices.InAttribute()] double DestinationCenterX = 268435456d, [System.Runtime.InteropServices.InAttribute()] double DestinationCenterY = 268435456d);

        /// <summary>
        /// Operation has no default and must always be supplied.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(60)]
        void Flip([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpFlipConstants Operation);

        /// <summary>
        /// The filters from Smooth through LaplacianEdge2 take only an overscan mode, defaulting to
        /// impOverscanEnable. No kernel, size or image is passed.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(61)]
        void Smooth([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants OverscanMode = Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.impOverscanEnable);

        /// <summary>
        /// Sharpen1 and Sharpen2 have identical signatures. They differ only in DispId (62 and 63)
        /// and vtable slot.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(62)]
        void Sharpen1([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants OverscanMode = Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.impOverscanEnable);

        /// <summary>
        /// Sharpen2() sends impOverscanEnable, the same default as Sharpen1.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(63)]
        void Sharpen2([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants OverscanMode = Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.impOverscanEnable);

        /// <summary>
        /// The direction is fixed by which member is called, not by an argument; the only option is
        /// the overscan mode.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(64)]
        void HorizontalEdge([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants OverscanMode = Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.impOverscanEnable);

        /// <summary>
        /// Same signature as HorizontalEdge, reached through DispId 65.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(65)]
        void VerticalEdge([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants OverscanMode = Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.impOverscanEnable);

        /// <summary>
        /// EdgeDetect1 and EdgeDetect2 take only an overscan mode. They are separate from
        /// EdgeDetect further down, which has its own DispId and flags.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(66)]
        void EdgeDetect1([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants OverscanMode = Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.impOverscanEnable);

        /// <summary>
        /// Same signature as EdgeDetect1, with DispId 67.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(67)]
        void EdgeDetect2([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants OverscanMode = Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.impOverscanEnable);

        /// <summary>
        /// LaplacianEdge1 and LaplacianEdge2 share one signature and differ only in DispId.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(68)]
        void LaplacianEdge1([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants OverscanMode = Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.impOverscanEnable);

        /// <summary>
        /// Omitting OverscanMode sends impOverscanEnable, as for every filter in this group.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(69)]
        void LaplacianEdge2([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants OverscanMode = Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.impOverscanEnable);

        /// <summary>
        /// Index defaults to 1. The kernel itself is not an argument, only this index.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(70)]
        void Convolve([System.Runtime.InteropServices.InAttribute()] int Index = 1);

        /// <summary>
        /// Index has no default but Number does, so Rank(i) sends (i, 65536, impGrayscale).
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(71)]
        void Rank([System.Runtime.InteropServices.InAttribute()] int Index, [System.Runtime.InteropServices.InAttribute()] int Number = 65536, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants ProcessingMode = Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.impGrayscale);

        /// <summary>
        /// Both fast-computation flags default to true and Threshold to 0, so EdgeDetect() sends
        /// (true, true, 0, impOverscanEnable). Turning off only FastGradientComputation needs a
        /// named argument.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(72)]
        void EdgeDetect([System.Runtime.InteropServices.InAttribute()] bool FastAngleComputation = true, [System.Runtime.InteropServices.InAttribute()] bool FastGradientComputation = true, [System.Runtime.InteropServices.InAttribute()] int Threshold = 0, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants OverscanMode = Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.impOverscanEnable);

        /// <summary>
        /// ComputationMode is required. If omitted, ForwardTransform is true and Normalize and
        /// CenterSpectrum are false, so FastFourierTransform(m) sends (m, true, false, false).
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(73)]
        void FastFourierTransform([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpFFTComputationModeConstants ComputationMode, [System.Runtime.InteropServices.InAttribute()] bool ForwardTransform = true, [System.Runtime.InteropServices.InAttribute()] bool Normalize = false, [System.Runtime.InteropServices.InAttribute()] bool CenterSpectrum = false);

        /// <summary>
        /// Same ForwardTransform and Normalize defaults as FastFourierTransform, but there is no
        /// computation mode or spectrum-centering argument.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(74)]
        void DiscreteCosineTransform([System.Runtime.InteropServices.InAttribute()] bool ForwardTransform = true, [System.Runtime.InteropServices.InAttribute()] bool Normalize = false);

        /// <summary>
        /// ConversionType has no default and must be given.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(75)]
        void Convert([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpConversionConstants ConversionType);

        /// <summary>
        /// No arguments and a void return, so histogram results are not handed back through this
        /// call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(76)]
        void Histogram();

        /// <summary>
        /// Only EqualizationMethod is required. HistogramEqualize(m) sends (m, 0.0, 255.0, 0.0, 0),
        /// so any other range must be passed explicitly.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(77)]
        void HistogramEqualize([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpEqualizationMethodConstants EqualizationMethod, [System.Runtime.InteropServices.InAttribute()] double MinimumValue = 0d, [System.Runtime.InteropServices.InAttribute()] double MaximumValue = 255d, [System.Runtime.InteropServices.InAttribute()] double Alpha = 0d, [System.Runtime.InteropServices.InAttribute()] int TransformLUTIndex = 0);

        /// <summary>
        /// ProjectionAngle is a required double; no unit conversion happens on the managed side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(78)]
        void Project([System.Runtime.InteropServices.InAttribute()] double ProjectionAngle);

        /// <summary>
        /// Both flags default to true, so FindExtremes() requests both. FindExtremes(false) leaves
        /// only FindMaximum true.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(79)]
        void FindExtremes([System.Runtime.InteropServices.InAttribute()] bool FindMinimum = true, [System.Runtime.InteropServices.InAttribute()] bool FindMaximum = true);

        /// <summary>
        /// Same parameter list and HighValue default of 0 as Binarize, but it has its own DispId of
        /// 80.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(80)]
        void LocateEvents([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpConditionConstants Condition, [System.Runtime.InteropServices.InAttribute()] double LowValue, [System.Runtime.InteropServices.InAttribute()] double HighValue = 0d);

        /// <summary>
        /// Parameterless with a void return, so no count comes back through this call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(81)]
        void CountDifferences();

        /// <summary>
        /// Same interpolation and overscan defaults as Resize, but no geometric values appear in
        /// the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(82)]
        void Warp([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpInterpolationModeConstants InterpolationMode = Matrox.ActiveMIL.ImageProcessing.ImpInterpolationModeConstants.impNearestNeighbor, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants OverscanMode = Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.impOverscanEnable);

        /// <summary>
        /// All eight parameters are optional. Watershed(5) sends MinimumVariation 5 with
        /// impWatershed, false for MaximaFilled, StraightLines and SkipLastLevel, imp4Connected,
        /// and false for LabeledMarker and FillSource. Changing one later flag alone needs a named
        /// argument.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(83)]
        void Watershed([System.Runtime.InteropServices.InAttribute()] int MinimumVariation = 1, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpWatershedComputationModeConstants ComputationMode = Matrox.ActiveMIL.ImageProcessing.ImpWatershedComputationModeConstants.impWatershed, [System.Runtime.InteropServices.InAttribute()] bool MaximaFilled = false, [System.Runtime.InteropServices.InAttribute()] bool StraightLines = false, [System.Runtime.InteropServices.InAttribute()] bool SkipLastLevel = false, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpLatticeConstants Lattice = Matrox.ActiveMIL.ImageProcessing.ImpLatticeConstants.imp4Connected, [System.Runtime.InteropServices.InAttribute()] bool LabeledMarker = false, [System.Runtime.InteropServices.InAttribute()] bool FillSource = false);

        /// <summary>
        /// PolarToRectangular and RectangularToPolar share Warp's two optional enums and defaults.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(84)]
        void PolarToRectangular([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpInterpolationModeConstants InterpolationMode = Matrox.ActiveMIL.ImageProcessing.ImpInterpolationModeConstants.impNearestNeighbor, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants OverscanMode = Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.impOverscanEnable);

        /// <summary>
        /// Mirror of PolarToRectangular, with DispId 85.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(85)]
        void RectangularToPolar([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpInterpolationModeConstants InterpolationMode = Matrox.ActiveMIL.ImageProcessing.ImpInterpolationModeConstants.impNearestNeighbor, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants OverscanMode = Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.impOverscanEnable);

        /// <summary>
        /// Every parameter is optional. hWndParent is a 32-bit int (0 by default), so an IntPtr
        /// window handle must be narrowed, and IntPtr.ToInt32 throws if the handle does not fit.
        /// Caption travels as a BStr, and Reserved defaults to true.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(88)]
        void ShowPropertyPages([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpPropertyPagesConstants Pages = Matrox.ActiveMIL.ImageProcessing.ImpPropertyPagesConstants.impAllPropertyPages, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Caption = "", [System.Runtime.InteropServices.InAttribute()] int hWndParent = 0, [System.Runtime.InteropServices.InAttribute()] bool Reserved = true);

        /// <summary>
        /// Parameterless. DispId 89 places it after ShowPropertyPages in both dispatch numbering
        /// and vtable order.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(89)]
        void Xnor();

        /// <summary>
        /// ModificationType defaults to 268435456, the same number Rotate compiles in for omitted
        /// centers, so Modified() sends Modified(268435456).
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(91)]
        void Modified([System.Runtime.InteropServices.InAttribute()] int ModificationType = 268435456);

        /// <summary>
        /// FHidden hides this member from type browsers, but it stays callable. It names the
        /// property by a BStr and returns a bool that comes back from the native side as a
        /// VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(92)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        bool CanChangePropertyNow([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string PropertyName);

        /// <summary>
        /// StatType is required. Condition defaults to impNoCondition with both bounds at 0, so
        /// CalculateStats(t) sends (t, impNoCondition, 0.0, 0.0).
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(94)]
        void CalculateStats([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpStatTypeConstants StatType, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpConditionConstants Condition = Matrox.ActiveMIL.ImageProcessing.ImpConditionConstants.impNoCondition, [System.Runtime.InteropServices.InAttribute()] double LowValue = 0d, [System.Runtime.InteropServices.InAttribute()] double HighValue = 0d);

        /// <summary>
        /// Both arguments are required. Shen and Deriche share this exact signature.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(95)]
        void Shen([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpFilterOperationConstants FilterOperation, [System.Runtime.InteropServices.InAttribute()] int FilterSmoothness);

        /// <summary>
        /// Same parameters as Shen, with DispId 96.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(96)]
        void Deriche([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpFilterOperationConstants FilterOperation, [System.Runtime.InteropServices.InAttribute()] int FilterSmoothness);

        /// <summary>
        /// Both arguments are objects marshaled as VARIANT. A managed array passed here is wrapped
        /// as a SAFEARRAY inside the VARIANT, and the signature itself places no restriction on
        /// element type or length.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(98)]
        void Deinterlace([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object SourceImagesArray, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object DestinationImagesArray);

        /// <summary>
        /// StructuringElement and MinimumArea are required, and ProcessingMode defaults to
        /// impGrayscale.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(100)]
        void AreaClose([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpPredefinedStructuringElementConstants StructuringElement, [System.Runtime.InteropServices.InAttribute()] int MinimumArea, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants ProcessingMode = Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.impGrayscale);

        /// <summary>
        /// Same signature and default as AreaClose, with DispId 101.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(101)]
        void AreaOpen([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpPredefinedStructuringElementConstants StructuringElement, [System.Runtime.InteropServices.InAttribute()] int MinimumArea, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants ProcessingMode = Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.impGrayscale);

        /// <summary>
        /// The first four arguments are required. PeakDetectionDirection is a plain int defaulting
        /// to 16416 rather than an enum, so any int value compiles.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(102)]
        void LocatePeak1d([System.Runtime.InteropServices.InAttribute()] bool CalculateDensityValues, [System.Runtime.InteropServices.InAttribute()] int DestinationRow, [System.Runtime.InteropServices.InAttribute()] int PeakWidth, [System.Runtime.InteropServices.InAttribute()] double MinimumIntensity, [System.Runtime.InteropServices.InAttribute()] int PeakDetectionDirection = 16416);

        /// <summary>
        /// ImageOrGraphicContext is marshaled as IDispatch, so it must be a COM-visible object that
        /// exposes IDispatch. All five arguments are required.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(103)]
        void Draw([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object ImageOrGraphicContext, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpDrawOperationConstants Operation, [System.Runtime.InteropServices.InAttribute()] double SourceRow, [System.Runtime.InteropServices.InAttribute()] double RepresentationSize, [System.Runtime.InteropServices.InAttribute()] int NumberOfFractionalBits);

        /// <summary>
        /// Both flags default to true, mirroring FindExtremes, so FindExtremesAbsolute(false) keeps
        /// only the maximum request.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(105)]
        void FindExtremesAbsolute([System.Runtime.InteropServices.InAttribute()] bool FindMinimumAbsolute = true, [System.Runtime.InteropServices.InAttribute()] bool FindMaximumAbsolute = true);

        /// <summary>
        /// The file name is passed as a BStr. Relative paths are resolved by the native side, not
        /// here.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(106)]
        void Load([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);

        /// <summary>
        /// The first argument is a VARIANT passed by reference with both In and Out, so the callee
        /// may replace it. Callers must pass a variable, and after the call that variable can hold
        /// a different value or type than before.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(107)]
        void LoadStream([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpStreamTypeConstants StreamType);

        /// <summary>
        /// Takes only the file name as a BStr, with no stream type or version.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(108)]
        void Save([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);

        /// <summary>
        /// Same by-reference VARIANT as LoadStream, so the variable may come back changed. It also
        /// needs a stream type and a required Version double.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(109)]
        void SaveStream([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpStreamTypeConstants StreamType, [System.Runtime.InteropServices.InAttribute()] double Version);

        /// <summary>
        /// Takes the same Version double as SaveStream and returns a 32-bit int. FBindable marks it
        /// for data-binding notifications like Name_Deprecated.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(110)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
        int StreamSize([System.Runtime.InteropServices.InAttribute()] double Version);

        /// <summary>
        /// ComputationMode is required; the coordinates involved are not passed in this call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(111)]
        void PolarToCartesian([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpPolarCartesianComputationModeConstants ComputationMode);

        /// <summary>
        /// Counterpart of PolarToCartesian with the same required mode argument and DispId 112.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(112)]
        void CartesianToPolar([System.Runtime.InteropServices.InAttribute()] Matrox.ActiveMIL.ImageProcessing.ImpPolarCartesianComputationModeConstants ComputationMode);

        /// <summary>
        ///AboutBox method (ID -552)
        ///</summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-552)]
        void AboutBox();
    }
}
