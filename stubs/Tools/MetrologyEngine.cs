// Stand-in for the engine behind the metrology control: measures circles, segments and points from
// the edges found along scan lines in their regions, builds points and segments from them, and checks
// tolerances between them. Positions and sizes are in the world units of the image's calibration
// (pixels without one); the regions are placed in a global frame that an occurrence found by another
// tool can move. Only the members the programs call are here.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using AxMatrox.ActiveMIL;
using Matrox.ActiveMIL.Metrology;

namespace Tools
{
    [Guid("b247333c-5770-42a4-93dd-55d94988601d")]
    public class MetrologyEngine
    {
        public MetrologyEngine() { Features.GlobalFrame.Position.Owner = this; }

        public object Image { get; set; }

        public MetrologyFeatureList Features { get; } = new MetrologyFeatureList();

        public MetrologyToleranceList Tolerances { get; } = new MetrologyToleranceList();

        public MetrologyResultsEngine Results { get; private set; }

        /// <summary>Measures and builds the features in their order, then evaluates the tolerances.</summary>
        public void Calculate()
        {
            var image = ImageProcessingEngine.Image(Image);
            var view = new MetrologyView(image, CalibrationEngine.Of(image), Features.GlobalFrame.Position);
            foreach (var feature in Features.All) feature.Calculate(view, Features);
            Results = new MetrologyResultsEngine(view, Features.All.Select(f => f.Result).ToList(), Tolerances.All.Select(t => t.Evaluate(Features)).ToList());
        }
    }

    /// <summary>
    /// How the engine sees the image: world positions (calibrated, or pixels) and the pixels that
    /// show them, the global frame, and edges along a line: where the grey level changes most.
    /// </summary>
    internal class MetrologyView
    {
        private readonly AxMImage image;
        private readonly CalibrationEngine calibration;
        private readonly double frameX, frameY, frameAngle;

        internal MetrologyView(AxMImage image, CalibrationEngine calibration, FramePosition frame)
        {
            this.image = image;
            this.calibration = calibration;
            frameX = frame.X; frameY = frame.Y; frameAngle = frame.Angle;
        }

        internal double[] ToPixel(double[] world) { return calibration == null ? world : calibration.ToPixel(world[0], world[1]); }

        /// <summary>The world position of a point given in the frame.</summary>
        internal double[] FromFrame(double x, double y)
        {
            double a = frameAngle * Math.PI / 180;
            return new[] { frameX + x * Math.Cos(a) + y * Math.Sin(a), frameY - x * Math.Sin(a) + y * Math.Cos(a) };
        }

        /// <summary>A direction at an angle in the frame (degrees, counter-clockwise on the screen).</summary>
        internal double[] Direction(double angle)
        {
            double a = (angle + frameAngle) * Math.PI / 180;
            return new[] { Math.Cos(a), -Math.Sin(a) };
        }

        private double Grey(double[] world)
        {
            var p = ToPixel(world);
            double x = Math.Max(0, Math.Min(image.SizeX - 1.001, p[0])), y = Math.Max(0, Math.Min(image.SizeY - 1.001, p[1]));
            int x0 = (int)x, y0 = (int)y;
            double fx = x - x0, fy = y - y0;
            return (image[0, x0, y0] * (1 - fx) + image[0, x0 + 1, y0] * fx) * (1 - fy) + (image[0, x0, y0 + 1] * (1 - fx) + image[0, x0 + 1, y0 + 1] * fx) * fy;
        }

