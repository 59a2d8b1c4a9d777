// Stand-in for the engine behind the model finder control: geometric models made of the edge points
// (place and direction) of an image region, found again in any contrast, turned, scaled and partly
// hidden. Each pair of a target edge point and a model edge point votes for the model's centre at
// the angle that turns one direction onto the other (at each scale searched); the places with the
// most votes are then refined by aligning the model's edges with the target's gradients, and kept
// when enough of the model's edges lie on target edges. Only the members the programs call are
// here; the control reaches them by name through the container's dispatch.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using AxMatrox.ActiveMIL;
using Matrox.ActiveMIL.ModelFinder;

namespace Tools
{
    [Guid("7991BCB1-1735-4699-A3FF-90590F019281")]
    public class ModelFinderEngine
    {
        public object Image { get; set; }

        public GeometricModelList Models { get; } = new GeometricModelList();

        public GeometricResultList Results { get; } = new GeometricResultList();

        /// <summary>The models are ready to search as soon as they are defined.</summary>
        public void Preprocess() { }

        /// <summary>
        /// Finds the occurrences of every model, best first; where occurrences (of any models) lie on
        /// one another, the best of them is kept.
        /// </summary>
        public void Find()
        {
            var edges = new Edges(GrayImage.From(ImageProcessingEngine.Image(Image)));
            var found = Models.All.SelectMany((m, i) => m.Find(edges).Select(o => new GeometricResultEngine(m, i + 1, o)));
            var kept = new List<GeometricResultEngine>();
            foreach (var result in found.OrderByDescending(r => r.Score))
                if (kept.All(k => Math.Sqrt(Math.Pow(k.PositionX - result.PositionX, 2) + Math.Pow(k.PositionY - result.PositionY, 2)) > k.Model.Radius * k.Scale / 2))
                    kept.Add(result);
            Results.Set(kept);
        }
    }

    /// <summary>The models, numbered from 1 in the order they are added.</summary>
    public class GeometricModelList
    {
        internal readonly List<GeometricModelEngine> All = new List<GeometricModelEngine>();

        public int Count { get { return All.Count; } }

        /// <summary>The search speed asked for (kept: the search is the same at every speed).</summary>
        public ModMediumHighConstants Speed { get; set; }

        [IndexerName("Item")]
        public GeometricModelEngine this[int Index] { get { return All[Index - 1]; } }

        /// <summary>Defines a model from the edges of the image region given (the whole image by default).</summary>
        public int AddImageModel(object SourceImage, double OffsetX = 0, double OffsetY = 0, double SizeX = -1, double SizeY = -1)
        {
            var image = GrayImage.From(ImageProcessingEngine.Image(SourceImage));
            All.Add(new GeometricModelEngine(new Edges(image), OffsetX, OffsetY, SizeX < 0 ? image.SizeX : SizeX, SizeY < 0 ? image.SizeY : SizeY));
            return All.Count;
        }
    }

    public class GeometricModelEngine
    {
        /// <summary>The model's edge points, relative to its centre, and the part of them the search compares.</summary>
        internal readonly List<EdgePoint> Points, Samples;
        internal readonly double SizeX, SizeY, OriginalX, OriginalY, Radius;

        internal GeometricModelEngine(Edges source, double offsetX, double offsetY, double sizeX, double sizeY)
        {
            SizeX = sizeX;
            SizeY = sizeY;
            OriginalX = offsetX + (sizeX - 1) / 2;
            OriginalY = offsetY + (sizeY - 1) / 2;
            Radius = Math.Sqrt(sizeX * sizeX + sizeY * sizeY) / 2;
            Points = source.Points.Where(p => p.X >= offsetX && p.Y >= offsetY && p.X <= offsetX + sizeX - 1 && p.Y <= offsetY + sizeY - 1)
                .Select(p => new EdgePoint(p.X - OriginalX, p.Y - OriginalY, p.Direction)).ToList();
            int every = Math.Max(1, Points.Count / 240);
            Samples = Points.Where((p, i) => i % every == 0).ToList();
        }

