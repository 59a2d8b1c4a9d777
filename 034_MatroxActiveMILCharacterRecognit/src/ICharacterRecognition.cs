/*
 * Declares the managed view of a dual COM interface for a character-recognition object, so .NET
 * code can drive the native object through a runtime-callable wrapper. Callers configure it
 * through scalar and enum properties, reach sub-objects such as constraints, font, results and
 * search region through read-only interface getters, and invoke operations such as reading,
 * verifying, calibrating, loading and saving. Each member carries a dispatch identifier for
 * late-bound callers, while declaration order fixes the early-bound slot layout. Values cross the
 * boundary as BSTR strings, dispatch or interface pointers, plain numbers, or VARIANTs for the
 * untyped Inquire, Control and stream members.
 */
namespace Matrox.ActiveMIL.CharacterRecognition
{
    /// <summary>
    /// ComImport together with the Guid gives the interface its identity: casting a wrapped COM
    /// object to this type queries the native object for exactly this IID, so the Guid must not
    /// change. For a ComImport interface, early-bound calls use slots in declaration order. Members
    /// must therefore not be reordered, inserted in the middle or removed.
    /// </summary>
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.TypeLibType((System.Int16)4160), System.Runtime.InteropServices.Guid("A0EEEC94-A7D2-11D1-9F0C-00608CC9F9FB")]
    public interface ICharacterRecognition
    {
        
        /// <summary>
        /// This is the setter half of Name_Deprecated, written as a plain method that takes the new
        /// value. It shares DispId 1 with the getter overload below, and the two must keep this
        /// order so each stays in its slot.
        /// </summary>
        [System.Runtime.InteropServices.TypeLibFunc((System.Int16)1088)]
        [System.Runtime.InteropServices.DispId(1)]
        void Name_Deprecated([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string retval);
        
        /// <summary>
        /// This is the getter half of the same dispatch member. The marshaler converts the BSTR
        /// that the native side returns into a managed string.
        /// </summary>
        [System.Runtime.InteropServices.TypeLibFunc((System.Int16)1088)]
        [System.Runtime.InteropServices.DispId(1)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string Name_Deprecated();
        
        /// <summary>
        /// Each property repeats its DispId on the property and on both accessors, so late-bound
        /// and early-bound calls reach the same native member. Keeping get before set keeps the
        /// accessor slots in their declared order.
        /// </summary>
        [System.Runtime.InteropServices.DispId(2)]
        bool AutomaticAllocation
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            [System.Runtime.InteropServices.DispId(2)]
            get;
            // The In attribute marks the assigned value as flowing only into the native object;
            // nothing is copied back after the call.
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.DispId(2)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            set;
        }
        
        [System.Runtime.InteropServices.DispId(3)]
        bool PropertyValidation
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            [System.Runtime.InteropServices.DispId(3)]
            get;
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.DispId(3)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            set;
        }
        
        /// <summary>
        /// Only a getter is declared, so managed code can read this value but any assignment to it
        /// fails to compile.
        /// </summary>
        [System.Runtime.InteropServices.DispId(4)]
        bool IsAllocated
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            [System.Runtime.InteropServices.DispId(4)]
            get;
        }
        
        /// <summary>
        /// Both accessors marshal the value as an IDispatch pointer. Whatever is assigned is handed
        /// over as a dispatch pointer, and what is read back arrives as a late-bound wrapper typed
        /// only as object.
        /// </summary>
        [System.Runtime.InteropServices.DispId(5)]
        object OwnerSystem
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)1024)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            [System.Runtime.InteropServices.DispId(5)]
            get;
            [param: System.Runtime.InteropServices.In]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            [System.Runtime.InteropServices.DispId(5)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)1024)]
            set;
        }
        
        /// <summary>
        /// Image uses the same dispatch-pointer marshaling as OwnerSystem. The getter's result has
        /// no static type, so it must be cast or used late-bound.
        /// </summary>
        [System.Runtime.InteropServices.DispId(6)]
        object Image
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)1024)]
            [System.Runtime.InteropServices.DispId(6)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            get;
            [param: System.Runtime.InteropServices.In]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            [System.Runtime.InteropServices.DispId(6)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)1024)]
            set;
        }
        
        /// <summary>
        /// Enum-typed properties cross the boundary as their underlying integers. C# does not check
        /// enum values, so a number outside the declared constants reaches the native object
        /// unchanged.
        /// </summary>
        [System.Runtime.InteropServices.DispId(7)]
        OCRStringTypeConstants StringType
        {
            [System.Runtime.InteropServices.DispId(7)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            get;
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.DispId(7)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            set;
        }
        
        [System.Runtime.InteropServices.DispId(8)]
        int MaximumStringLength
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            [System.Runtime.InteropServices.DispId(8)]
            get;
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.DispId(8)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            set;
        }
        
        [System.Runtime.InteropServices.DispId(9)]
        OCRForegroundPixelValueConstants ForegroundPixelValue
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            [System.Runtime.InteropServices.DispId(9)]
            get;
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.DispId(9)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            set;
        }
        
        [System.Runtime.InteropServices.DispId(10)]
        double AcceptanceThreshold
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            [System.Runtime.InteropServices.DispId(10)]
            get;
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.DispId(10)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            set;
        }
        
        /// <summary>
        /// Only a getter is declared, and the result is a typed interface pointer. Callers
        /// configure the returned object through its own members; this interface offers no way to
        /// assign a different one.
        /// </summary>
        [System.Runtime.InteropServices.DispId(11)]
        IOCRConstraints Constraints
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)1024)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispId(11)]
            get;
        }
        
        [System.Runtime.InteropServices.DispId(12)]
        OCRHighLowConstants Speed
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            [System.Runtime.InteropServices.DispId(12)]
            get;
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.DispId(12)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            set;
        }
        
        /// <summary>
        /// ContrastEnhancement carries the same TypeLibFunc flag value as Name_Deprecated,
        /// ScriptText and Script, unlike the scalar properties around it. Changing that value
        /// alters how the type library presents the member, but not how calls are dispatched.
        /// </summary>
        [System.Runtime.InteropServices.DispId(13)]
        bool ContrastEnhancement
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)1088)]
            [System.Runtime.InteropServices.DispId(13)]
            get;
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.DispId(13)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)1088)]
            set;
        }
        
        [System.Runtime.InteropServices.DispId(14)]
        bool StringLocation
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            [System.Runtime.InteropServices.DispId(14)]
            get;
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.DispId(14)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            set;
        }
        
        /// <summary>
        /// TargetCharacter, like Font and Results below, is a getter-only typed interface pointer.
        /// The caller receives a wrapper for the native sub-object and works with it through that
        /// sub-interface's own members.
        /// </summary>
        [System.Runtime.InteropServices.DispId(15)]
        IOCRTargetCharacter TargetCharacter
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)1024)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispId(15)]
            get;
        }
        
        [System.Runtime.InteropServices.DispId(16)]
        IOCRFont Font
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)1024)]
            [System.Runtime.InteropServices.DispId(16)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        
        [System.Runtime.InteropServices.DispId(17)]
        IOCRResults Results
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)1024)]
            [System.Runtime.InteropServices.DispId(17)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        
        [System.Runtime.InteropServices.DispId(18)]
        bool ValidateStringEvent
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            [System.Runtime.InteropServices.DispId(18)]
            get;
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.DispId(18)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            set;
        }
        
        /// <summary>
        /// SearchRegion is typed as RegionOfInterest but is still marshaled as an interface
        /// pointer, and the getter is its only accessor.
        /// </summary>
        [System.Runtime.InteropServices.DispId(19)]
        RegionOfInterest SearchRegion
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)1024)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispId(19)]
            get;
        }
        
        /// <summary>
        /// Allocate takes no arguments and returns nothing. A failure HRESULT from the native
        /// method reaches managed code as an exception thrown by the wrapper, because this
        /// interface does not preserve signatures.
        /// </summary>
        [System.Runtime.InteropServices.DispId(20)]
        void Allocate();
        
        [System.Runtime.InteropServices.DispId(21)]
        void Free();
        
        /// <summary>
        /// The result is a VARIANT unpacked into object, so its runtime type depends on the
        /// inquired parameter and callers must cast it accordingly. Control below selects
        /// parameters from the same constants enum.
        /// </summary>
        [System.Runtime.InteropServices.DispId(22)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object Inquire([System.Runtime.InteropServices.In] Matrox.ActiveMIL.CharacterRecognition.OCRInquireAndControlConstants ParamToInquire);
        
        /// <summary>
        /// ControlValue is packed into a VARIANT from whatever managed value is passed, so it must
        /// be a type the marshaler can convert, such as a number, bool or string.
        /// </summary>
        [System.Runtime.InteropServices.DispId(23)]
        void Control([System.Runtime.InteropServices.In] Matrox.ActiveMIL.CharacterRecognition.OCRInquireAndControlConstants ControlType, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object ControlValue);
        
        /// <summary>
        /// When the argument is omitted, the C# compiler writes the default constant into each
        /// calling site. Changing the default here affects only callers that are recompiled.
        /// </summary>
        [System.Runtime.InteropServices.DispId(24)]
        void Modified([System.Runtime.InteropServices.In] int ModificationType = 268435456);
        
        /// <summary>
        /// Omitting the count makes the calling site pass 0.
        /// </summary>
        [System.Runtime.InteropServices.DispId(25)]
        void ReadString([System.Runtime.InteropServices.In] int NumberOfCharacters = 0);
        
        /// <summary>
        /// The expected text crosses as a BSTR, and passing null hands the native side a null BSTR
        /// pointer.
        /// </summary>
        [System.Runtime.InteropServices.DispId(26)]
        void VerifyString([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ExpectedString);
        
        /// <summary>
        /// The sample text is followed by two triples of doubles: minimum, maximum and step for X,
        /// then the same three for Y. All are positional, so swapping the axes or the order within
        /// a triple still compiles but delivers the wrong values.
        /// </summary>
        [System.Runtime.InteropServices.DispId(27)]
        void CalibrateFont([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string SampleString, [System.Runtime.InteropServices.In] double MinimumSizeX, [System.Runtime.InteropServices.In] double MaximumSizeX, [System.Runtime.InteropServices.In] double StepX, [System.Runtime.InteropServices.In] double MinimumSizeY, [System.Runtime.InteropServices.In] double MaximumSizeY, [System.Runtime.InteropServices.In] double StepY);
        
        /// <summary>
        /// The file name is passed as a BSTR and interpreted by the native object, so relative
        /// paths are resolved there rather than by any managed path logic.
        /// </summary>
        [System.Runtime.InteropServices.DispId(28)]
        void Load([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// Save marshals its file name the same way as Load.
        /// </summary>
        [System.Runtime.InteropServices.DispId(29)]
        void Save([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// ScriptText exchanges text as a BSTR, while Script below returns a dispatch object; both
        /// use the same TypeLibFunc flag value as Name_Deprecated.
        /// </summary>
        [System.Runtime.InteropServices.DispId(30)]
        string ScriptText
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)1088)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.InteropServices.DispId(30)]
            get;
            [param: System.Runtime.InteropServices.In]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.InteropServices.DispId(30)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)1088)]
            set;
        }
        
        [System.Runtime.InteropServices.DispId(31)]
        object Script
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)1088)]
            [System.Runtime.InteropServices.DispId(31)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            get;
        }
        
        /// <summary>
        /// All four parameters have call-site defaults: a bare call passes ocrAllPropertyPages, an
        /// empty caption, zero for hWndParent and true for Reserved. hWndParent is a plain int, so
        /// an IntPtr window handle must be converted to int before it is passed.
        /// </summary>
        [System.Runtime.InteropServices.DispId(32)]
        void ShowPropertyPages([System.Runtime.InteropServices.In] Matrox.ActiveMIL.CharacterRecognition.OCRPropertyPagesConstants Pages = Matrox.ActiveMIL.CharacterRecognition.OCRPropertyPagesConstants.ocrAllPropertyPages, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Caption = "", [System.Runtime.InteropServices.In] int hWndParent = 0, [System.Runtime.InteropServices.In] bool Reserved = true);
        
        /// <summary>
        /// OwnerSystemName names the owner as a BSTR string, a counterpart to the dispatch-pointer
        /// OwnerSystem property.
        /// </summary>
        [System.Runtime.InteropServices.DispId(33)]
        string OwnerSystemName
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.InteropServices.DispId(33)]
            get;
            [param: System.Runtime.InteropServices.In]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.InteropServices.DispId(33)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            set;
        }
        
        /// <summary>
        /// ImageName works the same way alongside Image, exchanging a BSTR string instead of a
        /// dispatch pointer.
        /// </summary>
        [System.Runtime.InteropServices.DispId(34)]
        string ImageName
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            [System.Runtime.InteropServices.DispId(34)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [param: System.Runtime.InteropServices.In]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.InteropServices.DispId(34)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            set;
        }
        
        /// <summary>
        /// The property name goes across as a BSTR, and the native result comes back converted to a
        /// managed bool.
        /// </summary>
        [System.Runtime.InteropServices.DispId(35)]
        [System.Runtime.InteropServices.TypeLibFunc((System.Int16)64)]
        bool CanChangePropertyNow([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string PropertyName);
        
        [System.Runtime.InteropServices.DispId(36)]
        bool EnableBlankCharacters
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            [System.Runtime.InteropServices.DispId(36)]
            get;
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.DispId(36)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            set;
        }
        
        [System.Runtime.InteropServices.DispId(37)]
        int NumberOfStrings
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            [System.Runtime.InteropServices.DispId(37)]
            get;
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.DispId(37)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            set;
        }
        
        /// <summary>
        /// The separator is typed as a string rather than a char, so nothing on the managed side
        /// restricts it to a single character.
        /// </summary>
        [System.Runtime.InteropServices.DispId(38)]
        string StringsSeparatorCharacter
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.InteropServices.DispId(38)]
            get;
            [param: System.Runtime.InteropServices.In]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.InteropServices.DispId(38)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            set;
        }
        
        [System.Runtime.InteropServices.DispId(39)]
        OCRInterpolationModeConstants AngleInterpolationMode
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            [System.Runtime.InteropServices.DispId(39)]
            get;
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.DispId(39)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            set;
        }
        
        [System.Runtime.InteropServices.DispId(40)]
        bool EnableBrokenCharacters
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            [System.Runtime.InteropServices.DispId(40)]
            get;
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.DispId(40)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            set;
        }
        
        [System.Runtime.InteropServices.DispId(41)]
        bool EnableTouchingCharacters
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            [System.Runtime.InteropServices.DispId(41)]
            get;
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.DispId(41)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            set;
        }
        
        [System.Runtime.InteropServices.DispId(42)]
        int MorphologicFilteringIterations
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            [System.Runtime.InteropServices.DispId(42)]
            get;
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.DispId(42)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            set;
        }
        
        [System.Runtime.InteropServices.DispId(43)]
        int ThickeningIterations
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            [System.Runtime.InteropServices.DispId(43)]
            get;
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.DispId(43)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            set;
        }
        
        [System.Runtime.InteropServices.DispId(44)]
        OCRTypeConstants OCRType
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            [System.Runtime.InteropServices.DispId(44)]
            get;
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.DispId(44)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            set;
        }
        
        [System.Runtime.InteropServices.DispId(45)]
        double Threshold
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            [System.Runtime.InteropServices.DispId(45)]
            get;
            [param: System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.DispId(45)]
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            set;
        }
        
        [System.Runtime.InteropServices.DispId(46)]
        IOCRSearchAngle SearchAngle
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)1024)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispId(46)]
            get;
        }
        
        /// <summary>
        /// IsPreprocessed has only a getter. Managed code can read it but cannot assign it.
        /// </summary>
        [System.Runtime.InteropServices.DispId(47)]
        bool IsPreprocessed
        {
            [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
            [System.Runtime.InteropServices.DispId(47)]
            get;
        }
        
        [System.Runtime.InteropServices.DispId(48)]
        void Preprocess();
        
        /// <summary>
        /// NewType is an enum value passed as its integer, just as the OCRType property setter
        /// passes its value.
        /// </summary>
        [System.Runtime.InteropServices.DispId(49)]
        void ConvertOCRType([System.Runtime.InteropServices.In] Matrox.ActiveMIL.CharacterRecognition.OCRTypeConstants NewType);
        
        /// <summary>
        /// Version has no In attribute, unlike the other value parameters. A double passed by value
        /// still marshals only inward, so the call behaves the same either way.
        /// </summary>
        [System.Runtime.InteropServices.TypeLibFunc((System.Int16)4)]
        [System.Runtime.InteropServices.DispId(50)]
        int StreamSize(double Version);
        
        /// <summary>
        /// The first argument is a by-ref VARIANT marked both In and Out. Whatever object the
        /// caller supplies is sent in, and the variable may hold a different object when the call
        /// returns. StreamType travels alongside it as a plain enum integer.
        /// </summary>
        [System.Runtime.InteropServices.DispId(51)]
        void LoadStream([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [System.Runtime.InteropServices.In] Matrox.ActiveMIL.CharacterRecognition.OCRStreamTypeConstants StreamType);
        
        /// <summary>
        /// SaveStream uses the same by-ref VARIANT as LoadStream, so after the call the caller
        /// should read the variable back rather than rely on the object it passed in. If Version is
        /// omitted, the default is inserted at the calling site.
        /// </summary>
        [System.Runtime.InteropServices.DispId(52)]
        void SaveStream([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [System.Runtime.InteropServices.In] Matrox.ActiveMIL.CharacterRecognition.OCRStreamTypeConstants StreamType, [System.Runtime.InteropServices.In] double Version = 268435456);
        
        /// <summary>
        /// -552 is the standard OLE dispatch identifier reserved for an About box. Containers can
        /// therefore invoke this member by that identifier without knowing the rest of the
        /// interface.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-552)]
        void AboutBox();
    }
}
