namespace Matrox.ActiveMIL.BlobAnalysis
{
  using System.Runtime.InteropServices;

  /// <summary>
  /// Coclass interfaces: each carries the Guid of its default interface and names the class that
  /// implements it, so code can use the plain name as the type of the collection or item.
  /// </summary>
  [ComImport, Guid("DD1B0212-ABB4-411A-9292-A638F66C56E5"), CoClass(typeof(MBlobAnalysisClass))]
  public interface MBlobAnalysis : IBlobAnalysisControl, IBlobAnalysisEvents_Event { }

  [ComImport, Guid("97031331-DABA-11D1-8B64-006008AB34C5"), CoClass(typeof(BlobResultsClass))]
  public interface BlobResults : IBlobResults { }

  [ComImport, Guid("97031336-DABA-11D1-8B64-006008AB34C5"), CoClass(typeof(BlobResultClass))]
  public interface BlobResult : IBlobResult { }

  [ComImport, Guid("55971081-D3AA-11D1-B8AC-006008BFA272"), CoClass(typeof(BlobFeatureListClass))]
  public interface BlobFeatureList : IBlobFeatureList { }

  [ComImport, Guid("B5C2C0C4-304C-11D2-8332-00608CC9CA57"), CoClass(typeof(BlobFiltersClass))]
  public interface BlobFilters : IBlobFilters { }

  [ComImport, Guid("2CBDA1A4-EFD7-11D1-8B6D-006008AB34C5"), CoClass(typeof(BlobChainsClass))]
  public interface BlobChains : IBlobChains { }

  [ComImport, Guid("2CBDA1AA-EFD7-11D1-8B6D-006008AB34C5"), CoClass(typeof(BlobPixelsClass))]
  public interface BlobPixels : IBlobPixels { }

  [ComImport, Guid("D60607F3-DF8A-11D1-8B68-006008AB34C5"), CoClass(typeof(BlobRunsClass))]
  public interface BlobRuns : IBlobRuns { }

  [ComImport, Guid("3F5DB9B3-36A9-11D2-8333-00608CC9CA57"), CoClass(typeof(BlobSortingKeysClass))]
  public interface BlobSortingKeys : IBlobSortingKeys { }

  /// <summary>
  /// Items of the chain, filter, pixel, run and sorting-key collections. Nothing reads a member
  /// of them, so they declare none.
  /// </summary>
  public interface BlobChain { }

  public interface BlobFilter { }

  public interface BlobPixel { }

  public interface BlobRun { }

  public interface BlobSortingKey { }

  /// <summary>
  /// Event side of MBlobAnalysis. No handler is attached through it, so it declares no event.
  /// </summary>
  [ComVisible(false), TypeLibType((short) 16)]
  public interface IBlobAnalysisEvents_Event { }
}
