// Stand-in for the peak finding, statistics, arithmetic and resizing of the image processing
// engine: the laser-line peaks of each column, their drawing, the extremes of an image, subtraction
// and division by an image or a constant, and scaling with nearest or bilinear interpolation.
using System;
using AxMatrox.ActiveMIL;
using Matrox.ActiveMIL.ImageProcessing;

namespace Tools
{
    public partial class ImageProcessingEngine
    {
        /// <summary>Positions in integer buffers are kept in sixteenths of a pixel.</summary>
        private const int PeakFractionalBits = 4;

        /// <summary>
        /// Finds in each column of Source1 the brightest peak, its position being the centre of gravity
        /// of the pixels within PeakWidth of the brightest that are at least half as bright. Row
        /// DestinationRow of Destination1 takes the positions (the buffer's largest value where the
        /// column holds nothing as bright as MinimumIntensity); with CalculateDensityValues the same
        /// row of Destination2 takes the peaks' intensities.
        /// </summary>
        public void LocatePeak1d(bool CalculateDensityValues, int DestinationRow, int PeakWidth, double MinimumIntensity, int PeakDetectionDirection)
        {
            AxMImage source = Image(Source1), positions = Image(Destination1), intensities = Image(Destination2);
            double unit = positions.DataDepth >= 32 ? 1 : 1 << PeakFractionalBits;
            for (int x = 0; x < Math.Min(source.SizeX, positions.SizeX); x++)
            {
                int top = 0;
                for (int y = 1; y < source.SizeY; y++) if (source[0, x, y] > source[0, x, top]) top = y;
                double peak = source[0, x, top], sum = 0, moment = 0;
                for (int y = Math.Max(0, top - PeakWidth / 2); y <= Math.Min(source.SizeY - 1, top + PeakWidth / 2); y++)
                    if (source[0, x, y] >= peak / 2) { sum += source[0, x, y]; moment += source[0, x, y] * y; }
                bool found = peak >= MinimumIntensity && peak > 0;
                positions[0, x, DestinationRow] = found ? moment / sum * unit : positions.MaxValue;
                if (CalculateDensityValues) intensities[0, x, DestinationRow] = found ? peak : 0;
            }
            positions.Changed();
            if (CalculateDensityValues) intensities.Changed();
        }

        /// <summary>
        /// Draws into the image, in its largest value, a point at each peak position of row SourceRow of
        /// Destination1, read with the number of fractional bits given.
        /// </summary>
        public void Draw(object ImageOrGraphicContext, ImpDrawOperationConstants Operation, double SourceRow, double RepresentationSize, int NumberOfFractionalBits)
        {
            AxMImage image = Image(ImageOrGraphicContext), positions = Image(Destination1);
            for (int x = 0; x < Math.Min(image.SizeX, positions.SizeX); x++)
            {
                double position = positions[0, x, (int)SourceRow];
                int y = (int)Math.Round(position / (1 << NumberOfFractionalBits));
                if (position < positions.MaxValue && y >= 0 && y < image.SizeY)
                    for (int b = 0; b < image.NumberOfBands; b++) image[b, x, y] = image.MaxValue;
            }
            image.Changed();
        }

        /// <summary>Results.Stats takes the smallest and largest pixel of Source1 that meet the condition (0 when none does).</summary>
        public void CalculateStats(ImpStatTypeConstants StatType, ImpConditionConstants Condition, double LowValue, double HighValue)
        {
            var source = Image(Source1);
            double minimum = double.MaxValue, maximum = double.MinValue;
            source.ForEach((b, x, y) =>
            {
                if (!Holds(Condition, source[b, x, y], LowValue, HighValue)) return;
                minimum = Math.Min(minimum, source[b, x, y]);
                maximum = Math.Max(maximum, source[b, x, y]);
            });
            Results.Stats = minimum > maximum ? new StatsResult() : new StatsResult { Minimum = minimum, Maximum = maximum };
        }

        /// <summary>The pixels of Source2, or its value everywhere when it is a number.</summary>
        private Func<int, int, int, double> Operand(object source)
        {
            var image = Image(source);
            if (image != null) return (b, x, y) => image[Math.Min(b, image.NumberOfBands - 1), x, y];
            double value = System.Convert.ToDouble(source);
            return (b, x, y) => value;
        }

        /// <summary>Destination1 takes Source1 less Source2 (its absolute value when asked).</summary>
        public void Subtract(bool AbsoluteValue, bool Saturation)
        {
            var source = Image(Source1);
            var other = Operand(Source2);
            Write(Image(Destination1), source, (b, x, y) => AbsoluteValue ? Math.Abs(source[b, x, y] - other(b, x, y)) : source[b, x, y] - other(b, x, y));
        }

        /// <summary>Destination1 takes Source1 divided by Source2.</summary>
        public void Divide(bool FixedPoint)
        {
            var source = Image(Source1);
            var other = Operand(Source2);
            Write(Image(Destination1), source, (b, x, y) => source[b, x, y] / other(b, x, y));
        }

        /// <summary>
        /// Destination1 takes Source1 scaled by the factors; a negative factor scales the source to the
        /// destination's size along that axis. Pixel centres map onto pixel centres.
        /// </summary>
        public void Resize(double ScaleFactorX, double ScaleFactorY, ImpInterpolationModeConstants InterpolationMode, ImpOverscanModeConstants OverscanMode)
        {
            AxMImage source = Image(Source1), destination = Image(Destination1);
            double fx = ScaleFactorX < 0 ? (double)destination.SizeX / source.SizeX : ScaleFactorX;
            double fy = ScaleFactorY < 0 ? (double)destination.SizeY / source.SizeY : ScaleFactorY;
            bool bilinear = InterpolationMode == ImpInterpolationModeConstants.impInterpolateBilinear;
            var result = new double[destination.NumberOfBands, destination.SizeX, destination.SizeY];
            destination.ForEach((b, x, y) =>
            {
                double sx = (x + 0.5) / fx - 0.5, sy = (y + 0.5) / fy - 0.5;
                int band = Math.Min(b, source.NumberOfBands - 1);
                if (!bilinear) { result[b, x, y] = source[band, Clamp((int)Math.Round(sx), source.SizeX), Clamp((int)Math.Round(sy), source.SizeY)]; return; }
                int x0 = (int)Math.Floor(sx), y0 = (int)Math.Floor(sy);
                double ax = sx - x0, ay = sy - y0;
                Func<int, int, double> at = (i, j) => source[band, Clamp(i, source.SizeX), Clamp(j, source.SizeY)];
                result[b, x, y] = (1 - ay) * ((1 - ax) * at(x0, y0) + ax * at(x0 + 1, y0)) + ay * ((1 - ax) * at(x0, y0 + 1) + ax * at(x0 + 1, y0 + 1));
            });
            destination.ForEach((b, x, y) => destination[b, x, y] = result[b, x, y]);
            destination.Changed();
        }
    }

    /// <summary>The smallest and largest value that CalculateStats found.</summary>
    public class StatsResult
    {
        public double Minimum { get; set; }
        public double Maximum { get; set; }
    }
}
