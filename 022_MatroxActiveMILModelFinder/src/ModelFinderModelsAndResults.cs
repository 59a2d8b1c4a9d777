/*
 * Declares runtime-callable wrappers over a native COM model-finding component, plus the error
 * codes it reports. Each class is a COM-imported coclass whose members are `extern` stubs, and the
 * runtime forwards every call to the native object by the listed dispatch IDs.
 * `ModelFinderModelsClass` builds and holds models, and `ModelFinderModelClass` tunes one model
 * through properties or the `Inquire`/`Control` pair. `ModelFinderResultsClass` and
 * `ModelFinderResultClass` expose what a search found, and `ModelFinderEdgelsClass` lists edgels.
 * The collection classes share one pattern: dispatch ID 0 is the default `Item` accessor, and
 * dispatch ID -4 yields an enumerator so `foreach` works.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Matrox.ActiveMIL.ModelFinder
{
    /// <summary>
    /// With `ClassInterfaceType.None` no class interface is generated, so callers reach these
    /// members only through the implemented interfaces. `ComImport` with the `Guid` ties `new` on
    /// this type to COM creation by that CLSID.
    /// </summary>
    [ComImport, Guid("7305E135-89B8-4CB8-B03D-403A10684F82"), TypeLibType(TypeLibTypeFlags.FCanCreate), DefaultMember("Item"), ClassInterface(ClassInterfaceType.None)]
    public class ModelFinderEdgelsClass : IModelFinderEdgels, ModelFinderEdgels, IEnumerable
    {
        /// <summary>
        /// `DispId(0)` together with `DefaultMember("Item")` makes this the default member, so
        /// late-bound callers can index the collection directly.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ModelFinderEdgel Item([In] int Index);

        /// <summary>
        /// `DispId(-4)` is the standard COM new-enumerator slot. The custom marshaler wraps the
        /// native `IEnumVARIANT` as a .NET `IEnumerator`, which is what lets `foreach` run over the
        /// collection.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Codes are numbered upward from a base of 1000, so their range stays apart from
    /// lower-numbered codes.
    /// </summary>
    public enum ModelFinderErrorConstants
    {
        /// <summary>
        /// The underscore entry only anchors the numbering and names no error. Each later member
        /// counts up by one: `errInvalidModelFinder` is 1001 and `errNotASyntheticModel` is 1013.
        /// </summary>
        _errBeginningOfModelFinderErrorCodes = 1000,
        /// <summary>
        /// Inserting or reordering members shifts every value after the insertion point. The number
        /// a caller compares against would then no longer match the same name.
        /// </summary>
        errInvalidModelFinder,
        errInvalidMaskImage,
        errInvalidSourceImageFormat,
        errNoModelChains,
        errTargetEdgesNotSaved,
        errResultModelEdges,
        errInvalidEdgeFinder,
        errModelTypeUnsupported,
        errYAxisFlippedForDXF,
        errInvalidDXFFile,
        errNoResults,
        errTargetResultEdgesNotSet,
        errNotASyntheticModel
    }

    /// <summary>
    /// Holds one model's search settings. Typed properties cover common settings, while `Inquire`
    /// and `Control` reach any setting named by `ModInquireAndControlConstants`.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("0385B0D7-7603-48CF-B35D-F2B8944F09DE"), ClassInterface(ClassInterfaceType.None)]
    public class ModelFinderModelClass : IModelFinderModel, ModelFinderModel
    {
        /// <summary>
        /// The target is marshaled as `IDispatch`, so the image or graphic context passed in must
        /// be a COM object exposing that interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(25)]
        public virtual extern void Draw([In] [MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] ModDrawOperationConstants Operation);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(26)]
        public virtual extern void Mask([In] [MarshalAs(UnmanagedType.IDispatch)] object MaskImage, [In] ModMaskTypeConstants MaskType);

        /// <summary>
        /// The result comes back as a VARIANT, so its runtime type depends on which parameter is
        /// inquired, and the caller must cast it accordingly.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(27)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Inquire([In] ModInquireAndControlConstants ParamToInquire);

        /// <summary>
        /// `ControlValue` is sent as a VARIANT. The value's .NET type therefore has to convert to
        /// whatever variant type the native side expects for `ControlType`.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(28)]
        public virtual extern void Control([In] ModInquireAndControlConstants ControlType, [In] [MarshalAs(UnmanagedType.Struct)] object ControlValue);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(33)]
        public virtual extern void DefineFromImage([In] [MarshalAs(UnmanagedType.IDispatch)] object SourceImage);

        /// <summary>
        /// Every property accessor carries the same dispatch ID as its property, so the getter and
        /// setter map to the property-get and property-put of one COM member.
        /// </summary>
        [DispId(1)]
        public virtual extern double Acceptance { [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] [param: In] set; }

        [DispId(2)]
        public virtual extern string CalibrationName { [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// Read-only; no setter is declared, so the image definition object can only be fetched,
        /// not replaced.
        /// </summary>
        [DispId(3)]
        public virtual extern ModelFinderModelImageDefinition ImageDefinition { [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(64)]
        public virtual extern int NumberOfOccurrences { [MethodImpl(MethodImplOptions.InternalCall), DispId(64)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(64)] [param: In] set; }
        [DispId(65)]
        public virtual extern double SearchAngleRange { [MethodImpl(MethodImplOptions.InternalCall), DispId(65)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(65)] [param: In] set; }
        [DispId(66)]
        public virtual extern double MinimumScale { [MethodImpl(MethodImplOptions.InternalCall), DispId(66)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(66)] [param: In] set; }
        [DispId(67)]
        public virtual extern double MaximumScale { [MethodImpl(MethodImplOptions.InternalCall), DispId(67)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(67)] [param: In] set; }
    }

    /// <summary>
    /// Owns the set of models. The many `Add*Model` methods each create a model from a different
    /// source: an image, a geometric shape, a DXF file, an edge finder, a merge of two models or a
    /// result. Models are addressed either by position (`Item`, `Remove`) or by user label
    /// (`ItemAtLabel`, `RemoveItemAtLabel`).
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), DefaultMember("Item"), Guid("B7600450-98FF-4057-BB41-317315F05754")]
    public class ModelFinderModelsClass : IModelFinderModels, ModelFinderModels, IEnumerable
    {
        /// <summary>
        /// Called through the class type, this method form is used. Called through
        /// `IModelFinderModels`, the explicit indexer below is used instead.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ModelFinderModel Item([In] int Index);
        /// <summary>
        /// The explicit indexer and `Item` both map to dispatch ID 0, so indexing through either
        /// path reaches the same native accessor.
        /// </summary>
        extern ModelFinderModel IModelFinderModels.this[[In] int Index] { [MethodImpl(MethodImplOptions.InternalCall), DispId(0)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(1)]
        public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] get; }

        [DispId(5)]
        public virtual extern ModMediumHighConstants Speed { [MethodImpl(MethodImplOptions.InternalCall), DispId(5)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(5)] [param: In] set; }

        /// <summary>
        /// Looks up by user label rather than by position, so the result does not depend on the
        /// model's place in the collection.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ModelFinderModel ItemAtLabel([In] int UserLabel);

        /// <summary>
        /// The defaults are C# optional values compiled into each call site that omits them.
        /// Changing them here affects only callers that are recompiled.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern int AddImageModel([In] [MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In] double OffsetX = 0.0, [In] double OffsetY = 0.0, [In] double SizeX = -1.0, [In] double SizeY = -1.0);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern void Remove([In] int Index);

        /// <summary>
        /// Uses the same enumerator bridging as the other collections.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(15)]
        public virtual extern void RemoveItemAtLabel([In] int UserLabel);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(16)]
        public virtual extern int AddCircleModel([In] ModForegroundConstants ForegroundValue, [In] double Radius);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(17)]
        public virtual extern int AddEllipseModel([In] ModForegroundConstants ForegroundValue, [In] double Width, [In] double Height);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(18)]
        public virtual extern int AddRingModel([In] ModForegroundConstants ForegroundValue, [In] double InnerRingRadius, [In] double OuterRingRadius);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(19)]
        public virtual extern int AddRectangleModel([In] ModForegroundConstants ForegroundValue, [In] double Width, [In] double Height);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(20)]
        public virtual extern int AddSquareModel([In] ModForegroundConstants ForegroundValue, [In] double Width);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(21), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern int AddLineModel([In] ModForegroundConstants ForegroundValue, [In] double Length);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(22)]
        public virtual extern int AddCrossModel([In] ModForegroundConstants ForegroundValue, [In] double Width, [In] double Height, [In] double HorizontalThickness, [In] double VerticalThickness);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(23)]
        public virtual extern int AddDxfModel([In] [MarshalAs(UnmanagedType.BStr)] string FileName);

        /// <summary>
        /// When offsets and sizes are omitted, every one of the four arguments receives the same
        /// constant default, inserted at the call site.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(24)]
        public virtual extern int AddEdgeModel([In] [MarshalAs(UnmanagedType.IDispatch)] object EdgeFinderControl, [In] double OffsetX = 268435456.0, [In] double OffsetY = 268435456.0, [In] double SizeX = 268435456.0, [In] double SizeY = 268435456.0);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(27)]
        public virtual extern int AddFromMerge([In] int FirstIndex, int SecondIndex);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(28)]
        public virtual extern int AddFromResult([In] int Index);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(30)]
        public virtual extern int AddTriangleModel([In] ModForegroundConstants ForegroundValue, [In] double Width, [In] double Height);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(31)]
        public virtual extern int AddDiamondModel([In] ModForegroundConstants ForegroundValue, [In] double Width, [In] double Height);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(32)]
        public virtual extern void Draw([In] [MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] ModDrawModelsOperationConstants Operation);

        /// <summary>
        /// Both displacement arguments share the same constant default as `AddEdgeModel`'s optional
        /// arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(33)]
        public virtual extern int AddAutomatic([In] [MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In] double MaximumHorizontalDisplacement = 268435456.0, [In] double MaximumVerticalDisplacement = 268435456.0);
    }

    /// <summary>
    /// One match from a search, exposed as read-only properties. `Get` retrieves any other value
    /// selected by `ModResultTypeConstants`.
    /// </summary>
    [ComImport, Guid("D045DA73-AC29-4240-AD40-1D0FF90BB488"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class ModelFinderResultClass : IModelFinderResult, ModelFinderResult
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(24)]
        public virtual extern void Draw([In] [MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] ModDrawOperationConstants Operation);

        /// <summary>
        /// `UserArray` is marshaled as an in/out VARIANT, so the native side can replace the value.
        /// The caller must read the variable after the call rather than keep a reference to what it
        /// passed in.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(34)]
        public virtual extern void Get([In] ModResultTypeConstants ResultType, [In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object UserArray);

        [DispId(1)]
        public virtual extern double Angle { [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] get; }

        [DispId(2)]
        public virtual extern int ModelIndex { [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] get; }

        [DispId(3)]
        public virtual extern double PositionX { [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] get; }

        [DispId(4)]
        public virtual extern double PositionY { [MethodImpl(MethodImplOptions.InternalCall), DispId(4)] get; }

        [DispId(5)]
        public virtual extern double Scale { [MethodImpl(MethodImplOptions.InternalCall), DispId(5)] get; }

        [DispId(6)]
        public virtual extern double Score { [MethodImpl(MethodImplOptions.InternalCall), DispId(6)] get; }
    }

    /// <summary>
    /// Holds all matches from a search. Values are read one result at a time through `Item`, or in
    /// bulk through `Get` and `GetMultiple`.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("BB367485-5FF0-4407-A920-42216408C615"), ClassInterface(ClassInterfaceType.None), DefaultMember("Item")]
    public class ModelFinderResultsClass : IModelFinderResults, ModelFinderResults, IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ModelFinderResult Item([In] int Index);
        /// <summary>
        /// Like the models indexer, this is the interface path to the same dispatch-ID-0 accessor
        /// as `Item`.
        /// </summary>
        extern ModelFinderResult IModelFinderResults.this[[In] int Index] { [MethodImpl(MethodImplOptions.InternalCall), DispId(0)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(1)]
        public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] get; }

        /// <summary>
        /// Fills `UserArray` with the chosen value type taken from the results. The filled value
        /// replaces the caller's variable on return.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern void Get([In] ModResultTypeConstants ResultType, [In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object UserArray);

        /// <summary>
        /// Takes one VARIANT listing result indices and another listing result types, then returns
        /// the requested values through the in/out `UserArray`.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void GetMultiple([In] [MarshalAs(UnmanagedType.Struct)] object ResultIndexArray, [In] [MarshalAs(UnmanagedType.Struct)] object ResultTypeArray, [In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object UserArray);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        public virtual extern void Draw([In] [MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] ModDrawResultsOperationConstants Operation);

        /// <summary>
        /// Enumerates `ModelFinderResult` items through the same enumerator bridging as the other
        /// collections.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
}
