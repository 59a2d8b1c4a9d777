/*
 * Wraps a native edge-finding COM object as a .NET class. Every member is an extern InternalCall
 * stub, so each method call, property read and assignment is passed by the runtime straight to the
 * native object created from the class Guid. The class declares no fields, so allocation state,
 * settings, results and the modification count all live on the native side. This class adds no
 * validation or ordering of its own. The same operations appear twice: as public virtual members
 * carrying DispIds, and as explicit IEdgeFinder implementations without DispIds, so a caller
 * holding either the class or the IEdgeFinder interface reaches the same native methods.
 */
namespace Matrox.ActiveMIL.EdgeFinder
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport makes `new MEdgeFinderClass()` activate the registered COM class with this Guid;
    /// if that class is not registered, construction throws a COMException. ClassInterface 0 means
    /// no extra class interface is generated. ComSourceInterfaces lists the event source interface
    /// in its null-separated form, and IEdgeFinderEvents_Event is what lets C# code add and remove
    /// handlers for those events.
    /// </summary>
    [Guid("DDB937A1-0D5C-48E4-B798-42FC14A150A9"), TypeLibType((short) 38), ClassInterface((short) 0), ComSourceInterfaces("Matrox.ActiveMIL.EdgeFinder.IEdgeFinderEvents\0\0"), ComImport]
    public class MEdgeFinderClass : IEdgeFinderControl, MEdgeFinder, IEdgeFinderEvents_Event, IEdgeFinder
    {
        /// <summary>
        /// The result comes back as a VARIANT unboxed to object. Its runtime type depends on which
        /// constant was asked for, so the caller must cast it to match that parameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public extern virtual object Inquire([In] EdgeInquireAndControlConstants ParamToInquire);
        /// <summary>
        /// ControlValue is marshaled as a VARIANT, so its VARIANT type follows the managed value:
        /// an int becomes a 4-byte integer and a double an 8-byte real. The native side decides
        /// whether that type fits the chosen ControlType.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(14)]
        public extern virtual void Control([In] EdgeInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
        /// <summary>
        /// C# callers that omit ModificationType get the literal default shown. SaveStream's
        /// Version default has the same numeric value, written as a double.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(15)]
        public extern virtual void Modified([In] int ModificationType = 268435456);
        /// <summary>
        /// TypeLibFunc 0x40 marks this method hidden in the type library, so browsers omit it. It
        /// stays callable from C#, and PropertyName crosses as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x40), DispId(19)]
        public extern virtual bool CanChangePropertyNow([In, MarshalAs(UnmanagedType.BStr)] string PropertyName);
        /// <summary>
        /// Omitting both arguments is the same as passing Index 1 with Cumulative true. These
        /// defaults are compiled into the calling code, not looked up at run time.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x21)]
        public extern virtual void ApplyFilter([In] int Index = 1, [In] bool Cumulative = true);
        /// <summary>
        /// MaskImage is marshaled as an IDispatch pointer, so it must be a COM-visible object that
        /// exposes IDispatch. The mask's dimensions can then be read through MaskSizeX and
        /// MaskSizeY.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x26)]
        public extern virtual void Mask([In, MarshalAs(UnmanagedType.IDispatch)] object MaskImage);
        /// <summary>
        /// FileName is passed as a BSTR. How the path is resolved, and what happens when the file
        /// is missing, is handled by the native object, and any failure surfaces as a COM
        /// exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2b)]
        public extern virtual void Load([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// Save takes the same BSTR file name as Load. LoadStream and SaveStream are the variants
        /// that also accept a stream type and, for saving, a version.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2c)]
        public extern virtual void Save([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// Both the drawing target and the operation are passed through unchanged. The target goes
        /// as an IDispatch pointer, so it must be a COM object exposing that interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2e)]
        public extern virtual void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] EdgeGeneralDrawOperationConstants Operation);
        /// <summary>
        /// TypeLibFunc 4 marks this member bindable. Version is a plain by-value double with no In
        /// attribute, the same type as SaveStream's Version parameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(0x34)]
        public extern virtual int StreamSize(double Version);
        /// <summary>
        /// This method and the next share DispId 2. Together they form a put/get pair exposed as
        /// two methods rather than a property: this one takes the value and the next returns it as
        /// a BSTR. Flag 0x440 hides both from type-library browsing.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x440), DispId(2)]
        public extern virtual void Name_Deprecated([In, MarshalAs(UnmanagedType.BStr)] string retval);
        /// <summary>
        /// This is the reading half of the DispId 2 pair. The string is returned as a BSTR
        /// converted to a managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x440), DispId(2)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string Name_Deprecated();
        /// <summary>
        /// Allocate and Free take no arguments and return nothing. Whether an allocation succeeded
        /// can be checked afterward through IsAllocated, which is read from the native object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(11)]
        public extern virtual void Allocate();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(12)]
        public extern virtual void Free();
        /// <summary>
        /// Each default is baked into the call site. Caption defaults to the literal shown, and
        /// hWndParent is a 32-bit int, so a window handle passed here must fit in 32 bits.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x12)]
        public extern virtual void ShowPropertyPages([In] EdgePropertyPagesConstants Pages = EdgePropertyPagesConstants.edgeAllPropertyPages, [In, MarshalAs(UnmanagedType.BStr)] string Caption = "", [In] int hWndParent = 0, [In] bool Reserved = true);
        /// <summary>
        /// Calculate and CalculateFromResult take no inputs. Everything they work on is whatever
        /// the native object holds at the moment of the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(30)]
        public extern virtual void Calculate();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2a)]
        public extern virtual void CalculateFromResult();
        /// <summary>
        /// The argument is In/Out by reference as a VARIANT. The native side may replace the
        /// caller's object, so read the variable again after the call instead of relying on the
        /// value passed in.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x33)]
        public extern virtual void LoadStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] EdgeStreamTypeConstants StreamType);
        /// <summary>
        /// Like LoadStream, the first argument is a by-reference VARIANT that may come back
        /// changed. Version is a double whose default equals Modified's integer default.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x35)]
        public extern virtual void SaveStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] EdgeStreamTypeConstants StreamType, [In] double Version = 2.68435456e+08);
        /// <summary>
        /// Each of the five arguments is boxed into its own VARIANT. Managed arrays passed here
        /// become SAFEARRAY VARIANTs, and the native side checks their lengths and element types.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x38)]
        public extern virtual void PutEdgeResults([In, MarshalAs(UnmanagedType.Struct)] object UserChainIndexArray, [In, MarshalAs(UnmanagedType.Struct)] object UserXArray, [In, MarshalAs(UnmanagedType.Struct)] object UserYArray, [In, MarshalAs(UnmanagedType.Struct)] object UserAngleArray, [In, MarshalAs(UnmanagedType.Struct)] object UserMagnitudeArray);
        /// <summary>
        /// DispId -552 is the standard OLE dispatch ID for an about box. Hosts that know that ID
        /// can call this method without knowing its name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-552)]
        public extern virtual void AboutBox();
        /// <summary>
        /// The properties that IEdgeFinderControl repeats from IEdgeFinder.
        /// </summary>
        public extern virtual int MilID { [MethodImpl(MethodImplOptions.InternalCall), DispId(1), TypeLibFunc((short) 4)] get; }
        /// <summary>
        /// TypeLibFunc 4 marks the property bindable. Like every property here, both get and set
        /// are separate native calls with no managed caching.
        /// </summary>
        public extern virtual bool AutomaticAllocation { [MethodImpl(MethodImplOptions.InternalCall), DispId(3), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(3), TypeLibFunc((short) 4)] [param: In] set; }
        /// <summary>
        /// This is a plain boolean forwarded to the native object. Reading it right after setting
        /// it makes a second COM call rather than returning a stored field.
        /// </summary>
        public extern virtual bool PropertyValidation { [MethodImpl(MethodImplOptions.InternalCall), DispId(4), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(4), TypeLibFunc((short) 4)] [param: In] set; }
        /// <summary>
        /// IsAllocated has only a getter, so allocation state can be changed only through Allocate,
        /// Free or native-side behavior, never by assignment.
        /// </summary>
        public extern virtual bool IsAllocated { [DispId(5), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// The value is an IDispatch pointer in both directions. Flag 0x400 makes it non-browsable,
        /// and the getter returns a runtime-callable wrapper rather than the managed object that
        /// was assigned.
        /// </summary>
        public extern virtual object OwnerSystem { [TypeLibFunc((short) 0x400), DispId(6), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.IDispatch)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400), DispId(6)] [param: In, MarshalAs(UnmanagedType.IDispatch)] set; }
        /// <summary>
        /// This is a BSTR-valued property that can be read and written. It is distinct from the
        /// OwnerSystem object property above, and each is a separate native call.
        /// </summary>
        public extern virtual string OwnerSystemName { [MethodImpl(MethodImplOptions.InternalCall), DispId(7), TypeLibFunc((short) 4)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(7), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// The image is set and returned as an IDispatch pointer, so a managed object assigned here
        /// must be COM-visible and expose IDispatch.
        /// </summary>
        public extern virtual object Image { [DispId(8), TypeLibFunc((short) 0x400), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.IDispatch)] get; [DispId(8), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400)] [param: In, MarshalAs(UnmanagedType.IDispatch)] set; }
        /// <summary>
        /// ImageName mirrors Image the way OwnerSystemName mirrors OwnerSystem, as a string-valued
        /// property with its own DispId.
        /// </summary>
        public extern virtual string ImageName { [DispId(9), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(9), TypeLibFunc((short) 4)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// Results is read-only and returned as an interface. Each read crosses into COM and yields
        /// a wrapper that callers can keep and reuse.
        /// </summary>
        public extern virtual EdgeResults Results { [MethodImpl(MethodImplOptions.InternalCall), DispId(10), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// Flag 0x440 hides and makes non-browsable both ScriptText and Script below. They remain
        /// usable from C#.
        /// </summary>
        public extern virtual string ScriptText { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10), TypeLibFunc((short) 0x440)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10), TypeLibFunc((short) 0x440)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// Script is read-only and typed only as an IDispatch object, so members on it must be
        /// reached late-bound or by casting to a known interface.
        /// </summary>
        public extern virtual object Script { [DispId(0x11), TypeLibFunc((short) 0x440), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }
        /// <summary>
        /// The Optional attribute on the setter's value affects only the type library. In C#, an
        /// assignment always supplies a value.
        /// </summary>
        public extern virtual EdgeTypeConstants EdgeType { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(20)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(20), TypeLibFunc((short) 4)] [param: In, Optional] set; }
        public extern virtual EdgeMagnitudeTypeConstants MagnitudeType { [TypeLibFunc((short) 4), DispId(0x15), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }
        public extern virtual bool ChainAllNeighbors { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x16), TypeLibFunc((short) 4)] get; [DispId(0x16), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }
        public extern virtual EdgeAccuracyConstants Accuracy { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(0x17)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x17), TypeLibFunc((short) 4)] [param: In] set; }
        public extern virtual EdgeForegroundValueConstants ForegroundValue { [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [DispId(0x18), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        public extern virtual bool FloatMode { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x19), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x19), TypeLibFunc((short) 4)] [param: In] set; }
        /// <summary>
        /// Threshold and the sub-objects that follow have getters only. Their settings are changed
        /// through the returned interface, not by assigning a new object to the property.
        /// </summary>
        public extern virtual EdgeThreshold Threshold { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400), DispId(0x1a)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        public extern virtual EdgeExtractionFilter ExtractionFilter { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400), DispId(0x1b)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        public extern virtual EdgeFeatureList FeatureList { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1c), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        public extern virtual EdgeDerivativeImage SourceDerivativeImages { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1d), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        public extern virtual EdgeFillGapParameters FillGapParameters { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400), DispId(0x1f)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        public extern virtual EdgeDrawingParameters DrawingParameters { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x20), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// Filters is read-only, like the other sub-object properties. ApplyFilter is the method
        /// here that takes a filter index.
        /// </summary>
        public extern virtual EdgeFilters Filters { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x22), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        public extern virtual EdgeChainApproximationConstants ChainApproximation { [DispId(0x23), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [DispId(0x23), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        public extern virtual EdgeImageFeature ImageFeature { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x24), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        public extern virtual EdgeSortingKeys SortingKeys { [TypeLibFunc((short) 0x400), DispId(0x25), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// MaskSizeX and MaskSizeY are read-only ints. They can be set only indirectly, for example
        /// through Mask or whatever the native object does.
        /// </summary>
        public extern virtual int MaskSizeX { [TypeLibFunc((short) 4), DispId(0x27), MethodImpl(MethodImplOptions.InternalCall)] get; }
        public extern virtual int MaskSizeY { [DispId(0x28), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// NumberOfFeretAngles is an int property that can be read and written. Any allowed range
        /// is enforced natively, with an out-of-range value reported as a COM exception.
        /// </summary>
        public extern virtual int NumberOfFeretAngles { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall), DispId(0x29)] get; [DispId(0x29), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }
        /// <summary>
        /// ApproximationTolerance is a double passed as an 8-byte real. It sits beside
        /// ChainApproximation, but this code does not link the two.
        /// </summary>
        public extern virtual double ApproximationTolerance { [DispId(0x2d), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x2d), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }
        public extern virtual bool ModelFinderCompatible { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2f), TypeLibFunc((short) 4)] get; [DispId(0x2f), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }
        public extern virtual EdgeDetailLevelConstants DetailLevel { [TypeLibFunc((short) 4), DispId(0x30), MethodImpl(MethodImplOptions.InternalCall)] get; [TypeLibFunc((short) 4), DispId(0x30), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        /// <summary>
        /// TimeOut is a double property that can be read and written. Its unit and its effect on
        /// Calculate are defined only on the native side.
        /// </summary>
        public extern virtual double TimeOut { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x31), TypeLibFunc((short) 4)] get; [DispId(0x31), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }
        public extern virtual EdgeNearestNeighbors NearestNeighbors { [TypeLibFunc((short) 0x400), DispId(50), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// ModificationCount has only a getter, so managed code cannot reset it. Each read returns
        /// the current native value.
        /// </summary>
        public extern virtual int ModificationCount { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x36), TypeLibFunc((short) 4)] get; }
        /// <summary>
        /// ExtractionScale is the last DispId in the class, 0x37. Both accessors forward directly
        /// to native code.
        /// </summary>
        public extern virtual double ExtractionScale { [DispId(0x37), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall), DispId(0x37)] [param: In] set; }
        /// <summary>
        /// From here on, each member explicitly implements IEdgeFinder. They carry no DispId,
        /// because calls through the interface are routed by the interface's own layout rather than
        /// by dispatch ID.
        /// </summary>
        extern int IEdgeFinder.MilID { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; }
        /// <summary>
        /// This and the next member are the IEdgeFinder copies of the Name_Deprecated put/get pair,
        /// with the same hidden and non-browsable flags.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x440)]
        extern void IEdgeFinder.Name_Deprecated([In, MarshalAs(UnmanagedType.BStr)] string retval);
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x440)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IEdgeFinder.Name_Deprecated();
        /// <summary>
        /// These explicit property copies repeat the public ones, reached only when the object is
        /// typed as IEdgeFinder.
        /// </summary>
        extern bool IEdgeFinder.AutomaticAllocation { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }
        extern bool IEdgeFinder.PropertyValidation { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }
        extern bool IEdgeFinder.IsAllocated { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] get; }
        extern object IEdgeFinder.OwnerSystem { [TypeLibFunc((short) 0x400), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.IDispatch)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400)] [param: In, MarshalAs(UnmanagedType.IDispatch)] set; }
        extern string IEdgeFinder.OwnerSystemName { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        extern object IEdgeFinder.Image { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.IDispatch)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400)] [param: In, MarshalAs(UnmanagedType.IDispatch)] set; }
        extern string IEdgeFinder.ImageName { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [return: MarshalAs(UnmanagedType.BStr)] get; [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        extern EdgeResults IEdgeFinder.Results { [return: MarshalAs(UnmanagedType.Interface)] [TypeLibFunc((short) 0x400), MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// The explicit Allocate and Free behave like the public ones but are visible only through
        /// an IEdgeFinder reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IEdgeFinder.Allocate();
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IEdgeFinder.Free();
        /// <summary>
        /// Like the public Inquire, this returns a VARIANT as object that the caller must cast.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        extern object IEdgeFinder.Inquire([In] EdgeInquireAndControlConstants ParamToInquire);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IEdgeFinder.Control([In] EdgeInquireAndControlConstants ControlType, [MarshalAs(UnmanagedType.Struct), In] object ControlValue);
        /// <summary>
        /// The interface copy repeats the same compiled-in default for ModificationType.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IEdgeFinder.Modified([In] int ModificationType = 268435456);
        extern string IEdgeFinder.ScriptText { [TypeLibFunc((short) 0x440), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [TypeLibFunc((short) 0x440), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        extern object IEdgeFinder.Script { [return: MarshalAs(UnmanagedType.IDispatch)] [TypeLibFunc((short) 0x440), MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// The defaults are duplicated here, because C# takes defaults from whichever declaration
        /// the call is compiled against: class or interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IEdgeFinder.ShowPropertyPages([In] EdgePropertyPagesConstants Pages = EdgePropertyPagesConstants.edgeAllPropertyPages, [MarshalAs(UnmanagedType.BStr), In] string Caption = "", [In] int hWndParent = 0, [In] bool Reserved = true);
        [TypeLibFunc((short) 0x40), MethodImpl(MethodImplOptions.InternalCall)]
        extern bool IEdgeFinder.CanChangePropertyNow([MarshalAs(UnmanagedType.BStr), In] string PropertyName);
        /// <summary>
        /// The explicit EdgeType keeps the Optional marker on its setter, which again has no effect
        /// on C# assignment.
        /// </summary>
        extern EdgeTypeConstants IEdgeFinder.EdgeType { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In, Optional] set; }
        extern EdgeMagnitudeTypeConstants IEdgeFinder.MagnitudeType { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] get; [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        extern bool IEdgeFinder.ChainAllNeighbors { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        extern EdgeAccuracyConstants IEdgeFinder.Accuracy { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        extern EdgeForegroundValueConstants IEdgeFinder.ForegroundValue { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }
        extern bool IEdgeFinder.FloatMode { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }
        /// <summary>
        /// These explicit sub-object getters return the same interface types as the public ones.
        /// </summary>
        extern EdgeThreshold IEdgeFinder.Threshold { [TypeLibFunc((short) 0x400), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        extern EdgeExtractionFilter IEdgeFinder.ExtractionFilter { [TypeLibFunc((short) 0x400), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        extern EdgeFeatureList IEdgeFinder.FeatureList { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400)] get; }
        extern EdgeDerivativeImage IEdgeFinder.SourceDerivativeImages { [return: MarshalAs(UnmanagedType.Interface)] [TypeLibFunc((short) 0x400), MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Calculate through IEdgeFinder takes no arguments, like its public counterpart.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IEdgeFinder.Calculate();
        extern EdgeFillGapParameters IEdgeFinder.FillGapParameters { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        extern EdgeDrawingParameters IEdgeFinder.DrawingParameters { [return: MarshalAs(UnmanagedType.Interface)] [TypeLibFunc((short) 0x400), MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Callers using IEdgeFinder get the same defaults, Index 1 and Cumulative true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IEdgeFinder.ApplyFilter([In] int Index = 1, [In] bool Cumulative = true);
        extern EdgeFilters IEdgeFinder.Filters { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        extern EdgeChainApproximationConstants IEdgeFinder.ChainApproximation { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        extern EdgeImageFeature IEdgeFinder.ImageFeature { [return: MarshalAs(UnmanagedType.Interface)] [TypeLibFunc((short) 0x400), MethodImpl(MethodImplOptions.InternalCall)] get; }
        extern EdgeSortingKeys IEdgeFinder.SortingKeys { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400)] get; }
        /// <summary>
        /// The explicit Mask also marshals its argument as IDispatch.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IEdgeFinder.Mask([In, MarshalAs(UnmanagedType.IDispatch)] object MaskImage);
        extern int IEdgeFinder.MaskSizeX { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] get; }
        extern int IEdgeFinder.MaskSizeY { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] get; }
        extern int IEdgeFinder.NumberOfFeretAngles { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] get; [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        /// <summary>
        /// CalculateFromResult through the interface is another parameterless native call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IEdgeFinder.CalculateFromResult();
        /// <summary>
        /// The explicit Load and Save pass the file name as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IEdgeFinder.Load([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IEdgeFinder.Save([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        extern double IEdgeFinder.ApproximationTolerance { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }
        /// <summary>
        /// The explicit Draw requires an IDispatch-capable target, just like the public one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IEdgeFinder.Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] EdgeGeneralDrawOperationConstants Operation);
        extern bool IEdgeFinder.ModelFinderCompatible { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] get; [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        extern EdgeDetailLevelConstants IEdgeFinder.DetailLevel { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }
        extern double IEdgeFinder.TimeOut { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }
        extern EdgeNearestNeighbors IEdgeFinder.NearestNeighbors { [TypeLibFunc((short) 0x400), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// The explicit LoadStream keeps the in/out VARIANT, so the caller's variable may be
        /// replaced.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IEdgeFinder.LoadStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] EdgeStreamTypeConstants StreamType);
        /// <summary>
        /// The explicit StreamSize keeps the bindable flag and the by-value double Version.
        /// </summary>
        [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)]
        extern int IEdgeFinder.StreamSize(double Version);
        /// <summary>
        /// The explicit SaveStream repeats the default Version, so interface callers get the same
        /// value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IEdgeFinder.SaveStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] EdgeStreamTypeConstants StreamType, [In] double Version = 2.68435456e+08);
        /// <summary>
        /// The explicit ModificationCount is read-only here too.
        /// </summary>
        extern int IEdgeFinder.ModificationCount { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] get; }
        extern double IEdgeFinder.ExtractionScale { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] get; [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        /// <summary>
        /// The explicit PutEdgeResults boxes each of its five arguments into its own VARIANT, as
        /// the public one does.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IEdgeFinder.PutEdgeResults([In, MarshalAs(UnmanagedType.Struct)] object UserChainIndexArray, [MarshalAs(UnmanagedType.Struct), In] object UserXArray, [In, MarshalAs(UnmanagedType.Struct)] object UserYArray, [In, MarshalAs(UnmanagedType.Struct)] object UserAngleArray, [MarshalAs(UnmanagedType.Struct), In] object UserMagnitudeArray);
        /// <summary>
        /// The explicit AboutBox carries no DispId. Callers through the interface reach the method
        /// without using the -552 ID.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IEdgeFinder.AboutBox();
    }
}
