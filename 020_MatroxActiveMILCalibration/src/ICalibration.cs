/*
 * Exposes a COM calibration object to .NET as an imported interface, so every call is forwarded by
 * runtime-generated stubs to the COM object rather than to any managed body. Each member carries a
 * DispId for late-bound IDispatch callers, while early-bound calls use the vtable, so the
 * declaration order of members and of each get and set accessor must match the COM interface.
 * Strings cross as BSTRs, images and owner objects as IDispatch, and arrays and loosely typed
 * values as VARIANTs held in object. Sub-objects such as Results, Grid and CalibrationPoints come
 * back as further COM interfaces.
 */
namespace Matrox.ActiveMIL.Calibration
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Guid is the interface ID the runtime asks for through QueryInterface when a COM object
    /// is cast to this type. 4160 is 0x1040, FDispatchable plus FDual, so both IDispatch and vtable
    /// binding are available.
    /// </summary>
    [ComImport, Guid("A1592491-137D-11D3-AEC0-006008AB3788"), TypeLibType((short) 4160)]
    public interface ICalibration
    {
        /// <summary>
        /// TypeLibFunc 4 is FBindable, which marks the property as bindable, and this value recurs
        /// on many members below.
        /// </summary>
        [DispId(1)]
        int MilID { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(1)] get; }
        /// <summary>
        /// This method and the next share DispId 2: this one takes a string and the next returns
        /// one, so they are the put and get halves of a single dispatch member written as methods.
        /// 0x440 is FHidden plus FNonBrowsable. Despite its name, retval is an input here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2), TypeLibFunc((short) 0x440)]
        void Name_Deprecated([In, MarshalAs(UnmanagedType.BStr)] string retval);
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2), TypeLibFunc((short) 0x440)]
        string Name_Deprecated();
        [DispId(3)]
        bool AutomaticAllocation { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(3)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(3)] [param: In] set; }
        [DispId(4)]
        bool PropertyValidation { [MethodImpl(MethodImplOptions.InternalCall), DispId(4), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(4), TypeLibFunc((short) 4)] [param: In] set; }
        [DispId(5)]
        bool IsAllocated { [MethodImpl(MethodImplOptions.InternalCall), DispId(5), TypeLibFunc((short) 4)] get; }
        /// <summary>
        /// Unlike IsAllocated, this property uses 0x440 and so is hidden and non-browsable.
        /// </summary>
        [DispId(6)]
        bool IsCalibrated { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x440), DispId(6)] get; }
        [DispId(7)]
        CalCalibrationModeConstants CalibrationMode { [MethodImpl(MethodImplOptions.InternalCall), DispId(7), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(7), TypeLibFunc((short) 4)] [param: In] set; }
        [DispId(8)]
        bool TransformCacheEnabled { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(8)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(8), TypeLibFunc((short) 4)] [param: In] set; }
        [DispId(9)]
        CalOldConstants OutputCoordinateSystem { [MethodImpl(MethodImplOptions.InternalCall), DispId(9), TypeLibFunc((short) 0x440)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x440), DispId(9)] [param: In] set; }
        /// <summary>
        /// 0x400 is FNonBrowsable. The returned pointer is marshalled as a COM interface and
        /// wrapped by the runtime, so callers work with it through ICalibrationResults.
        /// </summary>
        [DispId(10)]
        ICalibrationResults Results { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400), DispId(10)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(11)]
        ICalibrationGrid Grid { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400), DispId(11)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(12)]
        ICalibrationRelativeOrigin RelativeOrigin { [MethodImpl(MethodImplOptions.InternalCall), DispId(12), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(13)]
        ICalibrationToolPosition ToolPosition { [MethodImpl(MethodImplOptions.InternalCall), DispId(13), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(14)]
        ICalibrationPoints CalibrationPoints { [MethodImpl(MethodImplOptions.InternalCall), DispId(14), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(15)]
        void Allocate();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10)]
        void Free();
        /// <summary>
        /// The result arrives as a VARIANT converted to object, so callers must cast or unbox it to
        /// the type the inquired parameter yields.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x11)] [return: MarshalAs(UnmanagedType.Struct)]
        object Inquire([In] CalInquireAndControlConstants ParamToInquire);
        /// <summary>
        /// ControlValue is marshalled as a VARIANT whose type follows the boxed CLR value: an int
        /// becomes VT_I4, a double VT_R8 and a string VT_BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x12)]
        void Control([In] CalInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
        /// <summary>
        /// The default 0x10000000 is baked into each caller's call site at compile time, so
        /// changing it here only affects callers that are recompiled.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x13)]
        void Modified([In] int ModificationType = 0x10000000);
        /// <summary>
        /// SourceImage is typed object and sent as IDispatch, so the compiler accepts any object,
        /// and a wrong kind of image is only detected on the COM side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(20)]
        void CalibrateGrid([In, MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In] bool InvertYAxis = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x15)]
        void CalibratePoints();
        /// <summary>
        /// Both images cross as IDispatch. The interpolation and overscan defaults are compiled
        /// into callers that omit them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x16)]
        void CorrectImage([In, MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In, MarshalAs(UnmanagedType.IDispatch)] object DestinationImage, [In] CalInterpolationModeConstants InterpolationMode = CalInterpolationModeConstants.calNearestNeighbor, [In] CalOverscanModeConstants OverscanMode = CalOverscanModeConstants.calOverscanEnable);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x17)]
        void Load([In, MarshalAs(UnmanagedType.BStr)] string FileName = "");
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x18)]
        void Save([In, MarshalAs(UnmanagedType.BStr)] string FileName = "");
        /// <summary>
        /// ResultX and ResultY are In and Out by reference: the caller's current values are sent in
        /// and then overwritten with the converted coordinate, so the variables must be initialised
        /// before the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x19)]
        void ConvertCoordinatePixelToWorld([In] double X, [In] double Y, [In, Out] ref double ResultX, [In, Out] ref double ResultY);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1a)]
        void ConvertCoordinateWorldToPixel([In] double X, [In] double Y, [In, Out] ref double ResultX, [In, Out] ref double ResultY);
        /// <summary>
        /// This converts a single scalar result whose kind is chosen by ResultType, rather than an
        /// X and Y pair.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1b)]
        void ConvertResultPixelToWorld([In] CalConvertResultTypeConstants ResultType, [In] double InputResult, [In, Out] ref double OutputResult);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1c)]
        void ConvertResultWorldToPixel([In] CalConvertResultTypeConstants ResultType, [In] double InputResult, [In, Out] ref double OutputResult);
        /// <summary>
        /// ScriptText and Script use 0x440, so both are hidden and non-browsable. Script comes back
        /// as a bare IDispatch object.
        /// </summary>
        [DispId(0x1d)]
        string ScriptText { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1d), TypeLibFunc((short) 0x440)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1d), TypeLibFunc((short) 0x440)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(30)]
        object Script { [MethodImpl(MethodImplOptions.InternalCall), DispId(30), TypeLibFunc((short) 0x440)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }
        /// <summary>
        /// hWndParent is a 32-bit int rather than an IntPtr. The defaults for Pages, Caption,
        /// hWndParent and Reserved are compiled into calling code.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1f)]
        void ShowPropertyPages([In] CalPropertyPagesConstants Pages = CalPropertyPagesConstants.calAllPropertyPages, [In, MarshalAs(UnmanagedType.BStr)] string Caption = "", [In] int hWndParent = 0, [In] bool Reserved = true);
        /// <summary>
        /// 0x40 is FHidden. The property is named by a string, so a misspelt name still compiles.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x20), TypeLibFunc((short) 0x40)]
        bool CanChangePropertyNow([In, MarshalAs(UnmanagedType.BStr)] string PropertyName);
        /// <summary>
        /// The source arrays travel as VARIANTs, so a double array is sent as a SAFEARRAY. The
        /// result arrays are passed by reference so the callee can store new arrays into the
        /// caller's variables.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x21)]
        void ConvertCoordinateListPixelToWorld([In, MarshalAs(UnmanagedType.Struct)] object SourceArrayX, [In, MarshalAs(UnmanagedType.Struct)] object SourceArrayY, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ResultArrayX, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ResultArrayY);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x22)]
        void ConvertCoordinateListWorldToPixel([In, MarshalAs(UnmanagedType.Struct)] object SourceArrayX, [In, MarshalAs(UnmanagedType.Struct)] object SourceArrayY, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ResultArrayX, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ResultArrayY);
        /// <summary>
        /// OwnerSystem crosses as IDispatch, while OwnerSystemName is a separate BSTR property that
        /// can also be read and set.
        /// </summary>
        [DispId(0x23)]
        object OwnerSystem { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x23), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.IDispatch)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x23), TypeLibFunc((short) 0x400)] [param: In, MarshalAs(UnmanagedType.IDispatch)] set; }
        [DispId(0x24)]
        string OwnerSystemName { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(0x24)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(0x24)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// ArrayOfBytesOrFileName is a VARIANT passed by reference, so its content is sent in and
        /// may be replaced on return. StreamType is passed alongside it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x25)]
        void LoadStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] CalStreamTypeConstants StreamType);
        /// <summary>
        /// Version is passed by value as a double, the same type as SaveStream's Version parameter.
        /// The result is a 32-bit int.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x26), TypeLibFunc((short) 4)]
        int StreamSize(double Version);
        /// <summary>
        /// The default Version 2.68435456E+08 equals 268435456, that is 0x10000000, the same number
        /// as the Modified default. Like all defaults here, it is fixed in callers at compile time.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x27)]
        void SaveStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] CalStreamTypeConstants StreamType, [In] double Version = 2.68435456E+08);
        [DispId(40)]
        CalCalibrationAlgorithmConstants CalibrationAlgorithm { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(40)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(40), TypeLibFunc((short) 4)] [param: In] set; }
        [DispId(0x29)]
        CalOutputUnitConstants OutputUnits { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(0x29)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(0x29)] [param: In] set; }
        /// <summary>
        /// The coordinate-system sub-object is returned as a COM interface and marked bindable
        /// rather than non-browsable.
        /// </summary>
        [DispId(0x2a)]
        ICalibrationCoordinateSystem CoordinateSystem { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2a), TypeLibFunc((short) 4)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// These double properties are plain bindable get and set pairs, each taking two vtable
        /// slots in declaration order.
        /// </summary>
        [DispId(0x2b)]
        double CCDAspectRatio { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(0x2b)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(0x2b)] [param: In] set; }
        [DispId(0x2c)]
        CalCalibrationPlaneConstants CalibrationPlane { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2c), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(0x2c)] [param: In] set; }
        [DispId(0x2d)]
        bool LinkToolAndCameraEnabled { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(0x2d)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2d), TypeLibFunc((short) 4)] [param: In] set; }
        [DispId(0x2e)]
        double DistortionRadial1 { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2e), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2e), TypeLibFunc((short) 4)] [param: In] set; }
        [DispId(0x2f)]
        double FocalLength { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(0x2f)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2f), TypeLibFunc((short) 4)] [param: In] set; }
        [DispId(0x30)]
        double PrincipalPointX { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x30), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(0x30)] [param: In] set; }
        [DispId(0x31)]
        double PrincipalPointY { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(0x31)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(0x31)] [param: In] set; }
        [DispId(50)]
        CalCalibrationStatusConstants CalibrationStatus { [MethodImpl(MethodImplOptions.InternalCall), DispId(50), TypeLibFunc((short) 4)] get; }
        /// <summary>
        /// Three source arrays go in as VARIANTs and three result arrays come back by reference.
        /// Image is sent as IDispatch, and the two coordinate-system enums plus Mode choose the
        /// conversion.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x33)]
        void ConvertCoordinate3dList([In, MarshalAs(UnmanagedType.IDispatch)] object Image, [In] CalCoordinateSystemConstants SourceCoordinateSystem, [In] CalCoordinateSystemConstants DestinationCoordinateSystem, [In] CalConvertCoordinateSystemModeConstants Mode, [In, MarshalAs(UnmanagedType.Struct)] object SourceArrayX, [In, MarshalAs(UnmanagedType.Struct)] object SourceArrayY, [In, MarshalAs(UnmanagedType.Struct)] object SourceArrayZ, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ResultArrayX, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ResultArrayY, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ResultArrayZ);
        [DispId(0x34)]
        CalForegroundPixelValueConstants ForegroundPixelValue { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x34), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(0x34)] [param: In] set; }
        /// <summary>
        /// DispId -552 is the standard OLE DISPID_ABOUTBOX, which containers use to invoke an About
        /// dialog.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-552)]
        void AboutBox();
    }
}
