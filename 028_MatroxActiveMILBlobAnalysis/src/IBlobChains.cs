/*
 * Wraps a COM collection of BlobChain objects. Item is the default member at dispatch id 0 and
 * fetches one chain by index. GetEnumerator converts the COM enumerator into an IEnumerator, so
 * foreach works.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Collections;
namespace Matrox.ActiveMIL.BlobAnalysis
{
  [Guid("2CBDA1A4-EFD7-11D1-8B6D-006008AB34C5")]
  [ComImport()]
  [DefaultMember("Item")]
  [TypeLibType((short) (0x1000 | 0x0040))]
  public interface IBlobChains : IEnumerable
  {
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(0)]
    [return: MarshalAs(UnmanagedType.Interface)]
    BlobChain Item([In] Int32 Index);
    /// <summary>
    /// The new modifier redeclares IEnumerable.GetEnumerator so that this custom marshaler is
    /// applied to the returned enumerator.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [TypeLibFunc((short) 0x0040)]
    [DispId(-4)]
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    new IEnumerator GetEnumerator();
  }
}