        /// <summary>How the model was defined from its image: its reference point there is the region's centre.</summary>
        public GeometricModelEngine ImageDefinition { get { return this; } }
        public double OriginalReferenceX { get { return OriginalX; } }
        public double OriginalReferenceY { get { return OriginalY; } }

        /// <summary>The calibration the model is given in (kept: the search works in pixels).</summary>
        public string CalibrationName { get; set; } = "";

        /// <summary>The lowest score (in %) of an occurrence.</summary>
        public double Acceptance { get; set; } = 60;

        /// <summary>The most occurrences the search reports.</summary>
        public int NumberOfOccurrences { get; set; } = 1;

        /// <summary>The model is searched turned by up to this many degrees either way (180: any angle).</summary>
        public double SearchAngleRange { get; set; } = 180;

        public double MinimumScale { get; set; } = 1;
        public double MaximumScale { get; set; } = 1;

        private const double AngleStep = 5, ScaleStep = 0.1, Cell = 4;

        internal IEnumerable<Occurrence> Find(Edges target)
        {
            int angles = (int)(360 / AngleStep);
            int scaleCount = (int)Math.Round((MaximumScale - MinimumScale) / ScaleStep) + 1;
            var scales = Enumerable.Range(0, scaleCount).Select(i => scaleCount == 1 ? MinimumScale : MinimumScale + (MaximumScale - MinimumScale) * i / (scaleCount - 1)).ToArray();
            int cellsX = (int)(target.SizeX / Cell) + 1, cellsY = (int)(target.SizeY / Cell) + 1, plane = cellsX * cellsY;
            var votes = new int[angles * scales.Length * plane];
            // Where sample i puts the centre, seen from its target edge point, at each angle and scale.
            var toCentreX = new double[angles * scales.Length * Samples.Count];
            var toCentreY = new double[toCentreX.Length];
            for (int a = 0; a < angles; a++)
                for (int s = 0; s < scales.Length; s++)
                    for (int i = 0; i < Samples.Count; i++)
                    {
                        var p = Turn(Samples[i].X, Samples[i].Y, a * AngleStep, scales[s]);
                        toCentreX[(a * scales.Length + s) * Samples.Count + i] = -p[0];
                        toCentreY[(a * scales.Length + s) * Samples.Count + i] = -p[1];
                    }
            bool anyAngle = SearchAngleRange >= 180;
            foreach (var t in target.Points)
                for (int i = 0; i < Samples.Count; i++)
                {
                    // Turning by angle takes a direction d to d - angle; edges of either contrast match.
                    double turn = (Samples[i].Direction - t.Direction) * 180 / Math.PI;
                    for (int half = 0; half < 2; half++, turn += 180)
                    {
                        if (!anyAngle && !Searched(turn)) continue;
                        int a = ((int)Math.Round(turn / AngleStep) % angles + angles) % angles;
                        for (int s = 0; s < scales.Length; s++)
                        {
                            int k = (a * scales.Length + s) * Samples.Count + i;
                            int x = (int)((t.X + toCentreX[k]) / Cell), y = (int)((t.Y + toCentreY[k]) / Cell);
                            if (x >= 0 && y >= 0 && x < cellsX && y < cellsY) votes[(a * scales.Length + s) * plane + y * cellsX + x]++;
                        }
                    }
                }
            var peaks = new List<Occurrence>();
            for (int a = 0; a < angles; a++)
                for (int s = 0; s < scales.Length; s++)
                    for (int y = 0; y < cellsY; y++)
                        for (int x = 0; x < cellsX; x++)
                        {
                            int at = (a * scales.Length + s) * plane + y * cellsX + x, count = votes[at];
                            if (count < Samples.Count / 4) continue;
                            bool highest = true;
                            for (int j = -1; j <= 1 && highest; j++)
                                for (int i = -1; i <= 1 && highest; i++)
                                    if ((i != 0 || j != 0) && x + i >= 0 && y + j >= 0 && x + i < cellsX && y + j < cellsY && votes[at + j * cellsX + i] > count) highest = false;
                            if (highest) peaks.Add(new Occurrence { X = (x + 0.5) * Cell, Y = (y + 0.5) * Cell, Angle = a * AngleStep, Scale = scales[s], Score = count });
                        }
            var places = new List<Occurrence>();
            foreach (var peak in peaks.OrderByDescending(p => p.Score))
            {
                // A near place at another angle is another pose: a model that looks alike turned keeps both, and the better fit wins.
                if (places.All(p => Math.Abs(p.X - peak.X) + Math.Abs(p.Y - peak.Y) > Radius / 2 || Math.Abs(((p.Angle - peak.Angle) % 360 + 540) % 360 - 180) > 2 * AngleStep)) places.Add(peak);
                if (places.Count == NumberOfOccurrences + 5) break;
            }
            return places.Select(p => Refine(target, p)).Where(p => p.Score >= Acceptance).OrderByDescending(p => p.Score).Take(NumberOfOccurrences).ToList();
        }

