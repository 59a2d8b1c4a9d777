// Stand-in for the engine behind the edge finder control: finds the contours of the image (the
// edges between its dark and bright regions, traced between pixel centres at the grey level that
// separates them), measures them and filters the results. Only the members the programs call are
// here; the control reaches them by name through the container's dispatch.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using AxMatrox.ActiveMIL;
using Matrox.ActiveMIL.EdgeFinder;

namespace Tools
{
    [Guid("DDB937A1-0D5C-48E4-B798-42FC14A150A9")]
    public class EdgeFinderEngine
    {
        public object Image { get; set; }

        public EdgeFilterList Filters { get; } = new EdgeFilterList();

        public EdgeResultList Results { get; } = new EdgeResultList();

        /// <summary>
        /// Traces the contours at the level halfway between the mean dark and mean bright grey levels
        /// (split at that level, refined until it holds). A contour is closed unless it runs off the
        /// image. Every contour is included until a filter excludes it.
        /// </summary>
        public void Calculate()
        {
            var image = ImageProcessingEngine.Image(Image);
            int sizeX = image.SizeX, sizeY = image.SizeY;
            var pixels = new double[sizeX, sizeY];
            image.ForEach((b, x, y) => { if (b == 0) pixels[x, y] = image[0, x, y]; });
            var values = pixels.Cast<double>().ToArray();
            double level = values.Average(), previous = double.NaN;
            for (int i = 0; i < 100 && level != previous; i++)
            {
                previous = level;
                var dark = values.Where(v => v <= level).DefaultIfEmpty(level).Average();
                var bright = values.Where(v => v > level).DefaultIfEmpty(level).Average();
                level = (dark + bright) / 2;
            }
            var contours = Trace(pixels, level).Select(points => new EdgeResultEngine(points.Item1, points.Item2)).ToList();
            foreach (var contour in contours)
                contour.EnclosingEdges = contours.Count(other => other != contour && other.Encloses(contour.Points[0]));
            Results.Set(contours);
        }

        /// <summary>
        /// Marching squares: in each square of four neighbouring pixel centres, the level crosses the
        /// sides whose ends lie on either side of it (at the linearly interpolated point); the
        /// crossings of a square are joined in pairs (where all four sides are crossed, the corners
        /// on the other side of the level from the square's mean are cut off), and the joins link
        /// into contours. Returns each contour's points and whether it is closed.
        /// </summary>
        private static List<Tuple<List<double[]>, bool>> Trace(double[,] pixels, double level)
        {
            int sizeX = pixels.GetLength(0), sizeY = pixels.GetLength(1);
            var point = new Dictionary<int, double[]>();
            var links = new Dictionary<int, List<int>>();
            // Side ids: 2 (y sizeX + x) for the side from (x, y) to (x + 1, y), plus 1 for the side to (x, y + 1).
            Func<int, int, int, int, int> side = (x, y, dx, dy) =>
            {
                int id = 2 * (y * sizeX + x) + dy;
                if (!point.ContainsKey(id))
                {
                    double a = pixels[x, y], b = pixels[x + dx, y + dy], f = (level - a) / (b - a);
                    point[id] = new[] { x + dx * f, y + dy * f };
                }
                return id;
            };
            Action<int, int> join = (p, q) =>
            {
                foreach (var pair in new[] { new[] { p, q }, new[] { q, p } })
                {
                    if (!links.ContainsKey(pair[0])) links[pair[0]] = new List<int>();
                    links[pair[0]].Add(pair[1]);
                }
            };
            for (int y = 0; y + 1 < sizeY; y++)
                for (int x = 0; x + 1 < sizeX; x++)
                {
                    // Corners clockwise from the top left; the side after corner k joins it to corner k + 1.
                    int[][] corners = { new[] { x, y }, new[] { x + 1, y }, new[] { x + 1, y + 1 }, new[] { x, y + 1 } };
                    bool[] above = corners.Select(c => pixels[c[0], c[1]] > level).ToArray();
                    Func<int, int> sideAfter = k =>
                    {
                        int[] c = corners[k], d = corners[(k + 1) % 4];
                        return side(Math.Min(c[0], d[0]), Math.Min(c[1], d[1]), Math.Abs(d[0] - c[0]), Math.Abs(d[1] - c[1]));
                    };
                    var crossed = Enumerable.Range(0, 4).Where(k => above[k] != above[(k + 1) % 4]).ToList();
                    if (crossed.Count == 2) join(sideAfter(crossed[0]), sideAfter(crossed[1]));
                    else if (crossed.Count == 4)
                    {
                        bool middle = corners.Average(c => pixels[c[0], c[1]]) > level;
                        for (int k = 0; k < 4; k++)
                            if (above[k] != middle) join(sideAfter((k + 3) % 4), sideAfter(k));
                    }
                }
            var contours = new List<Tuple<List<double[]>, bool>>();
            var done = new HashSet<int>();
            foreach (int start in links.Keys.OrderBy(id => links[id].Count == 1 ? 0 : 1).ThenBy(id => id).ToList())
            {
                if (done.Contains(start)) continue;
                var points = new List<double[]>();
                int current = start, last = -1;
                while (current >= 0 && done.Add(current))
                {
                    points.Add(point[current]);
                    int next = links[current].Where(id => id != last && !done.Contains(id)).DefaultIfEmpty(-1).First();
                    last = current;
                    current = next;
                }
                contours.Add(Tuple.Create(points, links[start].Count == 2));
            }
            return contours;
        }

