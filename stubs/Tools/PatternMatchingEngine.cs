// Stand-in for the engine behind the pattern matching control: grey-level models cut from an image
// and found again by normalised correlation, first on reduced images over every position (and, for
// a model with a search angle range, over its angles), then refined to fractions of a pixel and of
// a degree on the full images. Only the members the programs call are here; the control reaches
// them by name through the container's dispatch.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using AxMatrox.ActiveMIL;
using Matrox.ActiveMIL.PatternMatching;

namespace Tools
{
    [Guid("B1599D66-A7CA-11D1-9F0C-00608CC9F9FB")]
    public class PatternMatchingEngine
    {
        public object Image { get; set; }

        public PatternModelList Models { get; } = new PatternModelList();

        public PatternResultList Results { get; } = new PatternResultList();

        /// <summary>Finds the model at Index (from 1), or every model when Index is left out.</summary>
        public void FindModel(object Index = null)
        {
            var target = GrayImage.From(ImageProcessingEngine.Image(Image));
            var models = Index == null || Index is System.Reflection.Missing ? Models.All : new List<PatternModelEngine> { Models[Convert.ToInt32(Index)] };
            Results.Set(models.SelectMany(m => m.Find(target)).ToList());
        }
    }

    /// <summary>The models, numbered from 1 in the order they are added.</summary>
    public class PatternModelList
    {
        internal readonly List<PatternModelEngine> All = new List<PatternModelEngine>();

        [IndexerName("Item")]
        public PatternModelEngine this[int Index] { get { return All[Index - 1]; } }

        /// <summary>Cuts the model from the image region given; its position is the region's centre.</summary>
        public int Add(object SourceImage, int OffsetX, int OffsetY, int SizeX, int SizeY, int NumberOfOccurrences = 1,
            PatModelTypeConstants ModelType = PatModelTypeConstants.patCorrelation)
        {
            All.Add(new PatternModelEngine(GrayImage.From(ImageProcessingEngine.Image(SourceImage)), OffsetX, OffsetY, SizeX, SizeY, NumberOfOccurrences));
            return All.Count;
        }

        /// <summary>
        /// Picks a SizeX x SizeY region of the image that is worth finding: of the regions with the
        /// most contrast, the one that looks least like any other place of the image.
        /// </summary>
        public int AddAutomatic(object SourceImage, int SizeX, int SizeY, int PosUncertaintyX, int PosUncertaintyY,
            PatModelTypeConstants ModelType, PatModelModeConstants Mode)
        {
            var image = GrayImage.From(ImageProcessingEngine.Image(SourceImage));
            var regions = new List<Tuple<double, int, int>>();
            for (int y = 0; y + SizeY <= image.SizeY; y += 4)
                for (int x = 0; x + SizeX <= image.SizeX; x += 4)
                    regions.Add(Tuple.Create(image.Region(x, y, SizeX, SizeY).Deviation(), x, y));
            var contrasted = Separated(regions.OrderByDescending(r => r.Item1), Math.Min(SizeX, SizeY) / 2.0, 12);
            double most = contrasted[0].Item1;
            var chosen = contrasted.Where(r => r.Item1 >= most / 2).OrderBy(r =>
            {
                var model = new PatternModelEngine(image, r.Item2, r.Item3, SizeX, SizeY, 1);
                model.Preprocess();
                return model.Coarse(image.Reduce(model.Factor)).Where(c => Math.Max(Math.Abs(c.X - model.OriginalPositionX), Math.Abs(c.Y - model.OriginalPositionY)) > Math.Min(SizeX, SizeY) / 2.0)
                    .Select(c => c.Score).DefaultIfEmpty(0).Max();
            }).First();
            All.Add(new PatternModelEngine(image, chosen.Item2, chosen.Item3, SizeX, SizeY, 1));
            return All.Count;
        }