        private bool Searched(double angle)
        {
            angle = ((angle % 360) + 540) % 360 - 180;
            return Math.Abs(angle) <= SearchAngleRange;
        }

        /// <summary>A point of the model's frame turned by angle degrees (counter-clockwise on the screen) and scaled.</summary>
        internal static double[] Turn(double u, double v, double angle, double scale)
        {
            double cos = Math.Cos(angle * Math.PI / 180) * scale, sin = Math.Sin(angle * Math.PI / 180) * scale;
            return new[] { cos * u + sin * v, -sin * u + cos * v };
        }

        /// <summary>
        /// How well the turned, scaled model's edges lie along the target's gradients: for each sample
        /// the cosine between the directions (to the fourth power, either contrast), weighted by
        /// the gradient's strength.
        /// </summary>
        private double Alignment(Edges target, double x, double y, double angle, double scale)
        {
            double total = 0, turnCos = Math.Cos(angle * Math.PI / 180), turnSin = Math.Sin(angle * Math.PI / 180);
            foreach (var p in Samples)
            {
                double gx, gy;
                target.Gradient(x + scale * (turnCos * p.X + turnSin * p.Y), y + scale * (-turnSin * p.X + turnCos * p.Y), out gx, out gy);
                double strength = Math.Sqrt(gx * gx + gy * gy);
                if (strength == 0) continue;
                // The sample's direction turned: (cos d, sin d) turned by the angle.
                double cos = (gx * (turnCos * p.Cos + turnSin * p.Sin) + gy * (-turnSin * p.Cos + turnCos * p.Sin)) / strength;
                cos *= cos;
                total += cos * cos * strength / (strength + Edges.Threshold);
            }
            return total / Samples.Count;
        }

        /// <summary>
        /// Climbs the alignment from the vote's place to a sixteenth of a pixel; the score is the share
        /// of samples that have a target edge point of the same direction (within 20 degrees) within a pixel.
        /// </summary>
        private Occurrence Refine(Edges target, Occurrence start)
        {
            var at = new[] { start.X, start.Y, start.Angle, start.Scale };
            var steps = new[] { Cell / 2, Cell / 2, AngleStep / 2, MaximumScale > MinimumScale ? ScaleStep / 2 : 0 };
            Func<double[], double> alignment = v => Alignment(target, v[0], v[1], v[2], v[3]);
            double best = alignment(at);
            for (; steps[0] >= 1 / 16.0; steps = steps.Select(s => s / 2).ToArray())
                for (bool moved = true; moved;)
                {
                    moved = false;
                    for (int k = 0; k < 4; k++)
                        for (int sign = -1; sign <= 1 && steps[k] > 0; sign += 2)
                        {
                            var next = (double[])at.Clone();
                            next[k] += sign * steps[k];
                            double value = alignment(next);
                            if (value > best + 1e-9) { best = value; at = next; moved = true; }
                        }
                }
            int covered = Samples.Count(p =>
            {
                var q = Turn(p.X, p.Y, at[2], at[3]);
                return target.EdgeNear(at[0] + q[0], at[1] + q[1], p.Direction - at[2] * Math.PI / 180, 20 * Math.PI / 180);
            });
            return new Occurrence { X = at[0], Y = at[1], Angle = (at[2] % 360 + 360) % 360, Scale = at[3], Score = 100.0 * covered / Samples.Count };
        }

