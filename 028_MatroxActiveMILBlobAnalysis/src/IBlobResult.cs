using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace Matrox.ActiveMIL.BlobAnalysis
{
  /// <summary>
  /// A single result exposes drawing and its center of gravity; other per-blob values are read
  /// through the results collection.
  /// </summary>
  [Guid("97031336-DABA-11D1-8B64-006008AB34C5")]
  [ComImport()]
  [TypeLibType((short) (0x1000 | 0x0040))]
  public interface IBlobResult
  {
    /// <summary>
    /// The target is passed as IDispatch, so either an image or a graphic context object is
    /// accepted.
    /// </summary>
    [DispId(69)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void Draw([MarshalAs(UnmanagedType.IDispatch), In] object ImageOrGraphicContext, [In] BlobDrawOperationConstants Operation);
    [DispId(70)]
    double CenterOfGravityX { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(70)] get; }
    [DispId(71)]
    double CenterOfGravityY { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(71)] get; }
  }
}