        /// <summary>
        /// Applies the filter at Index (from 1) to the results: cumulative, on the edges still
        /// included; otherwise on all of them. Its condition compares the feature with FirstValue.
        /// </summary>
        public void ApplyFilter(int Index, bool Cumulative)
        {
            var filter = Filters.Item(Index);
            foreach (var edge in Results.All)
            {
                double value = edge.Feature(filter.Feature);
                bool holds = filter.Condition == EdgeFilterConditionConstants.edgeGreaterThan ? value > filter.FirstValue : value < filter.FirstValue;
                bool included = filter.FilterType == EdgeFilterTypeConstants.edgeExclude ? !holds : holds;
                edge.Included = included && (edge.Included || !Cumulative);
            }
        }
    }

    /// <summary>The filters, numbered from 1 in the order they are added.</summary>
    public class EdgeFilterList
    {
        private readonly List<EdgeFilterEngine> filters = new List<EdgeFilterEngine>();

        public int Add(EdgeFilterTypeConstants FilterType = EdgeFilterTypeConstants.edgeExclude, EdgeFeatureConstants Feature = EdgeFeatureConstants.edgeLabelValue,
            EdgeFilterConditionConstants Condition = EdgeFilterConditionConstants.edgeLessThan, double FirstValue = 0, double SecondValue = 0)
        {
            filters.Add(new EdgeFilterEngine { FilterType = FilterType, Feature = Feature, Condition = Condition, FirstValue = FirstValue });
            return filters.Count;
        }

        internal EdgeFilterEngine Item(int Index) { return filters[Index - 1]; }
    }

    internal class EdgeFilterEngine
    {
        internal EdgeFilterTypeConstants FilterType;
        internal EdgeFeatureConstants Feature;
        internal EdgeFilterConditionConstants Condition;
        internal double FirstValue;
    }

    /// <summary>The edges the filters include, numbered from 1.</summary>
    public class EdgeResultList
    {
        internal List<EdgeResultEngine> All = new List<EdgeResultEngine>();

        internal void Set(List<EdgeResultEngine> edges) { All = edges; }

        private IEnumerable<EdgeResultEngine> Included { get { return All.Where(e => e.Included); } }

        public int Count { get { return Included.Count(); } }

        public EdgeResultEngine Item(int Index) { return Included.ElementAt(Index - 1); }

        /// <summary>
        /// Draws, through the graphic context, each included edge (the criterion programs give):
        /// its contour, or its mean Feret diameter as a level line through the middle of its box.
        /// </summary>
        public void Draw(object ImageOrGraphicContext, EdgeDrawOperationConstants Operation, EdgeCriterionConstants Criterion = EdgeCriterionConstants.edgeIncludedEdges)
        {
            var lines = new List<double[]>();
            foreach (var edge in Included)
            {
                var p = edge.Points;
                if (Operation == EdgeDrawOperationConstants.MeanFeretDiameter)
                {
                    double x = (p.Min(q => q[0]) + p.Max(q => q[0])) / 2, y = (p.Min(q => q[1]) + p.Max(q => q[1])) / 2;
                    lines.Add(new[] { x - edge.MeanFeretDiameter / 2, y, x + edge.MeanFeretDiameter / 2, y });
                }
                else
                    for (int i = 0; i < p.Count - (edge.Closed ? 0 : 1); i++)
                        lines.Add(new[] { p[i][0], p[i][1], p[(i + 1) % p.Count][0], p[(i + 1) % p.Count][1] });
            }
            if (lines.Count > 0)
                ((AxMGraphicContext)ImageOrGraphicContext).LineSegments(lines.Select(l => l[0]).ToArray(), lines.Select(l => l[1]).ToArray(),
                    lines.Select(l => l[2]).ToArray(), lines.Select(l => l[3]).ToArray());
        }
    }

    public class EdgeResultEngine
    {
        internal readonly List<double[]> Points;
        internal readonly bool Closed;
        internal bool Included = true;
        internal int EnclosingEdges;
        private readonly double[] ferets;

        internal EdgeResultEngine(List<double[]> points, bool closed)
        {
            Points = points;
            Closed = closed;
            // The caliper width of the contour at each whole degree from 0 to 179.
            ferets = Enumerable.Range(0, 180).Select(a =>
            {
                double c = Math.Cos(a * Math.PI / 180), s = Math.Sin(a * Math.PI / 180);
                var along = points.Select(p => p[0] * c + p[1] * s).ToList();
                return along.Max() - along.Min();
            }).ToArray();
        }

        /// <summary>The mean of the contour's caliper widths over all directions.</summary>
        public double MeanFeretDiameter { get { return ferets.Average(); } }

        internal double Feature(EdgeFeatureConstants feature)
        {
            switch (feature)
            {
                case EdgeFeatureConstants.edgeFeretElongation: return ferets.Max() / Math.Max(ferets.Min(), 1e-9);
                case EdgeFeatureConstants.edgeEnclosingEdges: return EnclosingEdges;
                default: throw new NotImplementedException(feature.ToString());
            }
        }

        /// <summary>True when the contour is closed and the point lies inside it (even-odd rule).</summary>
        internal bool Encloses(double[] point)
        {
            if (!Closed) return false;
            bool inside = false;
            for (int i = 0, j = Points.Count - 1; i < Points.Count; j = i++)
            {
                double[] a = Points[i], b = Points[j];
                if ((a[1] > point[1]) != (b[1] > point[1]) && point[0] < a[0] + (point[1] - a[1]) * (b[0] - a[0]) / (b[1] - a[1])) inside = !inside;
            }
            return inside;
        }
    }
}