        /// <summary>
        /// The edges along the line from a to b, as world positions: the strongest one, or (All) each
        /// local peak of the change of grey level, sampled every half pixel, above a small threshold.
        /// </summary>
        internal List<double[]> Edges(double[] a, double[] b, bool all)
        {
            double[] pa = ToPixel(a), pb = ToPixel(b);
            int n = Math.Max(8, (int)Math.Ceiling(2 * Math.Sqrt(Math.Pow(pb[0] - pa[0], 2) + Math.Pow(pb[1] - pa[1], 2))));
            Func<double, double[]> at = t => new[] { a[0] + (b[0] - a[0]) * t, a[1] + (b[1] - a[1]) * t };
            var grey = Enumerable.Range(0, n + 1).Select(i => Grey(at((double)i / n))).ToArray();
            var change = Enumerable.Range(0, n).Select(i => Math.Abs(grey[i + 1] - grey[i])).ToArray();
            const double threshold = 8;
            var peaks = Enumerable.Range(0, n).Where(i => change[i] >= threshold && (i == 0 || change[i] >= change[i - 1]) && (i == n - 1 || change[i] > change[i + 1])).ToList();
            if (!all && peaks.Count > 0) peaks = new List<int> { peaks.OrderByDescending(i => change[i]).First() };
            // Each edge lies at the centre of the change around its peak (same direction, 3 samples each way).
            return peaks.Select(i =>
            {
                double sign = Math.Sign(grey[i + 1] - grey[i]), weight = 0, sum = 0;
                for (int j = Math.Max(0, i - 3); j <= Math.Min(n - 1, i + 3); j++)
                {
                    double w = Math.Max(0, sign * (grey[j + 1] - grey[j]));
                    weight += w;
                    sum += w * (j + 0.5);
                }
                return at(sum / weight / n);
            }).ToList();
        }

        /// <summary>Draws lines through the world points (closed: back to the first) with the graphic context.</summary>
        internal void Draw(object graphicContext, IList<double[]> points, bool closed)
        {
            var pixels = points.Select(ToPixel).ToList();
            if (closed) pixels.Add(pixels[0]);
            int n = pixels.Count - 1;
            ((AxMGraphicContext)ActiveXContainer.Engine(graphicContext)).LineSegments(
                pixels.Take(n).Select(p => p[0]).ToArray(), pixels.Take(n).Select(p => p[1]).ToArray(),
                pixels.Skip(1).Select(p => p[0]).ToArray(), pixels.Skip(1).Select(p => p[1]).ToArray());
        }

        /// <summary>Draws a small cross (3 pixels each way) at a world point.</summary>
        internal void Cross(object graphicContext, double[] point)
        {
            var p = ToPixel(point);
            ((AxMGraphicContext)ActiveXContainer.Engine(graphicContext)).LineSegments(new[] { p[0] - 3, p[0] }, new[] { p[1], p[1] - 3 }, new[] { p[0] + 3, p[0] }, new[] { p[1], p[1] + 3 });
        }

        internal static List<double[]> Circle(double[] centre, double radius)
        {
            return Enumerable.Range(0, 72).Select(i => new[] { centre[0] + radius * Math.Cos(i * Math.PI / 36), centre[1] + radius * Math.Sin(i * Math.PI / 36) }).ToList();
        }
    }

    /// <summary>The features, numbered from 1 in the order they are added, and the global frame.</summary>
    public class MetrologyFeatureList
    {
        internal readonly List<MetrologyFeatureEngine> All = new List<MetrologyFeatureEngine>();

        public GlobalFrameEngine GlobalFrame { get; } = new GlobalFrameEngine();

        public MetrologyFeatureEngine Item(int Index) { return All[Index - 1]; }

        public int AddMeasuredFeature(MetMeasuredGeometryConstants Geometry, MetMeasuredBuildOperationConstants BuildOperation)
        {
            All.Add(new MetrologyFeatureEngine { Measured = Geometry });
            return All.Count;
        }

        public int AddConstructedFeature(MetConstructedGeometryConstants Geometry, object FeatureArray)
        {
            All.Add(new MetrologyFeatureEngine { Constructed = Geometry, Sources = ((Array)FeatureArray).Cast<object>().Select(Convert.ToInt32).ToArray() });
            return All.Count;
        }

