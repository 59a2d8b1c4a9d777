/*
 * Exposes a COM collection of BlobFilter entries. Entries can be read by index through the default
 * Item member, added, removed and enumerated with foreach through the custom enumerator marshaler.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Collections;
namespace Matrox.ActiveMIL.BlobAnalysis
{
  [Guid("B5C2C0C4-304C-11D2-8332-00608CC9CA57")]
  [ComImport()]
  [DefaultMember("Item")]
  [TypeLibType((short) (0x1000 | 0x0040))]
  public interface IBlobFilters : IEnumerable
  {
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(0)]
    [return: MarshalAs(UnmanagedType.Interface)]
    BlobFilter Item([In] Int32 Index);
    /// <summary>
    /// With every argument omitted, Add creates an exclude filter on area with the less-than
    /// condition and both bounds set to 0.0. The Int32 result is whatever the COM object returns.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1)]
    Int32 Add([In] BlobFilterTypeConstants FilterType = BlobFilterTypeConstants.blobExclude, [In] BlobFeatureConstants Feature = BlobFeatureConstants.blobArea, [In] BlobFilterConditionConstants Condition = BlobFilterConditionConstants.blobLessThan, [In] double LowValue = 0.0, [In] double HighValue = 0.0);
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(2)]
    void Remove([In] Int32 Index);
    [MethodImpl(MethodImplOptions.InternalCall)]
    [TypeLibFunc((short) 0x0040)]
    [DispId(-4)]
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    new IEnumerator GetEnumerator();
  }
}
