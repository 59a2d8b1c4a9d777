// Stand-in for the polar transform of the image processing engine: unrolls a band of a circle of
// Source1 into the rectangle Destination1.
using System;
using AxMatrox.ActiveMIL;
using Matrox.ActiveMIL.ImageProcessing;

namespace Tools
{
    public partial class ImageProcessingEngine
    {
        public PolarParametersEngine PolarParameters { get; } = new PolarParametersEngine();

        /// <summary>
        /// Column u of Destination1 samples the angle StartAngle + u * (EndAngle - StartAngle) / SizeX
        /// and row v the radius StartRadius + v * (EndRadius - StartRadius) / SizeY. Angles are in
        /// degrees, counter-clockwise with y up, so 270 lies straight below the centre. Each pixel
        /// takes the nearest source pixel; one outside the source is zero.
        /// </summary>
        public void RectangularToPolar(ImpInterpolationModeConstants InterpolationMode, ImpOverscanModeConstants OverscanMode)
        {
            AxMImage source = Image(Source1), destination = Image(Destination1);
            var p = PolarParameters;
            var result = new double[destination.NumberOfBands, destination.SizeX, destination.SizeY];
            destination.ForEach((b, u, v) =>
            {
                double angle = (p.StartAngle + u * (p.EndAngle - p.StartAngle) / destination.SizeX) * Math.PI / 180;
                double radius = p.StartRadius + v * (p.EndRadius - p.StartRadius) / destination.SizeY;
                int x = (int)Math.Round(p.CenterX + radius * Math.Cos(angle)), y = (int)Math.Round(p.CenterY - radius * Math.Sin(angle));
                bool inside = x >= 0 && y >= 0 && x < source.SizeX && y < source.SizeY;
                result[b, u, v] = inside ? source[Math.Min(b, source.NumberOfBands - 1), x, y] : 0;
            });
            Write(destination, destination, (b, u, v) => result[b, u, v]);
        }
    }

    /// <summary>The circle band that the polar transform unrolls.</summary>
    public class PolarParametersEngine
    {
        public double CenterX { get; set; }
        public double CenterY { get; set; }
        public double StartRadius { get; set; }
        public double EndRadius { get; set; }
        public double StartAngle { get; set; }
        public double EndAngle { get; set; }

        /// <summary>
        /// The angle size is the length of the band's outer arc and the radius size its depth, both
        /// rounded to whole pixels.
        /// </summary>
        public void CalculatePolarSize(ref double AngleSize, ref double RadiusSize)
        {
            double outer = Math.Max(Math.Abs(StartRadius), Math.Abs(EndRadius));
            AngleSize = Math.Round(outer * Math.Abs(EndAngle - StartAngle) * Math.PI / 180);
            RadiusSize = Math.Round(Math.Abs(StartRadius - EndRadius));
        }
    }
}