        /// <summary>The first items (best first) that lie at least the distance given from every item taken before.</summary>
        internal static List<Tuple<double, int, int>> Separated(IEnumerable<Tuple<double, int, int>> items, double distance, int count)
        {
            var taken = new List<Tuple<double, int, int>>();
            foreach (var item in items)
            {
                if (taken.All(t => Math.Abs(t.Item2 - item.Item2) >= distance || Math.Abs(t.Item3 - item.Item3) >= distance)) taken.Add(item);
                if (taken.Count == count) break;
            }
            return taken;
        }
    }

    public class PatternModelEngine
    {
        private readonly GrayImage pixels;
        private readonly int occurrences;
        private Samples full, coarse;

        internal PatternModelEngine(GrayImage source, int offsetX, int offsetY, int sizeX, int sizeY, int occurrences)
        {
            pixels = source.Region(offsetX, offsetY, sizeX, sizeY);
            SizeX = sizeX;
            SizeY = sizeY;
            OriginalPositionX = offsetX + (sizeX - 1) / 2.0;
            OriginalPositionY = offsetY + (sizeY - 1) / 2.0;
            this.occurrences = occurrences;
        }

        public int SizeX { get; }
        public int SizeY { get; }
        public double OriginalPositionX { get; }
        public double OriginalPositionY { get; }

        /// <summary>The lowest score (in %) of an occurrence.</summary>
        public double AcceptanceThreshold { get; set; } = 70;

        public PatHighLowConstants PositionAccuracy { get; set; } = PatHighLowConstants.patHigh;
        public PatHighLowConstants Speed { get; set; } = PatHighLowConstants.patHigh;

        /// <summary>The model is searched turned by up to this many degrees either way; 0 searches it upright only.</summary>
        public double SearchAngleRange { get { return range; } set { range = value; full = null; } }
        private double range;

        /// <summary>The reduction of the coarse search: the model stays at least 12 pixels across.</summary>
        internal int Factor { get { int f = 1; while (Math.Min(SizeX, SizeY) / (f * 2) >= 12) f *= 2; return f; } }

        /// <summary>Prepares the pixels the search compares: a turning model keeps only its inscribed disc.</summary>
        public void Preprocess()
        {
            double radius = range > 0 ? Math.Min(SizeX, SizeY) / 2.0 : double.MaxValue;
            full = new Samples(pixels, radius);
            coarse = new Samples(pixels.Reduce(Factor), radius / Factor);
        }

        /// <summary>The angles of the coarse search: the model's rim moves by under a reduced pixel from one to the next.</summary>
        private double[] Angles
        {
            get
            {
                if (range <= 0) return new[] { 0.0 };
                double step = Math.Min(range, 0.7 / (Math.Min(SizeX, SizeY) / 2.0 / Factor) * 180 / Math.PI);
                int n = (int)Math.Ceiling(2 * range / step);
                return Enumerable.Range(0, n + 1).Select(i => -range + 2 * range * i / n).ToArray();
            }
        }

        /// <summary>Correlation at every position and angle of the reduced target; positions in full-image pixels.</summary>
        internal List<Occurrence> Coarse(GrayImage reduced)
        {
            if (full == null) Preprocess();
            var found = new List<Occurrence>();
            int f = Factor;
            foreach (double angle in Angles)
                foreach (var c in coarse.Scan(reduced, angle))
                    found.Add(new Occurrence { X = f * c.X + (f - 1) / 2.0, Y = f * c.Y + (f - 1) / 2.0, Angle = angle, Score = c.Score });
            return found;
        }

