using System;
using System.Collections;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Matrox.ActiveMIL.Metrology {
    /// <summary>
    /// ComImport with ClassInterfaceType.None gives the runtime no generated class interface, so
    /// callers reach the object only through the interfaces it lists. FCanCreate marks the coclass
    /// as creatable.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [DefaultMember("Item")]
    [Guid("d541c2c2-8cf3-4716-894b-8e46321278a5")]
    public class MetrologyResultsFeaturePointsClass : IMetrologyResultsFeaturePoints, MetrologyResultsFeaturePoints, IEnumerable {
        /// <summary>
        /// DispId -4 is the standard new-enum dispatch ID. The custom marshaler wraps the returned
        /// COM enumerator as a .NET IEnumerator, which is what lets foreach walk the collection.
        /// FHidden keeps this plumbing out of type browsers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();

        /// <summary>
        /// DispId 0 makes Item the dispatch default value, and DefaultMember on the class exposes
        /// it as the default member to late-bound callers. The index is passed straight to COM,
        /// which handles out-of-range values on its side. The result is marshaled as an interface
        /// pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MetrologyResultsFeaturePoint Item([In] int Index);
    }

    /// <summary>
    /// Segment collection with the same enumerator and default Item pattern as the point
    /// collection. Items come back typed as MetrologyResultsFeatureSegment.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [DefaultMember("Item")]
    [Guid("e55ed272-21b2-468a-83d1-737bea1ed728")]
    public class MetrologyResultsFeatureSegmentsClass : IMetrologyResultsFeatureSegments, MetrologyResultsFeatureSegments, IEnumerable {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MetrologyResultsFeatureSegment Item([In] int Index);
    }

    /// <summary>
    /// Feature collection with the same enumerator and Item access. It adds a collection-wide Draw.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [DefaultMember("Item")]
    [Guid("8ca7d73e-315c-40f2-af18-b3ada01a3c7a")]
    public class MetrologyResultsFeaturesClass : IMetrologyResultsFeatures, MetrologyResultsFeatures, IEnumerable {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MetrologyResultsFeature Item([In] int Index);

        /// <summary>
        /// ImageOrGraphicContext is marshaled as IDispatch, so the argument must be an object COM
        /// can expose through IDispatch; other managed objects fail at marshaling. Operation
        /// selects what the COM side draws.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MetFeatureDrawingOperationConstants Operation);
    }

    /// <summary>
    /// Not a collection: it has no enumerator or Item. Draw takes only the target, with no
    /// operation selector.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("831ed7a0-4bff-4f91-81b0-959f9e2224e9")]
    public class MetrologyResultsFeaturesGlobalFrameClass : IMetrologyResultsFeaturesGlobalFrame, MetrologyResultsFeaturesGlobalFrame {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext);
    }

    /// <summary>
    /// Holds one evaluated tolerance. It exposes a status, a numeric value and its own Draw; both
    /// properties are read-only.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("2660332d-9f28-4391-b8cf-7acdb7e5222a")]
    public class MetrologyResultsToleranceClass : IMetrologyResultsTolerance, MetrologyResultsTolerance {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MetToleranceDrawingOperationConstants Operation);

        /// <summary>
        /// Getter-only property. The InternalCall and DispId attributes sit on the get accessor
        /// because that accessor is the member actually dispatched to COM.
        /// </summary>
        [DispId(1)]
        public virtual extern MetToleranceStatusConstants ToleranceStatus { [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] get; }

        [DispId(2)]
        public virtual extern double Value { [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] get; }
    }

    /// <summary>
    /// Unlike the feature collections, this one also exposes Count (DispId 1), so callers can bound
    /// an index loop over Item instead of enumerating.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [DefaultMember("Item")]
    [Guid("521dbdab-a846-4f3a-967b-d7a2218bb9ad")]
    public class MetrologyResultsTolerancesClass : IMetrologyResultsTolerances, MetrologyResultsTolerances, IEnumerable {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MetrologyResultsTolerance Item([In] int Index);

        /// <summary>
        /// Read-only; the value comes from the COM object on each access and is not cached here.
        /// </summary>
        [DispId(1)]
        public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] get; }

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MetToleranceDrawingOperationConstants Operation);
    }

    /// <summary>
    /// Template image objects expose only Draw here. The reference-image class below has the same
    /// shape and the same dispatch ID, 6.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("73c1d7c4-2d4a-4fc0-a4c8-fb71b5e7bbf7")]
    public class MetrologyTemplateImageClass : IMetrologyTemplateImage, MetrologyTemplateImage {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext);
    }

    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("603f7c55-0bec-401b-9979-5efed89270ef")]
    public class MetrologyTemplateReferenceImageClass : IMetrologyTemplateReferenceImage, MetrologyTemplateReferenceImage {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext);
    }

    /// <summary>
    /// Tolerance definition, as opposed to a result. Besides its type and Draw, it offers generic
    /// Control and Inquire calls keyed by MetInquireAndControlConstants, and indexed access to the
    /// features it was built from.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("d931e931-0b69-4919-a1ed-0b15893731ca")]
    public class MetrologyToleranceClass : IMetrologyTolerance, MetrologyTolerance {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MetToleranceDrawingOperationConstants Operation);

        [DispId(1)]
        public virtual extern MetToleranceTypeConstants ToleranceType { [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] get; }

        /// <summary>
        /// ControlValue is marshaled as a VARIANT, so its accepted types depend on ControlType and
        /// are checked by the COM side, not here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        public virtual extern void Control([In] MetInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);

        /// <summary>
        /// Returns a VARIANT unboxed to object; callers must cast to the type matching
        /// ParamToInquire.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Inquire([In] MetInquireAndControlConstants ParamToInquire);

        /// <summary>
        /// The index selects one entry among the tolerance's source features and returns an int
        /// from COM. SourceSubFeatures below mirrors it for sub-features. Both are flagged bindable
        /// in the type library.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11), TypeLibFunc(TypeLibFuncFlags.FBindable)]
        public virtual extern int SourceFeatures([In] int Index);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(12), TypeLibFunc(TypeLibFuncFlags.FBindable)]
        public virtual extern int SourceSubFeatures([In] int Index);
    }

    /// <summary>
    /// Editable tolerance collection: it adds Add, Remove and label-based lookup on top of
    /// enumeration, Item and Draw.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [DefaultMember("Item")]
    [Guid("fd15430d-2971-43a8-8e3d-54a372d988a3")]
    public class MetrologyTolerancesClass : IMetrologyTolerances, MetrologyTolerances, IEnumerable {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MetrologyTolerance Item([In] int Index);

        /// <summary>
        /// Looks a tolerance up by label rather than by position, so the result does not depend on
        /// the order of items in the collection.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MetrologyTolerance ItemAtLabel([In] int Label);

        /// <summary>
        /// FeatureArray and SubFeatureArray travel as VARIANTs, so arrays are passed boxed in
        /// object. The returned int is whatever the COM side assigns for the new tolerance.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern int Add([In] MetToleranceTypeConstants ToleranceType, [In, MarshalAs(UnmanagedType.Struct)] object FeatureArray, [In, MarshalAs(UnmanagedType.Struct)] object SubFeatureArray);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MetToleranceDrawingOperationConstants Operation);

        /// <summary>
        /// Removes by position, so the positions passed to Item for later entries may change
        /// afterwards. Label lookups through ItemAtLabel do not depend on position.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void Remove([In] int Index);
    }
}
