/*
 * Declares a .NET view of a COM registration control and its element objects, plus the integer
 * constant sets their methods take. Every member of the two classes is extern, so the runtime
 * forwards each call to the COM object. ComImport makes constructing a class create that object
 * from the class Guid. Marshalling attributes turn strings into BSTRs and object arguments into
 * VARIANTs. MRegistrationClass exposes its methods twice: publicly with dispatch ids, and again as
 * explicit IRegistration members. Its properties appear only in the explicit form. The enums carry
 * no behaviour, and each value crosses COM as its plain integer.
 */
namespace Matrox.ActiveMIL.Registration {
    using System;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ComSourceInterfaces takes source interface names separated and ended by null characters,
    /// which is why the single name ends in two of them. FCanCreate, FLicensed and FControl only
    /// record type library flags for the coclass and add no .NET code.
    /// </summary>
    [ComImport()]
    [Guid("5FC4313F-560E-11DA-9BC5-00123F70602D")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)]
    [ComSourceInterfaces("Matrox.ActiveMIL.Registration.IRegistrationEvents\0\0")]
    public class MRegistrationClass : IRegistrationControl, MRegistration, IRegistrationEvents_Event, IRegistration {
        
        /// <summary>
        /// Both Name_Deprecated overloads share dispatch id 2, one sending a string and one
        /// returning it, so they address the same member of the control.
        /// </summary>
        [DispId(2)]
        [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable | TypeLibFuncFlags.FHidden)]
        public virtual extern void Name_Deprecated([In()] [MarshalAs(UnmanagedType.BStr)] string retval) ;
        
        [DispId(2)]
        [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable | TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string Name_Deprecated() ;
        
        /// <summary>
        /// Allocate and Free take no arguments and return nothing. A failing HRESULT from the COM
        /// object surfaces as a COMException rather than as a return code.
        /// </summary>
        [DispId(9)]
        public virtual extern void Allocate() ;
        
        [DispId(10)]
        public virtual extern void Free() ;
        
        /// <summary>
        /// The result is a VARIANT boxed as object, so the caller casts it to the type that fits
        /// the parameter asked for. RegInquireAndControlConstants names only zero, so other
        /// parameter codes are passed as cast integers.
        /// </summary>
        [DispId(11)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Inquire([In()] RegInquireAndControlConstants ParamToInquire) ;
        
        /// <summary>
        /// ControlValue is marshalled as a VARIANT, and its .NET type decides the VARIANT type the
        /// control receives: an int becomes VT_I4, a double VT_R8 and null VT_EMPTY.
        /// </summary>
        [DispId(12)]
        public virtual extern void Control([In()] RegInquireAndControlConstants ControlType, [In()] [MarshalAs(UnmanagedType.Struct)] object ControlValue) ;
        
        /// <summary>
        /// When ModificationType is omitted, the calling compiler inserts
        /// (int)RegDefaultConstants.regDefault, which is 268435456, the same number as
        /// RegInterpolationModeConstants.regInterpolationDefault.
        /// </summary>
        [DispId(13)]
        public virtual extern void Modified([In()] int ModificationType = (int)RegDefaultConstants.regDefault) ;
        
        /// <summary>
        /// Each page constant is a distinct power of two from 1 to 64. The default,
        /// regAllPropertyPages, is 16777215, which has the low 24 bits set and so includes all
        /// seven; OR-ing regGeneralPropertyPage and regMosaicPropertyPage gives 9. The defaults for
        /// Caption, hWndParent and Reserved are compiled into each call site.
        /// </summary>
        [DispId(16)]
        public virtual extern void ShowPropertyPages([In()] RegPropertyPagesConstants Pages = RegPropertyPagesConstants.regAllPropertyPages, [In()] [MarshalAs(UnmanagedType.BStr)] string Caption = "", [In()] int hWndParent = 0, [In()] bool Reserved = true) ;
        
        /// <summary>
        /// FHidden only hides this method from type library browsers, and it stays callable from
        /// .NET.
        /// </summary>
        [DispId(17)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern bool CanChangePropertyNow([In()] [MarshalAs(UnmanagedType.BStr)] string PropertyName) ;
        
        [DispId(23)]
        [TypeLibFunc(TypeLibFuncFlags.FBindable)]
        public virtual extern int StreamSize([In()] double Version) ;
        
        /// <summary>
        /// SourceObjectsArray is a VARIANT, so a .NET object[] crosses as a SAFEARRAY of VARIANTs
        /// holding the element objects as they are.
        /// </summary>
        [DispId(25)]
        public virtual extern void Calculate([In()] [MarshalAs(UnmanagedType.Struct)] object SourceObjectsArray) ;
        
        [DispId(26)]
        public virtual extern void Load([In()] [MarshalAs(UnmanagedType.BStr)] string FileName) ;
        
        [DispId(27)]
        public virtual extern void Save([In()] [MarshalAs(UnmanagedType.BStr)] string FileName) ;
        
        /// <summary>
        /// ArrayOfBytesOrFileName is a VARIANT passed by reference in both directions, so after the
        /// call the variable may hold a different object than the caller put in.
        /// </summary>
        [DispId(28)]
        public virtual extern void LoadStream([In()] [Out()] [MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In()] RegStreamTypeConstants StreamType) ;
        
        /// <summary>
        /// As with LoadStream, the first argument is in/out, so anything the control writes into it
        /// is visible to the caller afterwards. Version is a double passed by value.
        /// </summary>
        [DispId(29)]
        public virtual extern void SaveStream([In()] [Out()] [MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In()] RegStreamTypeConstants StreamType, [In()] double Version) ;
        
        /// <summary>
        /// ResultX and ResultY are refs, so the caller's variables must be definitely assigned
        /// before the call. Both coordinate systems are plain ints, so RegCoordinateSystemConstants
        /// or RegTargetCoordinateSystemConstants values need an explicit cast.
        /// </summary>
        [DispId(30)]
        public virtual extern void ConvertCoordinate([In()] int SourceCoordinateSystem, [In()] int DestinationCoordinateSystem, [In()] double X, [In()] double Y, [In()] [Out()] ref double ResultX, [In()] [Out()] ref double ResultY) ;
        
        /// <summary>
        /// The result arrays come back as VARIANTs in the ref objects, to be cast to whatever array
        /// type the control placed there.
        /// </summary>
        [DispId(31)]
        public virtual extern void ConvertCoordinateList([In()] int SourceCoordinateSystem, [In()] int DestinationCoordinateSystem, [In()] [MarshalAs(UnmanagedType.Struct)] object SourceArrayX, [In()] [MarshalAs(UnmanagedType.Struct)] object SourceArrayY, [In()] [Out()] [MarshalAs(UnmanagedType.Struct)] ref object ResultArrayX, [In()] [Out()] [MarshalAs(UnmanagedType.Struct)] ref object ResultArrayY) ;
        
        /// <summary>
        /// DestinationImage is marshalled as IDispatch, so it must be an object that exposes a
        /// dispatch interface. SourceImagesArray goes across as a VARIANT.
        /// </summary>
        [DispId(32)]
        public virtual extern void ComposeMosaic([In()] [MarshalAs(UnmanagedType.Struct)] object SourceImagesArray, [In()] [MarshalAs(UnmanagedType.IDispatch)] object DestinationImage) ;
        
        /// <summary>
        /// -552 is the standard DISPID_ABOUTBOX, which ActiveX containers call to show a control's
        /// About dialog.
        /// </summary>
        [DispId(-552)]
        public virtual extern void AboutBox() ;
        
        /// <summary>
        /// MilID has only a getter and exists here solely as an explicit IRegistration member, so
        /// it is read through an interface reference, e.g. ((IRegistration)control).MilID.
        /// </summary>
        extern int IRegistration.MilID {
            [TypeLibFunc(TypeLibFuncFlags.FBindable)]
            get;
        }
        
        /// <summary>
        /// These explicit members mirror the public methods above but carry no DispId. Calls
        /// through an IRegistration reference bind here, while calls on the class variable bind to
        /// the public versions.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable | TypeLibFuncFlags.FHidden)]
        extern void IRegistration.Name_Deprecated([In()] [MarshalAs(UnmanagedType.BStr)] string retval) ;
        
        [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable | TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IRegistration.Name_Deprecated() ;
        
        /// <summary>
        /// FBindable on each accessor marks the property as bindable in the type library. It is
        /// metadata only and adds no .NET code.
        /// </summary>
        extern bool IRegistration.AutomaticAllocation {
            [TypeLibFunc(TypeLibFuncFlags.FBindable)]
            get;
            [TypeLibFunc(TypeLibFuncFlags.FBindable)]
            [param: In()]
            set;
        }
        
        extern bool IRegistration.PropertyValidation {
            [TypeLibFunc(TypeLibFuncFlags.FBindable)]
            get;
            [TypeLibFunc(TypeLibFuncFlags.FBindable)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// IsAllocated has no setter, so allocation state can't be written from .NET through this
        /// property.
        /// </summary>
        extern bool IRegistration.IsAllocated {
            [TypeLibFunc(TypeLibFuncFlags.FBindable)]
            get;
        }
        
        /// <summary>
        /// Both accessors marshal as IDispatch, so a value set must expose a dispatch interface,
        /// and the value read back arrives as an untyped object.
        /// </summary>
        extern object IRegistration.OwnerSystem {
            [return: MarshalAs(UnmanagedType.IDispatch)]
            [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
            get;
            [param: In()]
            [param: MarshalAs(UnmanagedType.IDispatch)]
            [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
            set;
        }
        
        extern string IRegistration.OwnerSystemName {
            [return: MarshalAs(UnmanagedType.BStr)]
            [TypeLibFunc(TypeLibFuncFlags.FBindable)]
            get;
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            [TypeLibFunc(TypeLibFuncFlags.FBindable)]
            set;
        }
        
        /// <summary>
        /// The getter returns a COM interface pointer wrapped in a runtime callable wrapper typed
        /// RegistrationResults, and there is no setter.
        /// </summary>
        extern RegistrationResults IRegistration.Results {
            [return: MarshalAs(UnmanagedType.Interface)]
            [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
            get;
        }
        
        extern void IRegistration.Allocate() ;
        
        extern void IRegistration.Free() ;
        
        [return: MarshalAs(UnmanagedType.Struct)]
        extern object IRegistration.Inquire([In()] RegInquireAndControlConstants ParamToInquire) ;
        
        extern void IRegistration.Control([In()] RegInquireAndControlConstants ControlType, [In()] [MarshalAs(UnmanagedType.Struct)] object ControlValue) ;
        
        extern void IRegistration.Modified([In()] int ModificationType = (int)RegDefaultConstants.regDefault) ;
        
        /// <summary>
        /// ScriptText is a hidden BSTR property with a getter and setter, while Script further down
        /// only returns an IDispatch object.
        /// </summary>
        extern string IRegistration.ScriptText {
            [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable | TypeLibFuncFlags.FHidden)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable | TypeLibFuncFlags.FHidden)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        extern object IRegistration.Script {
            [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable | TypeLibFuncFlags.FHidden)]
            [return: MarshalAs(UnmanagedType.IDispatch)]
            get;
        }
        
        extern void IRegistration.ShowPropertyPages([In()] RegPropertyPagesConstants Pages = RegPropertyPagesConstants.regAllPropertyPages, [In()] [MarshalAs(UnmanagedType.BStr)] string Caption = "", [In()] int hWndParent = 0, [In()] bool Reserved = true) ;
        
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern bool IRegistration.CanChangePropertyNow([In()] [MarshalAs(UnmanagedType.BStr)] string PropertyName) ;
        
        /// <summary>
        /// The enum marshals as its int, so any integer cast to RegAccuracyConstants, such as 2
        /// between the named 1 and 3, reaches the control without a .NET-side check.
        /// </summary>
        extern RegAccuracyConstants IRegistration.Accuracy {
            [TypeLibFunc(TypeLibFuncFlags.FBindable)]
            get;
            [TypeLibFunc(TypeLibFuncFlags.FBindable)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// LocationDelta and MinimumOverlap are plain doubles, and no range is checked on this side
        /// before the value is sent.
        /// </summary>
        extern double IRegistration.LocationDelta {
            [TypeLibFunc(TypeLibFuncFlags.FBindable)]
            get;
            [TypeLibFunc(TypeLibFuncFlags.FBindable)]
            [param: In()]
            set;
        }
        
        extern double IRegistration.MinimumOverlap {
            [TypeLibFunc(TypeLibFuncFlags.FBindable)]
            get;
            [TypeLibFunc(TypeLibFuncFlags.FBindable)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Read-only. The object arrives as a runtime callable wrapper typed RegistrationElements,
        /// and its COM reference is released by the runtime or by Marshal.ReleaseComObject.
        /// </summary>
        extern RegistrationElements IRegistration.RegistrationElements {
            [return: MarshalAs(UnmanagedType.Interface)]
            [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
            get;
        }
        
        /// <summary>
        /// RegRegistrationTypeConstants names only regRegistrationTypeCorrelation (1), the one
        /// value a caller can pass without a cast.
        /// </summary>
        extern RegRegistrationTypeConstants IRegistration.RegistrationType {
            [TypeLibFunc(TypeLibFuncFlags.FBindable)]
            get;
            [TypeLibFunc(TypeLibFuncFlags.FBindable)]
            [param: In()]
            set;
        }
        
        [TypeLibFunc(TypeLibFuncFlags.FBindable)]
        extern int IRegistration.StreamSize([In()] double Version) ;
        
        /// <summary>
        /// RegTransformationTypeConstants names 1, 2, 3 and 5 but not 4, so a cast 4 hands the
        /// control a number with no name here.
        /// </summary>
        extern RegTransformationTypeConstants IRegistration.TransformationType {
            [TypeLibFunc(TypeLibFuncFlags.FBindable)]
            get;
            [TypeLibFunc(TypeLibFuncFlags.FBindable)]
            [param: In()]
            set;
        }
        
        extern void IRegistration.Calculate([In()] [MarshalAs(UnmanagedType.Struct)] object SourceObjectsArray) ;
        
        extern void IRegistration.Load([In()] [MarshalAs(UnmanagedType.BStr)] string FileName) ;
        
        extern void IRegistration.Save([In()] [MarshalAs(UnmanagedType.BStr)] string FileName) ;
        
        extern void IRegistration.LoadStream([In()] [Out()] [MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In()] RegStreamTypeConstants StreamType) ;
        
        extern void IRegistration.SaveStream([In()] [Out()] [MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In()] RegStreamTypeConstants StreamType, [In()] double Version) ;
        
        extern void IRegistration.ConvertCoordinate([In()] int SourceCoordinateSystem, [In()] int DestinationCoordinateSystem, [In()] double X, [In()] double Y, [In()] [Out()] ref double ResultX, [In()] [Out()] ref double ResultY) ;
        
        extern void IRegistration.ConvertCoordinateList([In()] int SourceCoordinateSystem, [In()] int DestinationCoordinateSystem, [In()] [MarshalAs(UnmanagedType.Struct)] object SourceArrayX, [In()] [MarshalAs(UnmanagedType.Struct)] object SourceArrayY, [In()] [Out()] [MarshalAs(UnmanagedType.Struct)] ref object ResultArrayX, [In()] [Out()] [MarshalAs(UnmanagedType.Struct)] ref object ResultArrayY) ;
        
        extern void IRegistration.ComposeMosaic([In()] [MarshalAs(UnmanagedType.Struct)] object SourceImagesArray, [In()] [MarshalAs(UnmanagedType.IDispatch)] object DestinationImage) ;
        
        /// <summary>
        /// regScoreTypeNone is 134217728, the same integer as RegIndexConstants.regIndexContext, so
        /// the control receives identical values for both.
        /// </summary>
        extern RegScoreTypeConstants IRegistration.ScoreType {
            [TypeLibFunc(TypeLibFuncFlags.FBindable)]
            get;
            [TypeLibFunc(TypeLibFuncFlags.FBindable)]
            [param: In()]
            set;
        }
        
        extern void IRegistration.AboutBox() ;
    }
    /// <summary>
    /// Each enum here has int as its underlying type, so only the number crosses COM and the enum
    /// type is lost. Identical numbers under different names, such as regAll and regIndexAll
    /// (1073741824), are therefore indistinguishable to the receiver.
    /// </summary>
    public enum RegAccuracyConstants {
        
        regAccuracyLow = 1,
        
        regAccuracyHigh = 3,
    }
    
    public enum RegAlignmentConstants {
        
        regAlignLeft = 1073741840,
        
        regAlignTop = 1073741841,
    }
    
    public enum RegAllConstants {
        
        regAll = 1073741824,
    }
    
    public enum RegCoordinateSystemConstants {
        
        regCoordinateSystemMosaic = 1073741826,
        
        regCoordinateSystemGlobal = 33554432,
    }
    
    public enum RegDefaultConstants {
        
        regDefault = 268435456,
    }
    
    /// <summary>
    /// regDrawResultBox here and regDrawResultsBoxes below are both 32.
    /// </summary>
    public enum RegDrawResultOperationConstants {
        
        regDrawResultBox = 32,
    }
    
    public enum RegDrawResultsOperationConstants {
        
        regDrawResultsBoxes = 32,
    }
    
    public enum RegIndexConstants {
        
        regIndexContext = 134217728,
        
        regIndexGeneral = 536870912,
        
        regIndexAll = 1073741824,
    }
    
    public enum RegInquireAndControlConstants {
        
        regNotApplicable = 0,
    }
    
    public enum RegInterpolationModeConstants {
        
        regInterpolationNearestNeighbor = 64,
        
        regInterpolationBilinear = 8,
        
        regInterpolationBicubic = 16,
        
        regInterpolationDefault = 268435456,
    }
    
    /// <summary>
    /// These values run consecutively from 1 to 5 rather than being powers of two, so OR-ing two of
    /// them yields another member or an unnamed value; for example 1 | 2 gives 3, regLastImage.
    /// </summary>
    public enum RegMosaicCompositionConstants {
        
        regSuperResolution = 1,
        
        regFirstImage = 2,
        
        regLastImage = 3,
        
        regAverageImage = 4,
        
        regFusionImage = 5,
    }
    
    /// <summary>
    /// regOverscanDefault is 0, so it is also what default(RegOverscanModeConstants) and any unset
    /// field of this type hold.
    /// </summary>
    public enum RegOverscanModeConstants {
        
        regOverscanDefault = 0,
        
        regOverscanEnable = 32768,
        
        regOverscanDisable = 524288,
        
        regOverscanClear = 128,
    }
    
    /// <summary>
    /// regPointSpreadDisable is the only negative value among these enums, and it still crosses COM
    /// as a plain signed int.
    /// </summary>
    public enum RegPointSpreadFunctionConstants {
        
        regPointSpreadDisable = -9999,
        
        regPointSpreadCircular = 1,
        
        regPointSpreadGaussian = 2053,
    }
    
    public enum RegPropertyPagesConstants {
        
        regGeneralPropertyPage = 1,
        
        regAttributesPropertyPage = 2,
        
        regRegistrationElementsPropertyPage = 4,
        
        regMosaicPropertyPage = 8,
        
        regDrawingParametersPropertyPage = 16,
        
        regSuperResolutionPropertyPage = 32,
        
        regHistoryPropertyPage = 64,
        
        regAllPropertyPages = 16777215,
    }
    
    /// <summary>
    /// regRegistrationStatusSuccess is 0, which equals default(RegRegistrationStatusConstants), so
    /// an uninitialised status variable reads as success.
    /// </summary>
    public enum RegRegistrationStatusConstants {
        
        regRegistrationStatusSuccess = 0,
        
        regRegistrationStatusFailure = 1,
    }
    
    public enum RegRegistrationTypeConstants {
        
        regRegistrationTypeCorrelation = 1,
    }
    
    /// <summary>
    /// regGeneralScore is regScore (5120) plus 536870912, the value of
    /// RegIndexConstants.regIndexGeneral. Likewise regGeneralRegistrationStatus is
    /// regRegistrationStatus (4096) plus the same 536870912.
    /// </summary>
    public enum RegResultTypeConstants {
        
        regGeneralScore = 536876032,
        
        regGeneralRegistrationStatus = 536875008,
        
        regScore = 5120,
        
        regRegistrationStatus = 4096,
        
        regMosaicOffsetX = 6,
        
        regMosaicOffsetY = 7,
        
        regMosaicSizeX = 9,
        
        regMosaicSizeY = 10,
        
        regPositionX = 13312,
        
        regPositionY = 17408,
        
        regTransformedUpperLeftX = 23,
        
        regTransformedUpperLeftY = 24,
        
        regTransformedUpperRightX = 25,
        
        regTransformedUpperRightY = 26,
        
        regTransformedBottomLeftX = 27,
        
        regTransformedBottomLeftY = 28,
        
        regTransformedBottomRightX = 29,
        
        regTransformedBottomRightY = 30,
    }
    
    public enum RegScoreTypeConstants {
        
        regScoreTypeNone = 134217728,
        
        regScoreTypeCorrelation = 1,
    }
    
    /// <summary>
    /// These are the two values LoadStream and SaveStream accept for StreamType without a cast.
    /// </summary>
    public enum RegStreamTypeConstants {
        
        regMemory = 15120,
        
        regFile = 25,
    }
    
    /// <summary>
    /// regGlobal equals RegCoordinateSystemConstants.regCoordinateSystemGlobal (33554432), and
    /// regPreviousImage and regNextImage are consecutive integers.
    /// </summary>
    public enum RegTargetCoordinateSystemConstants {
        
        regPreviousImage = 1073741827,
        
        regNextImage = 1073741828,
        
        regGlobal = 33554432,
    }
    
    /// <summary>
    /// This enum mixes small values (1, 2) with single-bit values: 2097152, 8388608 and 16777216
    /// are 2^21, 2^23 and 2^24.
    /// </summary>
    public enum RegTargetTransformationTypeConstants {
        
        regTranslationXY = 1,
        
        regTranslationXYAngle = 2,
        
        regWarpPolynomial = 2097152,
        
        regWarp4Corner = 8388608,
        
        regWarp4CornerReverse = 16777216,
    }
    
    public enum RegTransformationTypeConstants {
        
        regTransformationTypeTranslation = 1,
        
        regTransformationTypeTranslationRotation = 2,
        
        regTransformationTypeTranslationRotationScale = 3,
        
        regTransformationTypePerspective = 5,
    }
    
    /// <summary>
    /// A second creatable coclass with its own Guid and two members. Its type library flags mark it
    /// only as creatable, not as licensed or as a control.
    /// </summary>
    [ComImport()]
    [Guid("5FC43143-560E-11DA-9BC5-00123F70602D")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class RegistrationElementClass : IRegistrationElement, RegistrationElement {
        
        /// <summary>
        /// Here Control is dispatch id 5 and Inquire is 6, whereas MRegistrationClass uses 12 and
        /// 11. Each call is routed by the id declared on the class it is made through.
        /// </summary>
        [DispId(5)]
        public virtual extern void Control([In()] RegInquireAndControlConstants ControlType, [In()] [MarshalAs(UnmanagedType.Struct)] object ControlValue) ;
        
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Inquire([In()] RegInquireAndControlConstants ParamToInquire) ;
    }
}
