// Part of the stand-in for the image processing engine: the Fourier transform of an image, computed
// as a plain two-dimensional discrete Fourier transform, one row and one column at a time.
using System;
using AxMatrox.ActiveMIL;

namespace Tools
{
    public partial class ImageProcessingEngine
    {
        /// <summary>The computation mode that gives a spectrum to look at rather than to compute with.</summary>
        private const int FftDisplaySpectrum = 1280;

        /// <summary>
        /// Transforms Source1 (real part) and Source2 (imaginary part, zero when it is no image) into
        /// Destination1 (real part) and Destination2 (imaginary part, when it is an image). In the
        /// display mode Destination1 receives log(1 + magnitude), scaled so that the largest is 255,
        /// and Destination2 is not written. The forward transform is not scaled and the inverse one
        /// divides by the number of pixels, so the inverse gives the image back; Normalize scales
        /// both by one over the square root of that number instead. A centred spectrum holds the
        /// zero frequency at ((SizeX - 1) / 2, (SizeY - 1) / 2).
        /// </summary>
        public void FastFourierTransform(int ComputationMode, bool ForwardTransform = true, bool Normalize = false, bool CenterSpectrum = false)
        {
            AxMImage source = Image(Source1), imaginary = Image(Source2);
            int sizeX = source.SizeX, sizeY = source.SizeY;
            int centerX = CenterSpectrum ? (sizeX - 1) / 2 : 0, centerY = CenterSpectrum ? (sizeY - 1) / 2 : 0;
            // A centred spectrum is read (inverse) or written (forward) shifted by its centre.
            int inX = ForwardTransform ? 0 : centerX, inY = ForwardTransform ? 0 : centerY;
            int outX = ForwardTransform ? centerX : 0, outY = ForwardTransform ? centerY : 0;
            var re = new double[sizeX, sizeY];
            var im = new double[sizeX, sizeY];
            for (int y = 0; y < sizeY; y++)
                for (int x = 0; x < sizeX; x++)
                {
                    re[x, y] = source[0, (x + inX) % sizeX, (y + inY) % sizeY];
                    im[x, y] = imaginary == null ? 0 : imaginary[0, (x + inX) % sizeX, (y + inY) % sizeY];
                }
            int sign = ForwardTransform ? -1 : 1;
            Transform(re, im, sign, 0);
            Transform(re, im, sign, 1);

            double scale = Normalize ? 1 / Math.Sqrt(sizeX * sizeY) : ForwardTransform ? 1 : 1.0 / (sizeX * sizeY);
            Func<int, int, double> real = (x, y) => re[x, y] * scale, imag = (x, y) => im[x, y] * scale;
            if (ComputationMode == FftDisplaySpectrum)
            {
                double largest = 0;
                for (int y = 0; y < sizeY; y++)
                    for (int x = 0; x < sizeX; x++)
                        largest = Math.Max(largest, Math.Log(1 + Math.Sqrt(re[x, y] * re[x, y] + im[x, y] * im[x, y]) * scale));
                real = (x, y) => largest == 0 ? 0 : 255 * Math.Log(1 + Math.Sqrt(re[x, y] * re[x, y] + im[x, y] * im[x, y]) * scale) / largest;
                imag = null;
            }
            Write(Image(Destination1), source, (b, x, y) => real((x - outX + sizeX) % sizeX, (y - outY + sizeY) % sizeY));
            if (imag != null && Image(Destination2) != null)
                Write(Image(Destination2), source, (b, x, y) => imag((x - outX + sizeX) % sizeX, (y - outY + sizeY) % sizeY));
        }

        /// <summary>The one-dimensional transform of every row (dimension 0) or column (dimension 1), in place.</summary>
        private static void Transform(double[,] re, double[,] im, int sign, int dimension)
        {
            int n = re.GetLength(dimension), lines = re.GetLength(1 - dimension);
            var cos = new double[n];
            var sin = new double[n];
            for (int i = 0; i < n; i++)
            {
                cos[i] = Math.Cos(2 * Math.PI * i / n);
                sin[i] = sign * Math.Sin(2 * Math.PI * i / n);
            }
            var lineRe = new double[n];
            var lineIm = new double[n];
            for (int j = 0; j < lines; j++)
            {
                for (int t = 0; t < n; t++)
                {
                    lineRe[t] = dimension == 0 ? re[t, j] : re[j, t];
                    lineIm[t] = dimension == 0 ? im[t, j] : im[j, t];
                }
                for (int k = 0; k < n; k++)
                {
                    double sumRe = 0, sumIm = 0;
                    for (int t = 0, i = 0; t < n; t++, i = (i + k) % n)
                    {
                        sumRe += lineRe[t] * cos[i] - lineIm[t] * sin[i];
                        sumIm += lineRe[t] * sin[i] + lineIm[t] * cos[i];
                    }
                    if (dimension == 0) { re[k, j] = sumRe; im[k, j] = sumIm; }
                    else { re[j, k] = sumRe; im[j, k] = sumIm; }
                }
            }
        }
    }
}
