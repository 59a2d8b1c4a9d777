// Stand-in for the engine behind the measurement control: finds the stripes (a bright or dark band
// between two edges of opposite polarity) that cross a marker's box, from the grey levels along the
// box, and measures each stripe's position, width and angle (in world units where the image's
// calibration asks for them). Only the members the programs call
// are here; the control reaches them by name through the container's dispatch.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using AxMatrox.ActiveMIL;
using Matrox.ActiveMIL.Measurement;

namespace Tools
{
    [Guid("242F02F6-A862-11D1-9F0D-00608CC9F9FB")]
    public class MeasurementEngine
    {
        public object Image { get; set; }

        public MeasurementMarkerList Markers { get; } = new MeasurementMarkerList();

        public MeasurementResultList Results { get; } = new MeasurementResultList();

        /// <summary>Finds the marker at Index (from 1) in the image; its stripes become the results.</summary>
        public void FindMarker(int Index)
        {
            Results.Set(Markers.Item(Index).Find(ImageProcessingEngine.Image(Image)));
        }
    }

    /// <summary>The markers, numbered from 1 in the order they are added.</summary>
    public class MeasurementMarkerList
    {
        private readonly List<MeasurementMarkerEngine> markers = new List<MeasurementMarkerEngine>();

        public int Add(MeasMarkerTypeConstants MarkerType = MeasMarkerTypeConstants.measEdge)
        {
            markers.Add(new MeasurementMarkerEngine { Type = MarkerType });
            return markers.Count;
        }

        public MeasurementMarkerEngine Item(int Index) { return markers[Index - 1]; }
    }

    /// <summary>
    /// A marker: a box given by its centre, size and angle (degrees, counter-clockwise as seen on
    /// the screen). Box coordinates: t runs along the box's X axis, the direction searched, s across
    /// it (clockwise from t on the screen), both from the box's centre.
    /// </summary>
    public class MeasurementMarkerEngine
    {
        internal MeasMarkerTypeConstants Type;
        internal double CenterX, CenterY, SizeX, SizeY, Angle;
        internal MeasMarkerPolarityConstants Polarity = MeasMarkerPolarityConstants.measAnyPolarity;
        internal int Stripes = 1;

        public void Control(MeasInquireAndControlConstants ControlType, object ControlValue)
        {
            double value = Convert.ToDouble(ControlValue);
            switch (ControlType)
            {
                case MeasInquireAndControlConstants.measBoxCenterX: CenterX = value; break;
                case MeasInquireAndControlConstants.measBoxCenterY: CenterY = value; break;
                case MeasInquireAndControlConstants.measBoxSizeX: SizeX = value; break;
                case MeasInquireAndControlConstants.measBoxSizeY: SizeY = value; break;
                case MeasInquireAndControlConstants.measBoxAngle: Angle = value; break;
                case MeasInquireAndControlConstants.measPolarity: Polarity = (MeasMarkerPolarityConstants)(int)value; break;
                case MeasInquireAndControlConstants.measNumberOfStripes: Stripes = (int)value; break;
                default: throw new NotImplementedException(ControlType.ToString());
            }
        }

        /// <summary>The image point at box coordinates (t, s).</summary>
        internal double[] Point(double t, double s)
        {
            double a = Angle * Math.PI / 180;
            return new[] { CenterX + t * Math.Cos(a) + s * Math.Sin(a), CenterY - t * Math.Sin(a) + s * Math.Cos(a) };
        }

        /// <summary>
        /// Samples the box row by row (one pixel apart, bilinear), finds the edges in the mean of the
        /// rows, pairs them into stripes whose first edge has the marker's polarity (positive: dark to
        /// bright), keeps the strongest, then follows each edge from row to row and fits a line to it.
        /// </summary>
        internal List<MeasurementResultEngine> Find(AxMImage image)
        {
            if (Type != MeasMarkerTypeConstants.measStripe) throw new NotImplementedException(Type.ToString());
            int n = (int)Math.Round(SizeX), m = (int)Math.Round(SizeY);
            Func<int, double> t = i => -SizeX / 2 + i + 0.5, s = j => -SizeY / 2 + j + 0.5;
            var rows = Enumerable.Range(0, m).Select(j => Enumerable.Range(0, n).Select(i => Sample(image, Point(t(i), s(j)))).ToArray()).ToArray();
            var mean = Enumerable.Range(0, n).Select(i => rows.Average(row => row[i])).ToArray();
            var slope = Derivative(mean);
            double threshold = Math.Max(2, 0.2 * slope.Max(Math.Abs));
            var edges = Edges(slope, threshold, 0, n - 1);
            int first = Polarity == MeasMarkerPolarityConstants.measPositive ? 1 : Polarity == MeasMarkerPolarityConstants.measNegative ? -1
                : edges.Count == 0 ? 1 : Math.Sign(edges.OrderByDescending(e => Math.Abs(e[1])).First()[1]);
            var pairs = Enumerable.Range(0, Math.Max(0, edges.Count - 1))
                .Where(k => Math.Sign(edges[k][1]) == first && Math.Sign(edges[k + 1][1]) == -first)
                .OrderByDescending(k => Math.Abs(edges[k][1]) + Math.Abs(edges[k + 1][1])).Take(Stripes).OrderBy(k => k);
            var slopes = rows.Select(Derivative).ToArray();
            Func<int, double[]> line = k =>
            {
                int low = k == 0 ? 0 : (int)Math.Ceiling((edges[k - 1][0] + edges[k][0]) / 2);
                int high = k == edges.Count - 1 ? n - 1 : (int)Math.Floor((edges[k][0] + edges[k + 1][0]) / 2);
                var found = Enumerable.Range(0, m).Select(j => new { s = s(j), run = Edges(slopes[j], threshold, low, high).Where(e => Math.Sign(e[1]) == Math.Sign(edges[k][1])).ToList() })
                    .Where(r => r.run.Count == 1).Select(r => new[] { r.s, t(0) + r.run[0][0] }).ToList();
                return Fit(found, t(0) + edges[k][0]);
            };
            var calibration = CalibrationEngine.Of(image);
            return pairs.Select(k => new MeasurementResultEngine(this, line(k), line(k + 1), calibration)).ToList();
        }

