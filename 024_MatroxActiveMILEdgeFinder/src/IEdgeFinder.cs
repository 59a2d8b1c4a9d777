/*
 * Declares the managed view of a COM interface for an edge-finding object, so .NET code can drive
 * the native object through a runtime-callable wrapper. No member has a managed body: each is
 * marked InternalCall and, because the interface is ComImport, every call is forwarded to the
 * native object. Each member carries a DispId, so late-bound IDispatch callers and vtable callers
 * reach the same native member, and a property's getter and setter share one id. Settings and
 * sub-objects are exposed as properties, while actions such as Calculate, ApplyFilter, Draw, Load
 * and Save are methods taking their extra inputs as arguments.
 */
namespace Matrox.ActiveMIL.EdgeFinder
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Guid must equal the interface id the native object accepts in QueryInterface, or casting
    /// the wrapper to this interface throws InvalidCastException. In a ComImport interface the
    /// declaration order below fixes the vtable slots, so members must not be reordered, inserted
    /// or removed unless the native definition changes the same way.
    /// </summary>
    [Guid("BC3877B8-124C-46AC-ACB5-61907CBA0671"), TypeLibType((short) 0x1040), ComImport]
    public interface IEdgeFinder
    {
        /// <summary>
        /// Read-only: only a getter is declared, so managed code can read this identifier but not
        /// assign it.
        /// </summary>
        [DispId(1)]
        int MilID { [MethodImpl(MethodImplOptions.InternalCall), DispId(1), TypeLibFunc((short) 4)] get; }

        /// <summary>
        /// Two methods share DispId 2: this one passes a string in as a BSTR and the next one
        /// returns one. They are separate vtable entries, so both must stay here in this order.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x440)]
        void Name_Deprecated([In, MarshalAs(UnmanagedType.BStr)] string retval);
        [DispId(2), TypeLibFunc((short) 0x440), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string Name_Deprecated();

        [DispId(3)]
        bool AutomaticAllocation { [MethodImpl(MethodImplOptions.InternalCall), DispId(3), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(3), TypeLibFunc((short) 4)] [param: In] set; }

        [DispId(4)]
        bool PropertyValidation { [MethodImpl(MethodImplOptions.InternalCall), DispId(4), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(4), TypeLibFunc((short) 4)] [param: In] set; }

        [DispId(5)]
        bool IsAllocated { [DispId(5), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] get; }

        /// <summary>
        /// Marshalled as IDispatch in both directions, so an object assigned here must expose
        /// IDispatch, and the getter hands back a runtime wrapper for the native pointer.
        /// </summary>
        [DispId(6)]
        object OwnerSystem { [TypeLibFunc((short) 0x400), DispId(6), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.IDispatch)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400), DispId(6)] [param: In, MarshalAs(UnmanagedType.IDispatch)] set; }

        /// <summary>
        /// Each set copies the managed string into a new BSTR for the call, and each get turns the
        /// returned BSTR into a new managed string, with the marshaller freeing the native copy.
        /// </summary>
        [DispId(7)]
        string OwnerSystemName { [MethodImpl(MethodImplOptions.InternalCall), DispId(7), TypeLibFunc((short) 4)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(7), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(8)]
        object Image { [DispId(8), TypeLibFunc((short) 0x400), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.IDispatch)] get; [DispId(8), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400)] [param: In, MarshalAs(UnmanagedType.IDispatch)] set; }

        [DispId(9)]
        string ImageName { [DispId(9), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(9), TypeLibFunc((short) 4)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// Getter only and marshalled as an interface pointer, so the caller receives the
        /// sub-object typed as EdgeResults and cannot assign a different one; the sub-object
        /// getters further down follow the same pattern.
        /// </summary>
        [DispId(10)]
        EdgeResults Results { [MethodImpl(MethodImplOptions.InternalCall), DispId(10), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(11), MethodImpl(MethodImplOptions.InternalCall)]
        void Allocate();
        [DispId(12), MethodImpl(MethodImplOptions.InternalCall)]
        void Free();
        /// <summary>
        /// The result is a VARIANT, so its boxed CLR type depends on what the native side stores;
        /// callers must cast it to the type that matches the inquired constant.
        /// </summary>
        [DispId(13), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Inquire([In] EdgeInquireAndControlConstants ParamToInquire);
        /// <summary>
        /// The managed value is converted to a VARIANT by its runtime type, for example an int
        /// becomes VT_I4, a double VT_R8 and a bool VT_BOOL, so pass the type the chosen control
        /// expects.
        /// </summary>
        [DispId(14), MethodImpl(MethodImplOptions.InternalCall)]
        void Control([In] EdgeInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
        /// <summary>
        /// The default 0x10000000 is compiled into each caller's call site, so changing it here
        /// affects only code rebuilt against this interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(15)]
        void Modified([In] int ModificationType = 0x10000000);

        [DispId(0x10)]
        string ScriptText { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10), TypeLibFunc((short) 0x440)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10), TypeLibFunc((short) 0x440)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(0x11)]
        object Script { [DispId(0x11), TypeLibFunc((short) 0x440), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }

        /// <summary>
        /// Defaults select every property page with an empty caption, no parent window (0) and
        /// Reserved true; the parent window handle is taken as a 32-bit int.
        /// </summary>
        [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall)]
        void ShowPropertyPages([In] EdgePropertyPagesConstants Pages = EdgePropertyPagesConstants.edgeAllPropertyPages, [In, MarshalAs(UnmanagedType.BStr)] string Caption = "", [In] int hWndParent = 0, [In] bool Reserved = true);

        /// <summary>
        /// The bool result crosses COM as a VARIANT_BOOL, the default for bool in COM interfaces,
        /// and the property name is passed as a BSTR.
        /// </summary>
        [DispId(0x13), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x40)]
        bool CanChangePropertyNow([In, MarshalAs(UnmanagedType.BStr)] string PropertyName);

        /// <summary>
        /// The setter's value parameter carries the Optional attribute, unlike the other setters
        /// here.
        /// </summary>
        [DispId(20)]
        EdgeTypeConstants EdgeType { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(20)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(20), TypeLibFunc((short) 4)] [param: In, Optional] set; }

        [DispId(0x15)]
        EdgeMagnitudeTypeConstants MagnitudeType { [TypeLibFunc((short) 4), DispId(0x15), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }

        [DispId(0x16)]
        bool ChainAllNeighbors { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x16), TypeLibFunc((short) 4)] get; [DispId(0x16), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }

        [DispId(0x17)]
        EdgeAccuracyConstants Accuracy { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(0x17)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x17), TypeLibFunc((short) 4)] [param: In] set; }

        [DispId(0x18)]
        EdgeForegroundValueConstants ForegroundValue { [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [DispId(0x18), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(0x19)]
        bool FloatMode { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x19), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x19), TypeLibFunc((short) 4)] [param: In] set; }

        [DispId(0x1a)]
        EdgeThreshold Threshold { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400), DispId(0x1a)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(0x1b)]
        EdgeExtractionFilter ExtractionFilter { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400), DispId(0x1b)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(0x1c)]
        EdgeFeatureList FeatureList { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1c), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(0x1d)]
        EdgeDerivativeImage SourceDerivativeImages { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1d), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// Takes no arguments, so everything it works on must already be set on the object through
        /// the properties above.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(30)]
        void Calculate();

        [DispId(0x1f)]
        EdgeFillGapParameters FillGapParameters { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400), DispId(0x1f)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(0x20)]
        EdgeDrawingParameters DrawingParameters { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x20), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// With no arguments this passes Index 1 and Cumulative true; as with the other defaults,
        /// the values are baked into the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x21)]
        void ApplyFilter([In] int Index = 1, [In] bool Cumulative = true);

        [DispId(0x22)]
        EdgeFilters Filters { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x22), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(0x23)]
        EdgeChainApproximationConstants ChainApproximation { [DispId(0x23), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [DispId(0x23), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(0x24)]
        EdgeImageFeature ImageFeature { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x24), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(0x25)]
        EdgeSortingKeys SortingKeys { [TypeLibFunc((short) 0x400), DispId(0x25), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// The mask is passed as an IDispatch pointer, so it must be a COM-visible image object
        /// rather than a plain managed array.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x26)]
        void Mask([In, MarshalAs(UnmanagedType.IDispatch)] object MaskImage);

        /// <summary>
        /// Read-only, as is MaskSizeY below; neither has a setter, and Mask is the only member here
        /// that takes a mask.
        /// </summary>
        [DispId(0x27)]
        int MaskSizeX { [TypeLibFunc((short) 4), DispId(0x27), MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(0x28)]
        int MaskSizeY { [DispId(0x28), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(0x29)]
        int NumberOfFeretAngles { [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall), DispId(0x29)] get; [DispId(0x29), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }

        /// <summary>
        /// Like Calculate it takes no arguments, so its inputs must come from state already held by
        /// the object.
        /// </summary>
        [DispId(0x2a), MethodImpl(MethodImplOptions.InternalCall)]
        void CalculateFromResult();

        /// <summary>
        /// The file name is passed as a BSTR; Save below uses the same marshalling.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2b)]
        void Load([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2c)]
        void Save([In, MarshalAs(UnmanagedType.BStr)] string FileName);

        [DispId(0x2d)]
        double ApproximationTolerance { [DispId(0x2d), TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x2d), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }

        /// <summary>
        /// The target is passed as IDispatch, so either kind of object named by the parameter must
        /// expose it; the operation constant is passed by value.
        /// </summary>
        [DispId(0x2e), MethodImpl(MethodImplOptions.InternalCall)]
        void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] EdgeGeneralDrawOperationConstants Operation);

        [DispId(0x2f)]
        bool ModelFinderCompatible { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2f), TypeLibFunc((short) 4)] get; [DispId(0x2f), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }

        [DispId(0x30)]
        EdgeDetailLevelConstants DetailLevel { [TypeLibFunc((short) 4), DispId(0x30), MethodImpl(MethodImplOptions.InternalCall)] get; [TypeLibFunc((short) 4), DispId(0x30), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        [DispId(0x31)]
        double TimeOut { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x31), TypeLibFunc((short) 4)] get; [DispId(0x31), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }

        [DispId(50)]
        EdgeNearestNeighbors NearestNeighbors { [TypeLibFunc((short) 0x400), DispId(50), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// The VARIANT is marshalled in and out, so the native side may replace it and the caller's
        /// variable holds the new value after the call returns; SaveStream below works the same
        /// way.
        /// </summary>
        [DispId(0x33), MethodImpl(MethodImplOptions.InternalCall)]
        void LoadStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] EdgeStreamTypeConstants StreamType);
        /// <summary>
        /// Version has no In attribute, but a by-value double is marshalled only into the call, the
        /// same as the In parameters elsewhere.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4), DispId(0x34)]
        int StreamSize(double Version);
        /// <summary>
        /// The default version 2.68435456E+08 equals 0x10000000, the same number Modified uses as
        /// its default argument.
        /// </summary>
        [DispId(0x35), MethodImpl(MethodImplOptions.InternalCall)]
        void SaveStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] EdgeStreamTypeConstants StreamType, [In] double Version = 2.68435456E+08);

        [DispId(0x36)]
        int ModificationCount { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x36), TypeLibFunc((short) 4)] get; }

        [DispId(0x37)]
        double ExtractionScale { [DispId(0x37), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [TypeLibFunc((short) 4), MethodImpl(MethodImplOptions.InternalCall), DispId(0x37)] [param: In] set; }

        /// <summary>
        /// Each argument is converted to its own VARIANT, so a managed array passed here arrives as
        /// a SAFEARRAY of its element type.
        /// </summary>
        [DispId(0x38), MethodImpl(MethodImplOptions.InternalCall)]
        void PutEdgeResults([In, MarshalAs(UnmanagedType.Struct)] object UserChainIndexArray, [In, MarshalAs(UnmanagedType.Struct)] object UserXArray, [In, MarshalAs(UnmanagedType.Struct)] object UserYArray, [In, MarshalAs(UnmanagedType.Struct)] object UserAngleArray, [In, MarshalAs(UnmanagedType.Struct)] object UserMagnitudeArray);

        /// <summary>
        /// DispId -552 is the standard OLE id for an About box, which containers use to find this
        /// command by id rather than by name.
        /// </summary>
        [DispId(-552), MethodImpl(MethodImplOptions.InternalCall)]
        void AboutBox();
    }
}
