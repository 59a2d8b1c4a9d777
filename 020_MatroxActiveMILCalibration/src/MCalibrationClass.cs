/*
 * Wraps a creatable COM calibration control so managed code can create it, configure it and call
 * it; no logic runs in managed code. Every member is an extern InternalCall stub with no managed
 * body, which the runtime forwards to one underlying COM object. Arguments go out marshaled:
 * strings as BSTR, images and owners as IDispatch, arrays and variant values as VARIANT. Results
 * come back as return values or through ref parameters that are copied both ways. Allocation,
 * parameters and results all live inside that COM object, so the public virtual methods and the
 * explicit ICalibration members act on the same state. Call order, such as allocating before
 * calibrating, is checked only by the COM object, not by anything here.
 */
namespace Matrox.ActiveMIL.Calibration {

    /// <summary>
    /// ComImport turns the class into a runtime-callable wrapper: writing new MCalibrationClass()
    /// makes the runtime create the COM object from the class identifier in the Guid attribute
    /// below, so the class cannot hold managed fields or constructor logic. The type-library flags
    /// mark the coclass as a creatable, licensed control. ClassInterfaceType.None stops an extra
    /// class interface being generated, so callers go through the listed interfaces. The
    /// ComSourceInterfaces string names the events interface, and the doubled null ends that list;
    /// together with ICalibrationEvents_Event this lets managed handlers subscribe to the control's
    /// events.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FControl | global::System.Runtime.InteropServices.TypeLibTypeFlags.FLicensed | global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.ComSourceInterfacesAttribute("Matrox.ActiveMIL.Calibration.ICalibrationEvents\0\0")]
    [global::System.Runtime.InteropServices.GuidAttribute("A1592493-137D-11D3-AEC0-006008AB3788")]
    public class MCalibrationClass : ICalibrationControl, MCalibration, ICalibrationEvents_Event, ICalibration {