        /// <summary>Draws the model where it was defined: its position, box and edges.</summary>
        public void Draw(object ImageOrGraphicContext, ModDrawOperationConstants Operation)
        {
            Draw(ImageOrGraphicContext, Operation, OriginalX, OriginalY, 0, 1);
        }

        internal void Draw(object graphicContext, ModDrawOperationConstants operation, double x, double y, double angle, double scale)
        {
            bool position = (operation & ModDrawOperationConstants.modDrawPosition) != 0;
            Drawing.Model(graphicContext, x, y, angle, SizeX, SizeY, scale, position, position, (operation & ModDrawOperationConstants.modDrawBox) != 0);
            if ((operation & ModDrawOperationConstants.modDrawEdges) == 0 || Points.Count == 0) return;
            var dots = Points.Select(p => Turn(p.X, p.Y, angle, scale)).Select(q => new[] { x + q[0], y + q[1] }).ToList();
            var xs = dots.Select(d => d[0]).ToArray();
            var ys = dots.Select(d => d[1]).ToArray();
            ((AxMGraphicContext)graphicContext).LineSegments(xs, ys, xs, ys);
        }
    }

    /// <summary>The occurrences found by the last search, best first, numbered from 1.</summary>
    public class GeometricResultList
    {
        private List<GeometricResultEngine> results = new List<GeometricResultEngine>();

        internal void Set(List<GeometricResultEngine> found) { results = found; }

        public int Count { get { return results.Count; } }

        [IndexerName("Item")]
        public GeometricResultEngine this[int Index] { get { return results[Index - 1]; } }

        /// <summary>Draws every occurrence; the box, position and edges bits are those of one occurrence's drawing.</summary>
        public void Draw(object ImageOrGraphicContext, ModDrawResultsOperationConstants Operation)
        {
            foreach (var result in results) result.Draw(ImageOrGraphicContext, (ModDrawOperationConstants)((int)Operation & 0x64));
        }
    }

    public class GeometricResultEngine
    {
        internal readonly GeometricModelEngine Model;

        internal GeometricResultEngine(GeometricModelEngine model, int index, Occurrence found)
        {
            Model = model;
            ModelIndex = index;
            PositionX = found.X;
            PositionY = found.Y;
            Angle = found.Angle;
            Scale = found.Scale;
            Score = found.Score;
        }

        public int ModelIndex { get; }
        public double PositionX { get; }
        public double PositionY { get; }

        /// <summary>Degrees counter-clockwise on the screen, from 0 up to 360.</summary>
        public double Angle { get; }

        public double Scale { get; }

        /// <summary>The share of the model's edges found on the target's edges, in %.</summary>
        public double Score { get; }

        public void Draw(object ImageOrGraphicContext, ModDrawOperationConstants Operation)
        {
            Model.Draw(ImageOrGraphicContext, Operation, PositionX, PositionY, Angle, Scale);
        }
    }

    /// <summary>An edge point: its place and the direction of its gradient (radians, from 0 up to pi: either contrast).</summary>
    internal class EdgePoint
    {
        internal readonly double X, Y, Direction, Cos, Sin;

        internal EdgePoint(double x, double y, double direction) { X = x; Y = y; Direction = direction; Cos = Math.Cos(direction); Sin = Math.Sin(direction); }
    }