        private static double Sample(AxMImage image, double[] p)
        {
            int x0 = (int)Math.Floor(p[0]), y0 = (int)Math.Floor(p[1]);
            double fx = p[0] - x0, fy = p[1] - y0;
            Func<int, int, double> pixel = (x, y) => image[0, ImageProcessingEngine.Clamp(x, image.SizeX), ImageProcessingEngine.Clamp(y, image.SizeY)];
            return (1 - fy) * ((1 - fx) * pixel(x0, y0) + fx * pixel(x0 + 1, y0)) + fy * ((1 - fx) * pixel(x0, y0 + 1) + fx * pixel(x0 + 1, y0 + 1));
        }

        private static double[] Derivative(double[] profile)
        {
            return Enumerable.Range(0, profile.Length).Select(i => i == 0 || i == profile.Length - 1 ? 0 : (profile[i + 1] - profile[i - 1]) / 2).ToArray();
        }

        /// <summary>
        /// The edges between samples low and high: each run of samples whose slope passes the threshold
        /// with one sign, as (position in samples from the first: the slope-weighted mean, contrast).
        /// </summary>
        private static List<double[]> Edges(double[] slope, double threshold, int low, int high)
        {
            var edges = new List<double[]>();
            for (int i = low; i <= high; i++)
            {
                if (Math.Abs(slope[i]) <= threshold) continue;
                double sum = 0, moment = 0;
                int sign = Math.Sign(slope[i]);
                for (; i <= high && slope[i] * sign > threshold; i++) { sum += slope[i]; moment += i * slope[i]; }
                edges.Add(new[] { moment / sum, sum });
                i--;
            }
            return edges;
        }

        /// <summary>The line t = a + b s through the points (s, t), least squares: { a, b }; without points, t at the given a.</summary>
        private static double[] Fit(List<double[]> points, double a)
        {
            if (points.Count < 2) return new[] { a, 0.0 };
            double ms = points.Average(p => p[0]), mt = points.Average(p => p[1]);
            double b = points.Sum(p => (p[0] - ms) * (p[1] - mt)) / points.Sum(p => (p[0] - ms) * (p[0] - ms));
            return new[] { mt - b * ms, b };
        }
    }

    /// <summary>An edge's position.</summary>
    public class MeasurementEdgeEngine
    {
        internal MeasurementEdgeEngine(double[] position) { PositionX = position[0]; PositionY = position[1]; }

        public double PositionX { get; }
        public double PositionY { get; }
    }

    /// <summary>The stripes found, numbered from 1 in the order of the box's X axis.</summary>
    public class MeasurementResultList
    {
        private List<MeasurementResultEngine> results = new List<MeasurementResultEngine>();

        internal void Set(List<MeasurementResultEngine> found) { results = found; }

        public int Count { get { return results.Count; } }

        /// <summary>Item, from 1; the default member, so Results(1) reads it too.</summary>
        [System.Runtime.CompilerServices.IndexerName("Item")]
        public MeasurementResultEngine this[int Index] { get { return results[Index - 1]; } }

        /// <summary>The mean angle, width, or spacing (the distance between the positions of neighbouring stripes).</summary>
        public double CalculateMean(MeasResultTypeConstants ResultType)
        {
            IEnumerable<double> values;
            switch (ResultType)
            {
                case MeasResultTypeConstants.measAngles: values = results.Select(r => r.Angle); break;
                case MeasResultTypeConstants.measWidths: values = results.Select(r => r.Width); break;
                case MeasResultTypeConstants.measSpacings:
                    values = results.Skip(1).Zip(results, (r, previous) => Math.Sqrt(Math.Pow(r.PositionX - previous.PositionX, 2) + Math.Pow(r.PositionY - previous.PositionY, 2)));
                    break;
                default: throw new NotImplementedException(ResultType.ToString());
            }
            return values.DefaultIfEmpty(0).Average();
        }
    }

