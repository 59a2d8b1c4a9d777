/*
 * Declares runtime-callable wrappers for COM coclasses that cover pattern-matching models, model
 * collections, match results and a search algorithm. Each class is marked ComImport with a class
 * GUID, so constructing one with new has the COM runtime create the native object. Every extern
 * member is marked InternalCall with Runtime code type, so calls are routed through the
 * implemented interfaces to native code and no managed body exists. DispId values bind each member
 * to a dispatch ID for late-bound callers, and object parameters marshaled as Struct cross the
 * boundary as VARIANTs. Both collection classes pair indexed access with an enumerator, so models
 * and results can be walked with foreach.
 */
namespace Matrox.ActiveMIL.PatternMatching
{
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ClassInterface None means no extra class interface is generated, so members are reachable
    /// only through the listed interfaces; FCanCreate marks the coclass as creatable.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("00EE1ECE-FBDF-11D1-AE25-0020AFD7E8FE"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class PatternMatchingResultClass : IPatternMatchingResult, PatternMatchingResult
    {
        /// <summary>
        /// The target is passed as an IDispatch pointer, so either an image or a graphic context
        /// object is accepted, and Operation is forwarded to the native Draw as given.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)]
        public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] PatDrawOperationConstants Operation);
        /// <summary>
        /// Read-only: there is no setter, so a result's position can be read but not changed from
        /// managed code.
        /// </summary>
        [DispId(1)]
        public virtual extern double PositionX { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] get; }
        [DispId(2)]
        public virtual extern double PositionY { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)] get; }
        [DispId(3)]
        public virtual extern double Angle { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)] get; }
        /// <summary>
        /// Like the other result properties, Score comes straight from the native object on each
        /// read and is not cached in managed code.
        /// </summary>
        [DispId(4)]
        public virtual extern double Score { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)] get; }
    }
}

namespace Matrox.ActiveMIL.PatternMatching
{
    using System;
    using System.Collections;
    using System.Diagnostics.CodeAnalysis;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// DefaultMember("Item") makes Item the default member, so late-bound callers can index the
    /// collection without naming the method.
    /// </summary>
    [ComImport, DefaultMember("Item"), Guid("00EE1ECB-FBDF-11D1-AE25-0020AFD7E8FE"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class PatternMatchingResultsClass : IPatternMatchingResults, PatternMatchingResults, IEnumerable
    {
        /// <summary>
        /// Item and the indexer below share DispId 0 and reach the same native method. The indexer
        /// is an explicit interface implementation, so it works only through an
        /// IPatternMatchingResults reference, while Item(i) works on the class type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern PatternMatchingResult Item([In] int Index);
        extern PatternMatchingResult IPatternMatchingResults.this[[In] int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0)][return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1)]
        public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] get; }
        /// <summary>
        /// FRestricted marks this member as not intended for macro-language callers; it returns an
        /// int identifier for the result at ResultIndex.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FRestricted), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        public virtual extern int MilID([In] int ResultIndex);
        /// <summary>
        /// UserArray is an in/out VARIANT, so the native side can replace it; pass an object
        /// variable and read the filled value from it after the call returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        public virtual extern void Get([In] PatResultTypeConstants ResultType, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object UserArray);
        /// <summary>
        /// ResultTypeArray crosses as a VARIANT, so the set of result types is passed as an array
        /// inside an object. The output returns through UserArray, as in Get.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        public virtual extern void GetMultiple([In, MarshalAs(UnmanagedType.Struct)] object ResultTypeArray, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object UserArray);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
        public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] PatDrawOperationConstants Operation);
        /// <summary>
        /// DispId -4 is the standard new-enumerator ID. The custom marshaler wraps the native
        /// IEnumVARIANT as an IEnumerator, which is what lets foreach walk the collection. FHidden
        /// keeps the member out of object browsers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(-4)][return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
}

