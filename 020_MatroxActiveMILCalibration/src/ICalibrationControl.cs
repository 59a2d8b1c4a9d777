/*
 * Declares the managed COM binding for a calibration control, so every call on ICalibrationControl
 * goes straight to the native object registered under this Guid and no managed code runs. Its
 * members cover allocation, generic parameter access through Inquire and Control, calibration,
 * image correction, pixel and world conversion, and persistence to files or byte streams.
 */
namespace Matrox.ActiveMIL.Calibration
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Because the interface is dual and imported, the order of the declarations sets the vtable
    /// slots, so members must not be reordered, inserted or removed or calls will land on the wrong
    /// native method.
    /// </summary>
    [ComImport, Guid("38706787-53D1-448A-86B6-B19DA6498B4A"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden)]
    public interface ICalibrationControl : ICalibration
    {
        /// <summary>
        /// The two Name_Deprecated overloads share dispatch id 2: the first passes a string in and
        /// the second returns one, each marshalled as a COM BSTR, and they take consecutive vtable
        /// slots.
        /// </summary>
        [DispId(2), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable | TypeLibFuncFlags.FHidden)]
        void Name_Deprecated([In, MarshalAs(UnmanagedType.BStr)] string retval);
        [DispId(2), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable | TypeLibFuncFlags.FHidden)] [return: MarshalAs(UnmanagedType.BStr)]
        string Name_Deprecated();
        [DispId(15)]
        void Allocate();
        [DispId(0x10)]
        void Free();
        /// <summary>
        /// The result comes back as a VARIANT and is unboxed to object, so the caller must cast it
        /// to the type that matches the inquired constant.
        /// </summary>
        [DispId(0x11)] [return: MarshalAs(UnmanagedType.Struct)]
        object Inquire([In] CalInquireAndControlConstants ParamToInquire);
        [DispId(0x12)]
        void Control([In] CalInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
        /// <summary>
        /// The default 0x10000000 is compiled into each caller that omits the argument.
        /// </summary>
        [DispId(0x13)]
        void Modified([In] int ModificationType = 0x10000000);
        [DispId(20)]
        void CalibrateGrid([In, MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In] bool InvertYAxis = false);
        [DispId(0x15)]
        void CalibratePoints();
        /// <summary>
        /// Both images cross as IDispatch pointers, and omitted modes default to nearest-neighbour
        /// interpolation with overscan enabled.
        /// </summary>
        [DispId(0x16)]
        void CorrectImage([In, MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In, MarshalAs(UnmanagedType.IDispatch)] object DestinationImage, [In] CalInterpolationModeConstants InterpolationMode = CalInterpolationModeConstants.calNearestNeighbor, [In] CalOverscanModeConstants OverscanMode = CalOverscanModeConstants.calOverscanEnable);
        [DispId(0x17)]
        void Load([In, MarshalAs(UnmanagedType.BStr)] string FileName = "");
        [DispId(0x18)]
        void Save([In, MarshalAs(UnmanagedType.BStr)] string FileName = "");
        [DispId(0x19)]
        void ConvertCoordinatePixelToWorld([In] double X, [In] double Y, [In, Out] ref double ResultX, [In, Out] ref double ResultY);
        [DispId(0x1a)]
        void ConvertCoordinateWorldToPixel([In] double X, [In] double Y, [In, Out] ref double ResultX, [In, Out] ref double ResultY);
        [DispId(0x1b)]
        void ConvertResultPixelToWorld([In] CalConvertResultTypeConstants ResultType, [In] double InputResult, [In, Out] ref double OutputResult);
        [DispId(0x1c)]
        void ConvertResultWorldToPixel([In] CalConvertResultTypeConstants ResultType, [In] double InputResult, [In, Out] ref double OutputResult);
        [DispId(0x1f)]
        void ShowPropertyPages([In] CalPropertyPagesConstants Pages = CalPropertyPagesConstants.calAllPropertyPages, [In, MarshalAs(UnmanagedType.BStr)] string Caption = "", [In] int hWndParent = 0, [In] bool Reserved = true);
        [DispId(0x20), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        bool CanChangePropertyNow([In, MarshalAs(UnmanagedType.BStr)] string PropertyName);
        [DispId(0x21)]
        void ConvertCoordinateListPixelToWorld([In, MarshalAs(UnmanagedType.Struct)] object SourceArrayX, [In, MarshalAs(UnmanagedType.Struct)] object SourceArrayY, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ResultArrayX, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ResultArrayY);
        [DispId(0x22)]
        void ConvertCoordinateListWorldToPixel([In, MarshalAs(UnmanagedType.Struct)] object SourceArrayX, [In, MarshalAs(UnmanagedType.Struct)] object SourceArrayY, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ResultArrayX, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ResultArrayY);
        [DispId(0x25)]
        void LoadStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] CalStreamTypeConstants StreamType);
        [DispId(0x26), TypeLibFunc(TypeLibFuncFlags.FBindable)]
        int StreamSize(double Version);
        [DispId(0x27)]
        void SaveStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] CalStreamTypeConstants StreamType, [In] double Version = 268435456.0);
        [DispId(0x33)]
        void ConvertCoordinate3dList([In, MarshalAs(UnmanagedType.IDispatch)] object Image, [In] CalCoordinateSystemConstants SourceCoordinateSystem, [In] CalCoordinateSystemConstants DestinationCoordinateSystem, [In] CalConvertCoordinateSystemModeConstants Mode, [In, MarshalAs(UnmanagedType.Struct)] object SourceArrayX, [In, MarshalAs(UnmanagedType.Struct)] object SourceArrayY, [In, MarshalAs(UnmanagedType.Struct)] object SourceArrayZ, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ResultArrayX, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ResultArrayY, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ResultArrayZ);
        /// <summary>
        /// Dispatch id -552 is the standard OLE id for an about box, so containers that look for
        /// that id can show this dialog.
        /// </summary>
        [DispId(-552)]
        void AboutBox();
    }
}