        /// <summary>
        /// Sets the name associated with the calibration object
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FHidden | global::System.Runtime.InteropServices.TypeLibFuncFlags.FNonBrowsable)]
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        public virtual extern void Name_Deprecated([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string retval);

        /// <summary>
        /// Retrieves the name associated with the calibration object
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FHidden | global::System.Runtime.InteropServices.TypeLibFuncFlags.FNonBrowsable)]
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string Name_Deprecated();

        /// <summary>
        /// Allocates the calibration
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(15)]
        public virtual extern void Allocate();

        /// <summary>
        /// Frees the calibration
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(16)]
        public virtual extern void Free();

        /// <summary>
        /// Gets general parameters of the calibration
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(17)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object Inquire([global::System.Runtime.InteropServices.In]Matrox.ActiveMIL.Calibration.CalInquireAndControlConstants ParamToInquire);

        /// <summary>
        /// Controls general parameters of the calibration
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(18)]
        public virtual extern void Control([global::System.Runtime.InteropServices.In]Matrox.ActiveMIL.Calibration.CalInquireAndControlConstants ControlType, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]object ControlValue);

        /// <summary>
        /// Flushes the transform cache - programmer should call method each time any
        ///                     properties of the grid, calibration plane or camera model are modified.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(19)]
        public virtual extern void Modified([global::System.Runtime.InteropServices.In] int ModificationType = 268435456);

        /// <summary>
        /// Calibrates a coordinate space from an image of a calibration grid
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(20)]
        public virtual extern void CalibrateGrid([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]object SourceImage, [global::System.Runtime.InteropServices.In]bool InvertYAxis = false);

        /// <summary>
        /// Calibrates a coordinate space from points on the calibration grid
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(21)]
        public virtual extern void CalibratePoints();

        /// <summary>
        /// Corrects a distorted image using the calibration information
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(22)]
        public virtual extern void CorrectImage([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]object SourceImage, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]object DestinationImage, [global::System.Runtime.InteropServices.In]Matrox.ActiveMIL.Calibration.CalInterpolationModeConstants InterpolationMode = Matrox.ActiveMIL.Calibration.CalInterpolationModeConstants.calNearestNeighbor, [global::System.Runtime.InteropServices.In]Matrox.ActiveMIL.Calibration.CalOverscanModeConstants OverscanMode = Matrox.ActiveMIL.Calibration.CalOverscanModeConstants.calOverscanEnable);

        /// <summary>
        /// Loads the calibration from a file.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(23)]
        public virtual extern void Load([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]string FileName = "");

        /// <summary>
        /// Save the calibration to a file.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(24)]
        public virtual extern void Save([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]string FileName = "");

        /// <summary>
        /// Converts a coordinate in the pixel coordinate system to the world coordinate system
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(25)]
        public virtual extern void ConvertCoordinatePixelToWorld([global::System.Runtime.InteropServices.In]double X, [global::System.Runtime.InteropServices.In]double Y, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out]ref double ResultX, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out]ref double ResultY);

        /// <summary>
        /// Converts a coordinate in the world coordinate system to the pixel coordinate system
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(26)]
        public virtual extern void ConvertCoordinateWorldToPixel([global::System.Runtime.InteropServices.In]double X, [global::System.Runtime.InteropServices.In]double Y, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out]ref double ResultX, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out]ref double ResultY);

        /// <summary>
        /// Converts coordinates in the pixel coordinate system to the world coordinate system
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(27)]
        public virtual extern void ConvertResultPixelToWorld([global::System.Runtime.InteropServices.In]Matrox.ActiveMIL.Calibration.CalConvertResultTypeConstants ResultType, [global::System.Runtime.InteropServices.In]double InputResult, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out]ref double OutputResult);

        /// <summary>
        /// Converts coordinates in the world coordinate system to the pixel coordinate system
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(28)]
        public virtual extern void ConvertResultWorldToPixel([global::System.Runtime.InteropServices.In]Matrox.ActiveMIL.Calibration.CalConvertResultTypeConstants ResultType, [global::System.Runtime.InteropServices.In]double InputResult, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out]ref double OutputResult);

        /// <summary>
        /// Displays a property page dialog box that can be used to view or change properties of the object.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(31)]
        public virtual extern void ShowPropertyPages([global::System.Runtime.InteropServices.In]Matrox.ActiveMIL.Calibration.CalPropertyPagesConstants Pages = Matrox.ActiveMIL.Calibration.CalPropertyPagesConstants.calAllPropertyPages, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]string Caption = "", [global::System.Runtime.InteropServices.In]int hWndParent = 0, [global::System.Runtime.InteropServices.In]bool Reserved = true);

        /// <summary>
        /// Returns whether the specified propertyname can be changed right now. This is useful if the property is visible and methods such as PutXXX would otherwise fail due to the unavailable property.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [global::System.Runtime.InteropServices.DispIdAttribute(32)]
        public virtual extern bool CanChangePropertyNow([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]string PropertyName);

        /// <summary>
        /// Converts coordinates in the pixel coordinate system to the world coordinate system
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(33)]
        public virtual extern void ConvertCoordinateListPixelToWorld([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]object SourceArrayX, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]object SourceArrayY, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]ref object ResultArrayX, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]ref object ResultArrayY);

        /// <summary>
        /// Converts coordinates in the world coordinate system to the pixel coordinate system
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(34)]
        public virtual extern void ConvertCoordinateListWorldToPixel([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]object SourceArrayX, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]object SourceArrayY, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]ref object ResultArrayX, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]ref object ResultArrayY);

        /// <summary>
        /// Loads the calibration from a stream.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(37)]
        public virtual extern void LoadStream([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]ref object ArrayOfBytesOrFileName, [global::System.Runtime.InteropServices.In]Matrox.ActiveMIL.Calibration.CalStreamTypeConstants StreamType);

        /// <summary>
        /// Returns the size in bytes of the save stream
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
        [global::System.Runtime.InteropServices.DispIdAttribute(38)]
        public virtual extern int StreamSize(double Version);

        /// <summary>
        /// Save the calibration to a stream.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(39)]
        public virtual extern void SaveStream([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]ref object ArrayOfBytesOrFileName, [global::System.Runtime.InteropServices.In]Matrox.ActiveMIL.Calibration.CalStreamTypeConstants StreamType, [global::System.Runtime.InteropServices.In]double Version = 2.68435456E+08);

        /// <summary>
        /// Convert coordinates from one coordinate system to another.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(51)]
        public virtual extern void ConvertCoordinate3dList([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]object Image, [global::System.Runtime.InteropServices.In]Matrox.ActiveMIL.Calibration.CalCoordinateSystemConstants SourceCoordinateSystem, [global::System.Runtime.InteropServices.In]Matrox.ActiveMIL.Calibration.CalCoordinateSystemConstants DestinationCoordinateSystem, [global::System.Runtime.InteropServices.In]Matrox.ActiveMIL.Calibration.CalConvertCoordinateSystemModeConstants Mode, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]object SourceArrayX, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]object SourceArrayY, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]object SourceArrayZ, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]ref object ResultArrayX, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]ref object ResultArrayY, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]ref object ResultArrayZ);

        /// <summary>
        /// Displays the &quot;About&quot; dialog of this user control.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(-552)]
        public virtual extern void AboutBox();

        /// <summary>
        /// Read-only integer fetched from the COM object on every get; it has no setter, so it can
        /// only be read. It is declared only as an explicit ICalibration member and has no public
        /// counterpart in this class, so it is reached through an interface reference, e.g.
        /// ((ICalibration)cal).MilID, while cal.MilID on the class type does not compile.
        /// </summary>
        extern int Matrox.ActiveMIL.Calibration.ICalibration.MilID {
            // The bindable flag marks the property for COM data binding, where clients may be told
            // when it changes; the getter itself is still a direct call into the COM object, and a
            // failing HRESULT from that call reaches the caller as an exception rather than as a
            // return value.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// Sets the name associated with the calibration object
        /// </summary>
        [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FHidden | global::System.Runtime.InteropServices.TypeLibFuncFlags.FNonBrowsable)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void Matrox.ActiveMIL.Calibration.ICalibration.Name_Deprecated([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string retval);

        /// <summary>
        /// Retrieves the name associated with the calibration object
        /// </summary>
        [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FHidden | global::System.Runtime.InteropServices.TypeLibFuncFlags.FNonBrowsable)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        extern string Matrox.ActiveMIL.Calibration.ICalibration.Name_Deprecated();

        /// <summary>
        /// Boolean switch stored in the COM object, with both a getter and a setter. Like the other
        /// explicit members in this class, it is reachable only through an ICalibration reference.
        /// In COM interop a bool crosses as VARIANT_BOOL, so true travels as -1 and false as 0.
        /// </summary>
        extern bool Matrox.ActiveMIL.Calibration.ICalibration.AutomaticAllocation {
            // Reading the flag is a fresh call into the COM object each time, so the returned
            // value reflects the object's current state; it is never a copy kept on the managed
            // side.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The In attribute on the setter parameter means the value is marshaled one way only,
            // into the COM object. If the object rejects the assignment, the failure HRESULT
            // surfaces as an exception thrown from the setter, and the caller's variable is left
            // unchanged.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }

        /// <summary>
        /// Boolean property with get and set that is held inside the COM object. Nothing here ties
        /// it to CanChangePropertyNow or to any other member; any interaction between them is
        /// decided inside the COM object.
        /// </summary>
        extern bool Matrox.ActiveMIL.Calibration.ICalibration.PropertyValidation {
            // A bindable getter, so data-bound clients can track the value; each read crosses into
            // the COM object, which means that polling it inside a tight loop repeats that
            // cross-boundary call on every iteration.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The setter sends the bool in only. A true written here reaches the COM object as
            // VARIANT_BOOL -1, and any rejection comes back as a thrown exception rather than a
            // silent no-op.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }

        /// <summary>
        /// Read-only state flag reported by the COM object; no setter is declared, so managed code
        /// cannot force the value and can only observe what the object reports after its calls run.
        /// </summary>
        extern bool Matrox.ActiveMIL.Calibration.ICalibration.IsAllocated {
            // Each get asks the COM object afresh, so a value read before a call that changes the
            // object's state does not update itself afterwards; read it again once such a call has
            // returned.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// Read-only flag, hidden from browsing tools by the flags below but still fully callable
        /// through an ICalibration reference. It has no setter, so only calls into the COM object
        /// can change what it reports.
        /// </summary>
        extern bool Matrox.ActiveMIL.Calibration.ICalibration.IsCalibrated {
            // FHidden and FNonBrowsable only affect how tools list the member, keeping it out of
            // object browsers and property grids; they change neither binding nor behaviour, so
            // code that names the property still compiles and runs.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FHidden | global::System.Runtime.InteropServices.TypeLibFuncFlags.FNonBrowsable)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// Enum-typed mode held by the COM object. C# lets any integer be cast to an enum, so
        /// (CalCalibrationModeConstants)12345 compiles and is passed as 12345; nothing here checks
        /// the range, and only the COM object can reject it.
        /// </summary>
        extern Matrox.ActiveMIL.Calibration.CalCalibrationModeConstants Matrox.ActiveMIL.Calibration.ICalibration.CalibrationMode {
            // A bindable getter that returns the enum as the COM object reports it; a value that
            // matches no declared member still comes back as that raw integer, so a switch over
            // the enum needs a default branch to cover it.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The setter marshals the enum's underlying integer into the COM object; a rejected
            // mode surfaces as an exception here, and whatever the object held before that call
            // stays in place.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }

        /// <summary>
        /// Boolean get/set stored in the COM object. Nothing in this class links it to the Modified
        /// method; whatever effect one has on the other happens inside the COM object.
        /// </summary>
        extern bool Matrox.ActiveMIL.Calibration.ICalibration.TransformCacheEnabled {
            // Reads the current flag straight from the COM object; the bindable flag only
            // advertises the property for data binding and adds no managed-side caching.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Writes the flag in one direction; as a VARIANT_BOOL, false is sent as 0. An error
            // HRESULT from the COM object is raised as an exception at this assignment.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }

        /// <summary>
        /// Hidden and non-browsable enum property typed by CalOldConstants, with get and set. It is
        /// usable from code through an ICalibration reference even though tools do not list it. Its
        /// values are not checked against the enum's members before they cross into the COM object.
        /// </summary>
        extern Matrox.ActiveMIL.Calibration.CalOldConstants Matrox.ActiveMIL.Calibration.ICalibration.OutputCoordinateSystem {
            // The getter hands back whatever integer the COM object holds, cast to
            // CalOldConstants; it is hidden from browsers, but calls to it still work normally.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FHidden | global::System.Runtime.InteropServices.TypeLibFuncFlags.FNonBrowsable)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Assigning this hidden property passes the enum's integer to the COM object unchecked
            // on the managed side; only the COM object decides whether the value is accepted or an
            // exception is thrown.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FHidden | global::System.Runtime.InteropServices.TypeLibFuncFlags.FNonBrowsable)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }

        /// <summary>
        /// Read-only property that returns a sub-object as an ICalibrationResults interface. The
        /// caller gets a runtime-callable wrapper around whatever interface pointer the COM object
        /// hands back, so members called on it also go to native code.
        /// </summary>
        extern Matrox.ActiveMIL.Calibration.ICalibrationResults Matrox.ActiveMIL.Calibration.ICalibration.Results {
            // Marshaling as Interface means the returned pointer is wrapped for managed use; a
            // null pointer from the COM object arrives as a null reference, so check for null
            // before dereferencing. NonBrowsable keeps the property out of property grids only.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FNonBrowsable)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// Read-only accessor for a grid sub-object typed as ICalibrationGrid. There is no setter,
        /// so the sub-object cannot be replaced from here; changes go through the members of the
        /// returned interface instead.
        /// </summary>
        extern Matrox.ActiveMIL.Calibration.ICalibrationGrid Matrox.ActiveMIL.Calibration.ICalibration.Grid {
            // Each read asks the COM object for the interface again. Whether repeated reads yield
            // the same underlying object is up to the COM object, so code should not rely on
            // reference equality between two reads.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FNonBrowsable)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// Read-only accessor returning an ICalibrationRelativeOrigin sub-object from the COM
        /// object; like the other sub-object properties, it is exposed only through the
        /// ICalibration interface.
        /// </summary>
        extern Matrox.ActiveMIL.Calibration.ICalibrationRelativeOrigin Matrox.ActiveMIL.Calibration.ICalibration.RelativeOrigin {
            // The return is marshaled as a COM interface pointer and wrapped on arrival; a null
            // pointer becomes null, and an error HRESULT becomes an exception before any wrapper
            // is created.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FNonBrowsable)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// Read-only accessor for an ICalibrationToolPosition sub-object. Settings made through the
        /// returned wrapper act on the COM object's state and do not pass through this class.
        /// </summary>
        extern Matrox.ActiveMIL.Calibration.ICalibrationToolPosition Matrox.ActiveMIL.Calibration.ICalibration.ToolPosition {
            // Marshaled as an interface pointer on return and hidden from property browsers by
            // FNonBrowsable, so it stays reachable from code but is not shown in a grid.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FNonBrowsable)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// Read-only accessor for an ICalibrationPoints sub-object supplied by the COM object.
        /// Nothing here connects it to CalibratePoints; any link between the point set and that
        /// method exists only inside the COM object.
        /// </summary>
        extern Matrox.ActiveMIL.Calibration.ICalibrationPoints Matrox.ActiveMIL.Calibration.ICalibration.CalibrationPoints {
            // The interface pointer returned by the COM object is wrapped in a runtime-callable
            // wrapper; a null return gives null, and the wrapper's lifetime follows normal managed
            // reference rules.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FNonBrowsable)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// Allocates the calibration
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void Matrox.ActiveMIL.Calibration.ICalibration.Allocate();

        /// <summary>
        /// Frees the calibration
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void Matrox.ActiveMIL.Calibration.ICalibration.Free();

        /// <summary>
        /// Gets general parameters of the calibration
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]
        extern object Matrox.ActiveMIL.Calibration.ICalibration.Inquire([global::System.Runtime.InteropServices.In]Matrox.ActiveMIL.Calibration.CalInquireAndControlConstants ParamToInquire);

        /// <summary>
        /// Controls general parameters of the calibration
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void Matrox.ActiveMIL.Calibration.ICalibration.Control([global::System.Runtime.InteropServices.In]Matrox.ActiveMIL.Calibration.CalInquireAndControlConstants ControlType, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object ControlValue);

        /// <summary>
        /// Flushes the transform cache - programmer should call method each time any
        ///                     properties of the grid, calibration plane or camera model are modified.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void Matrox.ActiveMIL.Calibration.ICalibration.Modified([global::System.Runtime.InteropServices.In]int ModificationType = 268435456);

        /// <summary>
        /// Calibrates a coordinate space from an image of a calibration grid
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void Matrox.ActiveMIL.Calibration.ICalibration.CalibrateGrid([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object SourceImage, [global::System.Runtime.InteropServices.In]bool InvertYAxis = false);

        /// <summary>
        /// Calibrates a coordinate space from points on the calibration grid
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void Matrox.ActiveMIL.Calibration.ICalibration.CalibratePoints();

        /// <summary>
        /// Corrects a distorted image using the calibration information
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void Matrox.ActiveMIL.Calibration.ICalibration.CorrectImage([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object SourceImage, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object DestinationImage, [global::System.Runtime.InteropServices.In]Matrox.ActiveMIL.Calibration.CalInterpolationModeConstants InterpolationMode = Matrox.ActiveMIL.Calibration.CalInterpolationModeConstants.calNearestNeighbor, [global::System.Runtime.InteropServices.In]Matrox.ActiveMIL.Calibration.CalOverscanModeConstants OverscanMode = Matrox.ActiveMIL.Calibration.CalOverscanModeConstants.calOverscanEnable);

        /// <summary>
        /// Loads the calibration from a file.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void Matrox.ActiveMIL.Calibration.ICalibration.Load([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName = "");

        /// <summary>
        /// Save the calibration to a file.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void Matrox.ActiveMIL.Calibration.ICalibration.Save([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName = "");

        /// <summary>
        /// Converts a coordinate in the pixel coordinate system to the world coordinate system
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void Matrox.ActiveMIL.Calibration.ICalibration.ConvertCoordinatePixelToWorld([global::System.Runtime.InteropServices.In]double X, [global::System.Runtime.InteropServices.In]double Y, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out]ref double ResultX, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out]ref double ResultY);

        /// <summary>
        /// Converts a coordinate in the world coordinate system to the pixel coordinate system
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void Matrox.ActiveMIL.Calibration.ICalibration.ConvertCoordinateWorldToPixel([global::System.Runtime.InteropServices.In]double X, [global::System.Runtime.InteropServices.In]double Y, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out]ref double ResultX, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out]ref double ResultY);

        /// <summary>
        /// Converts coordinates in the pixel coordinate system to the world coordinate system
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void Matrox.ActiveMIL.Calibration.ICalibration.ConvertResultPixelToWorld([global::System.Runtime.InteropServices.In]Matrox.ActiveMIL.Calibration.CalConvertResultTypeConstants ResultType, [global::System.Runtime.InteropServices.In]double InputResult, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out]ref double OutputResult);

        /// <summary>
        /// Converts coordinates in the world coordinate system to the pixel coordinate system
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void Matrox.ActiveMIL.Calibration.ICalibration.ConvertResultWorldToPixel([global::System.Runtime.InteropServices.In]Matrox.ActiveMIL.Calibration.CalConvertResultTypeConstants ResultType, [global::System.Runtime.InteropServices.In]double InputResult, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out]ref double OutputResult);

        /// <summary>
        /// Hidden, non-browsable string property with get and set, exchanged with the COM object as
        /// a BSTR in both directions. It can be called through an ICalibration reference even
        /// though tools do not list it.
        /// </summary>
        extern string Matrox.ActiveMIL.Calibration.ICalibration.ScriptText {
            // The BSTR returned by the COM object is converted into a managed string; a null BSTR
            // comes back as null, so callers that need text should handle that case.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FHidden | global::System.Runtime.InteropServices.TypeLibFuncFlags.FNonBrowsable)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The setter converts the managed string to a BSTR and passes it in only; assigning
            // null sends a null BSTR, and any rejection from the COM object is raised as an
            // exception.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FHidden | global::System.Runtime.InteropServices.TypeLibFuncFlags.FNonBrowsable)]
            [param: global::System.Runtime.InteropServices.In]
            [param: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// Hidden, read-only property returning an object marshaled from IDispatch. The result is
        /// typed only as object, so callers must cast it or call it late-bound; no particular
        /// interface is promised here.
        /// </summary>
        extern object Matrox.ActiveMIL.Calibration.ICalibration.Script {
            // Marshaling as IDispatch means the COM object hands back a dispatch pointer, which
            // arrives as a runtime-callable wrapper or as null when the pointer is null.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FHidden | global::System.Runtime.InteropServices.TypeLibFuncFlags.FNonBrowsable)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// Displays a property page dialog box that can be used to view or change properties of the object.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void Matrox.ActiveMIL.Calibration.ICalibration.ShowPropertyPages([global::System.Runtime.InteropServices.In]Matrox.ActiveMIL.Calibration.CalPropertyPagesConstants Pages = Matrox.ActiveMIL.Calibration.CalPropertyPagesConstants.calAllPropertyPages, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Caption = "", [global::System.Runtime.InteropServices.In]int hWndParent = 0, [global::System.Runtime.InteropServices.In]bool Reserved = true);

        /// <summary>
        /// Returns whether the specified propertyname can be changed right now. This is useful if the property is visible and methods such as PutXXX would otherwise fail due to the unavailable property.
        /// </summary>
        [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern bool Matrox.ActiveMIL.Calibration.ICalibration.CanChangePropertyNow([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string PropertyName);

        /// <summary>
        /// Converts coordinates in the pixel coordinate system to the world coordinate system
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void Matrox.ActiveMIL.Calibration.ICalibration.ConvertCoordinateListPixelToWorld([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object SourceArrayX, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object SourceArrayY, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] ref object ResultArrayX, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] ref object ResultArrayY);

        /// <summary>
        /// Converts coordinates in the world coordinate system to the pixel coordinate system
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void Matrox.ActiveMIL.Calibration.ICalibration.ConvertCoordinateListWorldToPixel([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object SourceArrayX, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object SourceArrayY, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] ref object ResultArrayX, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] ref object ResultArrayY);

        /// <summary>
        /// Object-typed property with get and set, exchanged with the COM object as an IDispatch
        /// pointer. Any managed object assigned must be exposable through IDispatch for the
        /// marshaling to succeed.
        /// </summary>
        extern object Matrox.ActiveMIL.Calibration.ICalibration.OwnerSystem {
            // The getter returns the dispatch pointer held by the COM object, wrapped for managed
            // use, or null when none is set; NonBrowsable hides it from property grids only.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FNonBrowsable)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The setter marshals the assigned object in as IDispatch; null passes a null dispatch
            // pointer, and whether the COM object accepts that is decided on the native side, with
            // failure thrown as an exception.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FNonBrowsable)]
            [param: global::System.Runtime.InteropServices.In]
            [param: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// Bindable string property with get and set, carried as a BSTR. Nothing here keeps it in
        /// step with OwnerSystem; any connection between the name and the object is handled by the
        /// COM object.
        /// </summary>
        extern string Matrox.ActiveMIL.Calibration.ICalibration.OwnerSystemName {
            // Reads the name as a BSTR from the COM object and converts it to a managed string; a
            // null BSTR becomes a null string rather than an empty one.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Writes the name into the COM object as a BSTR in one direction only; an empty string
            // and null marshal differently, as an empty BSTR and a null BSTR respectively.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [param: global::System.Runtime.InteropServices.In]
            [param: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// Loads the calibration from a stream.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void Matrox.ActiveMIL.Calibration.ICalibration.LoadStream([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [global::System.Runtime.InteropServices.In]Matrox.ActiveMIL.Calibration.CalStreamTypeConstants StreamType);

        /// <summary>
        /// Returns the size in bytes of the save stream
        /// </summary>
        [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern int Matrox.ActiveMIL.Calibration.ICalibration.StreamSize(double Version);

        /// <summary>
        /// Save the calibration to a stream.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void Matrox.ActiveMIL.Calibration.ICalibration.SaveStream([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [global::System.Runtime.InteropServices.In]Matrox.ActiveMIL.Calibration.CalStreamTypeConstants StreamType, [global::System.Runtime.InteropServices.In]double Version = 2.68435456E+08);

        /// <summary>
        /// Enum-typed algorithm choice stored in the COM object. The enum is passed as its integer
        /// with no managed range check, so the COM object is the only place an invalid choice is
        /// caught.
        /// </summary>
        extern Matrox.ActiveMIL.Calibration.CalCalibrationAlgorithmConstants Matrox.ActiveMIL.Calibration.ICalibration.CalibrationAlgorithm {
            // Returns the algorithm value currently held by the COM object; the bindable flag lets
            // data-bound clients follow changes, and reading it has no side effect on the managed
            // side.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The setter sends the enum integer in only; an error from the COM object arrives as
            // an exception thrown by the assignment itself, not at some later call.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// Enum-typed output unit setting with get and set, held in the COM object. Casting an
        /// arbitrary integer to CalOutputUnitConstants compiles, and the value crosses unchecked
        /// until the COM object sees it.
        /// </summary>
        extern Matrox.ActiveMIL.Calibration.CalOutputUnitConstants Matrox.ActiveMIL.Calibration.ICalibration.OutputUnits {
            // Bindable getter; each read returns the unit setting as an enum cast from the integer
            // the COM object reports, with no translation applied on the managed side.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Passes the chosen unit to the COM object in one direction. Whether changing it
            // alters values already produced by earlier calls is decided by the COM object, not
            // here.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// Read-only accessor for a coordinate-system sub-object typed as
        /// ICalibrationCoordinateSystem. It has no setter, so configuration happens through the
        /// returned wrapper's own members.
        /// </summary>
        extern Matrox.ActiveMIL.Calibration.ICalibrationCoordinateSystem Matrox.ActiveMIL.Calibration.ICalibration.CoordinateSystem {
            // Unlike the other sub-object getters, this one carries the bindable flag; the return
            // is still marshaled as an interface pointer, and null arrives as null.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// Double-valued property with get and set held in the COM object. Any double, including
        /// NaN, infinities, zero or negative numbers, passes through unchanged; only the COM object
        /// can reject it.
        /// </summary>
        extern double Matrox.ActiveMIL.Calibration.ICalibration.CCDAspectRatio {
            // Returns the stored double as the COM object reports it; the bindable flag only
            // advertises the property for data binding and has no effect on the value returned.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Sends the double in only. Assigning 0.0 or double.NaN is not blocked on the managed
            // side; an exception appears here only if the COM object returns an error.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// Enum-typed plane setting with get and set in the COM object; its integer value crosses
        /// the boundary without a managed-side check against the declared enum members.
        /// </summary>
        extern Matrox.ActiveMIL.Calibration.CalCalibrationPlaneConstants Matrox.ActiveMIL.Calibration.ICalibration.CalibrationPlane {
            // Bindable getter returning the current plane value from the COM object, cast back to
            // CalCalibrationPlaneConstants even if the integer matches no declared member.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Assigns the plane value in one direction; a rejection from the COM object surfaces
            // as an exception, and the previously stored value is whatever the object kept.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// Boolean get/set held in the COM object. Nothing in this class couples it to ToolPosition
        /// or any other sub-object; any such effect happens on the native side.
        /// </summary>
        extern bool Matrox.ActiveMIL.Calibration.ICalibration.LinkToolAndCameraEnabled {
            // Reads the flag directly from the COM object, marshaled back from VARIANT_BOOL, where
            // any non-zero value reads as true.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Writes the flag in only, as VARIANT_BOOL -1 for true or 0 for false; a failing
            // HRESULT turns into an exception at this assignment.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// Double-valued property with get and set stored in the COM object. No bounds are applied
        /// here, so a value such as -1e300 reaches the COM object as written.
        /// </summary>
        extern double Matrox.ActiveMIL.Calibration.ICalibration.DistortionRadial1 {
            // Bindable getter; the returned double is exactly what the COM object reports, with no
            // rounding or unit conversion on the managed side.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // One-way setter for the double; any validation is done by the COM object, and an
            // error it reports becomes an exception thrown here.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// Double-valued property with get and set held in the COM object; zero, negative and NaN
        /// values are all forwarded unchanged, so any check on them happens natively.
        /// </summary>
        extern double Matrox.ActiveMIL.Calibration.ICalibration.FocalLength {
            // Returns the current double from the COM object on each read; nothing is cached, so
            // two reads can differ if another call changed the object in between.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Sends the new double into the COM object only; if the object refuses it, the
            // assignment throws and the caller sees no partial update from the managed side.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// Double-valued property with get and set in the COM object, paired by name with
        /// PrincipalPointY; each is set by its own call, so setting both takes two separate calls.
        /// </summary>
        extern double Matrox.ActiveMIL.Calibration.ICalibration.PrincipalPointX {
            // Bindable getter returning the stored double; reading this property leaves
            // PrincipalPointY untouched and does not read it.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Writes only this one coordinate into the COM object. Between this call and the
            // matching PrincipalPointY assignment, the object holds the new value for this one
            // alongside the old value for the other.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// Double-valued property with get and set, the partner by name of PrincipalPointX; it is
        /// read and written independently through its own calls into the COM object.
        /// </summary>
        extern double Matrox.ActiveMIL.Calibration.ICalibration.PrincipalPointY {
            // Returns this one stored double from the COM object each time it is read, with no
            // managed-side cache.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // One-way setter; the value is forwarded unchecked, and an error from the COM object
            // is thrown as an exception at the assignment.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// Read-only enum property reported by the COM object. With no setter it reflects only what
        /// the object's own calls produce, and an integer outside CalCalibrationStatusConstants
        /// still comes back cast to that type.
        /// </summary>
        extern Matrox.ActiveMIL.Calibration.CalCalibrationStatusConstants Matrox.ActiveMIL.Calibration.ICalibration.CalibrationStatus {
            // Bindable getter; each read asks the COM object for the current status, so read it
            // again after any call that may change the object's state.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// Convert coordinates from one coordinate system to another.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void Matrox.ActiveMIL.Calibration.ICalibration.ConvertCoordinate3dList([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Image, [global::System.Runtime.InteropServices.In]Matrox.ActiveMIL.Calibration.CalCoordinateSystemConstants SourceCoordinateSystem, [global::System.Runtime.InteropServices.In]Matrox.ActiveMIL.Calibration.CalCoordinateSystemConstants DestinationCoordinateSystem, [global::System.Runtime.InteropServices.In]Matrox.ActiveMIL.Calibration.CalConvertCoordinateSystemModeConstants Mode, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object SourceArrayX, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object SourceArrayY, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object SourceArrayZ, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] ref object ResultArrayX, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] ref object ResultArrayY, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] ref object ResultArrayZ);

        /// <summary>
        /// Enum-typed property with get and set, the last of the explicit ICalibration members. Its
        /// integer is passed to and from the COM object with no managed-side check against the
        /// declared values.
        /// </summary>
        extern Matrox.ActiveMIL.Calibration.CalForegroundPixelValueConstants Matrox.ActiveMIL.Calibration.ICalibration.ForegroundPixelValue {
            // Bindable getter returning the value cast from the integer the COM object holds; an
            // undeclared integer survives the cast unchanged.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Sends the enum integer into the COM object in one direction; a value the object
            // refuses surfaces as an exception from this setter.
            [global::System.Runtime.InteropServices.TypeLibFuncAttribute(global::System.Runtime.InteropServices.TypeLibFuncFlags.FBindable)]
            [param: global::System.Runtime.InteropServices.In]
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// Displays the &quot;About&quot; dialog of this user control.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void Matrox.ActiveMIL.Calibration.ICalibration.AboutBox();
    }
}
