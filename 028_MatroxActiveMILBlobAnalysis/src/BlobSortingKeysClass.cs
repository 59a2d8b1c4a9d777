/*
 * Wraps a COM list of blob sorting keys that callers change in place. Add takes a feature, an
 * ordering and a priority, Remove, IncreasePriority and DecreasePriority act on a key chosen by
 * index, and Item and GetEnumerator read the list. Each member is an extern stub that the runtime
 * forwards to the COM object, so any checks and reordering happen there.
 */
namespace Matrox.ActiveMIL.BlobAnalysis
{
  using System;
  using System.Reflection;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;
  using System.Collections;
  
  [Guid("3F5DB9B5-36A9-11D2-8333-00608CC9CA57"), ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), DefaultMember("Item")]
  public class BlobSortingKeysClass : IBlobSortingKeys, BlobSortingKeys, IEnumerable
  {
    [MethodImpl(MethodImplOptions.InternalCall), DispId(0)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern BlobSortingKey Item([In] int Index);
    /// <summary>
    /// An argument that is left out takes its default, so a bare Add() passes blobArea,
    /// blobIncreasing and blobPriority1.
    /// </summary>
    [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern int Add([In, Optional, DefaultParameterValue(BlobFeatureConstants.blobArea)] BlobFeatureConstants Feature, [DefaultParameterValue(BlobOrderingConstants.blobIncreasing), In, Optional] BlobOrderingConstants Ordering, [Optional, In, DefaultParameterValue(BlobPriorityConstants.blobPriority1)] BlobPriorityConstants Priority);
    [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
    public virtual extern void Remove([In] int Index);
    [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
    public virtual extern int IncreasePriority([In] int Index);
    [DispId(5), MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern int DecreasePriority([In] int Index);
    [DispId(-4), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden)]
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    public virtual extern IEnumerator GetEnumerator();
  }
}
