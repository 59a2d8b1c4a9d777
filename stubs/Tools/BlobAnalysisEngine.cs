// Stand-in for the engine behind the blob analysis control: finds the connected objects of the
// foreground pixels of its image (8-connected), measures them and filters the results. Only the
// members the programs call are here; the control reaches them by name through the container's
// dispatch.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using AxMatrox.ActiveMIL;
using Matrox.ActiveMIL.BlobAnalysis;
using Matrox.ActiveMIL.ImageProcessing;

namespace Tools
{
    [Guid("154919D6-A7DA-11D1-9F0C-00608CC9F9FB")]
    public class BlobAnalysisEngine
    {
        public object Image { get; set; }

        public BlobForegroundPixelValueConstants ForegroundPixelValue { get; set; } = BlobForegroundPixelValueConstants.blobNonZero;

        public BlobFeatureListEngine FeatureList { get; } = new BlobFeatureListEngine();

        public BlobFilterList Filters { get; } = new BlobFilterList();

        public BlobResultList Results { get; } = new BlobResultList();

        /// <summary>
        /// Labels the objects in scan order (the first pixel of each, row by row) and measures their
        /// area (pixel count), centre of gravity (mean pixel position) and, when selected, their
        /// compactness. Every object is included until a filter excludes it.
        /// </summary>
        public void Calculate()
        {
            var image = ImageProcessingEngine.Image(Image);
            int sizeX = image.SizeX, sizeY = image.SizeY;
            bool zero = ForegroundPixelValue == BlobForegroundPixelValueConstants.blobZero;
            var label = new int[sizeX, sizeY];
            var blobs = new List<BlobResultEngine>();
            for (int y0 = 0; y0 < sizeY; y0++)
                for (int x0 = 0; x0 < sizeX; x0++)
                {
                    if (label[x0, y0] != 0 || (image[0, x0, y0] == 0) != zero) continue;
                    var pixels = new List<int[]>();
                    var pending = new Stack<int[]>();
                    pending.Push(new[] { x0, y0 });
                    label[x0, y0] = blobs.Count + 1;
                    while (pending.Count > 0)
                    {
                        var p = pending.Pop();
                        pixels.Add(p);
                        for (int y = Math.Max(p[1] - 1, 0); y <= Math.Min(p[1] + 1, sizeY - 1); y++)
                            for (int x = Math.Max(p[0] - 1, 0); x <= Math.Min(p[0] + 1, sizeX - 1); x++)
                                if (label[x, y] == 0 && (image[0, x, y] == 0) == zero)
                                {
                                    label[x, y] = blobs.Count + 1;
                                    pending.Push(new[] { x, y });
                                }
                    }
                    var blob = new BlobResultEngine
                    {
                        Area = pixels.Count,
                        CenterOfGravityX = pixels.Average(p => p[0]),
                        CenterOfGravityY = pixels.Average(p => p[1]),
                        Compactness = double.NaN,
                    };
                    if (FeatureList.Compactness)
                        blob.Compactness = Math.Pow(Perimeter(label, blobs.Count + 1, pixels), 2) / (4 * Math.PI * blob.Area);
                    blobs.Add(blob);
                }
            Results.Set(blobs);
        }

        /// <summary>
        /// The length of the outline through the middles of the pixel edges: each 2x2 window across
        /// the border adds a straight step of 1 or diagonal steps of half the square root of 2.
        /// </summary>
        private static double Perimeter(int[,] label, int value, List<int[]> pixels)
        {
            int left = pixels.Min(p => p[0]) - 1, top = pixels.Min(p => p[1]) - 1;
            int right = pixels.Max(p => p[0]), bottom = pixels.Max(p => p[1]);
            Func<int, int, bool> inside = (x, y) => x >= 0 && y >= 0 && x < label.GetLength(0) && y < label.GetLength(1) && label[x, y] == value;
            double length = 0;
            for (int y = top; y <= bottom; y++)
                for (int x = left; x <= right; x++)
                {
                    bool a = inside(x, y), b = inside(x + 1, y), c = inside(x, y + 1), d = inside(x + 1, y + 1);
                    int count = (a ? 1 : 0) + (b ? 1 : 0) + (c ? 1 : 0) + (d ? 1 : 0);
                    if (count == 1 || count == 3) length += Math.Sqrt(2) / 2;
                    else if (count == 2) length += a == d ? Math.Sqrt(2) : 1;
                }
            return length;
        }