        /// <summary>
        /// The best places of the coarse search, climbed on the full image to a sixty-fourth of a
        /// pixel; those that reach the acceptance threshold, best first.
        /// </summary>
        internal IEnumerable<PatternResultEngine> Find(GrayImage target)
        {
            double angleStep = Angles.Length > 1 ? Angles[1] - Angles[0] : 0, distance = Math.Min(SizeX, SizeY) / 2.0;
            var places = new List<Occurrence>();
            foreach (var c in Coarse(target.Reduce(Factor)).OrderByDescending(c => c.Score))
            {
                if (places.All(p => Math.Abs(p.X - c.X) >= distance || Math.Abs(p.Y - c.Y) >= distance)) places.Add(c);
                if (places.Count == occurrences + 3) break;
            }
            var climbed = places.Select(p => full.Climb(target, p, Factor / 2.0, angleStep / 2, 1)).OrderByDescending(p => p.Score).Take(occurrences)
                .Select(p => full.Climb(target, p, 0.5, angleStep / 8, 1 / 64.0));
            return climbed.Where(p => 100 * p.Score * Math.Abs(p.Score) >= AcceptanceThreshold).OrderByDescending(p => p.Score)
                .Select(p => new PatternResultEngine(this, p)).ToList();
        }

        /// <summary>Draws the model where it was defined: crosses on its position, contours round its region.</summary>
        public void Draw(object ImageOrGraphicContext, PatDrawOperationConstants Operation)
        {
            Drawing.Model(ImageOrGraphicContext, OriginalPositionX, OriginalPositionY, 0, SizeX, SizeY, 1,
                (Operation & PatDrawOperationConstants.patDrawPositionCrossX) != 0, (Operation & PatDrawOperationConstants.patDrawPositionCrossY) != 0,
                (Operation & PatDrawOperationConstants.patDrawContours) != 0);
        }
    }

    /// <summary>The occurrences found by the last search, best first, numbered from 1.</summary>
    public class PatternResultList
    {
        private List<PatternResultEngine> results = new List<PatternResultEngine>();

        internal void Set(List<PatternResultEngine> found) { results = found; }

        public int Count { get { return results.Count; } }

        [IndexerName("Item")]
        public PatternResultEngine this[int Index] { get { return results[Index - 1]; } }
    }

    public class PatternResultEngine
    {
        private readonly PatternModelEngine model;

        internal PatternResultEngine(PatternModelEngine model, Occurrence found)
        {
            this.model = model;
            PositionX = found.X;
            PositionY = found.Y;
            Angle = (found.Angle % 360 + 360) % 360;
            Score = 100 * found.Score * found.Score;
        }

        public double PositionX { get; }
        public double PositionY { get; }

        /// <summary>Degrees counter-clockwise on the screen, from 0 up to 360.</summary>
        public double Angle { get; }

        /// <summary>The square of the correlation, in %.</summary>
        public double Score { get; }

        public void Draw(object ImageOrGraphicContext, PatDrawOperationConstants Operation)
        {
            Drawing.Model(ImageOrGraphicContext, PositionX, PositionY, Angle, model.SizeX, model.SizeY, 1,
                (Operation & PatDrawOperationConstants.patDrawPositionCrossX) != 0, (Operation & PatDrawOperationConstants.patDrawPositionCrossY) != 0,
                (Operation & PatDrawOperationConstants.patDrawContours) != 0);
        }
    }

    /// <summary>A place where a model matches: its centre, angle and correlation.</summary>
    internal class Occurrence
    {
        internal double X, Y, Angle, Score, Scale = 1;
    }

    /// <summary>A grey image (the first band) as an array of floats.</summary>
    internal class GrayImage
    {
        internal readonly int SizeX, SizeY;
        internal readonly float[] Pixels;

        internal GrayImage(int sizeX, int sizeY) { SizeX = sizeX; SizeY = sizeY; Pixels = new float[sizeX * sizeY]; }

        internal static GrayImage From(AxMImage image)
        {
            var gray = new GrayImage(image.SizeX, image.SizeY);
            for (int y = 0; y < gray.SizeY; y++)
                for (int x = 0; x < gray.SizeX; x++)
                    gray.Pixels[y * gray.SizeX + x] = (float)image[0, x, y];
            return gray;
        }

        internal float this[int x, int y] { get { return Pixels[y * SizeX + x]; } }