    /// <summary>
    /// A stripe: its two edges, each the line t = a + b s in its marker's box. In an image with a
    /// calibration whose output units are world units, positions and widths read in world units.
    /// </summary>
    public class MeasurementResultEngine
    {
        private readonly MeasurementMarkerEngine marker;
        private readonly double[][] edges;
        private readonly CalibrationEngine calibration;

        internal MeasurementResultEngine(MeasurementMarkerEngine marker, double[] edge1, double[] edge2, CalibrationEngine calibration)
        {
            this.marker = marker;
            edges = new[] { edge1, edge2 };
            this.calibration = calibration;
        }

        private bool World { get { return calibration != null && calibration.OutputUnits == Matrox.ActiveMIL.Calibration.CalOutputUnitConstants.M_CALIBRATION_UNITS_WORLD; } }

        private double[] Output(double[] pixel) { return World ? calibration.ToWorld(pixel[0], pixel[1]) : pixel; }

        /// <summary>Where the edges cross the box's centre line.</summary>
        public MeasurementEdgeEngine Edge1 { get { return new MeasurementEdgeEngine(Output(marker.Point(edges[0][0], 0))); } }
        public MeasurementEdgeEngine Edge2 { get { return new MeasurementEdgeEngine(Output(marker.Point(edges[1][0], 0))); } }

        /// <summary>World units per pixel along the box's centre line, between the edges.</summary>
        private double Scale
        {
            get
            {
                if (!World) return 1;
                double[] a = marker.Point(edges[0][0], 0), b = marker.Point(edges[1][0], 0);
                return MetrologyFeatureEngine.Distance(Output(a), Output(b)) / MetrologyFeatureEngine.Distance(a, b);
            }
        }

        /// <summary>The slope of the stripe across the box: the mean of its edges'.</summary>
        private double Slope { get { return (edges[0][1] + edges[1][1]) / 2; } }

        private double[] Center { get { return Output(marker.Point((edges[0][0] + edges[1][0]) / 2, 0)); } }

        /// <summary>The stripe's middle on the box's centre line.</summary>
        public double PositionX { get { return Center[0]; } }
        public double PositionY { get { return Center[1]; } }

        /// <summary>The distance between the edges, across the stripe.</summary>
        public double Width { get { return Math.Abs(edges[1][0] - edges[0][0]) / Math.Sqrt(1 + Slope * Slope) * Scale; } }

        /// <summary>The direction of the stripe, in degrees counter-clockwise from the X axis as seen on the screen, from -180 to 180.</summary>
        public double Angle
        {
            get
            {
                double angle = marker.Angle + 90 + Math.Atan(Slope) * 180 / Math.PI;
                return angle - 360 * Math.Ceiling((angle - 180) / 360);
            }
        }

        /// <summary>
        /// Draws through the graphic context: the marker's box (region); with an edge named, that
        /// edge across the box (position); else the stripe's middle: a line along it across the box
        /// and one across it, as wide as the stripe (position); the distance segment: the line between
        /// the edges along the box's centre line.
        /// </summary>
        public void Draw(object ImageOrGraphicContext, MeasDrawOperationConstants Operation)
        {
            var lines = new List<double[][]>();
            double h = marker.SizeY / 2, t = (edges[0][0] + edges[1][0]) / 2;
            if ((Operation & MeasDrawOperationConstants.measDrawRegion) != 0)
            {
                var corners = new[] { marker.Point(-marker.SizeX / 2, -h), marker.Point(marker.SizeX / 2, -h), marker.Point(marker.SizeX / 2, h), marker.Point(-marker.SizeX / 2, h) };
                for (int k = 0; k < 4; k++) lines.Add(new[] { corners[k], corners[(k + 1) % 4] });
            }
            if ((Operation & MeasDrawOperationConstants.measDrawPosition) != 0)
            {
                var named = new[] { MeasDrawOperationConstants.measDrawEdge1, MeasDrawOperationConstants.measDrawEdge2 }.Select(e => (Operation & e) != 0).ToArray();
                for (int k = 0; k < 2; k++)
                    if (named[k]) lines.Add(new[] { marker.Point(edges[k][0] - edges[k][1] * h, -h), marker.Point(edges[k][0] + edges[k][1] * h, h) });
                if (!named.Contains(true))
                {
                    lines.Add(new[] { marker.Point(t - Slope * h, -h), marker.Point(t + Slope * h, h) });
                    lines.Add(new[] { marker.Point(Math.Min(edges[0][0], edges[1][0]), 0), marker.Point(Math.Max(edges[0][0], edges[1][0]), 0) });
                }
            }
            if ((Operation & MeasDrawOperationConstants.M_DISTANCE_SEGMENT) != 0)
                lines.Add(new[] { marker.Point(edges[0][0], 0), marker.Point(edges[1][0], 0) });
            if (lines.Count > 0)
                ((AxMGraphicContext)ImageOrGraphicContext).LineSegments(lines.Select(l => l[0][0]).ToArray(), lines.Select(l => l[0][1]).ToArray(),
                    lines.Select(l => l[1][0]).ToArray(), lines.Select(l => l[1][1]).ToArray());
        }
    }
}
