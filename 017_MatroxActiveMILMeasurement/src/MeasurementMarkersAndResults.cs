/*
 * Declares managed wrappers for the COM classes of a measurement library: a single marker, a
 * marker collection, a single result, a collection of edge values and a collection of results.
 * Every member is extern and supplied by the runtime, so each call goes to the underlying COM
 * object, with arguments converted as the marshaling attributes say. None of these classes keeps
 * managed state. Creating one with new creates the COM object registered under its Guid. The
 * collection classes make Item their default member and adapt the COM enumerator so that foreach
 * works.
 */
namespace Matrox.ActiveMIL.Measurement
{
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System;

    /// <summary>
    /// Because of ClassInterfaceType.None, no class interface is generated, so callers reach the
    /// object through IMeasurementMarker or MeasurementMarker.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), ComImport, Guid("7EB72818-EF5B-11D1-AC32-006008AB3788"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class MeasurementMarkerClass : IMeasurementMarker, MeasurementMarker
    {
        /// <summary>
        /// The value comes back as a VARIANT boxed into object, so its runtime type depends on the
        /// parameter asked for and callers must cast it.
        /// </summary>
        [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Inquire([In] MeasInquireAndControlConstants ParamToInquire);
        /// <summary>
        /// ControlValue is passed as a VARIANT, so any boxed value can be given; whether it fits
        /// ControlType is decided by the COM object.
        /// </summary>
        [DispId(0x13), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Control([In] MeasInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
        /// <summary>
        /// The file name is passed as a BSTR.
        /// </summary>
        [DispId(20), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// The target is passed through IDispatch, so an image or a graphic context is accepted as
        /// a plain object. Operation selects what is drawn.
        /// </summary>
        [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MeasDrawOperationConstants Operation);
        /// <summary>
        /// ArrayOfBytesOrFileName is passed both ways as a VARIANT, so the object may hand back a
        /// changed value in the same variable. If Version is left out, the default declared here is
        /// sent.
        /// </summary>
        [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SaveStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] MeasStreamTypeConstants StreamType, [In, Optional, DefaultParameterValue(268435456.0)] double Version);
        /// <summary>
        /// FBindable only marks the member as bindable in the type library. It does not change how
        /// the call is made.
        /// </summary>
        [DispId(0x19), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int StreamSize(double Version);
    }

    [ClassInterface(ClassInterfaceType.None), DefaultMember("Item"), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("E790A245-E5E2-11D1-AC22-006008AB3788")]
    public class MeasurementMarkersClass : IMeasurementMarkers, MeasurementMarkers, System.Collections.IEnumerable
    {
        /// <summary>
        /// With DefaultMember("Item"), late-bound callers can write collection(Index) without
        /// naming Item. The marker comes back as a COM interface.
        /// </summary>
        [DispId(0), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MeasurementMarker Item([In] int Index);
        /// <summary>
        /// Only the index is sent. Whether later markers are renumbered is decided by the COM
        /// object.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Remove([In] int Index);
        /// <summary>
        /// A caller that omits MarkerType gets measEdge. The meaning of the int that comes back is
        /// defined by the COM object.
        /// </summary>
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int Add([In, Optional, DefaultParameterValue(MeasMarkerTypeConstants.measEdge)] MeasMarkerTypeConstants MarkerType);
        /// <summary>
        /// Works like Add but takes its content from a file named by a BSTR.
        /// </summary>
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int Load([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// Takes the same VARIANT-in-and-out argument as SaveStream, so the caller's variable may
        /// be rewritten.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int LoadStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] MeasStreamTypeConstants StreamType);
        /// <summary>
        /// Draws the collection onto the same kind of IDispatch target used by the single marker.
        /// </summary>
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MeasDrawOperationConstants Operation);
        /// <summary>
        /// DispId -4 marks the COM new-enumerator member. The custom marshaler wraps the returned
        /// IEnumVARIANT as an IEnumerator, and FHidden keeps this member out of object browsers.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")] [DispId(-4)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Results are read-only here. Apart from Draw, this class has only get accessors.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("26D21C18-EB31-11D1-AC26-006008AB3788")]
    public class MeasurementResultClass : IMeasurementResult, MeasurementResult
    {
        /// <summary>
        /// Renders this one result onto an image or graphic context given as IDispatch.
        /// </summary>
        [DispId(0x1a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MeasDrawOperationConstants Operation);
        /// <summary>
        /// Each of these double getters is a separate call to the COM object, so reading a value
        /// many times crosses the interop boundary each time.
        /// </summary>
        [DispId(1)]
        public virtual extern double PositionX { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(2)]
        public virtual extern double PositionY { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(3)]
        public virtual extern double Width { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(4)]
        public virtual extern double Angle { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Edge1 and Edge2 each return a distinct edge-result interface, fetched on every read.
        /// </summary>
        [DispId(5)]
        public virtual extern MeasurementEdgeResult Edge1 { [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(6)]
        public virtual extern MeasurementEdgeResult Edge2 { [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    /// <summary>
    /// This collection holds plain doubles rather than objects. Item returns a value directly, and
    /// the enumerator yields the boxed doubles.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), DefaultMember("Item"), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("F6FBA9E0-32A9-11D2-AC4C-006008AB3788")]
    public class MeasurementResultEdgeValuesClass : IMeasurementResultEdgeValues, MeasurementResultEdgeValues, System.Collections.IEnumerable
    {
        /// <summary>
        /// Item is the default member, so late-bound code can index the collection directly.
        /// </summary>
        [DispId(0), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern double Item([In] int Index);
        /// <summary>
        /// Same enumerator adapter as the marker collection, which lets foreach walk the values.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")] [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(-4)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Besides indexed access, this collection computes statistics over all its results and copies
    /// them into caller-supplied arrays.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), DefaultMember("Item"), ComImport, Guid("26D21C15-EB31-11D1-AC26-006008AB3788"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class MeasurementResultsClass : IMeasurementResults, MeasurementResults, System.Collections.IEnumerable
    {
        /// <summary>
        /// Public entry for the default member. The explicit interface indexer below forwards to
        /// the same dispatch id.
        /// </summary>
        [DispId(0), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MeasurementResult Item([In] int Index);
        /// <summary>
        /// The default property Item of IMeasurementResults, reached through the interface; it
        /// returns the same result as Item(Index).
        /// </summary>
        extern MeasurementResult IMeasurementResults.this[[In] int Index] { [DispId(0), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// Count is read from the COM object on each access, so it reflects the collection as it is
        /// at that moment.
        /// </summary>
        [DispId(1)]
        public virtual extern int Count { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// ResultType selects which per-result quantity the mean, minimum, maximum and standard
        /// deviation below are computed from.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern double CalculateMean([In] MeasResultTypeConstants ResultType);
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern double CalculateMinimum([In] MeasResultTypeConstants ResultType);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)]
        public virtual extern double CalculateMaximum([In] MeasResultTypeConstants ResultType);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)]
        public virtual extern double CalculateStandardDeviation([In] MeasResultTypeConstants ResultType);
        /// <summary>
        /// UserArray is an in-and-out VARIANT, so the values for ResultType come back through the
        /// caller's own variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(9)]
        public virtual extern void Get([In] MeasResultTypeConstants ResultType, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object UserArray);
        /// <summary>
        /// Two input VARIANTs pick the results and the quantities, and two in-and-out VARIANTs
        /// receive the output, so both arrays may be replaced in a single call.
        /// </summary>
        [DispId(0xb), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetMultiple([In, MarshalAs(UnmanagedType.Struct)] object ResultIndexArray, [In, MarshalAs(UnmanagedType.Struct)] object ResultTypeArray, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object FirstUserArray, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object SecondUserArray);
        /// <summary>
        /// Draws every result in the collection onto one IDispatch target.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0xc)]
        public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MeasDrawOperationConstants Operation);
        /// <summary>
        /// Makes the collection work with foreach through the same enumerator adapter as the other
        /// collections.
        /// </summary>
        [DispId(-4)] [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")] [TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }
}
