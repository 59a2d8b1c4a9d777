/*
 * Declares the dispatch event interface through which a blob-analysis object raises
 * ResultsModified. It also declares a matching parameterless delegate that .NET code uses to
 * subscribe.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace Matrox.ActiveMIL.BlobAnalysis
{
  [Guid("154919D5-A7DA-11D1-9F0C-00608CC9F9FB")]
  [ComImport()]
  [TypeLibType((short)0x1000)]
  [InterfaceType((short) 2)]
  public interface IBlobAnalysisEvents
  {
    [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig)]
    [DispId(100)]
    void ResultsModified();
  }

  [ComVisible(false)]
  public delegate void IBlobAnalysisEvents_ResultsModifiedEventHandler();
}
