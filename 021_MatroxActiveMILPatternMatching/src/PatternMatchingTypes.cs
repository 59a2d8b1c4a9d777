namespace Matrox.ActiveMIL.PatternMatching
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The draw bits can be ORed. The programs draw a result with 96 (both position-cross bits) and
    /// a model with 1048608 (contours and a position-cross bit); a model's position is its
    /// original position, so its cross bits are the same as a result's.
    /// </summary>
    public enum PatDrawOperationConstants
    {
        patDrawPositionCrossX = 32,
        patDrawPositionCrossY = 64,
        patDrawOriginalPositionCrossX = patDrawPositionCrossX,
        patDrawOriginalPositionCrossY = patDrawPositionCrossY,
        patDrawContours = 1048576,
    }

    public enum PatInquireAndControlConstants
    {
    }

    public enum PatModelModeConstants
    {
        patSingleROI = 1,
    }

    public enum PatModelTypeConstants
    {
        patCorrelation = 1,
    }

    public enum PatPropertyPagesConstants
    {
        /// <summary>
        /// 2^24 - 1: every page bit.
        /// </summary>
        patAllPropertyPages = 16777215,
    }

    public enum PatResultTypeConstants
    {
    }

    public enum PatSearchModeConstants
    {
    }

    public enum PatStreamTypeConstants
    {
    }

    /// <summary>
    /// Speed and position accuracy levels, numbered like the other tools' low (1) and high (3).
    /// The programs spell them both pat* and p*.
    /// </summary>
    public enum PatHighLowConstants
    {
        patHigh = 3,
        pHigh = patHigh,
        pLow = 1,
    }

    /// <summary>
    /// M_DEFAULT lets the tool choose a value; 0x10000000 is the default number the other enums use.
    /// </summary>
    public enum PatternMatchingValueConstants
    {
        M_DEFAULT = 0x10000000,
    }

    /// <summary>
    /// Item is an indexed property (dispatch id 0), so callers can also index the collection
    /// directly, as in Models(1).
    /// </summary>
    [ComImport, Guid("00EE1ECF-FBDF-11D1-AE25-0020AFD7E8FE"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IPatternMatchingModels
    {
        [DispId(0)]
        [IndexerName("Item")]
        PatternMatchingModel this[[In] int Index] { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// Returns the index of the new model. Without the last two arguments it defines a single
        /// occurrence correlation model.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int Add([In][MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In] int OffsetX, [In] int OffsetY, [In] int SizeX, [In] int SizeY,
                [In] int NumberOfOccurrences = 1, [In] PatModelTypeConstants ModelType = PatModelTypeConstants.patCorrelation);

        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int AddAutomatic([In][MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In] int SizeX, [In] int SizeY, [In] int PosUncertaintyX, [In] int PosUncertaintyY,
                         [In] PatModelTypeConstants ModelType, [In] PatModelModeConstants Mode);
    }

    [ComImport, Guid("00EE1EC9-FBDF-11D1-AE25-0020AFD7E8FE"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IPatternMatchingResults
    {
        [DispId(0)]
        [IndexerName("Item")]
        PatternMatchingResult this[[In] int Index] { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(0)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(1)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] get; }
    }

    [ComImport, Guid("00EE1ECC-FBDF-11D1-AE25-0020AFD7E8FE"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IPatternMatchingResult
    {
        [DispId(1)]
        double PositionX { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] get; }

        [DispId(2)]
        double PositionY { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(2)] get; }

        [DispId(3)]
        double Angle { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(3)] get; }

        [DispId(4)]
        double Score { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(4)] get; }

        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Draw([In][MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] PatDrawOperationConstants Operation);
    }

    [ComImport, Guid("EE3B3BF7-FED3-11D1-AE26-0020AFD7E8FE"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IPatternMatchingSearchAlgorithm
    {
    }

    /// <summary>
    /// Coclass interfaces: each carries the Guid of its default interface and names the class that
    /// implements it.
    /// </summary>
    [ComImport, Guid("00EE1ED2-FBDF-11D1-AE25-0020AFD7E8FE"), CoClass(typeof(PatternMatchingModelClass))]
    public interface PatternMatchingModel : IPatternMatchingModel { }

    [ComImport, Guid("00EE1ECF-FBDF-11D1-AE25-0020AFD7E8FE"), CoClass(typeof(PatternMatchingModelsClass))]
    public interface PatternMatchingModels : IPatternMatchingModels { }

    [ComImport, Guid("00EE1ECC-FBDF-11D1-AE25-0020AFD7E8FE"), CoClass(typeof(PatternMatchingResultClass))]
    public interface PatternMatchingResult : IPatternMatchingResult { }

    [ComImport, Guid("00EE1EC9-FBDF-11D1-AE25-0020AFD7E8FE"), CoClass(typeof(PatternMatchingResultsClass))]
    public interface PatternMatchingResults : IPatternMatchingResults { }

    [ComImport, Guid("EE3B3BF7-FED3-11D1-AE26-0020AFD7E8FE"), CoClass(typeof(PatternMatchingSearchAlgorithmClass))]
    public interface PatternMatchingSearchAlgorithm : IPatternMatchingSearchAlgorithm { }
}