        public void Remove(int Index) { All.RemoveAt(Index - 1); }
    }

    public class GlobalFrameEngine
    {
        public FramePosition Position { get; } = new FramePosition();
    }

    /// <summary>Where the frame of the regions is: its origin and angle in world units and degrees.</summary>
    public class FramePosition
    {
        public double X { get; set; }
        public double Y { get; set; }
        public double Angle { get; set; }

        internal MetrologyEngine Owner;

        /// <summary>Places the frame on the occurrence at Index that the model finder control found (the model's centre and angle).</summary>
        public void PositionFromResult(object ResultControl, int Index, MetPositionFromResultOptionConstants Option)
        {
            var occurrence = ((ModelFinderEngine)ActiveXContainer.Engine(ResultControl)).Results[Index];
            X = occurrence.PositionX;
            Y = occurrence.PositionY;
            Angle = occurrence.Angle;
            // The model finder reports pixels: a calibrated image's frame is in world units.
            var calibration = CalibrationEngine.Of(Owner.Image);
            if (calibration == null) return;
            double a = Angle * Math.PI / 180;
            var origin = calibration.ToWorld(X, Y);
            var along = calibration.ToWorld(X + Math.Cos(a), Y - Math.Sin(a));
            X = origin[0];
            Y = origin[1];
            Angle = Math.Atan2(origin[1] - along[1], along[0] - origin[0]) * 180 / Math.PI;
        }
    }

    public class MetrologyFeatureEngine
    {
        internal MetMeasuredGeometryConstants? Measured;
        internal MetConstructedGeometryConstants? Constructed;
        internal int[] Sources;
        internal FeatureResult Result;

        public MeasuredParametersEngine MeasuredParameters { get; } = new MeasuredParametersEngine();

        internal void Calculate(MetrologyView view, MetrologyFeatureList features)
        {
            Result = new FeatureResult();
            if (Constructed != null)
            {
                var points = Sources.Select(i => features.Item(i).Result.Reference(1)).ToList();
                if (Constructed == MetConstructedGeometryConstants.M_POINT) Result.Points.Add(points[0]);
                else Result.Segments.Add(new[] { points[0], points[1] });
                return;
            }
            if (Measured == MetMeasuredGeometryConstants.M_RING_SEGMENT)
            {
                var ring = MeasuredParameters.Region.Ring;
                var centre = view.FromFrame(ring.CenterX, ring.CenterY);
                var edges = new List<double[]>();
                for (int i = 0; i < 72; i++)
                {
                    double c = Math.Cos(i * Math.PI / 36), s = Math.Sin(i * Math.PI / 36);
                    edges.AddRange(view.Edges(new[] { centre[0] + ring.StartRadius * c, centre[1] + ring.StartRadius * s }, new[] { centre[0] + ring.EndRadius * c, centre[1] + ring.EndRadius * s }, false));
                }
                Result.Regions.Add(MetrologyView.Circle(centre, ring.StartRadius));
                Result.Regions.Add(MetrologyView.Circle(centre, ring.EndRadius));
                if (edges.Count < 3) return;
                // One pass drops the edges far from the first fit (edges of something else in the ring).
                var circle = Geometry.FitCircle(edges);
                Func<double[], double> residual = p => Math.Abs(Math.Sqrt(Math.Pow(p[0] - circle[0], 2) + Math.Pow(p[1] - circle[1], 2)) - circle[2]);
                double limit = 3 * edges.Select(residual).OrderBy(r => r).ElementAt(edges.Count / 2) + 1e-9;
                edges = edges.Where(p => residual(p) <= limit).ToList();
                Result.Circles.Add(Geometry.FitCircle(edges));
                return;
            }
            var box = MeasuredParameters.Region.Rectangle;
            double[] middle = view.FromFrame(box.CenterX, box.CenterY), along = view.Direction(box.Angle), across = new[] { -along[1], along[0] };
            Func<double, double, double[]> at = (u, v) => new[] { middle[0] + u * along[0] + v * across[0], middle[1] + u * along[1] + v * across[1] };
            Result.Regions.Add(new List<double[]> { at(-box.SizeX / 2, -box.SizeY / 2), at(box.SizeX / 2, -box.SizeY / 2), at(box.SizeX / 2, box.SizeY / 2), at(-box.SizeX / 2, box.SizeY / 2) });
            if (Measured == MetMeasuredGeometryConstants.M_POINT)
            {
                Result.Points.AddRange(view.Edges(at(-box.SizeX / 2, 0), at(box.SizeX / 2, 0), true));
                return;
            }
            // A segment: the strongest edge across the region on a scan line every few pixels.
            var found = new List<double[]>();
            int lines = Math.Max(5, (int)(Distance(view.ToPixel(at(-box.SizeX / 2, 0)), view.ToPixel(at(box.SizeX / 2, 0))) / 3));
            for (int i = 0; i < lines; i++)
            {
                double u = box.SizeX * ((i + 0.5) / lines - 0.5);
                found.AddRange(view.Edges(at(u, -box.SizeY / 2), at(u, box.SizeY / 2), false));
            }
            if (found.Count < 2) return;
            var line = Geometry.FitLine(found);
            var positions = found.Select(p => (p[0] - line[0][0]) * line[1][0] + (p[1] - line[0][1]) * line[1][1]).ToList();
            Func<double, double[]> onLine = t => new[] { line[0][0] + t * line[1][0], line[0][1] + t * line[1][1] };
            Result.Segments.Add(new[] { onLine(positions.Min()), onLine(positions.Max()) });
        }

