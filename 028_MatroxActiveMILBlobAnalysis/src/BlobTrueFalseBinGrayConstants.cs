/*
 * blobTrue is -1 because COM VARIANT_TRUE has all bits set.
 */
namespace Matrox.ActiveMIL.BlobAnalysis
{
  public enum BlobTrueFalseBinGrayConstants
  {
    blobTrue = -1,
    blobFalse = 0,
    blobGrayScaleOnly = 512,
    blobBinaryOnly = 4096,
  }
}