        /// <summary>
        /// Applies the filter at Index (from 1) to the results: cumulative, on the objects still
        /// included; otherwise on all of them.
        /// </summary>
        public void ApplyFilter(int Index, bool Cumulative)
        {
            var filter = Filters.Item(Index);
            foreach (var blob in Results.All)
            {
                bool holds = ImageProcessingEngine.Holds((ImpConditionConstants)(int)filter.Condition, blob.Feature(filter.Feature), filter.LowValue, filter.HighValue);
                bool included = filter.FilterType == BlobFilterTypeConstants.blobInclude ? holds : !holds;
                blob.Included = included && (blob.Included || !Cumulative);
            }
        }
    }

    public class BlobFeatureListEngine
    {
        public bool Compactness { get; set; }
    }

    /// <summary>The filters, numbered from 1 in the order they are added.</summary>
    public class BlobFilterList
    {
        private readonly List<BlobFilterEngine> filters = new List<BlobFilterEngine>();

        public int Add(BlobFilterTypeConstants FilterType = BlobFilterTypeConstants.blobExclude, BlobFeatureConstants Feature = BlobFeatureConstants.blobArea,
            BlobFilterConditionConstants Condition = BlobFilterConditionConstants.blobLessThan, double LowValue = 0, double HighValue = 0)
        {
            filters.Add(new BlobFilterEngine { FilterType = FilterType, Feature = Feature, Condition = Condition, LowValue = LowValue, HighValue = HighValue });
            return filters.Count;
        }

        public BlobFilterEngine Item(int Index) { return filters[Index - 1]; }
    }

    public class BlobFilterEngine
    {
        public BlobFilterTypeConstants FilterType { get; set; }
        public BlobFeatureConstants Feature { get; set; }
        public BlobFilterConditionConstants Condition { get; set; }
        public double LowValue { get; set; }
        public double HighValue { get; set; }
    }

    /// <summary>The objects the filters include, numbered from 1.</summary>
    public class BlobResultList
    {
        internal List<BlobResultEngine> All = new List<BlobResultEngine>();

        internal void Set(List<BlobResultEngine> blobs) { All = blobs; }

        private IEnumerable<BlobResultEngine> Included { get { return All.Where(b => b.Included); } }

        public int Count { get { return Included.Count(); } }

        public BlobResultEngine Item(int Index) { return Included.ElementAt(Index - 1); }

        /// <summary>Marks the centre of gravity of each object the criterion names with a cross, through the graphic context.</summary>
        public void Draw(object ImageOrGraphicContext, BlobDrawOperationConstants Operation, BlobCriterionConstants Criterion)
        {
            var context = (AxMGraphicContext)ImageOrGraphicContext;
            var blobs = All.Where(b => Criterion == BlobCriterionConstants.blobAllBlobs || b.Included == (Criterion == BlobCriterionConstants.blobIncludedBlobs)).ToList();
            if ((Operation & BlobDrawOperationConstants.blobDrawCenterOfGravity) == 0 || blobs.Count == 0) return;
            const int arm = 5;
            var x = blobs.Select(b => b.CenterOfGravityX);
            var y = blobs.Select(b => b.CenterOfGravityY);
            context.LineSegments(x.Select(v => v - arm).Concat(x).ToArray(), y.Concat(y.Select(v => v - arm)).ToArray(),
                x.Select(v => v + arm).Concat(x).ToArray(), y.Concat(y.Select(v => v + arm)).ToArray());
        }
    }

    public class BlobResultEngine
    {
        internal bool Included = true;
        internal double Area, Compactness;

        public double CenterOfGravityX { get; internal set; }
        public double CenterOfGravityY { get; internal set; }

        internal double Feature(BlobFeatureConstants feature)
        {
            switch (feature)
            {
                case BlobFeatureConstants.blobArea: return Area;
                case BlobFeatureConstants.blobCompactness: return Compactness;
                default: throw new NotImplementedException(feature.ToString());
            }
        }
    }
}
