/*
 * Declares the automation surface of a blob-analysis control for .NET callers. Every member is
 * marked InternalCall and has no managed body, so each call goes to the COM object by its dispatch
 * id. Images and other analysis objects cross as IDispatch references, while settings and queried
 * values cross as VARIANTs. Optional parameters carry defaults that the C# compiler inserts at
 * each call site.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace Matrox.ActiveMIL.BlobAnalysis
{
  [Guid("DD1B0212-ABB4-411A-9292-A638F66C56E5")]
  [ComImport()]
  [TypeLibType((short) (0x1000 | 0x0040 | 0x0010))]
  public interface IBlobAnalysisControl : IBlobAnalysis
  {
    /// <summary>
    /// Both Name_Deprecated members share dispatch id 1, so the string-taking overload and the
    /// string-returning overload act as the write and read halves of one dispatch member.
    /// </summary>
    [TypeLibFunc((short) (0x0400 | 0x0040))]
    [DispId(1)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void Name_Deprecated([MarshalAs(UnmanagedType.BStr), In] string retval);
    [TypeLibFunc((short) (0x0400 | 0x0040))]
    [DispId(1)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.BStr)]
    string Name_Deprecated();
    [DispId(18)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void Allocate();
    [DispId(19)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void Free();
    /// <summary>
    /// The answer comes back as a VARIANT, so the managed result is a boxed value or object that
    /// the caller must cast to the type that ParamToInquire implies.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(20)]
    [return: MarshalAs(UnmanagedType.Struct)]
    object Inquire([In] BlobInquireAndControlConstants ParamToInquire);
    /// <summary>
    /// ControlValue is marshaled as a VARIANT, so any boxed value compiles here, and only
    /// ControlType tells what it should hold.
    /// </summary>
    [DispId(21)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void Control([In] BlobInquireAndControlConstants ControlType, [MarshalAs(UnmanagedType.Struct), In] object ControlValue);
    /// <summary>
    /// The new modifier hides the same-named IBlobAnalysis member, so calls through this interface
    /// bind to dispatch id 22 declared here. When ModificationType is omitted, 0x10000000 is sent.
    /// </summary>
    [DispId(22)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    new void Modified([In] Int32 ModificationType = 0x10000000);
    [DispId(23)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    new void Calculate();
    [DispId(24)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void LabelImage([MarshalAs(UnmanagedType.IDispatch), In] object DestinationImage, [In] BlobLabelImageModeConstants Mode);
    /// <summary>
    /// With its trailing arguments omitted, Reconstruct runs in binary mode with a nonzero
    /// foreground, an 8-connected lattice and SeedPixelsAllInBlobs false.
    /// </summary>
    [DispId(25)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void Reconstruct([MarshalAs(UnmanagedType.IDispatch), In] object SourceImage, [MarshalAs(UnmanagedType.IDispatch), In] object SeedImage, [MarshalAs(UnmanagedType.IDispatch), In] object DestinationImage, [In] BlobPixelTypeConstants ProcessingMode = BlobPixelTypeConstants.blobBinary, [In] BlobForegroundPixelValueConstants ForegroundPixelValue = BlobForegroundPixelValueConstants.blobNonZero, [In] bool SeedPixelsAllInBlobs = false, [In] BlobLatticeConstants Lattice = BlobLatticeConstants.blob8Connected);
    [DispId(26)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void EraseBorderBlobs([MarshalAs(UnmanagedType.IDispatch), In] object SourceImage, [MarshalAs(UnmanagedType.IDispatch), In] object DestinationImage, [In] BlobPixelTypeConstants ProcessingMode = BlobPixelTypeConstants.blobBinary, [In] BlobForegroundPixelValueConstants ForegroundPixelValue = BlobForegroundPixelValueConstants.blobNonZero, [In] BlobLatticeConstants Lattice = BlobLatticeConstants.blob8Connected);
    /// <summary>
    /// FillHoles and ExtractHoles take ForegroundPixelValue before ProcessingMode, the reverse of
    /// the order in Reconstruct and EraseBorderBlobs. Positional arguments copied between these
    /// calls therefore land in the wrong slots, and named arguments avoid that.
    /// </summary>
    [DispId(27)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void FillHoles([MarshalAs(UnmanagedType.IDispatch), In] object SourceImage, [MarshalAs(UnmanagedType.IDispatch), In] object DestinationImage, [In] BlobForegroundPixelValueConstants ForegroundPixelValue = BlobForegroundPixelValueConstants.blobNonZero, [In] BlobPixelTypeConstants ProcessingMode = BlobPixelTypeConstants.blobBinary, [In] BlobLatticeConstants Lattice = BlobLatticeConstants.blob8Connected);
    [DispId(28)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void ExtractHoles([MarshalAs(UnmanagedType.IDispatch), In] object SourceImage, [MarshalAs(UnmanagedType.IDispatch), In] object DestinationImage, [In] BlobForegroundPixelValueConstants ForegroundPixelValue = BlobForegroundPixelValueConstants.blobNonZero, [In] BlobPixelTypeConstants ProcessingMode = BlobPixelTypeConstants.blobBinary, [In] BlobLatticeConstants Lattice = BlobLatticeConstants.blob8Connected);
    /// <summary>
    /// A call with no arguments sends Index 1 and Cumulative true.
    /// </summary>
    [DispId(29)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void ApplyFilter([In] Int32 Index = 1, [In] bool Cumulative = true);
    [DispId(30)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [TypeLibFunc((short) 0x0040)]
    void DrawBlobs([MarshalAs(UnmanagedType.IDispatch), In] object DestinationImage, [In] BlobCriterionConstants Criterion, [In] Int32 Value, [In] bool FillBlobs = true);
    /// <summary>
    /// Every parameter has a default, so the pages can be shown with no arguments. hWndParent is
    /// declared Int32, so a window handle has to be converted to 32 bits before it is passed.
    /// </summary>
    [DispId(33)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void ShowPropertyPages([In] BlobPropertyPagesConstants Pages = BlobPropertyPagesConstants.blobAllPropertyPages, [MarshalAs(UnmanagedType.BStr), In] string Caption = "", [In] Int32 hWndParent = 0, [In] bool Reserved = true);
    [MethodImpl(MethodImplOptions.InternalCall)]
    [TypeLibFunc((short) 0x0040)]
    [DispId(37)]
    bool CanChangePropertyNow([MarshalAs(UnmanagedType.BStr), In] string PropertyName);
    /// <summary>
    /// Like Modified, Calculate and AboutBox, this member hides the inherited one, so the dispatch
    /// id declared here is the one used through this interface.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(40)]
    new void StopCalculate();
    /// <summary>
    /// Both sources are typed only as IDispatch, so the compiler accepts any object for them.
    /// </summary>
    [DispId(41)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void MergeResults([MarshalAs(UnmanagedType.IDispatch), In] object BlobAnalysisSource1, [MarshalAs(UnmanagedType.IDispatch), In] object BlobAnalysisSource2, [In] BlobMergeOptionConstants MergeOptions);
    [DispId(/* -552 */ unchecked((int)0xfffffdd8))]
    [MethodImpl(MethodImplOptions.InternalCall)]
    new void AboutBox();
  }
}
