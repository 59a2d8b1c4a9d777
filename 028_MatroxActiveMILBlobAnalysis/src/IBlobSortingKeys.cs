/*
 * Manages a COM collection of BlobSortingKey entries. Keys are added, removed, and moved up or
 * down in priority by index. They are read through the default Item member and enumerated with
 * foreach.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Collections;
namespace Matrox.ActiveMIL.BlobAnalysis
{
  [Guid("3F5DB9B3-36A9-11D2-8333-00608CC9CA57")]
  [ComImport()]
  [DefaultMember("Item")]
  [TypeLibType((short) (0x1000 | 0x0040))]
  public interface IBlobSortingKeys : IEnumerable
  {
    [DispId(0)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    BlobSortingKey Item([In] Int32 Index);
    /// <summary>
    /// With its arguments omitted, Add creates an increasing sort on area at priority 1.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1)]
    Int32 Add([In] BlobFeatureConstants Feature = BlobFeatureConstants.blobArea, [In] BlobOrderingConstants Ordering = BlobOrderingConstants.blobIncreasing, [In] BlobPriorityConstants Priority = BlobPriorityConstants.blobPriority1);
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(2)]
    void Remove([In] Int32 Index);
    /// <summary>
    /// IncreasePriority and DecreasePriority each take the index of a key and return an Int32
    /// produced by the COM object.
    /// </summary>
    [DispId(4)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    Int32 IncreasePriority([In] Int32 Index);
    [DispId(5)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    Int32 DecreasePriority([In] Int32 Index);
    [DispId(-4)]
    [TypeLibFunc((short) 0x0040)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    new IEnumerator GetEnumerator();
  }
}