        internal GrayImage Region(int offsetX, int offsetY, int sizeX, int sizeY)
        {
            var region = new GrayImage(sizeX, sizeY);
            for (int y = 0; y < sizeY; y++)
                for (int x = 0; x < sizeX; x++)
                    region.Pixels[y * sizeX + x] = this[ImageProcessingEngine.Clamp(offsetX + x, SizeX), ImageProcessingEngine.Clamp(offsetY + y, SizeY)];
            return region;
        }

        /// <summary>Each pixel of the result is the mean of a Factor x Factor block.</summary>
        internal GrayImage Reduce(int factor)
        {
            if (factor == 1) return this;
            var reduced = new GrayImage(SizeX / factor, SizeY / factor);
            for (int y = 0; y < reduced.SizeY * factor; y++)
                for (int x = 0; x < reduced.SizeX * factor; x++)
                    reduced.Pixels[y / factor * reduced.SizeX + x / factor] += this[x, y] / (factor * factor);
            return reduced;
        }

        internal double Deviation()
        {
            double mean = Pixels.Average(p => (double)p);
            return Math.Sqrt(Pixels.Average(p => (p - mean) * (p - mean)));
        }

        /// <summary>The value at a point between pixels, interpolated bilinearly; NaN outside the image.</summary>
        internal double At(double x, double y)
        {
            if (x < 0 || y < 0 || x > SizeX - 1 || y > SizeY - 1) return double.NaN;
            int x0 = Math.Min((int)x, SizeX - 2), y0 = Math.Min((int)y, SizeY - 2);
            double fx = x - x0, fy = y - y0;
            int i = y0 * SizeX + x0;
            return (1 - fy) * ((1 - fx) * Pixels[i] + fx * Pixels[i + 1]) + fy * ((1 - fx) * Pixels[i + SizeX] + fx * Pixels[i + SizeX + 1]);
        }
    }

    /// <summary>
    /// The pixels of a model as offsets from its centre with their values less the mean, for the
    /// normalised correlation with a target.
    /// </summary>
    internal class Samples
    {
        private readonly double[] u, v, m;
        private readonly double mm;

        internal Samples(GrayImage model, double radius)
        {
            double cx = (model.SizeX - 1) / 2.0, cy = (model.SizeY - 1) / 2.0;
            var inside = new List<double[]>();
            for (int y = 0; y < model.SizeY; y++)
                for (int x = 0; x < model.SizeX; x++)
                    if ((x - cx) * (x - cx) + (y - cy) * (y - cy) <= radius * radius) inside.Add(new[] { x - cx, y - cy, model[x, y] });
            double mean = inside.Average(p => p[2]);
            u = inside.Select(p => p[0]).ToArray();
            v = inside.Select(p => p[1]).ToArray();
            m = inside.Select(p => p[2] - mean).ToArray();
            mm = m.Sum(d => d * d);
        }

        private double Correlation(double st, double stt, double smt)
        {
            double variance = stt - st * st / m.Length;
            return variance <= 1e-6 || mm <= 1e-6 ? 0 : smt / Math.Sqrt(mm * variance);
        }

        /// <summary>
        /// The correlation with the target when the model's centre lies at (x, y), turned by angle
        /// degrees counter-clockwise on the screen; -1 where part of it falls outside the target.
        /// </summary>
        internal double Score(GrayImage target, double x, double y, double angle)
        {
            double cos = Math.Cos(angle * Math.PI / 180), sin = Math.Sin(angle * Math.PI / 180), st = 0, stt = 0, smt = 0;
            for (int i = 0; i < m.Length; i++)
            {
                double t = target.At(x + cos * u[i] + sin * v[i], y - sin * u[i] + cos * v[i]);
                if (double.IsNaN(t)) return -1;
                st += t; stt += t * t; smt += m[i] * t;
            }
            return Correlation(st, stt, smt);
        }

