/*
 * Declares a managed wrapper for a COM control: constructing the class asks COM to create the
 * object registered under its GUID, and every member is an extern call that the runtime forwards
 * to that native object, so no logic runs in managed code. Most methods appear twice. One copy is
 * a public virtual member carrying an explicit DispId for late-bound dispatch, and the other is an
 * explicit IBlobAnalysis implementation. The configuration and result properties exist only
 * through IBlobAnalysis. Image, system and analysis objects cross the boundary as IDispatch
 * pointers, strings as BSTRs and inquire or control values as VARIANTs.
 */
namespace Matrox.ActiveMIL.BlobAnalysis
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with this GUID makes a `new` expression a COM creation of that class rather than a
    /// managed allocation. ClassInterfaceType.None means no class interface is generated, so COM
    /// clients reach the members through the implemented interfaces. The type-library flags mark
    /// the class as creatable, licensed and a control. ComSourceInterfaces names the event
    /// interface whose events reach managed handlers through IBlobAnalysisEvents_Event; its string
    /// argument is a null-separated list ended by two nulls.
    /// </summary>
    [Guid("154919D6-A7DA-11D1-9F0C-00608CC9F9FB"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl), ComSourceInterfaces("Matrox.ActiveMIL.BlobAnalysis.IBlobAnalysisEvents\0\0"), ComImport]
    public class MBlobAnalysisClass : IBlobAnalysisControl, MBlobAnalysis, IBlobAnalysisEvents_Event, IBlobAnalysis
    {
        /// <summary>
        /// This is the setter half of the deprecated name. It shares DispId 1 with the getter
        /// below, so late-bound clients see a single property while managed callers see two
        /// overloads. The 0x440 flags hide it and keep it out of browsers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x440), DispId(1)]
        public virtual extern void Name_Deprecated([In, MarshalAs(UnmanagedType.BStr)] string retval);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(1), TypeLibFunc((short) 0x440)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string Name_Deprecated();

        /// <summary>
        /// Like every member here, this has no managed body: InternalCall on a ComImport class
        /// hands the call to the native object. A failing HRESULT returned by that object surfaces
        /// as an exception rather than as a return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x12)]
        public virtual extern void Allocate();

        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x13)]
        public virtual extern void Free();

        /// <summary>
        /// DispId -552 is the standard automation id for an About box, which lets containers that
        /// recognise it offer the box themselves.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-552)]
        public virtual extern void AboutBox();

        /// <summary>
        /// The result comes back as a VARIANT boxed into object, so its runtime type depends on
        /// which parameter is inquired, and the caller must cast it accordingly.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x14)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Inquire([In] BlobInquireAndControlConstants ParamToInquire);

        /// <summary>
        /// ControlValue is converted to a VARIANT from its managed runtime type, so passing an int
        /// and passing a double for the same setting reach the native object as different VARIANT
        /// types.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x15)]
        public virtual extern void Control([In] BlobInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);

        /// <summary>
        /// Callers that omit ModificationType pass 0x10000000. The C# compiler bakes this default
        /// into each call site, so changing it here has no effect on callers until they are
        /// recompiled.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x16)]
        public virtual extern void Modified([In] int ModificationType = 0x10000000);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x17)]
        public virtual extern void Calculate();

        /// <summary>
        /// DestinationImage is typed as object and marshalled as IDispatch, so the compiler does no
        /// type checking on it; any COM object exposing IDispatch gets through the managed side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x18)]
        public virtual extern void LabelImage([In, MarshalAs(UnmanagedType.IDispatch)] object DestinationImage, [In] BlobLabelImageModeConstants Mode);

        /// <summary>
        /// The 0x40 flag hides this method in type-library browsers. FillBlobs defaults to true
        /// when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x40), DispId(0x1e)]
        public virtual extern void DrawBlobs([In, MarshalAs(UnmanagedType.IDispatch)] object DestinationImage, [In] BlobCriterionConstants Criterion, [In] int Value, [In] bool FillBlobs = true);

        /// <summary>
        /// Every parameter is optional, so a call with no arguments asks for all property pages
        /// with a zero parent window handle.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x21)]
        public virtual extern void ShowPropertyPages([In] BlobPropertyPagesConstants Pages = BlobPropertyPagesConstants.blobAllPropertyPages, [In, MarshalAs(UnmanagedType.BStr)] string Caption = "", [In] int hWndParent = 0, [In] bool Reserved = true);

        /// <summary>
        /// The DispId is written in decimal here (40 is 0x28), unlike its neighbours.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(40)]
        public virtual extern void StopCalculate();

        /// <summary>
        /// Reconstruct and EraseBorderBlobs take ProcessingMode before ForegroundPixelValue, while
        /// FillHoles and ExtractHoles take them in the reverse order. The two are distinct enum
        /// types, so a positional call that swaps them fails to compile instead of passing the
        /// wrong values.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x19)]
        public virtual extern void Reconstruct([In, MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In, MarshalAs(UnmanagedType.IDispatch)] object SeedImage, [In, MarshalAs(UnmanagedType.IDispatch)] object DestinationImage, [In] BlobPixelTypeConstants ProcessingMode = BlobPixelTypeConstants.blobBinary, [In] BlobForegroundPixelValueConstants ForegroundPixelValue = BlobForegroundPixelValueConstants.blobNonZero, [In] bool SeedPixelsAllInBlobs = false, [In] BlobLatticeConstants Lattice = BlobLatticeConstants.blob8Connected);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1a)]
        public virtual extern void EraseBorderBlobs([In, MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In, MarshalAs(UnmanagedType.IDispatch)] object DestinationImage, [In] BlobPixelTypeConstants ProcessingMode = BlobPixelTypeConstants.blobBinary, [In] BlobForegroundPixelValueConstants ForegroundPixelValue = BlobForegroundPixelValueConstants.blobNonZero, [In] BlobLatticeConstants Lattice = BlobLatticeConstants.blob8Connected);

        /// <summary>
        /// The property is named by a string rather than a DispId. This method is hidden by the
        /// 0x40 flag.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x40), DispId(0x25)]
        public virtual extern bool CanChangePropertyNow([In, MarshalAs(UnmanagedType.BStr)] string PropertyName);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1b)]
        public virtual extern void FillHoles([In, MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In, MarshalAs(UnmanagedType.IDispatch)] object DestinationImage, [In] BlobForegroundPixelValueConstants ForegroundPixelValue = BlobForegroundPixelValueConstants.blobNonZero, [In] BlobPixelTypeConstants ProcessingMode = BlobPixelTypeConstants.blobBinary, [In] BlobLatticeConstants Lattice = BlobLatticeConstants.blob8Connected);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1c)]
        public virtual extern void ExtractHoles([In, MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In, MarshalAs(UnmanagedType.IDispatch)] object DestinationImage, [In] BlobForegroundPixelValueConstants ForegroundPixelValue = BlobForegroundPixelValueConstants.blobNonZero, [In] BlobPixelTypeConstants ProcessingMode = BlobPixelTypeConstants.blobBinary, [In] BlobLatticeConstants Lattice = BlobLatticeConstants.blob8Connected);

        /// <summary>
        /// With no arguments, this applies the filter at index 1 with Cumulative set to true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1d)]
        public virtual extern void ApplyFilter([In] int Index = 1, [In] bool Cumulative = true);

        /// <summary>
        /// Both sources are passed as IDispatch objects, so the managed side does not check that
        /// they are the same kind of analysis object as this one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x29)]
        public virtual extern void MergeResults([In, MarshalAs(UnmanagedType.IDispatch)] object BlobAnalysisSource1, [In, MarshalAs(UnmanagedType.IDispatch)] object BlobAnalysisSource2, [In] BlobMergeOptionConstants MergeOptions);

        /// <summary>
        /// The explicit IBlobAnalysis implementations start here. They are reachable only through
        /// an IBlobAnalysis reference, and they carry no DispId of their own, so the interface's
        /// own declaration decides how the call is dispatched.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IBlobAnalysis.Allocate();

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IBlobAnalysis.Free();

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IBlobAnalysis.AboutBox();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        extern object IBlobAnalysis.Inquire([In] BlobInquireAndControlConstants ParamToInquire);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IBlobAnalysis.Control([In] BlobInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);

        /// <summary>
        /// Defaults written on an explicit implementation are never used by callers. A call through
        /// IBlobAnalysis takes its defaults from the interface's declaration, so the two places can
        /// drift without any compile-time error.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IBlobAnalysis.Modified([In] int ModificationType = 0x10000000);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IBlobAnalysis.Calculate();

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IBlobAnalysis.LabelImage([In, MarshalAs(UnmanagedType.IDispatch)] object DestinationImage, [In] BlobLabelImageModeConstants Mode);

        /// <summary>
        /// The parameter order matches the public Reconstruct above: ProcessingMode, then
        /// ForegroundPixelValue, then SeedPixelsAllInBlobs, then Lattice.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IBlobAnalysis.Reconstruct([In, MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In, MarshalAs(UnmanagedType.IDispatch)] object SeedImage, [In, MarshalAs(UnmanagedType.IDispatch)] object DestinationImage, [In] BlobPixelTypeConstants ProcessingMode = BlobPixelTypeConstants.blobBinary, [In] BlobForegroundPixelValueConstants ForegroundPixelValue = BlobForegroundPixelValueConstants.blobNonZero, [In] bool SeedPixelsAllInBlobs = false, [In] BlobLatticeConstants Lattice = BlobLatticeConstants.blob8Connected);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IBlobAnalysis.EraseBorderBlobs([In, MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In, MarshalAs(UnmanagedType.IDispatch)] object DestinationImage, [In] BlobPixelTypeConstants ProcessingMode = BlobPixelTypeConstants.blobBinary, [In] BlobForegroundPixelValueConstants ForegroundPixelValue = BlobForegroundPixelValueConstants.blobNonZero, [In] BlobLatticeConstants Lattice = BlobLatticeConstants.blob8Connected);

        /// <summary>
        /// As in the public FillHoles, ForegroundPixelValue comes before ProcessingMode here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IBlobAnalysis.FillHoles([In, MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In, MarshalAs(UnmanagedType.IDispatch)] object DestinationImage, [In] BlobForegroundPixelValueConstants ForegroundPixelValue = BlobForegroundPixelValueConstants.blobNonZero, [In] BlobPixelTypeConstants ProcessingMode = BlobPixelTypeConstants.blobBinary, [In] BlobLatticeConstants Lattice = BlobLatticeConstants.blob8Connected);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IBlobAnalysis.ExtractHoles([In, MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In, MarshalAs(UnmanagedType.IDispatch)] object DestinationImage, [In] BlobForegroundPixelValueConstants ForegroundPixelValue = BlobForegroundPixelValueConstants.blobNonZero, [In] BlobPixelTypeConstants ProcessingMode = BlobPixelTypeConstants.blobBinary, [In] BlobLatticeConstants Lattice = BlobLatticeConstants.blob8Connected);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IBlobAnalysis.ApplyFilter([In] int Index = 1, [In] bool Cumulative = true);

        /// <summary>
        /// This keeps the hidden 0x40 flag of the public DrawBlobs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x40)]
        extern void IBlobAnalysis.DrawBlobs([In, MarshalAs(UnmanagedType.IDispatch)] object DestinationImage, [In] BlobCriterionConstants Criterion, [In] int Value, [In] bool FillBlobs = true);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IBlobAnalysis.ShowPropertyPages([In] BlobPropertyPagesConstants Pages = BlobPropertyPagesConstants.blobAllPropertyPages, [In, MarshalAs(UnmanagedType.BStr)] string Caption = "", [In] int hWndParent = 0, [In] bool Reserved = true);

        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x40)]
        extern bool IBlobAnalysis.CanChangePropertyNow([In, MarshalAs(UnmanagedType.BStr)] string PropertyName);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IBlobAnalysis.StopCalculate();

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IBlobAnalysis.MergeResults([In, MarshalAs(UnmanagedType.IDispatch)] object BlobAnalysisSource1, [In, MarshalAs(UnmanagedType.IDispatch)] object BlobAnalysisSource2, [In] BlobMergeOptionConstants MergeOptions);

        /// <summary>
        /// These are the interface counterparts of the deprecated name pair. Both keep the 0x440
        /// flags, so they stay hidden in browsers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x440)]
        extern void IBlobAnalysis.Name_Deprecated([In, MarshalAs(UnmanagedType.BStr)] string retval);

        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x440)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IBlobAnalysis.Name_Deprecated();

        /// <summary>
        /// Properties begin here and exist only as explicit IBlobAnalysis members, so code holding
        /// an MBlobAnalysisClass reference must cast to IBlobAnalysis to read or set them. The flag
        /// value 4 marks them as bindable.
        /// </summary>
        extern bool IBlobAnalysis.AutomaticAllocation { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }

        extern bool IBlobAnalysis.PropertyValidation { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }

        /// <summary>
        /// IsAllocated has only a getter, so managed code can read it but never set it directly.
        /// </summary>
        extern bool IBlobAnalysis.IsAllocated { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; }

        /// <summary>
        /// OwnerSystem takes and returns an IDispatch object. OwnerSystemName below is a separate
        /// string property, and how the two relate is decided inside the native object.
        /// </summary>
        extern object IBlobAnalysis.OwnerSystem { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.IDispatch)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400)] [param: In, MarshalAs(UnmanagedType.IDispatch)] set; }

        /// <summary>
        /// Image is a read-write IDispatch object; the name-based ImageName property appears
        /// further down.
        /// </summary>
        extern object IBlobAnalysis.Image { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.IDispatch)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400)] [param: In, MarshalAs(UnmanagedType.IDispatch)] set; }

        extern BlobForegroundPixelValueConstants IBlobAnalysis.ForegroundPixelValue { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }

        extern BlobPixelTypeConstants IBlobAnalysis.IdentifierPixelType { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }

        /// <summary>
        /// PixelAspectRatio is a double, so fractional ratios pass through without conversion.
        /// </summary>
        extern double IBlobAnalysis.PixelAspectRatio { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }

        extern BlobLatticeConstants IBlobAnalysis.Lattice { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }

        /// <summary>
        /// NumberOfFeretAngles is a plain 32-bit int, and no range check happens on the managed
        /// side before the value reaches the native object.
        /// </summary>
        extern int IBlobAnalysis.NumberOfFeretAngles { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }

        extern BlobIdentifierBlobTypeConstants IBlobAnalysis.IdentifierBlobType { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }

        /// <summary>
        /// FeatureList is marshalled as a typed interface rather than IDispatch, so callers receive
        /// a BlobFeatureList directly without casting. It has no setter, so the list object itself
        /// cannot be replaced from managed code.
        /// </summary>
        extern BlobFeatureList IBlobAnalysis.FeatureList { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// Results is read-only and returned as a typed BlobResults interface.
        /// </summary>
        extern BlobResults IBlobAnalysis.Results { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// GrayscaleImage is an IDispatch object that can be both read and written, like Image.
        /// </summary>
        extern object IBlobAnalysis.GrayscaleImage { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.IDispatch)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400)] [param: In, MarshalAs(UnmanagedType.IDispatch)] set; }

        /// <summary>
        /// Filters and SortingKeys are get-only typed interfaces. Callers change them through the
        /// returned objects rather than by assignment.
        /// </summary>
        extern BlobFilters IBlobAnalysis.Filters { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        extern BlobSortingKeys IBlobAnalysis.SortingKeys { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x400)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// ScriptText carries the 0x440 flags, so it is hidden and non-browsable while still
        /// readable and writable.
        /// </summary>
        extern string IBlobAnalysis.ScriptText { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x440)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x440)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// Script is get-only and returned as IDispatch, so callers use it late-bound.
        /// </summary>
        extern object IBlobAnalysis.Script { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x440)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }

        /// <summary>
        /// OwnerSystemName, ImageName and GrayscaleImageName are string counterparts, passed as
        /// BSTRs, of the object-valued properties above.
        /// </summary>
        extern string IBlobAnalysis.OwnerSystemName { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        extern string IBlobAnalysis.ImageName { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        extern string IBlobAnalysis.GrayscaleImageName { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// SaveRunInformationEnabled is a bindable bool that can be both read and written.
        /// </summary>
        extern bool IBlobAnalysis.SaveRunInformationEnabled { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }

        /// <summary>
        /// Timeout is a double. The managed side applies no range or unit conversion before passing
        /// it on.
        /// </summary>
        extern double IBlobAnalysis.Timeout { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }

        /// <summary>
        /// ResultsModifiedEvent is an ordinary bool property, separate from the event source
        /// interface named in the class attributes.
        /// </summary>
        extern bool IBlobAnalysis.ResultsModifiedEvent { [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] get; [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 4)] [param: In] set; }
    }
}