    /// <summary>The gradients of an image (Sobel) and its edge points: gradients of at least Threshold that are the strongest across the edge.</summary>
    internal class Edges
    {
        internal const double Threshold = 8;
        internal readonly int SizeX, SizeY;
        private readonly float[] gx, gy;
        private readonly float[] direction;
        internal readonly List<EdgePoint> Points = new List<EdgePoint>();

        internal Edges(GrayImage image)
        {
            SizeX = image.SizeX;
            SizeY = image.SizeY;
            gx = new float[SizeX * SizeY];
            gy = new float[SizeX * SizeY];
            direction = Enumerable.Repeat(float.NaN, SizeX * SizeY).ToArray();
            var strength = new float[SizeX * SizeY];
            for (int y = 1; y < SizeY - 1; y++)
                for (int x = 1; x < SizeX - 1; x++)
                {
                    Func<int, int, float> p = (i, j) => image[x + i, y + j];
                    int at = y * SizeX + x;
                    gx[at] = (p(1, -1) + 2 * p(1, 0) + p(1, 1) - p(-1, -1) - 2 * p(-1, 0) - p(-1, 1)) / 8;
                    gy[at] = (p(-1, 1) + 2 * p(0, 1) + p(1, 1) - p(-1, -1) - 2 * p(0, -1) - p(1, -1)) / 8;
                    strength[at] = (float)Math.Sqrt(gx[at] * gx[at] + gy[at] * gy[at]);
                }
            for (int y = 2; y < SizeY - 2; y++)
                for (int x = 2; x < SizeX - 2; x++)
                {
                    int at = y * SizeX + x;
                    if (strength[at] < Threshold) continue;
                    int i = (int)Math.Round(gx[at] / strength[at]), j = (int)Math.Round(gy[at] / strength[at]);
                    if (strength[at] < strength[at + j * SizeX + i] || strength[at] <= strength[at - j * SizeX - i]) continue;
                    double d = (Math.Atan2(gy[at], gx[at]) + Math.PI) % Math.PI;
                    direction[at] = (float)d;
                    Points.Add(new EdgePoint(x, y, d));
                }
        }

        /// <summary>The gradient at a point between pixels, interpolated bilinearly; zero outside.</summary>
        internal void Gradient(double x, double y, out double gradientX, out double gradientY)
        {
            gradientX = gradientY = 0;
            if (x < 0 || y < 0 || x >= SizeX - 1 || y >= SizeY - 1) return;
            int x0 = (int)x, y0 = (int)y, at = y0 * SizeX + x0;
            double fx = x - x0, fy = y - y0, a = (1 - fx) * (1 - fy), b = fx * (1 - fy), c = (1 - fx) * fy, d = fx * fy;
            gradientX = a * gx[at] + b * gx[at + 1] + c * gx[at + SizeX] + d * gx[at + SizeX + 1];
            gradientY = a * gy[at] + b * gy[at + 1] + c * gy[at + SizeX] + d * gy[at + SizeX + 1];
        }

        /// <summary>Whether an edge point of the direction given (within the tolerance, either contrast) lies within a pixel of (x, y).</summary>
        internal bool EdgeNear(double x, double y, double wanted, double tolerance)
        {
            int cx = (int)Math.Round(x), cy = (int)Math.Round(y);
            for (int j = cy - 1; j <= cy + 1; j++)
                for (int i = cx - 1; i <= cx + 1; i++)
                {
                    if (i < 0 || j < 0 || i >= SizeX || j >= SizeY || float.IsNaN(direction[j * SizeX + i])) continue;
                    double difference = Math.Abs(((direction[j * SizeX + i] - wanted) % Math.PI + Math.PI) % Math.PI);
                    if (Math.Min(difference, Math.PI - difference) <= tolerance) return true;
                }
            return false;
        }
    }
}