        /// <summary>The correlation at every whole-pixel position of the target where the turned model fits, each model pixel taking the nearest target pixel.</summary>
        internal IEnumerable<Occurrence> Scan(GrayImage target, double angle)
        {
            double cos = Math.Cos(angle * Math.PI / 180), sin = Math.Sin(angle * Math.PI / 180);
            var dx = u.Select((a, i) => (int)Math.Round(cos * a + sin * v[i])).ToArray();
            var dy = u.Select((a, i) => (int)Math.Round(-sin * a + cos * v[i])).ToArray();
            var offsets = dx.Select((a, i) => a + dy[i] * target.SizeX).ToArray();
            var p = target.Pixels;
            for (int y = -dy.Min(); y < target.SizeY - dy.Max(); y++)
                for (int x = -dx.Min(); x < target.SizeX - dx.Max(); x++)
                {
                    int at = y * target.SizeX + x;
                    double st = 0, stt = 0, smt = 0;
                    for (int i = 0; i < offsets.Length; i++)
                    {
                        double t = p[at + offsets[i]];
                        st += t; stt += t * t; smt += m[i] * t;
                    }
                    double r = Correlation(st, stt, smt);
                    if (r > 0.3) yield return new Occurrence { X = x, Y = y, Angle = angle, Score = r };
                }
        }

        /// <summary>
        /// Moves the place by the steps given while the correlation grows, halving the steps until
        /// the position step is below the last one given. An upright search (angle step 0) keeps the angle.
        /// </summary>
        internal Occurrence Climb(GrayImage target, Occurrence start, double step, double angleStep, double lastStep)
        {
            var best = new Occurrence { X = start.X, Y = start.Y, Angle = start.Angle, Score = Score(target, start.X, start.Y, start.Angle) };
            for (; step >= lastStep; step /= 2, angleStep /= 2)
                for (bool moved = true; moved;)
                {
                    moved = false;
                    var around = new[] { new[] { step, 0, 0 }, new[] { -step, 0, 0 }, new[] { 0, step, 0 }, new[] { 0, -step, 0 }, new[] { 0, 0, angleStep }, new[] { 0, 0, -angleStep } };
                    foreach (var d in around.Where(d => d[2] != 0 || d[0] != 0 || d[1] != 0).ToArray())
                    {
                        double score = Score(target, best.X + d[0], best.Y + d[1], best.Angle + d[2]);
                        if (score > best.Score + 1e-9)
                        {
                            best = new Occurrence { X = best.X + d[0], Y = best.Y + d[1], Angle = best.Angle + d[2], Score = score };
                            moved = true;
                        }
                    }
                }
            return best;
        }
    }

    /// <summary>Drawing of a model or an occurrence through a graphic context.</summary>
    internal static class Drawing
    {
        /// <summary>
        /// Crosses through the centre along the model's turned axes (a quarter of the model's size
        /// each way) and, for contours, the outline of its turned, scaled box.
        /// </summary>
        internal static void Model(object graphicContext, double x, double y, double angle, double sizeX, double sizeY, double scale, bool crossX, bool crossY, bool box)
        {
            var context = (AxMGraphicContext)graphicContext;
            double cos = Math.Cos(angle * Math.PI / 180) * scale, sin = Math.Sin(angle * Math.PI / 180) * scale;
            Func<double, double, double[]> point = (u, v) => new[] { x + cos * u + sin * v, y - sin * u + cos * v };
            double hx = (sizeX - 1) / 2.0, hy = (sizeY - 1) / 2.0;
            var segments = new List<double[][]>();
            if (crossX) segments.Add(new[] { point(-hx / 2, 0), point(hx / 2, 0) });
            if (crossY) segments.Add(new[] { point(0, -hy / 2), point(0, hy / 2) });
            if (box)
            {
                var corners = new[] { point(-hx, -hy), point(hx, -hy), point(hx, hy), point(-hx, hy) };
                for (int i = 0; i < 4; i++) segments.Add(new[] { corners[i], corners[(i + 1) % 4] });
            }
            if (segments.Count == 0) return;
            context.LineSegments(segments.Select(s => s[0][0]).ToArray(), segments.Select(s => s[0][1]).ToArray(),
                segments.Select(s => s[1][0]).ToArray(), segments.Select(s => s[1][1]).ToArray());
        }
    }
}
