/*
 * Declares the COM-facing types of the image processing control. Interfaces marked with CoClass
 * give a plain type name to the class behind it, and the dual dispatch interfaces carry
 * statistics, warp corners and deinterlace settings. The enumerations hold the constants those
 * members take, mostly as bit flags or as aliases of one value. The file holds no state or logic;
 * every member is a declaration that the runtime binds to the COM server.
 */
namespace Matrox.ActiveMIL.ImageProcessing
{
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    // The coclass interfaces, item interfaces and enumerations that the interop and wrapper code
    // name, with only the members that they or the example programs use. Where callers spell one
    // constant differently, each spelling is declared, the later ones equal to the first.

    [ComImport, Guid("82E8593E-53EC-4C0B-9B31-194B0EAA930B"), CoClass(typeof(MImageProcessingClass))]
    public interface MImageProcessing : IImageProcessingControl, IImageProcessingEvents_Event
    {
    }

    /// <summary>
    /// Having no members, it adds nothing to MImageProcessing. ComVisible(false) keeps it out of
    /// what is exported to COM, and FHidden hides it in type-library browsers.
    /// </summary>
    [ComVisible(false), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface IImageProcessingEvents_Event
    {
    }

    /// <summary>
    /// Because of CoClass on a ComImport interface, C# lets code write new
    /// ImageProcessingResults(), which creates ImageProcessingResultsClass.
    /// </summary>
    [ComImport, Guid("D2E80064-F749-11D1-9A30-00A024D24BF2"), CoClass(typeof(ImageProcessingResultsClass))]
    public interface ImageProcessingResults : IImageProcessingResults
    {
    }

    /// <summary>
    /// Kernel and Kernels have no CoClass, so they cannot be created with new; code obtains them
    /// from other objects.
    /// </summary>
    [ComImport, Guid("B5A2BCE0-FED6-11D1-9A33-00A024D24BF2")]
    public interface Kernel : IKernel
    {
    }

    [ComImport, Guid("B5A2BCD7-FED6-11D1-9A33-00A024D24BF2")]
    public interface Kernels : IKernels
    {
    }

    [ComImport, Guid("DD67B6D2-5757-4784-A671-F3E5DC991F30"), CoClass(typeof(MatricesClass))]
    public interface Matrices : IMatrices
    {
    }

    [ComImport, Guid("DA4CFFD7-D435-43C8-A771-3DED431F032E"), CoClass(typeof(MatrixClass))]
    public interface Matrix : IMatrix
    {
    }

    [ComImport, Guid("BDB98F34-2D6F-11D2-9A42-00A024D24BF2"), CoClass(typeof(PolarParametersClass))]
    public interface PolarParameters : IPolarParameters
    {
    }

    [ComImport, Guid("B5A2BCDD-FED6-11D1-9A33-00A024D24BF2"), CoClass(typeof(StructuringElementClass))]
    public interface StructuringElement : IStructuringElement
    {
    }

    [ComImport, Guid("B5A2BCDA-FED6-11D1-9A33-00A024D24BF2"), CoClass(typeof(StructuringElementsClass))]
    public interface StructuringElements : IStructuringElements
    {
    }

    [ComImport, Guid("42AF3911-7359-11D2-BF5D-00A024D24992"), CoClass(typeof(WarpLUTClass))]
    public interface WarpLUT : IWarpLUT
    {
    }

    [ComImport, Guid("BDB98F37-2D6F-11D2-9A42-00A024D24BF2"), CoClass(typeof(WarpParametersClass))]
    public interface WarpParameters : IWarpParameters
    {
    }

    /// <summary>
    /// Minimum and maximum that CalculateStats leaves in the results (Results.Stats).
    /// </summary>
    [ComImport, Guid("E9D5BF44-671A-4CE0-8BE2-229DEDE0717D"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ImageProcessingStats
    {
        /// <summary>
        /// Both values are read-only, and a late-bound call finds each one by its DispId, 1 or 2.
        /// </summary>
        [DispId(1)]
        double Minimum { [DispId(1)] get; }
        [DispId(2)]
        double Maximum { [DispId(2)] get; }
    }

    /// <summary>
    /// Source and destination corners of a quadrilateral-to-rectangle warp (WarpParameters).
    /// </summary>
    [ComImport, Guid("3E122DB3-1F9D-4968-A92D-E92F14A50AC4"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface WarpQuadrilateral
    {
        /// <summary>
        /// Corner n uses DispIds 2n-1 and 2n; for example, X3 and Y3 take 5 and 6. Keep the members
        /// in this order, because a ComImport dual interface maps its members to vtable slots in
        /// the order they are declared.
        /// </summary>
        [DispId(1)]
        double X1 { [DispId(1)] get; [DispId(1)] set; }
        [DispId(2)]
        double Y1 { [DispId(2)] get; [DispId(2)] set; }
        [DispId(3)]
        double X2 { [DispId(3)] get; [DispId(3)] set; }
        [DispId(4)]
        double Y2 { [DispId(4)] get; [DispId(4)] set; }
        [DispId(5)]
        double X3 { [DispId(5)] get; [DispId(5)] set; }
        [DispId(6)]
        double Y3 { [DispId(6)] get; [DispId(6)] set; }
        [DispId(7)]
        double X4 { [DispId(7)] get; [DispId(7)] set; }
        [DispId(8)]
        double Y4 { [DispId(8)] get; [DispId(8)] set; }
    }

    [ComImport, Guid("E58D4D30-2477-4146-9084-BCA30A6F530A"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface WarpRectangle
    {
        /// <summary>
        /// Has the same pairing as WarpQuadrilateral, but with two corners and DispIds 1 to 4.
        /// </summary>
        [DispId(1)]
        double X1 { [DispId(1)] get; [DispId(1)] set; }
        [DispId(2)]
        double Y1 { [DispId(2)] get; [DispId(2)] set; }
        [DispId(3)]
        double X2 { [DispId(3)] get; [DispId(3)] set; }
        [DispId(4)]
        double Y2 { [DispId(4)] get; [DispId(4)] set; }
    }

    [ComImport, Guid("4F23C033-5622-4FAD-9F26-C1919389A7B4"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface DeinterlaceParameters
    {
        [DispId(1)]
        ImpDeinterlaceTypeConstants DeinterlaceType { [DispId(1)] get; [DispId(1)] set; }
        /// <summary>
        /// The property has a getter only, so callers change motion settings on the returned object
        /// rather than replacing it.
        /// </summary>
        [DispId(2)]
        DeinterlaceMotionDetection MotionDetection { [DispId(2)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    /// <summary>
    /// Settings of the motion-based deinterlace types (DeinterlaceParameters.MotionDetection).
    /// </summary>
    [ComImport, Guid("F1CF3088-002F-4A26-8B74-A2F9F0DE7227"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface DeinterlaceMotionDetection
    {
        /// <summary>
        /// These three settings can be read and written through DispIds 1, 2 and 3.
        /// </summary>
        [DispId(1)]
        int NumberOfFrames { [DispId(1)] get; [DispId(1)] set; }
        [DispId(2)]
        double Threshold { [DispId(2)] get; [DispId(2)] set; }
        [DispId(3)]
        int Output { [DispId(3)] get; [DispId(3)] set; }
    }

    /// <summary>
    /// Flags: an operation and a colour mode are combined with Or.
    /// </summary>
    public enum ImpDrawOperationConstants
    {
        /// <summary>
        /// The two values use separate bits, so M_POINT | M_COLOR_SET gives 0x1001 and each part
        /// stays testable.
        /// </summary>
        M_POINT = 0x1,
        M_COLOR_SET = 0x1000
    }

    /// <summary>
    /// It has no members; any value must be cast from an integer.
    /// </summary>
    public enum ImpEqualizationMethodConstants
    {
    }

    public enum ImpFFTComputationModeConstants
    {
    }

    public enum ImpFilterOperationConstants
    {
    }

    public enum ImpFlipConstants
    {
    }

    public enum ImpFormatConstants
    {
        impPlanar = 1
    }

    public enum ImpInterpolationModeConstants
    {
        /// <summary>
        /// The five nearest-neighbour names all equal 1 and compare equal. For a value with several
        /// names, Enum.ToString does not define which name it returns.
        /// </summary>
        impNearestNeighbor = 1,
        MIL_ImpInterpolationMode_NearestNeighbor = impNearestNeighbor,
        ImpInterpolateNearestNeighbor = impNearestNeighbor,
        ImpInterpolationModeNearestNeighbor = impNearestNeighbor,
        M_NEAREST_NEIGHBOR = impNearestNeighbor,
        impInterpolateBilinear = 2,
        M_BILINEAR = impInterpolateBilinear
    }

    public enum ImpLatticeConstants
    {
        /// <summary>
        /// Each value equals the number of neighbours it connects, 4 or 8.
        /// </summary>
        imp4Connected = 4,
        MIL_ImpLattice_4 = imp4Connected,
        imp8Connected = 8,
        MIL_ImpLattice_8 = imp8Connected
    }

    /// <summary>
    /// Clear fills the pixels outside the source with zero; the two precision flags are combined
    /// with Or.
    /// </summary>
    public enum ImpOverscanModeConstants
    {
        /// <summary>
        /// Every base value occupies its own bit, so Or combines them without loss. For example,
        /// impOverscanEnable | M_SRC_X_PRECISION | M_SRC_Y_PRECISION gives 0x308000.
        /// </summary>
        impOverscanEnable = 0x8000,
        MIL_ImpOverscanMode_Enable = impOverscanEnable,
        M_OVERSCAN_ENABLE = impOverscanEnable,
        impOverscanClear = 0x20000,
        M_OVERSCAN_CLEAR = impOverscanClear,
        ImpOverscanZero = impOverscanClear,
        ImpOverscanModeColor = 0x40000,
        M_SRC_X_PRECISION = 0x100000,
        M_SRC_Y_PRECISION = 0x200000
    }

    public enum ImpOverscanTypeConstants
    {
    }

    public enum ImpPolarCartesianComputationModeConstants
    {
    }

    public enum ImpPredefinedStructuringElementConstants
    {
    }

    public enum ImpProcessingModeConstants
    {
        /// <summary>
        /// A switch on this type needs only two cases, because the grayscale alias also equals 2.
        /// </summary>
        impBinary = 1,
        impGrayscale = 2,
        MIL_ImpProcessingMode_Grayscale = impGrayscale
    }

    public enum ImpPropertyPagesConstants
    {
        /// <summary>
        /// 0xffffff has all 24 low bits set, so it covers every page flag below bit 24.
        /// </summary>
        impAllPropertyPages = 0xffffff,
        MIL_ImpPropertyPages_All = impAllPropertyPages,
        M_ALL = impAllPropertyPages
    }

    public enum ImpResultDataTypeConstants
    {
    }

    public enum ImpResultFieldConstants
    {
    }

    public enum ImpResultTypeConstants
    {
    }

    /// <summary>
    /// Flags, combined with Or.
    /// </summary>
    public enum ImpStatTypeConstants
    {
        /// <summary>
        /// Asking for both positions uses M_POS_MIN_POINT | M_POS_MAX_POINT, which is 0x3.
        /// </summary>
        M_POS_MIN_POINT = 0x1,
        M_POS_MAX_POINT = 0x2
    }

    public enum ImpStreamTypeConstants
    {
    }

    public enum ImpWatershedAlgorithmConstants
    {
    }

    public enum ImpWatershedComputationModeConstants
    {
        /// <summary>
        /// Both names stand for the same value, 1.
        /// </summary>
        impWatershed = 1,
        MIL_ImpWatershedComputationMode_Watershed = impWatershed
    }
}
