/*
 * Exposes the per-blob results of an analysis as a COM collection. A single result is reached by
 * index, by image coordinates or by label value. Bulk values are copied into caller-supplied
 * VARIANT arrays through Get and GetMultiple, and Draw renders the results that a criterion
 * selects.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Collections;
namespace Matrox.ActiveMIL.BlobAnalysis
{
  [Guid("97031331-DABA-11D1-8B64-006008AB34C5")]
  [ComImport()]
  [DefaultMember("Item")]
  [TypeLibType((short) (0x1000 | 0x0040))]
  public interface IBlobResults : IEnumerable
  {
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(0)]
    [return: MarshalAs(UnmanagedType.Interface)]
    BlobResult Item([In] Int32 Index);
    [DispId(1)]
    Int32 Count { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] get; }
    [DispId(3)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    BlobResult AtCoordinates([In] double X, [In] double Y);
    [DispId(4)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    BlobResult AtLabel([In] Int32 LabelValue);
    /// <summary>
    /// UserArray is passed by reference and marshaled in both directions, so the caller's variable
    /// can come back holding a different array than the one it sent. Index defaults to 0.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(6)]
    void Get([In] BlobResultTypeConstants ResultType, [MarshalAs(UnmanagedType.Struct), Out, In] ref object UserArray, [In] Int32 Index = 0);
    [DispId(7)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void Draw([MarshalAs(UnmanagedType.IDispatch), In] object ImageOrGraphicContext, [In] BlobDrawOperationConstants Operation, [In] BlobCriterionConstants Criterion);
    /// <summary>
    /// LabelArray and FeatureArray travel only inward as VARIANTs. UserArray is the sole output and
    /// is written back through the ref parameter.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(8)]
    void GetMultiple([MarshalAs(UnmanagedType.Struct), In] object LabelArray, [MarshalAs(UnmanagedType.Struct), In] object FeatureArray, [MarshalAs(UnmanagedType.Struct), Out, In] ref object UserArray);
    [TypeLibFunc((short) 0x0040)]
    [DispId(-4)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    new IEnumerator GetEnumerator();
  }
}
