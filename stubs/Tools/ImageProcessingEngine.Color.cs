// Stand-in for the colour operations of the image processing engine: conversion between red,
// green and blue bands and hue, lightness and saturation bands, and addition of two operands.
using System;
using AxMatrox.ActiveMIL;
using Matrox.ActiveMIL.ImageProcessing;

namespace Tools
{
    public partial class ImageProcessingEngine
    {
        /// <summary>
        /// Converts the three bands of Source1 into Destination1. RGB to HLS writes hue, lightness and
        /// saturation in bands 0, 1 and 2, each spread over the band's range (a full turn of hue is
        /// the band's maximum); HLS to RGB does the reverse.
        /// </summary>
        public void Convert(ImpConversionConstants ConversionType)
        {
            AxMImage source = Image(Source1), destination = Image(Destination1);
            double max = source.MaxValue;
            var result = new double[3, source.SizeX, source.SizeY];
            for (int y = 0; y < source.SizeY; y++)
                for (int x = 0; x < source.SizeX; x++)
                {
                    double a = source[0, x, y] / max, b = source[1, x, y] / max, c = source[2, x, y] / max;
                    double[] converted;
                    if (ConversionType == ImpConversionConstants.impRGBToHLS) converted = ToHls(a, b, c);
                    else if (ConversionType == ImpConversionConstants.impHLSToRGB) converted = ToRgb(a, b, c);
                    else throw new NotImplementedException("Convert " + ConversionType);
                    for (int band = 0; band < 3; band++) result[band, x, y] = converted[band] * destination.MaxValue;
                }
            Write(destination, source, (band, x, y) => result[band, x, y]);
        }

        /// <summary>Hue (a turn is 1), lightness (the mean of the largest and smallest channel) and saturation, from 0-1 channels.</summary>
        private static double[] ToHls(double r, double g, double b)
        {
            double max = Math.Max(r, Math.Max(g, b)), min = Math.Min(r, Math.Min(g, b));
            double lightness = (max + min) / 2, range = max - min;
            if (range == 0) return new[] { 0, lightness, 0 };
            double saturation = lightness > 0.5 ? range / (2 - max - min) : range / (max + min);
            double hue = max == r ? (g - b) / range + (g < b ? 6 : 0) : max == g ? (b - r) / range + 2 : (r - g) / range + 4;
            return new[] { hue / 6, lightness, saturation };
        }

        private static double[] ToRgb(double hue, double lightness, double saturation)
        {
            if (saturation == 0) return new[] { lightness, lightness, lightness };
            double q = lightness < 0.5 ? lightness * (1 + saturation) : lightness + saturation - lightness * saturation, p = 2 * lightness - q;
            Func<double, double> channel = t =>
            {
                t = (t % 1 + 1) % 1;
                return t < 1.0 / 6 ? p + (q - p) * 6 * t : t < 0.5 ? q : t < 2.0 / 3 ? p + (q - p) * (2.0 / 3 - t) * 6 : p;
            };
            return new[] { channel(hue + 1.0 / 3), channel(hue), channel(hue - 1.0 / 3) };
        }

        /// <summary>
        /// Adds Source2 (an image, or a constant) to Source1 into Destination1. With Saturation a sum
        /// above the destination's maximum stays at the maximum; without, it wraps around.
        /// </summary>
        public void Add(bool Saturation)
        {
            AxMImage source = Image(Source1), destination = Image(Destination1), second = Image(Source2);
            double constant = second == null ? System.Convert.ToDouble(Source2) : 0;
            Write(destination, source, (b, x, y) =>
            {
                double sum = source[b, x, y] + (second != null ? second[Math.Min(b, second.NumberOfBands - 1), x, y] : constant);
                return Saturation || destination.DataDepth >= 32 ? sum : sum % (destination.MaxValue + 1);
            });
        }
    }
}
