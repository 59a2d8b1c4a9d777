/*
 * Exposes a COM collection of blob results to .NET code. Every member is an extern InternalCall
 * stub, so the runtime forwards each call through COM interop to the coclass named by the Guid,
 * and no logic runs in managed code. Item, at DispId 0 and named as DefaultMember, is the
 * collection's default member, and GetEnumerator, at DispId -4, lets foreach walk the results.
 */
namespace Matrox.ActiveMIL.BlobAnalysis
{
  using System;
  using System.Reflection;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;
  using System.Collections;
  
  [ComImport, Guid("97031333-DABA-11D1-8B64-006008AB34C5"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), DefaultMember("Item")]
  public class BlobResultsClass : IBlobResults, BlobResults, IEnumerable
  {
    [MethodImpl(MethodImplOptions.InternalCall), DispId(0)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern BlobResult Item([In] int Index);
    [DispId(1)]
    public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] get; }
    [DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern BlobResult AtCoordinates([In] double X, [In] double Y);
    [DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern BlobResult AtLabel([In] int LabelValue);
    /// <summary>
    /// UserArray is marshalled as a VARIANT in both directions, so the caller passes an object by
    /// ref and reads back whatever the COM side stores in it; Index is 0 when omitted.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
    public virtual extern void Get([In] BlobResultTypeConstants ResultType, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object UserArray, [In] int Index = 0);
    [DispId(7), MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] BlobDrawOperationConstants Operation, [In] BlobCriterionConstants Criterion);
    [MethodImpl(MethodImplOptions.InternalCall), DispId(8)]
    public virtual extern void GetMultiple([In, MarshalAs(UnmanagedType.Struct)] object LabelArray, [In, MarshalAs(UnmanagedType.Struct)] object FeatureArray, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object UserArray);
    /// <summary>
    /// The custom marshaler wraps the COM enumerator behind DispId -4 in a managed IEnumerator.
    /// </summary>
    [TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    public virtual extern IEnumerator GetEnumerator();
  }
}
