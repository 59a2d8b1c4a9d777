/*
 * Declares the .NET view of the measurement component's COM interfaces, which the runtime uses to
 * marshal calls into the component and to receive its events. Each dual I-interface carries the
 * DispIds. A second interface with the same Guid and a CoClass attribute lets C# write new
 * MeasurementResults() and get the matching class instance. Data flows from IMeasurement outward.
 * Markers leads to MeasurementMarker objects through Item. Results leads to MeasurementResult
 * objects, and each of those exposes two MeasurementEdgeResult objects. The component reports
 * changes back through the IMeasurementEvents dispinterface.
 */
namespace Matrox.ActiveMIL.Measurement
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The interfaces the measurement interop code names and that its first files lacked, each with
    /// only the members that this part, its wrapper and the programs use. The DispIds of the
    /// control members are those of MMeasurementClass; the I-interface Guids follow the code's
    /// pattern (interface = class Guid - 2, events = class Guid - 1). IMeasurementControl and
    /// MeasurementPixelAspectRatio have no Guid in the code and carry new ones.
    /// </summary>
    [ComImport, Guid("242F02F4-A862-11D1-9F0D-00608CC9F9FB"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IMeasurement
    {
        /// <summary>
        /// Get-only, so the identifier the component assigns can be read but not set from .NET.
        /// </summary>
        [DispId(1)]
        int MilID { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(1)] get; }
        /// <summary>
        /// Two members share DispId 2: this one takes the value to store and the next returns it.
        /// </summary>
        [DispId(2), TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable)]
        void Name_Deprecated([In, MarshalAs(UnmanagedType.BStr)] string retval);
        [DispId(2), TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable)] [return: MarshalAs(UnmanagedType.BStr)]
        string Name_Deprecated();
        /// <summary>
        /// The getter and setter share DispId 3, which makes them the property-get and property-put
        /// of one dispatch property.
        /// </summary>
        [DispId(3)]
        bool AutomaticAllocation { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(3)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(3)] [param: In] set; }
        [DispId(4)]
        bool PropertyValidation { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(4)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(4)] [param: In] set; }
        [DispId(5)]
        bool IsAllocated { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(5)] get; }
        /// <summary>
        /// Elements are reached through the returned collection's Item, starting at index 1.
        /// </summary>
        [DispId(6)]
        MeasurementMarkers Markers { [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), DispId(6)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(7)]
        MeasurementResults Results { [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), DispId(7)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// Marshaled as IDispatch in both directions, so an assigned object must expose a dispatch
        /// interface. The getter's object must be cast by the caller.
        /// </summary>
        [DispId(8)]
        object OwnerSystem { [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), DispId(8)] [return: MarshalAs(UnmanagedType.IDispatch)] get; [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), DispId(8)] [param: In, MarshalAs(UnmanagedType.IDispatch)] set; }
        [DispId(9)]
        object Image { [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), DispId(9)] [return: MarshalAs(UnmanagedType.IDispatch)] get; [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), DispId(9)] [param: In, MarshalAs(UnmanagedType.IDispatch)] set; }
        /// <summary>
        /// IMeasurementList declares no members, so the returned object can only be held or passed
        /// back to the component.
        /// </summary>
        [DispId(10)]
        MeasurementList MeasurementList { [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), DispId(10)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// The returned interface declares no members.
        /// </summary>
        [DispId(11)]
        MeasurementPixelAspectRatio PixelAspectRatio { [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), DispId(11)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(12)]
        void Allocate();
        [DispId(13)]
        void Free();
        /// <summary>
        /// The VARIANT result is unboxed to object, so the caller casts it to the type the inquired
        /// parameter yields.
        /// </summary>
        [DispId(14)] [return: MarshalAs(UnmanagedType.Struct)]
        object Inquire([In] MeasInquireAndControlConstants ParamToInquire);
        [DispId(15)]
        void Control([In] MeasInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
        /// <summary>
        /// Optional values are compiled into each caller, so omitting the argument sends 0x10000000
        /// (268435456). Changing this default reaches callers only after they are recompiled.
        /// </summary>
        [DispId(0x10)]
        void Modified([In] int ModificationType = 0x10000000);
        /// <summary>
        /// Omitted arguments fill from the right: Calculate() sends 1 and 2, and Calculate(3) sends
        /// 3 and 2.
        /// </summary>
        [DispId(0x11)]
        void Calculate([In] int Index1 = 1, [In] int Index2 = 2);
        [DispId(0x12)]
        void FindMarker([In] int Index = 1);
        /// <summary>
        /// FHidden and FNonBrowsable only keep the member out of type-library browsers; .NET code
        /// can still call it.
        /// </summary>
        [DispId(0x13)]
        string ScriptText { [TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable), DispId(0x13)] [return: MarshalAs(UnmanagedType.BStr)] get; [TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable), DispId(0x13)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x14)]
        object Script { [TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable), DispId(0x14)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }
        /// <summary>
        /// With no arguments the call sends measAllPropertyPages, an empty caption, a parent window
        /// handle of 0 and Reserved true.
        /// </summary>
        [DispId(0x15)]
        void ShowPropertyPages([In] MeasPropertyPagesConstants Pages = MeasPropertyPagesConstants.measAllPropertyPages, [In, MarshalAs(UnmanagedType.BStr)] string Caption = "", [In] int hWndParent = 0, [In] bool Reserved = true);
        [DispId(0x16)]
        string OwnerSystemName { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(0x16)] [return: MarshalAs(UnmanagedType.BStr)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(0x16)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x17)]
        string ImageName { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(0x17)] [return: MarshalAs(UnmanagedType.BStr)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(0x17)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// Returns the component's answer for the named property; the name is passed as a BStr.
        /// </summary>
        [DispId(0x18), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        bool CanChangePropertyNow([In, MarshalAs(UnmanagedType.BStr)] string PropertyName);
        /// <summary>
        /// -552 is the standard ActiveX DISPID_ABOUTBOX, which containers invoke to show the
        /// control's About box.
        /// </summary>
        [DispId(-552)]
        void AboutBox();
    }

    /// <summary>
    /// The control's own interface: the methods MMeasurementClass implements publicly, the
    /// properties through IMeasurement.
    /// </summary>
    [ComImport, Guid("633136A8-A3E5-45EC-B81B-B8E43C521DF5"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden)]
    public interface IMeasurementControl : IMeasurement
    {
        /// <summary>
        /// .NET does not place inherited members in a derived COM interface's vtable, so methods
        /// redeclared here take this interface's own slots in declaration order. They hide the
        /// IMeasurement members of the same name for calls made through IMeasurementControl.
        /// </summary>
        [DispId(2), TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable)]
        void Name_Deprecated([In, MarshalAs(UnmanagedType.BStr)] string retval);
        [DispId(2), TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable)] [return: MarshalAs(UnmanagedType.BStr)]
        string Name_Deprecated();
        [DispId(12)]
        void Allocate();
        [DispId(13)]
        void Free();
        [DispId(14)] [return: MarshalAs(UnmanagedType.Struct)]
        object Inquire([In] MeasInquireAndControlConstants ParamToInquire);
        [DispId(15)]
        void Control([In] MeasInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
        /// <summary>
        /// Same default as IMeasurement.Modified; the two must be kept equal, or callers get
        /// different values depending on the interface they call through.
        /// </summary>
        [DispId(0x10)]
        void Modified([In] int ModificationType = 0x10000000);
        [DispId(0x11)]
        void Calculate([In] int Index1 = 1, [In] int Index2 = 2);
        [DispId(0x12)]
        void FindMarker([In] int Index = 1);
        [DispId(0x15)]
        void ShowPropertyPages([In] MeasPropertyPagesConstants Pages = MeasPropertyPagesConstants.measAllPropertyPages, [In, MarshalAs(UnmanagedType.BStr)] string Caption = "", [In] int hWndParent = 0, [In] bool Reserved = true);
        [DispId(0x18), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        bool CanChangePropertyNow([In, MarshalAs(UnmanagedType.BStr)] string PropertyName);
        [DispId(-552)]
        void AboutBox();
    }

    /// <summary>
    /// Combines the control interface with the empty event interface. The CoClass attribute makes
    /// new MMeasurement() create an MMeasurementClass.
    /// </summary>
    [ComImport, Guid("633136A8-A3E5-45EC-B81B-B8E43C521DF5"), CoClass(typeof(MMeasurementClass))]
    public interface MMeasurement : IMeasurementControl, IMeasurementEvents_Event
    {
    }

    /// <summary>
    /// Dispinterface the component calls back through; AxMMeasurementEventMulticaster implements it.
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable), Guid("242F02F5-A862-11D1-9F0D-00608CC9F9FB")]
    public interface IMeasurementEvents
    {
        /// <summary>
        /// The component invokes this by DispId 100 when its results change. An implementer is
        /// matched by that number, not by the method name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig, DispId(100)]
        void ResultsModified();
    }

    /// <summary>
    /// Event side of MMeasurementClass; the class declares no .NET events, so it has no members.
    /// </summary>
    [ComVisible(false), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface IMeasurementEvents_Event
    {
    }

    /// <summary>
    /// Holds the coordinates of one found edge, as read from MeasurementResult.Edge1 or Edge2.
    /// </summary>
    [ComImport, Guid("7EB72813-EF5B-11D1-AC32-006008AB3788"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IMeasurementEdgeResult
    {
        [DispId(1)]
        double PositionX { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(1)] get; }
        [DispId(2)]
        double PositionY { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(2)] get; }
    }

    /// <summary>
    /// Shares the Guid of IMeasurementEdgeResult so the CoClass attribute can map it to
    /// MeasurementEdgeResultClass.
    /// </summary>
    [ComImport, Guid("7EB72813-EF5B-11D1-AC32-006008AB3788"), CoClass(typeof(MeasurementEdgeResultClass))]
    public interface MeasurementEdgeResult : IMeasurementEdgeResult
    {
    }

    [ComImport, Guid("0F5E3E83-E129-11D1-9F46-00608CC9F9FB"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IMeasurementList
    {
    }

    [ComImport, Guid("0F5E3E83-E129-11D1-9F46-00608CC9F9FB"), CoClass(typeof(MeasurementListClass))]
    public interface MeasurementList : IMeasurementList
    {
    }

    [ComImport, Guid("7EB72816-EF5B-11D1-AC32-006008AB3788"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IMeasurementMarker
    {
        /// <summary>
        /// DispId 0x13 matches MeasurementMarkerClass.Control, so late-bound calls through either
        /// type reach the same member.
        /// </summary>
        [DispId(0x13)]
        void Control([In] MeasInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
    }

    [ComImport, Guid("7EB72816-EF5B-11D1-AC32-006008AB3788"), CoClass(typeof(MeasurementMarkerClass))]
    public interface MeasurementMarker : IMeasurementMarker
    {
    }

    [ComImport, Guid("E790A243-E5E2-11D1-AC22-006008AB3788"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IMeasurementMarkers
    {
        /// <summary>
        /// DispId 0 makes Item the collection's default member.
        /// </summary>
        [DispId(0)] [return: MarshalAs(UnmanagedType.Interface)]
        MeasurementMarker Item([In] int Index);
        /// <summary>
        /// Optional plus DefaultParameterValue lets C# callers write Add(). The int it returns
        /// comes from the component.
        /// </summary>
        [DispId(3)]
        int Add([In, Optional, DefaultParameterValue(MeasMarkerTypeConstants.measEdge)] MeasMarkerTypeConstants MarkerType);
    }

    /// <summary>
    /// Shares the Guid of IMeasurementMarkers, so new MeasurementMarkers() creates a
    /// MeasurementMarkersClass.
    /// </summary>
    [ComImport, Guid("E790A243-E5E2-11D1-AC22-006008AB3788"), CoClass(typeof(MeasurementMarkersClass))]
    public interface MeasurementMarkers : IMeasurementMarkers
    {
    }

    [ComImport, Guid("26D21C16-EB31-11D1-AC26-006008AB3788"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IMeasurementResult
    {
        /// <summary>
        /// All four scalar readings are get-only doubles bound to DispIds 1 to 4, the same numbers
        /// MeasurementResultClass uses.
        /// </summary>
        [DispId(1)]
        double PositionX { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(1)] get; }
        [DispId(2)]
        double PositionY { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(2)] get; }
        [DispId(3)]
        double Width { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(3)] get; }
        [DispId(4)]
        double Angle { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(4)] get; }
        /// <summary>
        /// Returns an interface pointer, not a VARIANT, so the result can be used as
        /// MeasurementEdgeResult without a cast.
        /// </summary>
        [DispId(5)]
        MeasurementEdgeResult Edge1 { [DispId(5)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(6)]
        MeasurementEdgeResult Edge2 { [DispId(6)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// The target is marshaled as IDispatch, so it must expose a COM dispatch interface.
        /// </summary>
        [DispId(0x1a)]
        void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MeasDrawOperationConstants Operation);
    }

    [ComImport, Guid("26D21C16-EB31-11D1-AC26-006008AB3788"), CoClass(typeof(MeasurementResultClass))]
    public interface MeasurementResult : IMeasurementResult
    {
    }

    [ComImport, Guid("F6FBA9DE-32A9-11D2-AC4C-006008AB3788"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IMeasurementResultEdgeValues
    {
    }

    /// <summary>
    /// The edge-value collection is reached through MeasurementResultEdgeValuesClass, whose Item
    /// returns doubles. This interface itself declares none.
    /// </summary>
    [ComImport, Guid("F6FBA9DE-32A9-11D2-AC4C-006008AB3788"), CoClass(typeof(MeasurementResultEdgeValuesClass))]
    public interface MeasurementResultEdgeValues : IMeasurementResultEdgeValues
    {
    }

    /// <summary>
    /// Item is the default property (DispId 0), so Visual Basic callers can write Results(1) as
    /// well as Results.Item(1); results are indexed from 1.
    /// </summary>
    [ComImport, Guid("26D21C13-EB31-11D1-AC26-006008AB3788"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IMeasurementResults
    {
        /// <summary>
        /// IndexerName gives the compiled indexer the name Item, matching the class's explicit
        /// implementation. C# code writes results[1].
        /// </summary>
        [DispId(0), IndexerName("Item")]
        MeasurementResult this[[In] int Index] { [DispId(0)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1)]
        int Count { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(1)] get; }
        /// <summary>
        /// CalculateMean is the only statistic this interface declares. The minimum, maximum and
        /// standard deviation are called on MeasurementResultsClass.
        /// </summary>
        [DispId(5)]
        double CalculateMean([In] MeasResultTypeConstants ResultType);
    }

    /// <summary>
    /// Lets new MeasurementResults() create a MeasurementResultsClass through the CoClass mapping.
    /// </summary>
    [ComImport, Guid("26D21C13-EB31-11D1-AC26-006008AB3788"), CoClass(typeof(MeasurementResultsClass))]
    public interface MeasurementResults : IMeasurementResults
    {
    }

    /// <summary>
    /// Type of MMeasurementClass's PixelAspectRatio; no member is used.
    /// </summary>
    [ComImport, Guid("0B4ABA4F-A47C-49CC-9B6F-33F3EF7F531C"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface MeasurementPixelAspectRatio
    {
    }
}
