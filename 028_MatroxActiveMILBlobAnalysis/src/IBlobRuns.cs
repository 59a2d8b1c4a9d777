/*
 * Wraps a COM collection of BlobRun objects. Item, the default member, returns one run by index,
 * and GetEnumerator is marshaled from the COM enumerator so the runs can be iterated with foreach.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Collections;
namespace Matrox.ActiveMIL.BlobAnalysis
{
  [Guid("D60607F3-DF8A-11D1-8B68-006008AB34C5")]
  [ComImport()]
  [DefaultMember("Item")]
  [TypeLibType((short) (0x1000 | 0x0040))]
  public interface IBlobRuns : IEnumerable
  {
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(0)]
    [return: MarshalAs(UnmanagedType.Interface)]
    BlobRun Item([In] Int32 Index);
    [DispId(-4)]
    [TypeLibFunc((short) 0x0040)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    new IEnumerator GetEnumerator();
  }
}