        internal static double Distance(double[] a, double[] b) { return Math.Sqrt(Math.Pow(a[0] - b[0], 2) + Math.Pow(a[1] - b[1], 2)); }
    }

    public class MeasuredParametersEngine
    {
        public RegionEngine Region { get; } = new RegionEngine();
    }

    public class RegionEngine
    {
        public RingEngine Ring { get; } = new RingEngine();
        public RectangleEngine Rectangle { get; } = new RectangleEngine();
    }

    public class RingEngine
    {
        public double CenterX { get; set; }
        public double CenterY { get; set; }
        public double StartRadius { get; set; }
        public double EndRadius { get; set; }
    }

    public class RectangleEngine
    {
        public double CenterX { get; set; }
        public double CenterY { get; set; }
        public double SizeX { get; set; }
        public double SizeY { get; set; }
        public double Angle { get; set; }
    }

    /// <summary>What a feature found, in world units: circles (x, y, radius), segments (two points), points; and its regions.</summary>
    internal class FeatureResult
    {
        internal readonly List<double[]> Circles = new List<double[]>(), Points = new List<double[]>();
        internal readonly List<double[][]> Segments = new List<double[][]>();
        internal readonly List<List<double[]>> Regions = new List<List<double[]>>();

        /// <summary>The point a feature stands for: a circle's centre, a segment's middle, or its point number Index.</summary>
        internal double[] Reference(int Index)
        {
            if (Circles.Count > 0) return new[] { Circles[0][0], Circles[0][1] };
            if (Segments.Count > 0) return new[] { (Segments[0][0][0] + Segments[0][1][0]) / 2, (Segments[0][0][1] + Segments[0][1][1]) / 2 };
            return Points[Index - 1];
        }
    }

    /// <summary>The tolerances, numbered from 1 in the order they are added.</summary>
    public class MetrologyToleranceList
    {
        internal readonly List<MetrologyToleranceEngine> All = new List<MetrologyToleranceEngine>();

        public MetrologyToleranceEngine Item(int Index) { return All[Index - 1]; }

