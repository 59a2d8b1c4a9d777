// Stand-in for the filters of the image processing engine: smooth.
using System;
using AxMatrox.ActiveMIL;
using Matrox.ActiveMIL.ImageProcessing;

namespace Tools
{
    public partial class ImageProcessingEngine
    {
        /// <summary>The weighted mean of each pixel's 3 x 3 neighbourhood, the centre counting most.</summary>
        public void Smooth(ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable)
        {
            Filter(new double[,] { { 1, 2, 1 }, { 2, 4, 2 }, { 1, 2, 1 } }, 16, false);
        }

        /// <summary>3 x 3 convolution of Source1 into Destination1; pixels beyond the border repeat the nearest border pixel.</summary>
        private void Filter(double[,] weights, double divisor, bool magnitude)
        {
            AxMImage source = Image(Source1), destination = Image(Destination1);
            var result = new double[source.NumberOfBands, source.SizeX, source.SizeY];
            source.ForEach((b, x, y) =>
            {
                double total = 0;
                for (int j = 0; j < 3; j++)
                    for (int i = 0; i < 3; i++)
                        total += weights[j, i] * source[b, Clamp(x + i - 1, source.SizeX), Clamp(y + j - 1, source.SizeY)];
                result[b, x, y] = magnitude ? Math.Abs(total) / divisor : total / divisor;
            });
            Write(destination, source, (b, x, y) => result[b, x, y]);
        }
    }
}
