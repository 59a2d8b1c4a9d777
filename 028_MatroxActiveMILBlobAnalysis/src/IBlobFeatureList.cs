using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace Matrox.ActiveMIL.BlobAnalysis
{
  /// <summary>
  /// SelectAll and DeselectAll act on the whole feature list at once; Compactness selects that one
  /// feature.
  /// </summary>
  [Guid("55971081-D3AA-11D1-B8AC-006008BFA272")]
  [ComImport()]
  [TypeLibType((short) (0x1000 | 0x0040))]
  public interface IBlobFeatureList
  {
    [DispId(47)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void SelectAll();
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(48)]
    void DeselectAll();
    [DispId(49)]
    bool Compactness { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(49)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(49)] [param: In] set; }
  }
}
