/*
 * Declares the managed COM interop surface for an ActiveX model-finder control. It has three
 * parts: a coclass wrapper whose extern members the runtime forwards to the unmanaged object, a
 * wrapper for a collection of chains, and the integer constant enumerations those members take and
 * return. No member has a managed body and neither class holds fields, so all state lives in the
 * COM object and is reached only through these calls. Properties such as Image, Models, Results
 * and MilID are declared only as explicit IModelFinder members, so callers must go through that
 * interface to reach them. Several enums share numeric values or are built from each other's bits,
 * which matters when values are compared or tested bitwise.
 */
namespace Matrox.ActiveMIL.ModelFinder
{
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with ClassInterface None makes the runtime create the registered COM class by this
    /// GUID and generate no class interface of its own, so members are reached through the listed
    /// interfaces. The TypeLibType flags mark it as creatable, licensed and a control. The
    /// ComSourceInterfaces string is a null-separated list ended by a double null, naming
    /// IModelFinderEvents as the source interface whose events IModelFinderEvents_Event exposes to
    /// managed handlers.
    /// </summary>
    [ComImport, Guid("7991BCB1-1735-4699-A3FF-90590F019281"), TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("Matrox.ActiveMIL.ModelFinder.IModelFinderEvents\0\0")]
    public class MModelFinderClass : IModelFinderControl, MModelFinder, IModelFinderEvents_Event, IModelFinder
    {
        // Name property is to be deprecated.
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1), TypeLibFunc(1088)]
        public virtual extern void Name_Deprecated([In, MarshalAs(UnmanagedType.BStr)] string retval);

        // Name property is to be deprecated.
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1), TypeLibFunc(1088)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string Name_Deprecated();

        /// <summary>
        /// Like every extern member here, this carries InternalCall, so the runtime dispatches the
        /// call to the COM object and the managed side adds no checks. A failing HRESULT comes back
        /// to the caller as an exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(14)]
        public virtual extern void Allocate();

        [MethodImpl(MethodImplOptions.InternalCall), DispId(15)]
        public virtual extern void Free();

        /// <summary>
        /// The default 0x10000000 is 268435456, the same number as ModDefaultConstants.modDefault,
        /// so calling Modified() with no argument passes that constant.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(16)]
        public virtual extern void Modified([In] int ModificationType = 0x10000000);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(17)]
        public virtual extern void Load([In, MarshalAs(UnmanagedType.BStr)] string FileName);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(18)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.BStr)] string FileName);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(19)]
        public virtual extern void Preprocess();

        [MethodImpl(MethodImplOptions.InternalCall), DispId(20)]
        public virtual extern void Find();

        /// <summary>
        /// Pages defaults to modAllPropertyPages, 0xffffff, whose bits cover each page value
        /// declared in ModPropertyPagesConstants (1, 2, 4, 8 and 0x10). hWndParent is a plain int,
        /// so a window handle must fit in 32 bits to be passed here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(21)]
        public virtual extern void ShowPropertyPages(
            [In] ModPropertyPagesConstants Pages = ModPropertyPagesConstants.modAllPropertyPages,
            [In, MarshalAs(UnmanagedType.BStr)] string Caption = "",
            [In] int hWndParent = 0,
            [In] bool Reserved = true);

        /// <summary>
        /// The result is a VARIANT marshalled as object, so the caller has to cast or unbox it to
        /// whatever type the chosen parameter yields. Control takes its value the same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(22)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Inquire([In] ModInquireAndControlConstants ParamToInquire);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(23)]
        public virtual extern void Control(
            [In] ModInquireAndControlConstants ControlType,
            [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);

        /// <summary>
        /// TypeLibFunc 0x40 is the hidden flag, so type-library browsers do not list this method,
        /// though it stays callable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x40), DispId(26)]
        public virtual extern bool CanChangePropertyNow([In, MarshalAs(UnmanagedType.BStr)] string PropertyName);

        /// <summary>
        /// The argument is marshalled as IDispatch, so any COM-visible object can be passed from
        /// managed code, and whether it is accepted is decided by the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(30)]
        public virtual extern void FindInEdgeFinderResults([In, MarshalAs(UnmanagedType.IDispatch)] object EdgeFinderControl);

        /// <summary>
        /// The first argument is a ref VARIANT marked In and Out, so any change the COM object
        /// makes to it is copied back into the caller's variable. Read the variable after the call
        /// rather than relying on the value passed in.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(31)]
        public virtual extern void LoadStream(
            [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName,
            [In] ModStreamTypeConstants StreamType);

        /// <summary>
        /// TypeLibFunc 0x4 is the bindable flag. The Version parameter is a double, the same type
        /// SaveStream takes.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x4), DispId(32)]
        public virtual extern int StreamSize([In] double Version);

        /// <summary>
        /// Version is a double but defaults to 268435456, which is modDefault (0x10000000), so
        /// omitting it passes that constant converted to double.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(36)]
        public virtual extern void SaveStream(
            [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName,
            [In] ModStreamTypeConstants StreamType,
            [In] double Version = 268435456);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(37)]
        public virtual extern void UndoPreprocessing();

        /// <summary>
        /// DispId -552 is the standard OLE DISPID_ABOUTBOX, the id containers use to find a
        /// control's about box.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-552)]
        public virtual extern void AboutBox();

        /// <summary>
        /// The explicit IModelFinder members repeat the public ones without DispIds, and a call
        /// through either path reaches the same COM object. TypeLibFunc 1088 is 0x440, the hidden
        /// and nonbrowsable flags together.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(1088)]
        extern void IModelFinder.Name_Deprecated([In, MarshalAs(UnmanagedType.BStr)] string retval);

        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(1088)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IModelFinder.Name_Deprecated();

        /// <summary>
        /// From here on, properties exist only as explicit interface implementations, so code
        /// holding an MModelFinderClass reference must cast to IModelFinder to get or set them.
        /// </summary>
        extern bool IModelFinder.AutomaticAllocation
        {
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x4)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x4)]
            [param: In]
            set;
        }

        extern bool IModelFinder.PropertyValidation
        {
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x4)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x4)]
            [param: In]
            set;
        }

        extern bool IModelFinder.IsAllocated
        {
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x4)]
            get;
        }

        /// <summary>
        /// OwnerSystem and Image pass objects as IDispatch and are flagged nonbrowsable (0x400).
        /// OwnerSystemName and ImageName pass BSTR strings and are flagged bindable (0x4).
        /// </summary>
        extern object IModelFinder.OwnerSystem
        {
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x400)]
            [return: MarshalAs(UnmanagedType.IDispatch)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x400)]
            [param: In, MarshalAs(UnmanagedType.IDispatch)]
            set;
        }

        extern string IModelFinder.OwnerSystemName
        {
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x4)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x4)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }

        extern object IModelFinder.Image
        {
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x400)]
            [return: MarshalAs(UnmanagedType.IDispatch)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x400)]
            [param: In, MarshalAs(UnmanagedType.IDispatch)]
            set;
        }

        extern string IModelFinder.ImageName
        {
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x4)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x4)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// Models and Results are get-only and return interface pointers wrapped by the runtime.
        /// Nothing is cached on the managed side, so each read is a fresh call into the COM object.
        /// </summary>
        extern ModelFinderModels IModelFinder.Models
        {
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x400)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        extern ModelFinderResults IModelFinder.Results
        {
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x400)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        extern bool IModelFinder.IsPreprocessed
        {
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x4)]
            get;
        }

        /// <summary>
        /// Takes and returns ModModelFinderTypeConstants, which declares modGeometric (0x2000) and
        /// modGeometricControlled (0x8000).
        /// </summary>
        extern ModModelFinderTypeConstants IModelFinder.ModelFinderType
        {
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x4)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x4)]
            [param: In]
            set;
        }

        extern int IModelFinder.MilID
        {
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x4)]
            get;
        }

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IModelFinder.Allocate();

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IModelFinder.Free();

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IModelFinder.Modified([In] int ModificationType = 0x10000000);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IModelFinder.Load([In, MarshalAs(UnmanagedType.BStr)] string FileName);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IModelFinder.Save([In, MarshalAs(UnmanagedType.BStr)] string FileName);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IModelFinder.Preprocess();

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IModelFinder.Find();

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IModelFinder.ShowPropertyPages([In] ModPropertyPagesConstants Pages = ModPropertyPagesConstants.modAllPropertyPages, [In, MarshalAs(UnmanagedType.BStr)] string Caption = "", [In] int hWndParent = 0, [In] bool Reserved = true);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        extern object IModelFinder.Inquire([In] ModInquireAndControlConstants ParamToInquire);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IModelFinder.Control([In] ModInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);

        /// <summary>
        /// Hidden and nonbrowsable (1088) like Name_Deprecated, so ScriptText and Script do not
        /// appear in type-library browsers.
        /// </summary>
        extern string IModelFinder.ScriptText
        {
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(1088)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(1088)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }

        extern object IModelFinder.Script
        {
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(1088)]
            [return: MarshalAs(UnmanagedType.IDispatch)]
            get;
        }

        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x40)]
        extern bool IModelFinder.CanChangePropertyNow([In, MarshalAs(UnmanagedType.BStr)] string PropertyName);

        extern bool IModelFinder.TargetEdgesResultEnabled
        {
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x4)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x4)]
            [param: In]
            set;
        }

        extern bool IModelFinder.TargetCaching
        {
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x4)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x4)]
            [param: In]
            set;
        }

        extern double IModelFinder.AspectRatio
        {
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x4)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x4)]
            [param: In]
            set;
        }

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IModelFinder.FindInEdgeFinderResults([In, MarshalAs(UnmanagedType.IDispatch)] object EdgeFinderControl);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IModelFinder.LoadStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] ModStreamTypeConstants StreamType);

        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x4)]
        extern int IModelFinder.StreamSize([In] double Version);

        /// <summary>
        /// FilterMode uses ModFilterModeConstants, modKernel (0x400000) or modRecursive (0x40000).
        /// KernelWidth and KernelDepth below use TypeLibFunc(4), the same bindable flag written in
        /// decimal.
        /// </summary>
        extern ModFilterModeConstants IModelFinder.FilterMode
        {
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x4)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x4)]
            [param: In]
            set;
        }

        extern int IModelFinder.KernelWidth
        {
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)]
            [param: In]
            set;
        }

        extern int IModelFinder.KernelDepth
        {
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(4)]
            [param: In]
            set;
        }

        /// <summary>
        /// Carries the same 268435456 default for Version as the public SaveStream, so both call
        /// paths send the same value when it is omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IModelFinder.SaveStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] ModStreamTypeConstants StreamType, [In] double Version = 268435456);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IModelFinder.UndoPreprocessing();

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IModelFinder.AboutBox();
    }

    /// <summary>
    /// Wraps a COM collection of ModelFinderChain objects. DefaultMember Item together with DispId
    /// 0 (DISPID_VALUE) lets late-bound callers index the collection directly, and TypeLibType(2)
    /// is the FCanCreate flag.
    /// </summary>
    [ComImport, Guid("6FCDAA17-6A8F-4C31-A76D-CC836AD72FDC"), ClassInterface(ClassInterfaceType.None), TypeLibType(2), DefaultMember("Item")]
    public class ModelFinderChainsClass : IModelFinderChains, ModelFinderChains, IEnumerable
    {
        /// <summary>
        /// Index is an int passed straight to the COM object, which sets the valid range and
        /// whether counting starts at zero or one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0)]
        public virtual extern ModelFinderChain Item([In] int Index);
        /// <summary>
        /// DispId -4 is DISPID_NEWENUM. The custom marshaler wraps the COM enumerator in a managed
        /// IEnumerator, so foreach works over the collection, and the 0x40 flag hides the method
        /// from browsers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4), TypeLibFunc(0x40)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }

    public enum ModAllConstants
    {
        modAll = 0x40000000
    }

    public enum ModAutomaticConstants
    {
        modAutomatic = 0x1bc
    }

    public enum ModColorConstants
    {
        modBlue = 0x20,
        modGreen = 0x10,
        modRed = 8
    }

    public enum ModDataTypeConstants
    {
        /// <summary>
        /// modFloat contains modSigned's bit (0x48000000 = 0x40000000 + 0x8000000), so a bitwise
        /// test for modSigned is also true for modFloat. modUnsigned is 0 and so cannot be detected
        /// by a bit test.
        /// </summary>
        modFloat = 0x48000000,
        modSigned = 0x8000000,
        modUnsigned = 0
    }

    public enum ModDefaultConstants
    {
        /// <summary>
        /// 0x10000000 is 268435456, the default passed by Modified and by SaveStream's Version.
        /// </summary>
        modDefault = 0x10000000
    }

    public enum ModDisableConstants
    {
        modDisable = -9999
    }

    public enum ModDrawModelsOperationConstants
    {
        modDrawModelsBox = 0x20,
        modDrawModelsDontCares = 8,
        modDrawModelsEdges = 4,
        modDrawModelsFlatRegions = 0x10,
        modDrawModelsImage = 2,
        modDrawModelsPosition = 0x40,
        modDrawModelsWeightRegions = 0x100,
        modModelsOriginalPosition = 0x100000
    }

    /// <summary>
    /// Each member has the same number as its counterpart in ModDrawModelsOperationConstants, so
    /// casting between the two enums leaves the value unchanged.
    /// </summary>
    public enum ModDrawOperationConstants
    {
        modDrawBox = 0x20,
        modDrawDontCares = 8,
        modDrawEdges = 4,
        modDrawFlatRegions = 0x10,
        modDrawImage = 2,
        modDrawPosition = 0x40,
        modDrawWeightRegions = 0x100,
        modOriginalPosition = 0x100000
    }

    public enum ModDrawResultsFlags
    {
        modDrawModel = 0x10000,
        modDrawTarget = 0x80000
    }

    /// <summary>
    /// Three members are sums of values from other enums. modDrawResultsModelEdges 0x10004 is
    /// modDrawModel 0x10000 plus modDrawEdges 4, modDrawResultsTargetEdges 0x80004 is modDrawTarget
    /// 0x80000 plus 4, and modDrawResultsAllTargetEdges 0x20080004 adds a further 0x20000000, the
    /// number of modNoLabel.
    /// </summary>
    public enum ModDrawResultsOperationConstants
    {
        modDrawResultsAllTargetEdges = 0x20080004,
        modDrawResultsBox = 0x20,
        modDrawResultsModelEdges = 0x10004,
        modDrawResultsPosition = 0x40,
        modDrawResultsTargetEdges = 0x80004
    }

    public enum ModFilterModeConstants
    {
        modKernel = 0x400000,
        modRecursive = 0x40000
    }

    /// <summary>
    /// modForegroundAny is 0x11000000, the same number as ModPolarityConstants.modAny.
    /// </summary>
    public enum ModForegroundConstants
    {
        modForegroundAny = 0x11000000,
        modForegroundBlack = 0x100,
        modForegroundWhite = 0x80
    }

    public enum ModInfiniteConstants
    {
        modInifite = -1
    }

    public enum ModInquireAndControlConstants
    {
        modNotApplicable
    }

    public enum ModMaskTypeConstants
    {
        /// <summary>
        /// modFlatRegions 0x1f5 (501) and modWeightRegions 502 are consecutive plain values rather
        /// than separate bits, so they must be compared whole. modDontCares is the single bit
        /// 0x8000.
        /// </summary>
        modDontCares = 0x8000,
        modFlatRegions = 0x1f5,
        modWeightRegions = 502
    }

    /// <summary>
    /// The values run 1 to 4 in the order modLow, modMedium, modHigh, modVeryHigh, even though they
    /// are declared in a different order.
    /// </summary>
    public enum ModMediumHighConstants
    {
        modHigh = 3,
        modLow = 1,
        modMedium = 2,
        modVeryHigh = 4
    }

    public enum ModModelFinderTypeConstants
    {
        modGeometric = 0x2000,
        modGeometricControlled = 0x8000
    }

    /// <summary>
    /// modEdge (0x28000004) and modFromResult (0x24000004) share the low value 4 with modImage, so
    /// a bitwise test for modImage also matches them. Compare whole values to tell the three apart.
    /// </summary>
    public enum ModModelTypeConstants
    {
        modAutoDefine = 0x40000,
        modCircle = 8,
        modCross = 0x2000,
        modDiamond = 0x8000,
        modDxfFile = 0x200,
        modEdge = 0x28000004,
        modEllipse = 0x10,
        modFromMerge = 0x20000,
        modFromResult = 0x24000004,
        modImage = 4,
        modRectangle = 0x40,
        modRing = 0x100,
        modSquare = 0x20,
        modTriangle = 0x10000
    }

    public enum ModNoLabelConstants
    {
        modNoLabel = 0x20000000
    }

    public enum ModNullConstants
    {
        modNull
    }

    /// <summary>
    /// modSame is -1, so as an int all its bits are set and a bitwise test against it matches any
    /// nonzero value. modSameOrReverse 5 is modReverse 4 plus 1.
    /// </summary>
    public enum ModPolarityConstants
    {
        modAny = 0x11000000,
        modReverse = 4,
        modSame = -1,
        modSameOrReverse = 5
    }

    public enum ModPropertyPagesConstants
    {
        modAllPropertyPages = 0xffffff,
        modAttributesPropertyPage = 0x10,
        modGeneralPropertyPage = 1,
        modHistoryPropertyPage = 8,
        modModelsGeneralPropPage = 2,
        modModelsPropPage = 4
    }

    /// <summary>
    /// The Model and Target variants add a high bit to a base code. For example, modModelChainX
    /// 0x10041 is modChainX 0x41 plus 0x10000, and modTargetChainX 0x80041 is 0x41 plus 0x80000;
    /// these are the numbers of modDrawModel and modDrawTarget. Each Reverse A to D code is its
    /// Forward code plus 0x10, so 0x4001 becomes 0x4011.
    /// </summary>
    public enum ModResultTypeConstants
    {
        modAngle = 0x800,
        modChainIndex = 0x43,
        modChainX = 0x41,
        modChainY = 0x90,
        modFitError = 0x1700,
        modForwardA = 0x4001,
        modForwardB = 0x4002,
        modForwardC = 0x4003,
        modForwardD = 0x4004,
        modHeight = 0x13d,
        modHorizontalThickness = 0xe9,
        modInnerRadius = 0xea,
        modModelChainIndex = 0x10043,
        modModelChainX = 0x10041,
        modModelChainY = 0x10090,
        modModelCoverage = 0x1600,
        modModelIndex = 0xd9,
        modModelNumberOfChainedEdgels = 0x10038,
        modNumberOfChainedEdgels = 0x38,
        modNumberOfModels = 0x3f1,
        modOuterRadius = 0xeb,
        modPolarity = 0x4000,
        modPositionX = 0x3400,
        modPositionY = 0x4400,
        modRadius = 0xd7,
        modReverseA = 0x4011,
        modReverseB = 0x4012,
        modReverseC = 0x4013,
        modReverseD = 0x4014,
        modScale = 0x8010,
        modScore = 0x1400,
        modScoreTarget = 0x1800,
        modTargetChainIndex = 0x80043,
        modTargetChainX = 0x80041,
        modTargetChainY = 0x80090,
        modTargetCoverage = 0x1500,
        modTargetNumberOfChainedEdgels = 0x80038,
        modUserLabel = 0xe4,
        modVerticalThickness = 0xe8,
        modWidth = 0x10000
    }

    /// <summary>
    /// modFile 0x19 and modMemory 0x3b10 are the two values declared for the StreamType parameter
    /// of LoadStream and SaveStream.
    /// </summary>
    public enum ModStreamTypeConstants
    {
        modFile = 0x19,
        modMemory = 0x3b10
    }
}