namespace Matrox.ActiveMIL.PatternMatching
{
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("00EE1ED4-FBDF-11D1-AE25-0020AFD7E8FE")]
    public class PatternMatchingModelClass : IPatternMatchingModel, PatternMatchingModel
    {
        /// <summary>
        /// The file name is marshaled as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(18)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x13)]
        public virtual extern void ExportImage([In, MarshalAs(UnmanagedType.IDispatch)] object DestinationImage);
        /// <summary>
        /// PixelsValue and ClearBackground are optional, so callers that omit them send 0 and
        /// false. FHidden keeps the method out of object browsers, but it can still be called.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(20)]
        public virtual extern void ExportDontCareImage([In, MarshalAs(UnmanagedType.IDispatch)] object DestinationImage, [In, Optional, DefaultParameterValue(0)] int PixelsValue, [In, Optional, DefaultParameterValue(false)] bool ClearBackground);
        /// <summary>
        /// PixelsValue, OffsetX and OffsetY all default to 0 when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x15)]
        public virtual extern void ImportDontCareImage([In, MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In, Optional, DefaultParameterValue(0)] int PixelsValue, [In, Optional, DefaultParameterValue(0)] int OffsetX, [In, Optional, DefaultParameterValue(0)] int OffsetY);
        /// <summary>
        /// The result comes back as a VARIANT, so the caller must cast the object to the type
        /// expected for ParamToInquire.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x16)][return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Inquire([In] PatInquireAndControlConstants ParamToInquire);
        /// <summary>
        /// ControlValue is boxed into a VARIANT. Inquire and Control share the same constant enum,
        /// so a parameter set here can be read back with Inquire.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x17)]
        public virtual extern void Control([In] PatInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
        /// <summary>
        /// Takes no arguments and returns nothing; any effect stays inside the native model object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x18)]
        public virtual extern void Preprocess();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x19)]
        public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] PatDrawOperationConstants Operation);
        /// <summary>
        /// FRestricted hides this from macro-language callers. Version is passed by value without
        /// an explicit In attribute, which still makes it input-only.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1a), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        public virtual extern int StreamSize(double Version);
        /// <summary>
        /// ArrayOfBytesOrFileName is in/out, so the native side can hand back a byte array through
        /// it. StreamType selects how the argument is used. When Version is omitted, the declared
        /// default value is sent.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1b)]
        public virtual extern void SaveStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] PatStreamTypeConstants StreamType, [In, Optional, DefaultParameterValue((double) 268435456.0)] double Version);
        /// <summary>
        /// The model dimensions are read-only here.
        /// </summary>
        [DispId(1)]
        public virtual extern int SizeX { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] get; }
        [DispId(2)]
        public virtual extern int SizeY { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)] get; }
        [DispId(3)]
        public virtual extern double OriginalPositionX { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)] get; }
        [DispId(4)]
        public virtual extern double OriginalPositionY { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)] get; }
        /// <summary>
        /// The getter and setter share DispId 5, and COM tells them apart by invoke kind (property
        /// get versus property put), not by ID.
        /// </summary>
        [DispId(5)]
        public virtual extern double AcceptanceThreshold { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)] [param: In] set; }
        /// <summary>
        /// Uses the high/low enum, as Speed does, rather than a numeric value.
        /// </summary>
        [DispId(6)]
        public virtual extern PatHighLowConstants PositionAccuracy { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)] [param: In] set; }
        [DispId(7)]
        public virtual extern PatHighLowConstants Speed { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)] [param: In] set; }
        [DispId(8)]
        public virtual extern double SearchAngleRange { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)] [param: In] set; }
    }
}

namespace Matrox.ActiveMIL.PatternMatching
{
    using System;
    using System.Collections;
    using System.Diagnostics.CodeAnalysis;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("00EE1ED1-FBDF-11D1-AE25-0020AFD7E8FE"), DefaultMember("Item"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class PatternMatchingModelsClass : IPatternMatchingModels, PatternMatchingModels, IEnumerable
    {
        /// <summary>
        /// Returns the model as its interface; as in the results collection, the explicit indexer
        /// below shares DispId 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern PatternMatchingModel Item([In] int Index);
        extern PatternMatchingModel IPatternMatchingModels.this[[In] int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0)][return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// Takes an explicit offset, size and occurrence count in the source image and returns an
        /// int from the native side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        public virtual extern int Add([In, MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In] int OffsetX, [In] int OffsetY, [In] int SizeX, [In] int SizeY, [In] int NumberOfOccurrences, [In] PatModelTypeConstants ModelType);
        /// <summary>
        /// Takes no offset; position uncertainty values and a mode are passed instead of a
        /// location.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        public virtual extern int AddAutomatic([In, MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In] int SizeX, [In] int SizeY, [In] int PosUncertaintyX, [In] int PosUncertaintyY, [In] PatModelTypeConstants ModelType, [In] PatModelModeConstants Mode);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        public virtual extern void Remove([In] int Index);
        /// <summary>
        /// The file name goes as a BSTR, and the int result comes from the native side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
        public virtual extern int Load([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
        public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] PatDrawOperationConstants Operation);
        /// <summary>
        /// Mirrors SaveStream on the model class: the argument is in/out, and StreamType decides
        /// whether it holds bytes or a file name.
        /// </summary>
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int LoadStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] PatStreamTypeConstants StreamType);
        /// <summary>
        /// Unlike AddAutomatic, this returns nothing and takes NumberOfModels, so the caller must
        /// inspect the collection to see what was added.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)]
        public virtual extern void AddAutomaticMultiple([In, MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In] int SizeX, [In] int SizeY, [In] int PosUncertaintyX, [In] int PosUncertaintyY, [In] PatModelTypeConstants ModelType, [In] PatModelModeConstants Mode, [In] int NumberOfModels);
        /// <summary>
        /// Same enumerator bridge as the results collection, so foreach works over the models.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(-4)][return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
}

namespace Matrox.ActiveMIL.PatternMatching
{
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Wraps the search-algorithm coclass; Reset is the only member declared on this class.
    /// </summary>
    [ComImport, Guid("EE3B3BF9-FED3-11D1-AE26-0020AFD7E8FE"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class PatternMatchingSearchAlgorithmClass : IPatternMatchingSearchAlgorithm, PatternMatchingSearchAlgorithm
    {
        /// <summary>
        /// Calls the native Reset through DispId 7, with no arguments and no return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)]
        public virtual extern void Reset();
    }
}
