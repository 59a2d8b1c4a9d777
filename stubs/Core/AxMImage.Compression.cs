// Stand-in for the imaging library's compressed image buffers: a buffer with a lossy compression type
// keeps what is copied into it with the detail its quality factor allows (each level rounded to a step
// that grows as the factor falls from 100); copying out of it gives those levels back.
using System;
using Matrox.ActiveMIL;

namespace AxMatrox.ActiveMIL
{
    public partial class AxMImage
    {
        public ImCompressionTypeConstants CompressionType { get; set; }

        /// <summary>Where the buffer lives, as asked (the control's own Location is its place on the form).</summary>
        ImLocationConstants IImage.Location { get; set; }

        public CompressionAlgorithm JPEGAlgorithm { get; } = new CompressionAlgorithm();

        public object JPEG2000Algorithm { get { return JPEGAlgorithm; } }

        private double Compressed(double value)
        {
            if (CompressionType == 0) return value;
            double step = 1 + (100 - Math.Max(1, Math.Min(100, JPEGAlgorithm.QFactor))) / 5.0;
            return Math.Round(value / step) * step;
        }
    }
}

namespace Matrox.ActiveMIL
{
    public enum ImCompressionTypeConstants
    {
        M_JPEG_LOSSY = 1,
        M_JPEG2000_LOSSY = 2,
    }

    public enum ImLocationConstants
    {
        M_ON_BOARD = 1,
    }

    public interface IJPEG2000Algorithm
    {
        void QFactor(int Band, int Value);
    }

    /// <summary>The quality factor (1 to 100) of a compressed buffer.</summary>
    public class CompressionAlgorithm : IJPEG2000Algorithm
    {
        public int QFactor { get; set; } = 100;

        /// <summary>Sets the factor, for all bands (-1) or one.</summary>
        void IJPEG2000Algorithm.QFactor(int Band, int Value) { QFactor = Value; }
    }
}