        /// <summary>Adds a tolerance on the features whose numbers the array holds (sub-features: their point numbers).</summary>
        public int Add(MetToleranceTypeConstants ToleranceType, object FeatureArray, object SubFeatureArray)
        {
            Func<object, int[]> numbers = array => array == null ? new int[0] : ((Array)array).Cast<object>().Select(Convert.ToInt32).ToArray();
            All.Add(new MetrologyToleranceEngine { ToleranceType = ToleranceType, Features = numbers(FeatureArray), SubFeatures = numbers(SubFeatureArray) });
            return All.Count;
        }
    }

    public class MetrologyToleranceEngine
    {
        internal int[] Features, SubFeatures;
        private double low = double.MinValue, high = double.MaxValue;

        public MetToleranceTypeConstants ToleranceType { get; internal set; }

        public void Control(MetInquireAndControlConstants ControlType, object ControlValue)
        {
            if (ControlType == MetInquireAndControlConstants.metValueMin) low = Convert.ToDouble(ControlValue);
            else high = Convert.ToDouble(ControlValue);
        }

        /// <summary>
        /// The value: the angle (degrees) off square or off parallel between two segments, the
        /// distance between two features' points, or a circle's radius; in tolerance between its limits.
        /// </summary>
        internal ToleranceResult Evaluate(MetrologyFeatureList features)
        {
            var results = Features.Select(i => features.Item(i).Result).ToList();
            var result = new ToleranceResult();
            if (ToleranceType == MetToleranceTypeConstants.metRadius)
            {
                var circle = results[0].Circles[0];
                result.Value = circle[2];
                result.Lines.Add(new List<double[]> { new[] { circle[0], circle[1] }, new[] { circle[0] + circle[2], circle[1] } });
            }
            else if (ToleranceType == MetToleranceTypeConstants.metDistance)
            {
                var points = results.Select((r, k) => r.Reference(k < SubFeatures.Length ? SubFeatures[k] : 1)).ToList();
                result.Value = MetrologyFeatureEngine.Distance(points[0], points[1]);
                result.Lines.Add(points);
            }
            else
            {
                var segments = results.Select(r => r.Segments[0]).ToList();
                Func<double[][], double[]> direction = s => Geometry.Normalize(Geometry.Subtract(s[1], s[0]));
                double angle = Math.Acos(Math.Min(1, Math.Abs(Geometry.Dot(direction(segments[0]), direction(segments[1]))))) * 180 / Math.PI;
                result.Value = ToleranceType == MetToleranceTypeConstants.metPerpendicularity ? 90 - angle : angle;
                result.Lines.AddRange(segments.Select(s => s.ToList()));
            }
            result.Status = result.Value >= low && result.Value <= high ? MetToleranceStatusConstants.metToleranceStatusInTolerance : MetToleranceStatusConstants.metToleranceStatusOutOfTolerance;
            return result;
        }
    }

    internal class ToleranceResult
    {
        internal double Value;
        internal MetToleranceStatusConstants Status;
        internal readonly List<List<double[]>> Lines = new List<List<double[]>>();
    }

    /// <summary>The results of the last Calculate.</summary>
    public class MetrologyResultsEngine
    {
        private readonly MetrologyView view;

        internal MetrologyResultsEngine(MetrologyView view, List<FeatureResult> features, List<ToleranceResult> tolerances)
        {
            this.view = view;
            Features = new ResultFeatureList(view, features);
            Tolerances = new ResultToleranceList(view, tolerances);
        }

        public ResultFeatureList Features { get; }

        public ResultToleranceList Tolerances { get; }

        /// <summary>Draws the regions the features were measured in, or the features found.</summary>
        public void Draw(object ImageOrGraphicContext, MetDrawingOperationConstants Operation)
        {
            if (Operation == MetDrawingOperationConstants.metDrawRegions)
                foreach (var region in Features.All.SelectMany(f => f.Result.Regions)) view.Draw(ImageOrGraphicContext, region, true);
            else Features.Draw(ImageOrGraphicContext, MetFeatureDrawingOperationConstants.M_DEFAULT);
        }
    }

