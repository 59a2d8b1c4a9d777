/*
 * Declares a managed view of a COM interface so .NET code can call into a blob-analysis component
 * that exists only as an unmanaged COM object. No member has a body: each accessor and method is
 * marked InternalCall with Runtime code type, so the runtime forwards every call to the underlying
 * COM object and marshals arguments through BSTR, IDispatch and VARIANT conversions. Simple
 * settings are exposed as typed properties. Images and owner objects travel as untyped IDispatch
 * references, while sub-collections come back as typed interfaces. Every member carries a fixed
 * dispatch id, so both early-bound and late-bound callers reach the same entry points.
 */
namespace Matrox.ActiveMIL.BlobAnalysis
{
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with this Guid binds the interface to an existing COM interface id, so the Guid
    /// must match the component's registration exactly. No InterfaceType attribute is given, so
    /// interop treats it as dual and maps members to vtable slots in declaration order. Reordering,
    /// inserting or removing members here would make calls land on the wrong slot.
    /// </summary>
    [ComImport, Guid("154919D4-A7DA-11D1-9F0C-00608CC9F9FB"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IBlobAnalysis
    {
        /// <summary>
        /// Two members share dispatch id 1: this one passes a BSTR in, and the next one returns a
        /// BSTR. They work as a hand-written put/get pair kept as plain methods, and both are
        /// hidden and non-browsable in type libraries.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1), TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable)]
        void Name_Deprecated([In, MarshalAs(UnmanagedType.BStr)] string retval);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable), DispId(1)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string Name_Deprecated();
        /// <summary>
        /// Every FBindable property in this interface is flagged in the type library as raising
        /// property-change notifications. The plain bool marshals as a VARIANT_BOOL-compatible
        /// value through the runtime's default for COM interop.
        /// </summary>
        [DispId(2)]
        bool AutomaticAllocation { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2), TypeLibFunc(TypeLibFuncFlags.FBindable)] get; [DispId(2), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(3)]
        bool PropertyValidation { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3), TypeLibFunc(TypeLibFuncFlags.FBindable)] get; [DispId(3), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// This member has a getter and no setter, so managed code can only read it. Assigning to
        /// it would fail at compile time rather than at the COM boundary.
        /// </summary>
        [DispId(4)]
        bool IsAllocated { [DispId(4), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// The object is marshaled as IDispatch in both directions, so any value assigned here must
        /// be a COM-visible object that supports IDispatch. A plain managed object will not work
        /// unless interop can expose it that way.
        /// </summary>
        [DispId(5)]
        object OwnerSystem { [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)] [return: MarshalAs(UnmanagedType.IDispatch)] get; [DispId(5), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.IDispatch)] set; }
        [DispId(6)]
        object Image { [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)] [return: MarshalAs(UnmanagedType.IDispatch)] get; [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.IDispatch)] set; }
        [DispId(7)]
        BlobForegroundPixelValueConstants ForegroundPixelValue { [TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)] get; [DispId(7), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(8)]
        BlobPixelTypeConstants IdentifierPixelType { [TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)] get; [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FBindable)] [param: In] set; }
        [DispId(9)]
        double PixelAspectRatio { [DispId(9), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FBindable)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(9), TypeLibFunc(TypeLibFuncFlags.FBindable)] [param: In] set; }
        [DispId(10)]
        BlobLatticeConstants Lattice { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(10), TypeLibFunc(TypeLibFuncFlags.FBindable)] [param: In] set; }
        [DispId(11)]
        int NumberOfFeretAngles { [DispId(11), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(12)]
        BlobIdentifierBlobTypeConstants IdentifierBlobType { [TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(12)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// FeatureList, Results, Filters and SortingKeys are read-only and come back marshaled as
        /// typed interfaces rather than IDispatch. Callers get a typed wrapper whose lifetime
        /// follows the runtime-callable-wrapper rules.
        /// </summary>
        [DispId(13)]
        BlobFeatureList FeatureList { [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(13)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(14)]
        BlobResults Results { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(14), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(15)]
        object GrayscaleImage { [DispId(15), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)] [return: MarshalAs(UnmanagedType.IDispatch)] get; [DispId(15), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)] [param: In, MarshalAs(UnmanagedType.IDispatch)] set; }
        /// <summary>
        /// Dispatch ids continue in sequence across mixed notation: 0x10 is 16, and later 20 equals
        /// 0x14 and 30 equals 0x1e. The ids form one run from 1 to 0x2a, plus one negative id at
        /// the end.
        /// </summary>
        [DispId(0x10)]
        BlobFilters Filters { [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), DispId(0x10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(0x11)]
        BlobSortingKeys SortingKeys { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x11), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// Allocate and Free take no arguments and return nothing at the managed level. Any failure
        /// reported by the COM object surfaces as a COMException thrown by the runtime.
        /// </summary>
        [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Allocate();
        [DispId(0x13), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Free();
        /// <summary>
        /// The return value is marshaled as a VARIANT and converted to a boxed managed object.
        /// Callers must cast the result according to the constant they passed in.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(20)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Inquire([In] BlobInquireAndControlConstants ParamToInquire);
        /// <summary>
        /// ControlValue is sent as a VARIANT, so the boxed managed type chosen by the caller, such
        /// as int or double, decides the VARIANT type the component receives.
        /// </summary>
        [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Control([In] BlobInquireAndControlConstants ControlType, [MarshalAs(UnmanagedType.Struct), In] object ControlValue);
        /// <summary>
        /// The optional parameter defaults to 0x10000000 when a caller that honours
        /// DefaultParameterValue leaves it out. C# callers can therefore invoke Modified() with no
        /// arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x16)]
        void Modified([In, Optional, DefaultParameterValue((int) 0x10000000)] int ModificationType);
        [DispId(0x17), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Calculate();
        /// <summary>
        /// DestinationImage is passed as IDispatch, and Mode is marshaled as the underlying integer
        /// of the enum.
        /// </summary>
        [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void LabelImage([MarshalAs(UnmanagedType.IDispatch), In] object DestinationImage, [In] BlobLabelImageModeConstants Mode);
        /// <summary>
        /// Only the three image arguments are required. Omitted trailing arguments default to
        /// blobBinary, blobNonZero, false and blob8Connected in that order, so Reconstruct(src,
        /// seed, dst) sends all four defaults.
        /// </summary>
        [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Reconstruct([MarshalAs(UnmanagedType.IDispatch), In] object SourceImage, [MarshalAs(UnmanagedType.IDispatch), In] object SeedImage, [MarshalAs(UnmanagedType.IDispatch), In] object DestinationImage, [In, Optional, DefaultParameterValue(BlobPixelTypeConstants.blobBinary)] BlobPixelTypeConstants ProcessingMode, [Optional, DefaultParameterValue(BlobForegroundPixelValueConstants.blobNonZero), In] BlobForegroundPixelValueConstants ForegroundPixelValue, [Optional, DefaultParameterValue(false), In] bool SeedPixelsAllInBlobs, [Optional, DefaultParameterValue(BlobLatticeConstants.blob8Connected), In] BlobLatticeConstants Lattice);
        /// <summary>
        /// The defaults match Reconstruct without the seed flag: processing mode blobBinary, then
        /// foreground value blobNonZero, then lattice blob8Connected.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1a)]
        void EraseBorderBlobs([MarshalAs(UnmanagedType.IDispatch), In] object SourceImage, [MarshalAs(UnmanagedType.IDispatch), In] object DestinationImage, [Optional, DefaultParameterValue(BlobPixelTypeConstants.blobBinary), In] BlobPixelTypeConstants ProcessingMode, [Optional, DefaultParameterValue(BlobForegroundPixelValueConstants.blobNonZero), In] BlobForegroundPixelValueConstants ForegroundPixelValue, [In, Optional, DefaultParameterValue(BlobLatticeConstants.blob8Connected)] BlobLatticeConstants Lattice);
        /// <summary>
        /// Here the optional parameters come in a different order from EraseBorderBlobs:
        /// ForegroundPixelValue precedes ProcessingMode. Positional calls copied from the other
        /// methods would pass each enum into the wrong slot, so named arguments are the reliable
        /// form.
        /// </summary>
        [DispId(0x1b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void FillHoles([MarshalAs(UnmanagedType.IDispatch), In] object SourceImage, [MarshalAs(UnmanagedType.IDispatch), In] object DestinationImage, [Optional, DefaultParameterValue(BlobForegroundPixelValueConstants.blobNonZero), In] BlobForegroundPixelValueConstants ForegroundPixelValue, [Optional, DefaultParameterValue(BlobPixelTypeConstants.blobBinary), In] BlobPixelTypeConstants ProcessingMode, [Optional, DefaultParameterValue(BlobLatticeConstants.blob8Connected), In] BlobLatticeConstants Lattice);
        /// <summary>
        /// Same parameter order and defaults as FillHoles, with ForegroundPixelValue before
        /// ProcessingMode.
        /// </summary>
        [DispId(0x1c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ExtractHoles([MarshalAs(UnmanagedType.IDispatch), In] object SourceImage, [MarshalAs(UnmanagedType.IDispatch), In] object DestinationImage, [In, Optional, DefaultParameterValue(BlobForegroundPixelValueConstants.blobNonZero)] BlobForegroundPixelValueConstants ForegroundPixelValue, [Optional, DefaultParameterValue(BlobPixelTypeConstants.blobBinary), In] BlobPixelTypeConstants ProcessingMode, [Optional, DefaultParameterValue(BlobLatticeConstants.blob8Connected), In] BlobLatticeConstants Lattice);
        /// <summary>
        /// With no arguments, the call sends Index 1 and Cumulative true.
        /// </summary>
        [DispId(0x1d), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ApplyFilter([Optional, DefaultParameterValue(1), In] int Index, [Optional, DefaultParameterValue(true), In] bool Cumulative);
        /// <summary>
        /// Hidden from type-library browsers, but still callable. FillBlobs defaults to true when
        /// omitted, and Value is a plain 32-bit int.
        /// </summary>
        [DispId(30), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DrawBlobs([MarshalAs(UnmanagedType.IDispatch), In] object DestinationImage, [In] BlobCriterionConstants Criterion, [In] int Value, [Optional, DefaultParameterValue(true), In] bool FillBlobs);
        /// <summary>
        /// ScriptText and Script are both hidden and non-browsable. ScriptText moves a BSTR both
        /// ways, while Script is read-only and returns an IDispatch reference.
        /// </summary>
        [DispId(0x1f)]
        string ScriptText { [DispId(0x1f), TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; [TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable), DispId(0x1f), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x20)]
        object Script { [DispId(0x20), TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }
        /// <summary>
        /// Every parameter is optional: a bare call sends blobAllPropertyPages, an empty BSTR
        /// caption, 0 for hWndParent and true for Reserved. hWndParent is declared as a 32-bit int,
        /// so a window handle must fit that width to pass through unchanged.
        /// </summary>
        [DispId(0x21), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ShowPropertyPages([In, Optional, DefaultParameterValue(BlobPropertyPagesConstants.blobAllPropertyPages)] BlobPropertyPagesConstants Pages, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string Caption, [Optional, DefaultParameterValue(0), In] int hWndParent, [In, Optional, DefaultParameterValue(true)] bool Reserved);
        /// <summary>
        /// OwnerSystemName, ImageName and GrayscaleImageName are BSTR string properties with their
        /// own dispatch ids. They are separate from the IDispatch-typed OwnerSystem, Image and
        /// GrayscaleImage properties.
        /// </summary>
        [DispId(0x22)]
        string OwnerSystemName { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(0x22), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(0x22), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x23)]
        string ImageName { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(0x23), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(0x23), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x24)]
        string GrayscaleImageName { [TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x24)] [return: MarshalAs(UnmanagedType.BStr)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x24)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// Hidden from browsers. The property name travels as a BSTR, and the bool result comes
        /// back through default interop marshaling.
        /// </summary>
        [DispId(0x25), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool CanChangePropertyNow([In, MarshalAs(UnmanagedType.BStr)] string PropertyName);
        [DispId(0x26)]
        bool SaveRunInformationEnabled { [DispId(0x26), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x26)] [param: In] set; }
        /// <summary>
        /// Timeout is a double passed by value in both directions.
        /// </summary>
        [DispId(0x27)]
        double Timeout { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(0x27), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(0x27), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// StopCalculate takes no arguments and is declared independently of Calculate. The
        /// interface itself imposes no call order between them.
        /// </summary>
        [DispId(40), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void StopCalculate();
        /// <summary>
        /// Both sources are marshaled as IDispatch, so any object exposing IDispatch compiles and
        /// is passed through. Matching the expected source type is left to the COM object.
        /// </summary>
        [DispId(0x29), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void MergeResults([MarshalAs(UnmanagedType.IDispatch), In] object BlobAnalysisSource1, [MarshalAs(UnmanagedType.IDispatch), In] object BlobAnalysisSource2, [In] BlobMergeOptionConstants MergeOptions);
        /// <summary>
        /// A bindable bool property like the others at the top of the interface, occupying dispatch
        /// id 0x2a, the last id in the sequential run.
        /// </summary>
        [DispId(0x2a)]
        bool ResultsModifiedEvent { [TypeLibFunc(TypeLibFuncFlags.FBindable), DispId(0x2a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(0x2a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FBindable)] [param: In] set; }
        /// <summary>
        /// The only member with a negative dispatch id. Like the rest, it must keep its position as
        /// the final vtable slot in declaration order.
        /// </summary>
        [DispId(-552), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AboutBox();
    }
}
