/*
 * A managed COM interop wrapper for a character recognition control that runs in a COM server.
 * Because the class is marked ComImport, none of its members have managed bodies: each one is
 * extern with InternalCall, and the runtime forwards each call to the COM object created from the
 * class GUID. The public virtual methods and the explicit ICharacterRecognition members declare
 * the same operations, while the properties can be reached only through an ICharacterRecognition
 * reference. The action methods return void, so their outcome has to be read back through Inquire
 * or the interface-valued properties.
 */
namespace Matrox.ActiveMIL.CharacterRecognition
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Guid acts as the class ID, so constructing this type with new makes the runtime create
    /// the registered COM object instead of running managed code. ClassInterface None stops the
    /// runtime from generating an extra class interface, so clients bind through the listed
    /// interfaces. ComSourceInterfaces names the event source interface, and the doubled null ends
    /// that list. That declaration is what lets the ICharacterRecognitionEvents_Event side attach
    /// managed handlers.
    /// </summary>
    [Guid("A0EEEC96-A7D2-11D1-9F0C-00608CC9F9FB"), TypeLibType((short) 0x26), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("Matrox.ActiveMIL.CharacterRecognition.ICharacterRecognitionEvents\0\0"), ComImport]
    public class MCharacterRecognitionClass : ICharacterRecognitionControl, MCharacterRecognition, ICharacterRecognitionEvents_Event, ICharacterRecognition
    {
        // Methods
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x440)]
        public virtual extern void Name_Deprecated([In, MarshalAs(UnmanagedType.BStr)] string retval);
        /// <summary>
        /// This overload shares dispatch ID 1 with the one above. That one takes the value in and
        /// this one returns it, so together they form the two halves of one COM property exposed as
        /// methods.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1), TypeLibFunc((short) 0x440), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string Name_Deprecated();
        /// <summary>
        /// Allocate and Free take no arguments, so any state they create or release stays inside
        /// the COM object; IsAllocated is the read-only way to check that state afterwards.
        /// </summary>
        [DispId(20), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Allocate();
        [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Free();
        /// <summary>
        /// The result is marshaled as a VARIANT, so the managed object's runtime type depends on
        /// which parameter is asked for and must be cast by the caller.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x16), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern object Inquire([In] OCRInquireAndControlConstants ParamToInquire);
        /// <summary>
        /// This pairs with Inquire through the same enum, and the value goes out as a VARIANT whose
        /// expected type depends on ControlType.
        /// </summary>
        [DispId(0x17), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Control([In] OCRInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
        /// <summary>
        /// The default 0x10000000 is sent when no argument is given; callers passing a different
        /// flag must know the values the COM side accepts.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x18)]
        public virtual extern void Modified([In] int ModificationType = 0x10000000);
        /// <summary>
        /// A default of 0 is what a caller gets by omitting the argument; the method returns
        /// nothing, so what it reads must be fetched afterwards.
        /// </summary>
        [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ReadString([In] int NumberOfCharacters = 0);
        /// <summary>
        /// The expected text is marshaled as a BSTR, and the outcome comes back through later reads
        /// rather than a return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1a)]
        public virtual extern void VerifyString([In, MarshalAs(UnmanagedType.BStr)] string ExpectedString);
        /// <summary>
        /// The size range on each axis is given as a minimum, a maximum and a step, passed as
        /// separate doubles for X and then Y, together with a sample string.
        /// </summary>
        [DispId(0x1b), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void CalibrateFont([In, MarshalAs(UnmanagedType.BStr)] string SampleString, [In] double MinimumSizeX, [In] double MaximumSizeX, [In] double StepX, [In] double MinimumSizeY, [In] double MaximumSizeY, [In] double StepY);
        /// <summary>
        /// Load and Save take a single path marshaled as a BSTR, and for both, failures surface as
        /// exceptions raised from the COM call, since there is no return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1c)]
        public virtual extern void Load([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1d)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// Every parameter has a default, so a call with no arguments passes all pages, an empty
        /// caption, a parent handle of 0 and true for Reserved.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x20)]
        public virtual extern void ShowPropertyPages([In] OCRPropertyPagesConstants Pages = OCRPropertyPagesConstants.ocrAllPropertyPages, [In, MarshalAs(UnmanagedType.BStr)] string Caption = "", [In] int hWndParent = 0, [In] bool Reserved = true);
        /// <summary>
        /// The bool return crosses the COM boundary under default interop marshaling, which for COM
        /// members is VARIANT_BOOL.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x40), DispId(0x23)]
        public virtual extern bool CanChangePropertyNow([In, MarshalAs(UnmanagedType.BStr)] string PropertyName);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x30)]
        public virtual extern void Preprocess();
        /// <summary>
        /// This takes the new type as an argument, while the OCRType property also has a setter
        /// that takes the same enum.
        /// </summary>
        [DispId(0x31), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ConvertOCRType([In] OCRTypeConstants NewType);
        /// <summary>
        /// The version argument is a double, the same type as SaveStream's Version parameter.
        /// </summary>
        [DispId(50), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)]
        public virtual extern int StreamSize(double Version);
        /// <summary>
        /// The first argument is a VARIANT passed by reference in both directions, so the COM side
        /// may replace what the caller passed; StreamType tells it how to treat that value.
        /// </summary>
        [DispId(0x33), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void LoadStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] OCRStreamTypeConstants StreamType);
        /// <summary>
        /// The omitted Version default is 2.68435456E+08, which is numerically 268435456, the same
        /// number as Modified's 0x10000000 default, written here as a double.
        /// </summary>
        [DispId(0x34), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SaveStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] OCRStreamTypeConstants StreamType, [In] double Version = 2.68435456E+08);
        /// <summary>
        /// The negative dispatch ID is a reserved standard ID rather than one from this control's
        /// own positive numbering.
        /// </summary>
        [DispId(-552), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AboutBox();
        /// <summary>
        /// From here on, the same operations are implemented explicitly for ICharacterRecognition,
        /// so calls made through that interface reference land on these declarations and not on the
        /// public virtual ones. Unlike those, these carry no DispId attributes.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x440)]
        extern void ICharacterRecognition.Name_Deprecated([In, MarshalAs(UnmanagedType.BStr)] string retval);
        /// <summary>
        /// This is the explicit-interface getter half of Name_Deprecated, matching the public
        /// getter above.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [TypeLibFunc(0x440), MethodImpl(MethodImplOptions.InternalCall)]
        extern string ICharacterRecognition.Name_Deprecated();
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ICharacterRecognition.Allocate();
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ICharacterRecognition.Free();
        /// <summary>
        /// As in the public version, the result is a VARIANT that the caller must cast.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern object ICharacterRecognition.Inquire([In] OCRInquireAndControlConstants ParamToInquire);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ICharacterRecognition.Control([In] OCRInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
        /// <summary>
        /// The interface version keeps the same 0x10000000 default, so omitting the argument
        /// behaves the same either way the method is called.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ICharacterRecognition.Modified([In] int ModificationType = 0x10000000);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ICharacterRecognition.ReadString([In] int NumberOfCharacters = 0);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ICharacterRecognition.VerifyString([In, MarshalAs(UnmanagedType.BStr)] string ExpectedString);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ICharacterRecognition.CalibrateFont([In, MarshalAs(UnmanagedType.BStr)] string SampleString, [In] double MinimumSizeX, [In] double MaximumSizeX, [In] double StepX, [In] double MinimumSizeY, [In] double MaximumSizeY, [In] double StepY);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ICharacterRecognition.Load([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ICharacterRecognition.Save([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// Optional parameter defaults are copied here because C# applies them from the declaration
        /// the call is compiled against.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ICharacterRecognition.ShowPropertyPages([In] OCRPropertyPagesConstants Pages = OCRPropertyPagesConstants.ocrAllPropertyPages, [In, MarshalAs(UnmanagedType.BStr)] string Caption = "", [In] int hWndParent = 0, [In] bool Reserved = true);
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x40)]
        extern bool ICharacterRecognition.CanChangePropertyNow([In, MarshalAs(UnmanagedType.BStr)] string PropertyName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ICharacterRecognition.Preprocess();
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ICharacterRecognition.ConvertOCRType([In] OCRTypeConstants NewType);
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)]
        extern int ICharacterRecognition.StreamSize(double Version);
        /// <summary>
        /// This keeps the same by-reference VARIANT, so a value replaced by the COM side is visible
        /// to the caller through the interface too.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ICharacterRecognition.LoadStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] OCRStreamTypeConstants StreamType);
        /// <summary>
        /// The double Version default matches the public overload.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ICharacterRecognition.SaveStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] OCRStreamTypeConstants StreamType, [In] double Version = 2.68435456E+08);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ICharacterRecognition.AboutBox();

        // Properties
        extern bool ICharacterRecognition.AutomaticAllocation { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] [param: In] set; }
        /// <summary>
        /// Every property in this block is an explicit ICharacterRecognition member with extern
        /// accessors, so code holding a MCharacterRecognitionClass reference must cast to that
        /// interface to reach any of them.
        /// </summary>
        extern bool ICharacterRecognition.PropertyValidation { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] [param: In] set; }
        /// <summary>
        /// This has only a getter, so the allocation state can be read here but changed only
        /// through Allocate and Free.
        /// </summary>
        extern bool ICharacterRecognition.IsAllocated { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] get; }
        /// <summary>
        /// OwnerSystem and Image exchange IDispatch objects, while OwnerSystemName and ImageName
        /// offer the same links as BSTR names.
        /// </summary>
        extern object ICharacterRecognition.OwnerSystem { [return: MarshalAs(UnmanagedType.IDispatch)] [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x400)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x400)] [param: In, MarshalAs(UnmanagedType.IDispatch)] set; }
        extern object ICharacterRecognition.Image { [return: MarshalAs(UnmanagedType.IDispatch)] [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x400)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x400)] [param: In, MarshalAs(UnmanagedType.IDispatch)] set; }
        extern OCRStringTypeConstants ICharacterRecognition.StringType { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] [param: In] set; }
        extern int ICharacterRecognition.MaximumStringLength { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] [param: In] set; }
        extern OCRForegroundPixelValueConstants ICharacterRecognition.ForegroundPixelValue { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] [param: In] set; }
        extern double ICharacterRecognition.AcceptanceThreshold { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] [param: In] set; }
        /// <summary>
        /// Constraints, TargetCharacter, Font, Results, SearchRegion and SearchAngle have only
        /// getters and hand back COM interfaces, so settings are changed on the returned object
        /// rather than by assigning a new one.
        /// </summary>
        extern IOCRConstraints ICharacterRecognition.Constraints { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x400)] get; }
        extern OCRHighLowConstants ICharacterRecognition.Speed { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] [param: In] set; }
        extern bool ICharacterRecognition.ContrastEnhancement { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x440)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x440)] [param: In] set; }
        extern bool ICharacterRecognition.StringLocation { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] [param: In] set; }
        extern IOCRTargetCharacter ICharacterRecognition.TargetCharacter { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x400)] get; }
        extern IOCRFont ICharacterRecognition.Font { [return: MarshalAs(UnmanagedType.Interface)] [TypeLibFunc(0x400), MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Results is read-only and typed IOCRResults, which is where the void read and verify
        /// methods leave something for the caller to inspect.
        /// </summary>
        extern IOCRResults ICharacterRecognition.Results { [return: MarshalAs(UnmanagedType.Interface)] [TypeLibFunc(0x400), MethodImpl(MethodImplOptions.InternalCall)] get; }
        extern bool ICharacterRecognition.ValidateStringEvent { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] [param: In] set; }
        extern RegionOfInterest ICharacterRecognition.SearchRegion { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x400)] get; }
        /// <summary>
        /// ScriptText is a BSTR with get and set, while Script returns only an IDispatch.
        /// </summary>
        extern string ICharacterRecognition.ScriptText { [return: MarshalAs(UnmanagedType.BStr)] [TypeLibFunc(0x440), MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x440)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        extern object ICharacterRecognition.Script { [return: MarshalAs(UnmanagedType.IDispatch)] [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x440)] get; }
        extern string ICharacterRecognition.OwnerSystemName { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        extern string ICharacterRecognition.ImageName { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        extern bool ICharacterRecognition.EnableBlankCharacters { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] [param: In] set; }
        /// <summary>
        /// NumberOfStrings is an int and StringsSeparatorCharacter is a BSTR, so the separator is
        /// passed as a string rather than a single char.
        /// </summary>
        extern int ICharacterRecognition.NumberOfStrings { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] [param: In] set; }
        extern string ICharacterRecognition.StringsSeparatorCharacter { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        extern OCRInterpolationModeConstants ICharacterRecognition.AngleInterpolationMode { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] [param: In] set; }
        extern bool ICharacterRecognition.EnableBrokenCharacters { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] [param: In] set; }
        extern bool ICharacterRecognition.EnableTouchingCharacters { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] [param: In] set; }
        extern int ICharacterRecognition.MorphologicFilteringIterations { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] [param: In] set; }
        extern int ICharacterRecognition.ThickeningIterations { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] [param: In] set; }
        /// <summary>
        /// This setter takes the same enum as ConvertOCRType.
        /// </summary>
        extern OCRTypeConstants ICharacterRecognition.OCRType { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] [param: In] set; }
        extern double ICharacterRecognition.Threshold { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] [param: In] set; }
        extern IOCRSearchAngle ICharacterRecognition.SearchAngle { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x400)] get; }
        /// <summary>
        /// This has only a getter, while Preprocess is the void operation it sits beside; callers
        /// can check it before deciding whether to call Preprocess.
        /// </summary>
        extern bool ICharacterRecognition.IsPreprocessed { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)] get; }
    }
}
