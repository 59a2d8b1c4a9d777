/*
 * Declares managed wrappers for a COM measurement control and its helper objects: a creatable
 * control class, an edge-result class and a measurement-list class, plus the integer constant sets
 * passed to them. No method body runs in managed code; each extern member marked InternalCall is
 * routed by the runtime's COM interop to the object created from its class's Guid. The enums
 * supply the codes given to Inquire, Control, Draw and ShowPropertyPages and the result types.
 * Several enums reuse the same numbers, so a value stored as an int cannot tell which named
 * constant produced it.
 */
namespace Matrox.ActiveMIL.Measurement
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    /// <summary>
    /// ComImport with this Guid makes new MMeasurementClass() create the COM object, and
    /// ClassInterfaceType.None means no class interface is generated, so members are reached
    /// through the listed interfaces or the public externs below. The ComSourceInterfaces string is
    /// a null-separated list ended by a double null; it names the event interface whose events
    /// IMeasurementEvents_Event exposes as .NET events. The type-library flags mark the coclass as
    /// creatable, licensed and a control.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("242F02F6-A862-11D1-9F0D-00608CC9F9FB")]
    [ComSourceInterfaces("Matrox.ActiveMIL.Measurement.IMeasurementEvents\0\0")]
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)]
    public class MMeasurementClass : IMeasurementControl, MMeasurement, IMeasurementEvents_Event, IMeasurement
    {
        /// <summary>
        /// This getter and the setter overload after it share DispId 2, one property split into two
        /// methods; BStr marshalling converts between the managed string and a COM BSTR.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable)]
		public virtual extern string Name_Deprecated();
		[DispId(2), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable)]
		public virtual extern void Name_Deprecated([MarshalAs(UnmanagedType.BStr), In] string retval);
        /// <summary>
        /// The public virtual externs carry DispIds for late-bound IDispatch calls, while a call
        /// made through an IMeasurement reference goes to the explicit implementations further down
        /// instead.
        /// </summary>
        [DispId(12), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Allocate();
        [DispId(13), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Free();
		/// <summary>
		/// UnmanagedType.Struct on an object return marshals a VARIANT, so the boxed value's
		/// runtime type depends on the parameter inquired and the caller must cast or convert it.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Struct)]
        [DispId(14), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern object Inquire([In] MeasInquireAndControlConstants ParamToInquire);
        /// <summary>
        /// ControlValue is also marshalled as a VARIANT, so a boxed int, double or string is passed
        /// with its own type; for a parameter with no named member, cast an int to
        /// MeasInquireAndControlConstants.
        /// </summary>
        [DispId(15), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Control([In] MeasInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
        /// <summary>
        /// The default 0x10000000 is the same number as MeasDefaultConstants.measDefault; optional
        /// values are compiled into each call site, so changing them here affects only code
        /// recompiled against this file.
        /// </summary>
        [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Modified([In] int ModificationType = 0x10000000);
        [DispId(0x11), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Calculate([In] int Index1 = 1, [In] int Index2 = 2);
        [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void FindMarker([In] int Index = 1);
        /// <summary>
        /// Pages is a bit set: measAllPropertyPages, 0xffffff, contains each of the 1, 2, 4 and 8
        /// page bits, so passing measGeneralPropertyPage | measMarkersPropertyPage (1 | 4 = 5)
        /// selects just those two pages.
        /// </summary>
        [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ShowPropertyPages([In] MeasPropertyPagesConstants Pages = MeasPropertyPagesConstants.measAllPropertyPages, [In, MarshalAs(UnmanagedType.BStr)] string Caption = "", [In] int hWndParent = 0, [In] bool Reserved = true);
        /// <summary>
        /// FHidden keeps this out of type-library browsers, but it stays callable; the property
        /// name travels as a BSTR.
        /// </summary>
        [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden)]
		public virtual extern bool CanChangePropertyNow([In, MarshalAs(UnmanagedType.BStr)] string PropertyName);
        /// <summary>
        /// DispId -552 is the standard DISPID_ABOUTBOX that containers invoke to show a control's
        /// About dialog.
        /// </summary>
        [DispId(-552), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AboutBox();
		/// <summary>
		/// Explicitly implemented members such as MilID are reachable only through an
		/// IMeasurement-typed reference, e.g. ((IMeasurement)m).MilID; FBindable marks properties
		/// that send change notifications to their container.
		/// </summary>
		extern int IMeasurement.MilID { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FBindable)] get; }
		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable)]
		extern void IMeasurement.Name_Deprecated([MarshalAs(UnmanagedType.BStr), In] string retval);
		[TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable), MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		extern string IMeasurement.Name_Deprecated();
		extern bool IMeasurement.AutomaticAllocation { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FBindable)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FBindable)] [param: In] set; }
		extern bool IMeasurement.PropertyValidation { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FBindable)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FBindable)] [param: In] set; }
		extern bool IMeasurement.IsAllocated { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FBindable)] get; }
		/// <summary>
		/// Markers, Results, MeasurementList and PixelAspectRatio come back as COM interface
		/// pointers, and FNonBrowsable keeps them out of property browsers.
		/// </summary>
		extern MeasurementMarkers IMeasurement.Markers { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)] [return: MarshalAs(UnmanagedType.Interface)] get; }
		extern MeasurementResults IMeasurement.Results { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)] [return: MarshalAs(UnmanagedType.Interface)] get; }
		/// <summary>
		/// OwnerSystem and Image are passed as IDispatch pointers, so any automation object can be
		/// assigned to them, whereas OwnerSystemName and ImageName below take plain BSTR strings.
		/// </summary>
		extern object IMeasurement.OwnerSystem { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)] [return: MarshalAs(UnmanagedType.IDispatch)] get; [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.IDispatch)] set; }
		extern object IMeasurement.Image { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)] [return: MarshalAs(UnmanagedType.IDispatch)] get; [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.IDispatch)] set; }
		extern MeasurementList IMeasurement.MeasurementList { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)] get; }
		extern MeasurementPixelAspectRatio IMeasurement.PixelAspectRatio { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)] [return: MarshalAs(UnmanagedType.Interface)] get; }
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IMeasurement.Allocate();
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IMeasurement.Free();
		[MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Struct)]
		extern object IMeasurement.Inquire([In] MeasInquireAndControlConstants ParamToInquire);
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IMeasurement.Control([In] MeasInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IMeasurement.Modified([In] int ModificationType = 0x10000000);
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IMeasurement.Calculate([In] int Index1 = 1, [In] int Index2 = 2);
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IMeasurement.FindMarker([In] int Index = 1);
		/// <summary>
		/// ScriptText is a BSTR property and Script an IDispatch object; both are hidden and
		/// non-browsable but still callable.
		/// </summary>
		extern string IMeasurement.ScriptText { [return: MarshalAs(UnmanagedType.BStr)] [TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable), MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
		extern object IMeasurement.Script { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IMeasurement.ShowPropertyPages([In] MeasPropertyPagesConstants Pages = MeasPropertyPagesConstants.measAllPropertyPages, [In, MarshalAs(UnmanagedType.BStr)] string Caption = "", [In] int hWndParent = 0, [In] bool Reserved = true);
		extern string IMeasurement.OwnerSystemName { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FBindable)] [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] [TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)] set; }
		extern string IMeasurement.ImageName { [return: MarshalAs(UnmanagedType.BStr)] [TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FBindable)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
		[TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall)]
		extern bool IMeasurement.CanChangePropertyNow([In, MarshalAs(UnmanagedType.BStr)] string PropertyName);
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IMeasurement.AboutBox();
    }
    /// <summary>
    /// measAll shares its value 0x40000000 with measDrawEdge2 and measEdge2, so an int holding it
    /// cannot tell which of them was meant.
    /// </summary>
    public enum MeasAllConstants
    {
        measAll = 0x40000000
    }
    /// <summary>
    /// 0x11000000 is also measAnyOrientation, measAnyStripeLocation and measAnyPolarity, so measAny
    /// cast to int fits wherever those enums are expected.
    /// </summary>
    public enum MeasAnyConstants
    {
        measAny = 0x11000000
    }
    /// <summary>
    /// The same number is the default ModificationType of Modified and the value of
    /// measStandardDeviation.
    /// </summary>
    public enum MeasDefaultConstants
    {
        measDefault = 0x10000000
    }
    /// <summary>
    /// Each member is a single distinct bit, so operations can be OR'ed and still be told apart;
    /// the enum has no [Flags], so ToString of measDrawEdges | measDrawLine prints 6 rather than
    /// the two names.
    /// </summary>
    public enum MeasDrawOperationConstants
    {
        measDrawRegion = 0x20,
        measDrawRegionCenter = 1,
        measDrawPosition = 0x40,
        measDrawPositionVariation = 0x10,
        measDrawWidth = 8,
        measDrawWidthVariation = 0x200,
        measDrawEdges = 4,
        measDrawEdgesProfile = 0x80,
        measDrawSpacing = 0x100,
        measDrawLine = 2,
        measDrawInRegion = 0x100000,
        /// <summary>
        /// Draws the segment between the two edges of a result (042 draws its measured distances
        /// with it); its bit is one no other operation uses.
        /// </summary>
        M_DISTANCE_SEGMENT = 0x400,
        measDrawEdge1 = 0x20000000,
        measDrawEdge2 = 0x40000000
    }
    public enum MeasFilterTypeConstants
    {
        measEuler = 0x806,
        measPrewitt = 0x900008,
        measShen = 0x802
    }
    public enum MeasInfiniteSlopeConstants
    {
        /// <summary>
        /// Equals int.MaxValue, 0x7fffffff.
        /// </summary>
        measInfiniteSlope = 0x7fffffff
    }
    /// <summary>
    /// Besides measNotApplicable only the marker settings the forms restore are named, so other
    /// parameters for Inquire and Control must be cast from int.
    /// </summary>
    public enum MeasInquireAndControlConstants
    {
        measNotApplicable = 0,
        /// <summary>
        /// A marker's settings, as the forms restore them (values chosen here; no caller casts a
        /// number): its box's centre, size and angle (degrees counter-clockwise, the box's X axis
        /// being the direction searched), the polarity of its first edge (a MeasMarkerPolarityConstants
        /// member) and the number of stripes it finds.
        /// </summary>
        measBoxCenterX = 1,
        measBoxCenterY = 2,
        measBoxSizeX = 3,
        measBoxSizeY = 4,
        measBoxAngle = 5,
        measPolarity = 6,
        measNumberOfStripes = 7
    }
    public enum MeasMarkerOrientationConstants
    {
        measHorizontal = 2,
        measVertical = 1,
        measAnyOrientation = 0x11000000
    }
    /// <summary>
    /// measPositive and measNegative are 2 and -2, so negating one gives the other;
    /// measSamePolarity, -1, equals MeasSameConstants.measSame.
    /// </summary>
    public enum MeasMarkerPolarityConstants
    {
        measPositive = 2,
        measNegative = -2,
        measAnyPolarity = 0x11000000,
        measOpposite = 3,
        measSamePolarity = -1
    }
    public enum MeasMarkerStripeLocationConstants
    {
        measInsideOf = 1,
        measOutsideOf = 0,
        measAnyStripeLocation = 0x11000000
    }
    public enum MeasMarkerTypeConstants
    {
        measPoint = 1,
        measEdge = 2,
        measStripe = 3
    }
    /// <summary>
    /// Names with the same numbers as members of the current enums, e.g. mMaximumPositionsX equals
    /// measMaximumPositionsX; because mPoint and mInsideOf are both 1 and several members are
    /// 0x11000000, Enum.ToString on such a value may return any of the names that share it.
    /// </summary>
    public enum MeasOldConstants
    {
        mPoint = 1,
        mEdge = 2,
        mStripe = 3,
        mAnyOrientation = 0x11000000,
        mInsideOf = 1,
        mOutsideOf = 0,
        mAnyStripeLocation = 0x11000000,
        mPositive = 2,
        mNegative = -2,
        mAnyPolarity = 0x11000000,
        mOpposite = 3,
        mSamePolarity = -1,
        mEdge1 = 0x20000000,
        mEdge2 = 0x40000000,
        mMaximumPositionsX = 0x101b400,
        mMaximumPositionsY = 0x201b400,
        mMinimumPositionsX = 0x101a400,
        mMinimumPositionsY = 0x201a400,
        mPositionVariations = 0x8000,
        mWidths = 0x10000,
        mWidthVariations = 0x20000,
        mSpacings = 0x200,
        mContrasts = 0x1000,
        mEdgeStrengths = 0x6400,
        mEdgeInsides = 0x80,
        mLineEquationIntercepts = 0x802000,
        mLineEquationSlopes = 0x801000,
        mDistances = 0x80000,
        mDistancesX = 0x81000,
        mDistancesY = 0x82000
    }
    public enum MeasPropertyPagesConstants
    {
        measGeneralPropertyPage = 1,
        measMeasurementListPropertyPage = 2,
        measMarkersPropertyPage = 4,
        measHistoryPropertyPage = 8,
        measAllPropertyPages = 0xffffff
    }
    /// <summary>
    /// The X and Y codes are a base code plus 0x1000000 or 0x2000000: measPositionMax 0x1b400 +
    /// 0x1000000 = 0x101b400, which is measMaximumPositionsX, and measSearchRegionCornerTopLeft
    /// 0x1f400 + 0x2000000 = 0x201f400, which is measSearchRegionCornerTopLeftY.
    /// </summary>
    public enum MeasResultTypeConstants
    {
        measEdge1 = 0x20000000,
        measEdge2 = 0x40000000,
        measScores = 0x1400,
        measPositionsX = 0x3400,
        measPositionsY = 0x4400,
        measMaximumPositionsX = 0x101b400,
        measMaximumPositionsY = 0x201b400,
        measMinimumPositionsX = 0x101a400,
        measMinimumPositionsY = 0x201a400,
        measPositionVariations = 0x8000,
        measOrientations = 0x2400,
        measWidths = 0x10000,
        measWidthVariations = 0x20000,
        measLengths = 0x2000,
        measSpacings = 0x200,
        measAngles = 0x800,
        measContrasts = 0x1000,
        measEdgeStrengths = 0x6400,
        measEdgeInsides = 0x80,
        measLineEquationIntercepts = 0x802000,
        measLineEquationSlopes = 0x801000,
        measDistances = 0x80000,
        /// <summary>
        /// measDistancesX and measDistancesY add 0x1000 and 0x2000 to measDistances, 0x80000.
        /// </summary>
        measDistancesX = 0x81000,
        measDistancesY = 0x82000,
        measSearchRegionCornerBottomLeft = 0x21400,
        measSearchRegionCornerBottomRight = 0x22400,
        measSearchRegionCornerTopLeft = 0x1f400,
        measSearchRegionCornerTopRight = 0x20400,
        measSearchRegionCornerBottomLeftX = 0x1021400,
        measSearchRegionCornerBottomRightX = 0x1022400,
        measSearchRegionCornerTopLeftX = 0x101f400,
        measSearchRegionCornerTopRightX = 0x1020400,
        measSearchRegionCornerBottomLeftY = 0x2021400,
        measSearchRegionCornerBottomRightY = 0x2022400,
        measSearchRegionCornerTopLeftY = 0x201f400,
        measSearchRegionCornerTopRightY = 0x2020400,
        measSearchRegionEdgeValues = 0x1c400,
        measSearchRegionEdgeValueNumber = 0x23400,
        measNumberOfEdgesOrStripes = 0x3f1,
        measPolarity = 0x4000,
        measPosition = 0x402,
        measPositionMin = 0x1a400,
        measPositionMax = 0x1b400,
        measTotalScore = 0x29400,
        measValidFlag = 0x1e400,
        /// <summary>
        /// measMinimum, measMaximum, measMean and measStandardDeviation are single bits;
        /// measMinimum's 0x2000000 is the same bit added in the Y codes above, and
        /// measStandardDeviation equals measDefault.
        /// </summary>
        measMaximum = 0x4000000,
        measMean = 0x8000000,
        measMinimum = 0x2000000,
        measStandardDeviation = 0x10000000
    }
    public enum MeasSameConstants
    {
        measSame = -1
    }
    public enum MeasStreamTypeConstants
    {
        measFile = 0x19,
        measMemory = 0x3b10
    }

    /// <summary>
    /// Another ComImport coclass: new MeasurementEdgeResultClass() creates the COM object by this
    /// Guid, and each extern forwards to it.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("7EB72815-EF5B-11D1-AC32-006008AB3788")]
    public class MeasurementEdgeResultClass : IMeasurementEdgeResult, MeasurementEdgeResult
    {
        /// <summary>
        /// The target is any IDispatch object passed as object, and Operation takes
        /// MeasDrawOperationConstants, whose single-bit members can be combined.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10)]
        public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MeasDrawOperationConstants Operation);
        /// <summary>
        /// DispIds 1 and 2 are set on both the property and its getter; there are no setters, so
        /// the positions can only be read.
        /// </summary>
        [DispId(1)]
        public virtual extern double PositionX { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(1), MethodImpl(MethodImplOptions.InternalCall)] get; }
        [DispId(2)]
        public virtual extern double PositionY { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(2), MethodImpl(MethodImplOptions.InternalCall)] get; }
    }
    public enum MeasurementErrorConstants
    {
        _errBeginningOfMeasurementErrorCodes = 0x3e8,
        /// <summary>
        /// errNoStatisticsResult, 0x3e9 (1001), is one above the 0x3e8 (1000) starting code.
        /// </summary>
        errNoStatisticsResult = 0x3e9
    }
    /// <summary>
    /// ComImport coclass whose SelectAll and DeselectAll are dispatched through DispIds 0x12 and
    /// 0x13.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), Guid("0F5E3E85-E129-11D1-9F46-00608CC9F9FB"), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class MeasurementListClass : IMeasurementList, MeasurementList
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x12)]
        public virtual extern void SelectAll();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x13)]
        public virtual extern void DeselectAll();
    }
}
