// Stand-in for the geometric transforms of the image processing engine: moves (by fractions of a
// pixel too) and rotates Source1 into Destination1.
using System;
using AxMatrox.ActiveMIL;
using Matrox.ActiveMIL.ImageProcessing;

namespace Tools
{
    public partial class ImageProcessingEngine
    {
        /// <summary>The value that asks for the default: the image's centre, for Rotate.</summary>
        private const double Default = 268435456.0;

        /// <summary>Moves the image by (DisplacementX, DisplacementY) pixels, interpolating bilinearly between pixels.</summary>
        public void Translate(double DisplacementX, double DisplacementY, ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable)
        {
            Transform((x, y) => new[] { x - DisplacementX, y - DisplacementY }, true, OverscanMode);
        }

        /// <summary>
        /// Rotates the image by Angle degrees, counter-clockwise as seen on the screen, turning the
        /// source centre onto the destination centre (both the image's centre by default).
        /// </summary>
        public void Rotate(double Angle, ImpInterpolationModeConstants InterpolationMode = ImpInterpolationModeConstants.impNearestNeighbor,
            ImpOverscanModeConstants OverscanMode = ImpOverscanModeConstants.impOverscanEnable, double SourceCenterX = Default,
            double SourceCenterY = Default, double DestinationCenterX = Default, double DestinationCenterY = Default)
        {
            AxMImage source = Image(Source1), destination = Image(Destination1);
            double sx = SourceCenterX == Default ? (source.SizeX - 1) / 2.0 : SourceCenterX, sy = SourceCenterY == Default ? (source.SizeY - 1) / 2.0 : SourceCenterY;
            double dx = DestinationCenterX == Default ? (destination.SizeX - 1) / 2.0 : DestinationCenterX, dy = DestinationCenterY == Default ? (destination.SizeY - 1) / 2.0 : DestinationCenterY;
            double cos = Math.Cos(Angle * Math.PI / 180), sin = Math.Sin(Angle * Math.PI / 180);
            Transform((x, y) => new[] { sx + cos * (x - dx) - sin * (y - dy), sy + sin * (x - dx) + cos * (y - dy) },
                InterpolationMode == ImpInterpolationModeConstants.impInterpolateBilinear, OverscanMode);
        }

        /// <summary>
        /// Each destination pixel takes the source at the point the mapping gives, bilinearly or from
        /// the nearest pixel. Beyond the source, overscan repeats the border pixels; otherwise it is zero.
        /// </summary>
        private void Transform(Func<int, int, double[]> sourcePoint, bool bilinear, ImpOverscanModeConstants overscan)
        {
            AxMImage source = Image(Source1), destination = Image(Destination1);
            bool repeat = overscan == ImpOverscanModeConstants.impOverscanEnable;
            var result = new double[destination.NumberOfBands, destination.SizeX, destination.SizeY];
            for (int y = 0; y < destination.SizeY; y++)
                for (int x = 0; x < destination.SizeX; x++)
                {
                    var p = sourcePoint(x, y);
                    if (!bilinear) p = new[] { Math.Round(p[0]), Math.Round(p[1]) };
                    if (!repeat && (p[0] < -0.5 || p[1] < -0.5 || p[0] > source.SizeX - 0.5 || p[1] > source.SizeY - 0.5)) continue;
                    int x0 = (int)Math.Floor(p[0]), y0 = (int)Math.Floor(p[1]);
                    double fx = p[0] - x0, fy = p[1] - y0;
                    for (int b = 0; b < destination.NumberOfBands; b++)
                    {
                        int sb = Math.Min(b, source.NumberOfBands - 1);
                        Func<int, int, double> at = (i, j) => source[sb, Clamp(i, source.SizeX), Clamp(j, source.SizeY)];
                        result[b, x, y] = (1 - fy) * ((1 - fx) * at(x0, y0) + fx * at(x0 + 1, y0)) + fy * ((1 - fx) * at(x0, y0 + 1) + fx * at(x0 + 1, y0 + 1));
                    }
                }
            Write(destination, destination, (b, x, y) => result[b, x, y]);
        }
    }
}
