// Stand-in for the filters of the image processing engine that a document program applies in place:
// sharpen, smooth, edge detection and histogram equalization; and for the engine as an
// object made by name, with its property pages.
using System;
using System.Runtime.InteropServices;
using AxMatrox.ActiveMIL;
using Matrox.ActiveMIL.ImageProcessing;

namespace Tools
{
    [ProgId("MIL.ImageProcessing")]
    public partial class ImageProcessingEngine
    {
        public bool AutomaticAllocation { get; set; }

        /// <summary>Adds to each pixel its difference from its four neighbours.</summary>
        public void Sharpen1(ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable)
        {
            Filter(new double[,] { { 0, -1, 0 }, { -1, 5, -1 }, { 0, -1, 0 } }, 1, false);
        }

        /// <summary>The weighted mean of each pixel's 3 x 3 neighbourhood, the centre counting most.</summary>
        public void Smooth(ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable)
        {
            Filter(new double[,] { { 1, 2, 1 }, { 2, 4, 2 }, { 1, 2, 1 } }, 16, false);
        }

        /// <summary>The strength of horizontal edges: the vertical gradient's magnitude (Sobel).</summary>
        public void HorizontalEdge(ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable)
        {
            Filter(new double[,] { { -1, -2, -1 }, { 0, 0, 0 }, { 1, 2, 1 } }, 1, true);
        }

        /// <summary>The strength of vertical edges: the horizontal gradient's magnitude (Sobel).</summary>
        public void VerticalEdge(ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable)
        {
            Filter(new double[,] { { -1, 0, 1 }, { -2, 0, 2 }, { -1, 0, 1 } }, 1, true);
        }

        /// <summary>The magnitude of each pixel's difference from its eight neighbours.</summary>
        public void LaplacianEdge2(ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable)
        {
            Filter(new double[,] { { -1, -1, -1 }, { -1, 8, -1 }, { -1, -1, -1 } }, 1, true);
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

        /// <summary>
        /// Spreads the values of each band of Source1 evenly over MinimumValue to MaximumValue: each
        /// pixel takes the share of the band's pixels that are not brighter than it.
        /// </summary>
        public void HistogramEqualize(ImpEqualizationMethodConstants EqualizationMethod, double MinimumValue = 0, double MaximumValue = 255, double Alpha = 0, int TransformLUTIndex = 0)
        {
            AxMImage source = Image(Source1), destination = Image(Destination1);
            int levels = (int)Math.Min(source.MaxValue, 65535) + 1;
            var below = new double[source.NumberOfBands, levels];
            source.ForEach((b, x, y) => below[b, Clamp((int)source[b, x, y], levels)]++);
            for (int b = 0; b < source.NumberOfBands; b++)
                for (int v = 1; v < levels; v++) below[b, v] += below[b, v - 1];
            double count = (double)source.SizeX * source.SizeY;
            Write(destination, source, (b, x, y) => MinimumValue + (MaximumValue - MinimumValue) * below[b, Clamp((int)source[b, x, y], levels)] / count);
        }

        public void ShowPropertyPages(ImpPropertyPagesConstants Pages = ImpPropertyPagesConstants.impAllPropertyPages, string Caption = "", int hWndParent = 0, bool Reserved = true)
        {
            PropertyPages.Show(this, Caption);
        }
    }
}
