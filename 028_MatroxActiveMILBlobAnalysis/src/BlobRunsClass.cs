/*
 * Wraps a COM collection of blob runs for .NET code, with only indexed access through Item, the
 * DispId 0 default member, and enumeration through GetEnumerator. Both are extern stubs that the
 * runtime routes to the COM object.
 */
namespace Matrox.ActiveMIL.BlobAnalysis
{
  using System;
  using System.Reflection;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;
  using System.Collections;
  
  [Guid("D60607F5-DF8A-11D1-8B68-006008AB34C5"), ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), DefaultMember("Item")]
  public class BlobRunsClass : IBlobRuns, BlobRuns, IEnumerable
  {
    [DispId(0), MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern BlobRun Item([In] int Index);
    /// <summary>
    /// DispId -4 marks the COM enumerator that foreach uses.
    /// </summary>
    [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(-4), MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    public virtual extern IEnumerator GetEnumerator();
  }
}
