// Stand-in for the warping of the image processing engine: a table (the warp LUT) gives, for each
// pixel of Destination1, the position in Source1 whose value it takes. The caller puts the table,
// or has it generated from a mapping of a quadrilateral onto a rectangle.
using System;
using AxMatrox.ActiveMIL;
using Matrox.ActiveMIL.ImageProcessing;

namespace Tools
{
    public partial class ImageProcessingEngine
    {
        public WarpParametersEngine WarpParameters { get; } = new WarpParametersEngine();

        /// <summary>The engine holds nothing that needs allocating.</summary>
        public void Allocate() { }

        /// <summary>
        /// Each pixel of Destination1 that the table covers takes the Source1 pixel nearest to the
        /// table's position for it (fixed point, with NumberOfFractionalBits bits after the point); a
        /// position outside the source takes the overscan colour, 0.
        /// </summary>
        public void Warp(ImpInterpolationModeConstants InterpolationMode, ImpOverscanModeConstants OverscanMode)
        {
            AxMImage source = Image(Source1), destination = Image(Destination1);
            var lut = WarpParameters.WarpLUT;
            double unit = 1 << lut.NumberOfFractionalBits;
            int sizeX = Math.Min(destination.SizeX, Math.Min(lut.SizeX, lut.X.GetLength(0)));
            int sizeY = Math.Min(destination.SizeY, Math.Min(lut.SizeY, lut.X.GetLength(1)));
            var result = new double[destination.NumberOfBands, sizeX, sizeY];
            for (int y = 0; y < sizeY; y++)
                for (int x = 0; x < sizeX; x++)
                {
                    int sx = (int)Math.Round(lut.X[x, y] / unit), sy = (int)Math.Round(lut.Y[x, y] / unit);
                    bool inside = sx >= 0 && sy >= 0 && sx < source.SizeX && sy < source.SizeY;
                    for (int b = 0; b < destination.NumberOfBands; b++)
                        result[b, x, y] = inside ? source[Math.Min(b, source.NumberOfBands - 1), sx, sy] : 0;
                }
            for (int b = 0; b < destination.NumberOfBands; b++)
                for (int y = 0; y < sizeY; y++)
                    for (int x = 0; x < sizeX; x++)
                        destination[b, x, y] = result[b, x, y];
            destination.Changed();
        }
    }

    /// <summary>The warp's table, and the mapping it can be generated from.</summary>
    public class WarpParametersEngine
    {
        public WarpQuadrilateralEngine Quadrilateral { get; } = new WarpQuadrilateralEngine();
        public WarpRectangleEngine Rectangle { get; } = new WarpRectangleEngine();
        public WarpLUTEngine WarpLUT { get; } = new WarpLUTEngine();

        /// <summary>The projective mapping from the rectangle to the quadrilateral: x = (a u + b v + c) / (g u + h v + 1), y likewise with d, e, f.</summary>
        private double a, b, c, d, e, f, g, h;

        /// <summary>
        /// Maps the quadrilateral onto the rectangle, corner 1 onto (X1, Y1), 2 onto (X2, Y1), 3 onto
        /// (X2, Y2) and 4 onto (X1, Y2), straight lines staying straight. Kept as its inverse: the
        /// position in the quadrilateral of each point of the rectangle, u and v running 0 to 1 across it.
        /// </summary>
        public void MapQuadrilateralToRectangle()
        {
            var q = Quadrilateral;
            double dx1 = q.X2 - q.X3, dx2 = q.X4 - q.X3, dx3 = q.X1 - q.X2 + q.X3 - q.X4;
            double dy1 = q.Y2 - q.Y3, dy2 = q.Y4 - q.Y3, dy3 = q.Y1 - q.Y2 + q.Y3 - q.Y4;
            double det = dx1 * dy2 - dx2 * dy1;
            g = det == 0 ? 0 : (dx3 * dy2 - dx2 * dy3) / det;
            h = det == 0 ? 0 : (dx1 * dy3 - dx3 * dy1) / det;
            a = q.X2 - q.X1 + g * q.X2; b = q.X4 - q.X1 + h * q.X4; c = q.X1;
            d = q.Y2 - q.Y1 + g * q.Y2; e = q.Y4 - q.Y1 + h * q.Y4; f = q.Y1;
        }

        /// <summary>Fills the table, SizeX by SizeY, with the source position of each rectangle pixel under the mapping.</summary>
        public void GenerateLUT()
        {
            var lut = WarpLUT;
            double unit = 1 << lut.NumberOfFractionalBits;
            lut.X = new double[lut.SizeX, lut.SizeY];
            lut.Y = new double[lut.SizeX, lut.SizeY];
            for (int y = 0; y < lut.SizeY; y++)
                for (int x = 0; x < lut.SizeX; x++)
                {
                    double u = (x - Rectangle.X1) / (Rectangle.X2 - Rectangle.X1), v = (y - Rectangle.Y1) / (Rectangle.Y2 - Rectangle.Y1);
                    double w = g * u + h * v + 1;
                    lut.X[x, y] = Math.Round((a * u + b * v + c) / w * unit);
                    lut.Y[x, y] = Math.Round((d * u + e * v + f) / w * unit);
                }
        }
    }

    /// <summary>The table: for destination pixel (x, y), X[x, y] and Y[x, y] give the source position in fixed point.</summary>
    public class WarpLUTEngine
    {
        public int SizeX { get; set; }
        public int SizeY { get; set; }
        public int DataDepth { get; set; }
        public int NumberOfFractionalBits { get; set; }

        internal double[,] X = new double[0, 0], Y = new double[0, 0];

        /// <summary>Takes the two tables, each an array indexed (x, y).</summary>
        public void Put(object UserArrayX, object UserArrayY)
        {
            X = Table((Array)UserArrayX);
            Y = Table((Array)UserArrayY);
        }

        private static double[,] Table(Array values)
        {
            var table = new double[values.GetLength(0), values.GetLength(1)];
            for (int x = 0; x < table.GetLength(0); x++)
                for (int y = 0; y < table.GetLength(1); y++)
                    table[x, y] = Convert.ToDouble(values.GetValue(x, y));
            return table;
        }
    }

    public class WarpQuadrilateralEngine
    {
        public double X1 { get; set; }
        public double Y1 { get; set; }
        public double X2 { get; set; }
        public double Y2 { get; set; }
        public double X3 { get; set; }
        public double Y3 { get; set; }
        public double X4 { get; set; }
        public double Y4 { get; set; }
    }

    public class WarpRectangleEngine
    {
        public double X1 { get; set; }
        public double Y1 { get; set; }
        public double X2 { get; set; }
        public double Y2 { get; set; }
    }
}
