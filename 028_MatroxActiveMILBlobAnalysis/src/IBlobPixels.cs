/*
 * Wraps a COM collection of BlobPixel objects. The default Item member returns one pixel by index,
 * and GetEnumerator adapts the COM enumerator so a foreach loop can walk the pixels.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Collections;
namespace Matrox.ActiveMIL.BlobAnalysis
{
  [Guid("2CBDA1AA-EFD7-11D1-8B6D-006008AB34C5")]
  [ComImport()]
  [DefaultMember("Item")]
  [TypeLibType((short) (0x1000 | 0x0040))]
  public interface IBlobPixels : IEnumerable
  {
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(0)]
    [return: MarshalAs(UnmanagedType.Interface)]
    BlobPixel Item([In] Int32 Index);
    [TypeLibFunc((short) 0x0040)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(-4)]
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    new IEnumerator GetEnumerator();
  }
}