    public class ResultFeatureList
    {
        private readonly MetrologyView view;
        internal readonly List<ResultFeature> All;

        internal ResultFeatureList(MetrologyView view, List<FeatureResult> results)
        {
            this.view = view;
            All = results.Select(r => new ResultFeature { Result = r }).ToList();
        }

        public ResultFeature Item(int Index) { return All[Index - 1]; }

        /// <summary>Draws the features: circles, segments and points as crosses; M_RADIUS adds each circle's radius, M_MAJOR its centre.</summary>
        public void Draw(object ImageOrGraphicContext, MetFeatureDrawingOperationConstants Operation)
        {
            foreach (var result in All.Select(f => f.Result))
            {
                bool plain = Operation == MetFeatureDrawingOperationConstants.M_DEFAULT;
                foreach (var circle in result.Circles)
                {
                    var centre = new[] { circle[0], circle[1] };
                    if (plain) view.Draw(ImageOrGraphicContext, MetrologyView.Circle(centre, circle[2]), true);
                    if ((Operation & MetFeatureDrawingOperationConstants.M_RADIUS) != 0 && !plain) view.Draw(ImageOrGraphicContext, new[] { centre, new[] { circle[0] + circle[2], circle[1] } }, false);
                    if ((Operation & MetFeatureDrawingOperationConstants.M_MAJOR) != 0 && !plain) view.Cross(ImageOrGraphicContext, centre);
                }
                if (!plain) continue;
                foreach (var segment in result.Segments) view.Draw(ImageOrGraphicContext, segment, false);
                foreach (var point in result.Points) view.Cross(ImageOrGraphicContext, point);
            }
        }
    }

    public class ResultFeature
    {
        internal FeatureResult Result;

        public ResultList<CircleResult> Circles { get { return new ResultList<CircleResult>(Result.Circles.Select(c => new CircleResult { Radius = c[2] })); } }

        public ResultList<SegmentResult> Segments { get { return new ResultList<SegmentResult>(Result.Segments.Select(s => new SegmentResult { Length = MetrologyFeatureEngine.Distance(s[0], s[1]) })); } }

        public ResultList<PointResult> Points { get { return new ResultList<PointResult>(Result.Points.Select(p => new PointResult { X = p[0], Y = p[1] })); } }
    }

    /// <summary>Results numbered from 1.</summary>
    public class ResultList<T>
    {
        private readonly List<T> items;

        internal ResultList(IEnumerable<T> items) { this.items = items.ToList(); }

        public int Count { get { return items.Count; } }

        public T Item(int Index) { return items[Index - 1]; }
    }

    public class CircleResult { public double Radius { get; internal set; } }

    public class SegmentResult { public double Length { get; internal set; } }

    public class PointResult
    {
        public double X { get; internal set; }
        public double Y { get; internal set; }
    }

    public class ResultToleranceList
    {
        private readonly List<ResultTolerance> items;

        internal ResultToleranceList(MetrologyView view, List<ToleranceResult> results)
        {
            items = results.Select(r => new ResultTolerance(view, r)).ToList();
        }

        public int Count { get { return items.Count; } }

        public ResultTolerance Item(int Index) { return items[Index - 1]; }
    }

    public class ResultTolerance
    {
        private readonly MetrologyView view;
        private readonly ToleranceResult result;

        internal ResultTolerance(MetrologyView view, ToleranceResult result) { this.view = view; this.result = result; }

        public MetToleranceStatusConstants ToleranceStatus { get { return result.Status; } }

        public double Value { get { return result.Value; } }

        /// <summary>Draws what the tolerance measures: the segments it compares, or the line of its distance or radius.</summary>
        public void Draw(object ImageOrGraphicContext, MetToleranceDrawingOperationConstants Operation)
        {
            foreach (var line in result.Lines) view.Draw(ImageOrGraphicContext, line, false);
        }
    }
}
