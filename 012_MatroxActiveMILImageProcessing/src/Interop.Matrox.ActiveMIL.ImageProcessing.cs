/*
 * Declares managed bindings for a COM image-processing library, so .NET code can call its objects
 * directly with no wrapper code. Collection interfaces (kernels, matrices, structuring elements)
 * hand out element interfaces through Item and support foreach through a custom enumerator
 * marshaler. Element interfaces expose indexed cells as get/put method pairs sharing one DispId,
 * plus bulk Get/Put of whole arrays as VARIANTs. Warp and polar parameter interfaces carry
 * geometry state, and the enums supply the integer codes these calls accept or report.
 */
namespace Matrox.ActiveMIL.ImageProcessing
{
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Pure dispatch source interface, so the COM server raises ResultsModified through
    /// IDispatch::Invoke and the runtime matches it to this method by DispId 100, not by name.
    /// </summary>
    [ComImport, Guid("4FD68BB5-A7E7-11D1-9F0D-00608CC9F9FB"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IImageProcessingEvents
    {
        /// <summary>
        /// InternalCall with Runtime code type means there is no managed body; the runtime forwards
        /// the call to the COM object.
        /// </summary>
        [DispId(100), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        void ResultsModified();
    }

    /// <summary>
    /// Takes no arguments, matching ResultsModified, so a handler learns only that results changed
    /// and must read them again through IImageProcessingResults.
    /// </summary>
    [ComVisible(false)]
    public delegate void IImageProcessingEvents_ResultsModifiedEventHandler();

    /// <summary>
    /// Item carries DispId 0, the COM default value, and DefaultMember names it, so late-bound and
    /// VB callers can index the object directly; C# callers must still call Item(i) explicitly.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("D2E80064-F749-11D1-9A30-00A024D24BF2"), DefaultMember("Item")]
    public interface IImageProcessingResults : IEnumerable
    {
        /// <summary>
        /// The result comes back as a VARIANT unpacked into object, so callers must cast it to the
        /// type they expect.
        /// </summary>
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Item([In] int Index);
        /// <summary>
        /// UserArray is marshaled as a VARIANT in both directions, so the server can replace the
        /// caller's object; read the ref variable after the call rather than a copy taken before
        /// it.
        /// </summary>
        [DispId(3)]
        void Get([In] ImpResultFieldConstants ResultField, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object UserArray);
        /// <summary>
        /// ResultTypeArray goes in only, while UserArray round-trips like the one in Get.
        /// </summary>
        [DispId(4)]
        void GetMultiple([In, MarshalAs(UnmanagedType.Struct)] object ResultTypeArray, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object UserArray);
        /// <summary>
        /// DispId -4 is the COM new-enumerator slot; the custom marshaler wraps the returned
        /// IEnumVARIANT as an IEnumerator, which is what lets foreach run over the results.
        /// </summary>
        [DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();
        [DispId(1)]
        int Count { [DispId(1)] get; }
        /// <summary>
        /// The getter returns a COM interface pointer that the runtime wraps as
        /// ImageProcessingStats.
        /// </summary>
        [DispId(2)]
        ImageProcessingStats Stats { [DispId(2)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    [ComImport, Guid("B5A2BCE0-FED6-11D1-9A33-00A024D24BF2"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IKernel
    {
        /// <summary>
        /// Both Data overloads share DispId 13 as the put and get halves of one indexed property;
        /// the setter takes the new value last, in the parameter named retval.
        /// </summary>
        [DispId(13), TypeLibFunc(TypeLibFuncFlags.FBindable)]
        void Data([In] int X, [In] int Y, [In] double retval);
        [DispId(13), TypeLibFunc(TypeLibFuncFlags.FBindable)]
        double Data([In] int X, [In] int Y);
        /// <summary>
        /// Get round-trips UserArray as a VARIANT, while Put at DispId 15 only sends it in.
        /// </summary>
        [DispId(14)]
        void Get([In, Out, MarshalAs(UnmanagedType.Struct)] ref object UserArray);
        [DispId(15)]
        void Put([In, MarshalAs(UnmanagedType.Struct)] object UserArray);
        [DispId(0x10)]
        void Save([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// OverscanType is a read/write property on the same dual interface.
        /// </summary>
        [DispId(12)]
        ImpOverscanTypeConstants OverscanType { [DispId(12)] get; [DispId(12)] set; }
    }

    [ComImport, Guid("B5A2BCD7-FED6-11D1-9A33-00A024D24BF2"), DefaultMember("Item"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IKernels : IEnumerable
    {
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Kernel Item([In] int Index);
        /// <summary>
        /// Calling Add() with no arguments requests unsigned data, depth 8 and a 3 by 3 size.
        /// </summary>
        [DispId(2)]
        int Add([In] ImpDataTypeConstants DataType = ImpDataTypeConstants.impUnsigned, [In] int DataDepth = 8, [In] int SizeX = 3, [In] int SizeY = 3);
        [DispId(3)]
        void Remove([In] int Index);
        [DispId(4)]
        int Load([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Follows the IKernels collection pattern, but here Load is DispId 3 and Remove is DispId 4,
    /// swapped from IKernels, so late-bound code must not reuse DispIds across collections.
    /// </summary>
    [ComImport, DefaultMember("Item"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("DD67B6D2-5757-4784-A671-F3E5DC991F30")]
    public interface IMatrices : IEnumerable
    {
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Matrix Item([In] int Index);
        /// <summary>
        /// Unlike IKernels.Add, this takes only a size, defaulting to 3 by 3.
        /// </summary>
        [DispId(2)]
        int Add([In] int SizeX = 3, [In] int SizeY = 3);
        [DispId(3)]
        int Load([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [DispId(4)]
        void Remove([In] int Index);
        [DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();
    }

    [ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("DA4CFFD7-D435-43C8-A771-3DED431F032E")]
    public interface IMatrix
    {
        /// <summary>
        /// Same get/put pairing as IKernel.Data, here on DispId 1 with a double cell value.
        /// </summary>
        [DispId(1), TypeLibFunc(TypeLibFuncFlags.FBindable)]
        void Data([In] int X, [In] int Y, [In] double retval);
        [DispId(1), TypeLibFunc(TypeLibFuncFlags.FBindable)]
        double Data([In] int X, [In] int Y);
        [DispId(5)]
        void Get([In, MarshalAs(UnmanagedType.Struct), Out] ref object UserArray);
        [DispId(6)]
        void Put([In, MarshalAs(UnmanagedType.Struct)] object UserArray);
        [DispId(7)]
        void Save([In, MarshalAs(UnmanagedType.BStr)] string FileName);
    }

    [ComImport, Guid("BDB98F34-2D6F-11D2-9A42-00A024D24BF2"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IPolarParameters
    {
        /// <summary>
        /// Both sizes go in and come back by reference, so the caller's variables may hold new
        /// values when the call returns.
        /// </summary>
        [DispId(7)]
        void CalculateRectangularSize([In, Out] ref double SizeX, [In, Out] ref double SizeY);
        /// <summary>
        /// Works the same way as CalculateRectangularSize, with angle and radius sizes passed by
        /// reference.
        /// </summary>
        [DispId(8)]
        void CalculatePolarSize([In, Out] ref double AngleSize, [In, Out] ref double RadiusSize);
        /// <summary>
        /// Centre, radius range and angle range are six independent read/write doubles on DispIds 1
        /// to 6.
        /// </summary>
        [DispId(1)]
        double CenterX { [DispId(1)] get; [DispId(1)] set; }
        [DispId(2)]
        double CenterY { [DispId(2)] get; [DispId(2)] set; }
        [DispId(3)]
        double StartRadius { [DispId(3)] get; [DispId(3)] set; }
        [DispId(4)]
        double EndRadius { [DispId(4)] get; [DispId(4)] set; }
        [DispId(5)]
        double StartAngle { [DispId(5)] get; [DispId(5)] set; }
        [DispId(6)]
        double EndAngle { [DispId(6)] get; [DispId(6)] set; }
    }

    [ComImport, Guid("B5A2BCDD-FED6-11D1-9A33-00A024D24BF2"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IStructuringElement
    {
        /// <summary>
        /// Data is again a get/put pair, on DispId 9.
        /// </summary>
        [DispId(9), TypeLibFunc(TypeLibFuncFlags.FBindable)]
        void Data([In] int X, [In] int Y, [In] double retval);
        [DispId(9), TypeLibFunc(TypeLibFuncFlags.FBindable)]
        double Data([In] int X, [In] int Y);
        [DispId(10)]
        void Get([In, Out, MarshalAs(UnmanagedType.Struct)] ref object UserArray);
        [DispId(11)]
        void Put([In, MarshalAs(UnmanagedType.Struct)] object UserArray);
        [DispId(12)]
        void Save([In, MarshalAs(UnmanagedType.BStr)] string FileName);
    }

    [ComImport, DefaultMember("Item"), Guid("B5A2BCDA-FED6-11D1-9A33-00A024D24BF2"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IStructuringElements : IEnumerable
    {
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        StructuringElement Item([In] int Index);
        /// <summary>
        /// Defaults to impSigned and, unlike IKernels.Add, takes no data depth.
        /// </summary>
        [DispId(2)]
        int Add([In] ImpDataTypeConstants DataType = ImpDataTypeConstants.impSigned, [In] int SizeX = 3, [In] int SizeY = 3);
        [DispId(3)]
        void Remove([In] int Index);
        [DispId(4)]
        int Load([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();
    }

    [ComImport, Guid("42AF3911-7359-11D2-BF5D-00A024D24992"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IWarpLUT
    {
        /// <summary>
        /// Datax and DataY are separate int get/put pairs on DispIds 6 and 7, one per LUT plane;
        /// the setter's value is the trailing retval argument.
        /// </summary>
        [DispId(6), TypeLibFunc(TypeLibFuncFlags.FBindable)]
        void Datax([In] int X, [In] int Y, [In] int retval);
        [DispId(6), TypeLibFunc(TypeLibFuncFlags.FBindable)]
        int Datax([In] int X, [In] int Y);
        [DispId(7), TypeLibFunc(TypeLibFuncFlags.FBindable)]
        void DataY([In] int X, [In] int Y, [In] int retval);
        [DispId(7), TypeLibFunc(TypeLibFuncFlags.FBindable)]
        int DataY([In] int X, [In] int Y);
        /// <summary>
        /// With the defaults, both planes are read in impPlanar format for impAllBands (-1).
        /// </summary>
        [DispId(8)]
        void Get([In, Out, MarshalAs(UnmanagedType.Struct)] ref object UserArrayX, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object UserArrayY, [In] ImpFormatConstants Format = ImpFormatConstants.impPlanar, [In] ImpBandConstants Band = ImpBandConstants.impAllBands);
        /// <summary>
        /// Both arrays go in only; nothing is passed back.
        /// </summary>
        [DispId(9)]
        void Put([In, MarshalAs(UnmanagedType.Struct)] object UserArrayX, [In, MarshalAs(UnmanagedType.Struct)] object UserArrayY);
        /// <summary>
        /// WhichLUT selects which LUT's integer identifier is returned.
        /// </summary>
        [DispId(10), TypeLibFunc(TypeLibFuncFlags.FBindable)]
        int MilID([In] int WhichLUT);
        /// <summary>
        /// Load and Save each take two file names, one per plane.
        /// </summary>
        [DispId(11)]
        void Load([In, MarshalAs(UnmanagedType.BStr)] string DataXFileName, [In, MarshalAs(UnmanagedType.BStr)] string DataYFileName);
        [DispId(12)]
        void Save([In, MarshalAs(UnmanagedType.BStr)] string DataXFileName, [In, MarshalAs(UnmanagedType.BStr)] string DataYFileName);
        [DispId(1)]
        int SizeX { [DispId(1)] get; [DispId(1)] set; }
        [DispId(2)]
        int SizeY { [DispId(2)] get; [DispId(2)] set; }
        [DispId(3)]
        int DataDepth { [DispId(3)] get; [DispId(3)] set; }
        /// <summary>
        /// SizeX, SizeY, DataDepth and NumberOfFractionalBits are all settable ints.
        /// </summary>
        [DispId(4)]
        int NumberOfFractionalBits { [DispId(4)] get; [DispId(4)] set; }
    }

    [ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("BDB98F37-2D6F-11D2-9A42-00A024D24BF2")]
    public interface IWarpParameters
    {
        /// <summary>
        /// The coefficient methods take plain doubles and return nothing, so any change is held
        /// inside the COM object.
        /// </summary>
        [DispId(4)]
        void RotateCoefficients([In] double Angle);
        [DispId(5)]
        void ResetCoefficients();
        [DispId(6)]
        void ScaleCoefficients([In] double ScaleFactorX, [In] double ScaleFactorY);
        [DispId(7)]
        void ShearCoefficients([In] double ShearingFactorX, [In] double ShearingFactorY);
        [DispId(8)]
        void TranslateCoefficients([In] double DisplacementX, [In] double DisplacementY);
        [DispId(9)]
        void MapQuadrilateralToRectangle();
        [DispId(10)]
        void MapRectangleToQuadrilateral();
        [DispId(11)]
        void GenerateLUT();
        /// <summary>
        /// Coefficients is a float get/put pair on DispId 12, indexed by X and Y.
        /// </summary>
        [DispId(12), TypeLibFunc(TypeLibFuncFlags.FBindable)]
        void Coefficients([In] int X, [In] int Y, [In] float retval);
        [DispId(12), TypeLibFunc(TypeLibFuncFlags.FBindable)]
        float Coefficients([In] int X, [In] int Y);
        /// <summary>
        /// Quadrilateral, Rectangle and WarpLUT are read-only and return COM interface pointers
        /// wrapped by the runtime.
        /// </summary>
        [DispId(1)]
        WarpQuadrilateral Quadrilateral { [DispId(1)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(2)]
        WarpRectangle Rectangle { [DispId(2)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(3)]
        WarpLUT WarpLUT { [DispId(3)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    /// <summary>
    /// Members are listed alphabetically, not by value; the codes run from 0x3e9 (1001) to 0x3fd
    /// (1021), just above the marker 0x3e8 (1000), so compare numeric values rather than relying on
    /// declaration order.
    /// </summary>
    public enum ImageProcessingErrorConstants
    {
        errAbsoluteValueConstantSources = 0x3ea,
        errConstantDestination = 0x3eb,
        errConstantsNotSupported = 0x3ef,
        errImageNotAllocated = 0x3ec,
        errIndexOutOfBounds = 0x3f0,
        errInvalidImageProcessingDrawParameter = 0x3fd,
        errInvalidProjectionAngle = 0x3f1,
        errInvalidSourceType = 0x3f4,
        errInvalidTransformLUTIndex = 0x3f3,
        errInvalidWarpUserArrayDimension = 0x3f5,
        errInvalidWarpUserArraySize = 0x3f7,
        errInvalidWarpUserArrayType = 0x3f6,
        errInvalidWhichLUTSpecified = 0x3f9,
        errMethodNotSupportedOnRemoteSystem = 0x3fc,
        errNoOperationRequested = 0x3f2,
        errNotImplementedYet = 0x3ed,
        errPropertyNotSupportedOnRemoteSystem = 0x3fb,
        errToIdempotenceUnavailable = 0x3f8,
        errTooManyConstantSources = 0x3e9,
        errUnallocatedStructuringElement = 0x3ee,
        errWatershedInvalidLattice = 0x3fa,
        _errBeginningOfImageProcessingErrorCodes = 0x3e8
    }

    /// <summary>
    /// A ComImport class with FCanCreate, so `new ImageProcessingResultsClass()` asks COM to create
    /// the object registered under this Guid; ClassInterfaceType.None means calls go only through
    /// the implemented interfaces.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("D2E80066-F749-11D1-9A30-00A024D24BF2"), TypeLibType(TypeLibTypeFlags.FCanCreate), DefaultMember("Item")]
    public class ImageProcessingResultsClass : IImageProcessingResults, ImageProcessingResults, IEnumerable
    {
        /// <summary>
        /// Each member is an extern virtual with no managed body and carries the same DispId as its
        /// IImageProcessingResults counterpart, so calls reach the same COM slots.
        /// </summary>
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetMultiple([In, MarshalAs(UnmanagedType.Struct)] object ResultTypeArray, [In, MarshalAs(UnmanagedType.Struct), Out] ref object UserArray);
        [DispId(-4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Get([In] ImpResultFieldConstants ResultField, [In, MarshalAs(UnmanagedType.Struct), Out] ref object UserArray);
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern object Item([In] int Index);
        [DispId(1)]
        public virtual extern int Count { [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(2)]
        public virtual extern ImageProcessingStats Stats { [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    public enum ImpAnyConstants
    {
        impAny = 0x11000000
    }

    /// <summary>
    /// Several names share values: impY equals impRed (0x8), impU equals impGreen (0x10) and impV
    /// equals impBlue (0x20), so ToString on such a value may return either name.
    /// </summary>
    public enum ImpBandConstants
    {
        /// <summary>
        /// -1 sets every bit, so a bitwise AND with any other band value is nonzero.
        /// </summary>
        impAllBands = -1,
        impBlue = 0x20,
        impGreen = 0x10,
        impHue = 0x8000,
        impLuminance = 0x20000,
        impRed = 0x8,
        impSaturation = 0x2000,
        impU = 0x10,
        impV = 0x20,
        impY = 0x8
    }

    /// <summary>
    /// impNoCondition is 0, which is also default(ImpConditionConstants), so an unset field reads
    /// as no condition; the range tests are 1 and 2, and the comparisons fill 3 to 8.
    /// </summary>
    public enum ImpConditionConstants
    {
        impEqualTo = 3,
        impGreaterOrEqualTo = 7,
        impGreaterThan = 5,
        impInRange = 1,
        impLessOrEqualTo = 8,
        impLessThan = 6,
        impNoCondition = 0,
        impNotEqualTo = 4,
        impOutOfRange = 2
    }

    /// <summary>
    /// impHLSToRGB and impHSLToRGB are aliases with the same value, as are impRGBToHLS and
    /// impRGBToHSL, so they are indistinguishable once stored.
    /// </summary>
    public enum ImpConversionConstants
    {
        impHLSToRGB = 0xa00003,
        impHSLToRGB = 0xa00003,
        impLToRGB = 0xa00004,
        impMatrix = 0x40,
        impRGBToH = 0xa00006,
        impRGBToHLS = 0xa00001,
        impRGBToHSL = 0xa00001,
        impRGBToL = 0xa00002,
        impRGBToY = 0xa00005
    }

    /// <summary>
    /// impUnsigned is 0 and therefore the default; impFloat (0x48000000) contains impSigned's
    /// 0x08000000 bit, so HasFlag(impSigned) is also true for impFloat.
    /// </summary>
    public enum ImpDataTypeConstants
    {
        impFloat = 0x48000000,
        impSigned = 0x8000000,
        impUnsigned = 0
    }

    public enum ImpDefaultConstants
    {
        impDefault = 0x10000000
    }

    /// <summary>
    /// The values form the contiguous range 0x20 to 0x27.
    /// </summary>
    public enum ImpDeinterlaceTypeConstants
    {
        impDeinterlaceAdaptiveAverage = 0x23,
        impDeinterlaceAdaptiveBob = 0x25,
        impDeinterlaceAdaptiveDiscard = 0x24,
        impDeinterlaceAverage = 0x20,
        impDeinterlaceBob = 0x22,
        impDeinterlaceDiscard = 0x21,
        impDeinterlaceMotionComp = 0x26,
        impDeinterlaceMotionDiscard = 0x27
    }

    /// <summary>
    /// The values are 1, 2 and 4, with no member for 0 or 3, so
    /// default(ImpDistanceTransformConstants) matches no named member.
    /// </summary>
    public enum ImpDistanceTransformConstants
    {
        impChamfer34 = 1,
        impChessboard = 4,
        impCityBlock = 2
    }
}
