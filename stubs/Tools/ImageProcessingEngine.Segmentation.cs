// Stand-in for the segmentation operations of the image processing engine: edge detection, the
// watershed transform, the distance transform, clipping and the bitwise And.
using System;
using System.Collections.Generic;
using System.Linq;
using AxMatrox.ActiveMIL;
using Matrox.ActiveMIL.ImageProcessing;

namespace Tools
{
    public partial class ImageProcessingEngine
    {
        /// <summary>
        /// Destination1 takes the Sobel gradient magnitude of Source1: |gx| + |gy| with a fast
        /// gradient, else the square root of their squares. Pixels beyond the border repeat the
        /// nearest border pixel. No angle image is written.
        /// </summary>
        public void EdgeDetect(bool FastAngleComputation, bool FastGradientComputation, int Threshold, ImpOverscanModeConstants OverscanMode)
        {
            var source = Image(Source1);
            Func<int, int, int, double> at = (b, x, y) => source[b, Clamp(x, source.SizeX), Clamp(y, source.SizeY)];
            var result = new double[source.NumberOfBands, source.SizeX, source.SizeY];
            source.ForEach((b, x, y) =>
            {
                double gx = at(b, x + 1, y - 1) + 2 * at(b, x + 1, y) + at(b, x + 1, y + 1) - at(b, x - 1, y - 1) - 2 * at(b, x - 1, y) - at(b, x - 1, y + 1);
                double gy = at(b, x - 1, y + 1) + 2 * at(b, x, y + 1) + at(b, x + 1, y + 1) - at(b, x - 1, y - 1) - 2 * at(b, x, y - 1) - at(b, x + 1, y - 1);
                result[b, x, y] = FastGradientComputation ? Math.Abs(gx) + Math.Abs(gy) : Math.Sqrt(gx * gx + gy * gy);
            });
            Write(Image(Destination1), source, (b, x, y) => result[b, x, y]);
        }

        /// <summary>
        /// Each non-zero pixel of Source1 gets its distance to the nearest zero pixel into Destination1,
        /// in pixels: chamfer 3-4 steps divided by 3, city-block or chessboard steps.
        /// </summary>
        public void Distance(ImpDistanceTransformConstants DistanceTransform)
        {
            var source = Image(Source1);
            int sizeX = source.SizeX, sizeY = source.SizeY;
            double straight = DistanceTransform == ImpDistanceTransformConstants.impChamfer34 ? 3 : 1;
            double diagonal = DistanceTransform == ImpDistanceTransformConstants.impChamfer34 ? 4 : DistanceTransform == ImpDistanceTransformConstants.impCityBlock ? 2 : 1;
            var d = new double[source.NumberOfBands, sizeX, sizeY];
            source.ForEach((b, x, y) => d[b, x, y] = source[b, x, y] == 0 ? 0 : double.MaxValue / 2);
            // Two passes, each taking the neighbours it has already passed: left and the row above, then right and the row below.
            int[] dx = { -1, -1, 0, 1 }, dy = { 0, -1, -1, -1 };
            for (int b = 0; b < source.NumberOfBands; b++)
                foreach (int step in new[] { 1, -1 })
                    for (int y = step > 0 ? 0 : sizeY - 1; y >= 0 && y < sizeY; y += step)
                        for (int x = step > 0 ? 0 : sizeX - 1; x >= 0 && x < sizeX; x += step)
                            for (int k = 0; k < 4; k++)
                            {
                                int nx = x + dx[k] * step, ny = y + dy[k] * step;
                                if (nx >= 0 && nx < sizeX && ny >= 0 && ny < sizeY)
                                    d[b, x, y] = Math.Min(d[b, x, y], d[b, nx, ny] + (dx[k] != 0 && dy[k] != 0 ? diagonal : straight));
                            }
            Write(Image(Destination1), source, (b, x, y) => d[b, x, y] / straight);
        }

        /// <summary>
        /// Floods Source1 (its maxima when MaximaFilled) from its regional minima whose depth is at
        /// least MinimumVariation, in order of grey level. impWatershed writes the basins at the largest
        /// value and the watershed lines, where two basins meet, at 0; the other mode writes each basin
        /// its own label from 1. With SkipLastLevel the highest level stays unflooded (0). The lines
        /// follow the flooding as it runs; the marker and fill options keep their defaults.
        /// </summary>
        public void Watershed(int MinimumVariation, ImpWatershedComputationModeConstants ComputationMode, bool MaximaFilled, bool StraightLines,
            bool SkipLastLevel, ImpLatticeConstants Lattice, bool LabeledMarker, bool FillSource)
        {
            AxMImage source = Image(Source1), destination = Image(Destination1);
            int sizeX = source.SizeX, sizeY = source.SizeY, count = sizeX * sizeY;
            var f = new double[count];
            source.ForEach((b, x, y) => { if (b == 0) f[y * sizeX + x] = MaximaFilled ? -source[0, x, y] : source[0, x, y]; });
            var offsets = Lattice == ImpLatticeConstants.imp8Connected
                ? new[] { -1, -1, 0, -1, 1, -1, -1, 0, 1, 0, -1, 1, 0, 1, 1, 1 } : new[] { 0, -1, -1, 0, 1, 0, 0, 1 };
            var neighbours = new int[count][];
            for (int p = 0; p < count; p++)
                neighbours[p] = Enumerable.Range(0, offsets.Length / 2)
                    .Where(k => p % sizeX + offsets[2 * k] >= 0 && p % sizeX + offsets[2 * k] < sizeX && p / sizeX + offsets[2 * k + 1] >= 0 && p / sizeX + offsets[2 * k + 1] < sizeY)
                    .Select(k => p + offsets[2 * k + 1] * sizeX + offsets[2 * k]).ToArray();

            // Raise the minima shallower than MinimumVariation: reconstruct f + MinimumVariation by erosion above f.
            var r = f.Select(v => v + MinimumVariation).ToArray();
            for (bool changed = true; changed;)
            {
                changed = false;
                foreach (var order in new[] { Enumerable.Range(0, count), Enumerable.Range(0, count).Reverse() })
                    foreach (int p in order)
                    {
                        double v = Math.Max(f[p], Math.Min(r[p], neighbours[p].Min(q => r[q])));
                        if (v < r[p]) { r[p] = v; changed = true; }
                    }
            }

            // The markers: the plateaus of r with no lower neighbour, each its own label.
            var label = new int[count];
            var plateau = new bool[count];
            int basins = 0;
            for (int p = 0; p < count; p++)
            {
                if (plateau[p]) continue;
                var members = new List<int> { p };
                bool lowest = true;
                plateau[p] = true;
                for (int i = 0; i < members.Count; i++)
                    foreach (int q in neighbours[members[i]])
                    {
                        if (r[q] < r[p]) lowest = false;
                        else if (r[q] == r[p] && !plateau[q]) { plateau[q] = true; members.Add(q); }
                    }
                if (lowest) { basins++; foreach (int q in members) label[q] = basins; }
            }

            // Flood from the markers, lowest level first; -1 marks a watershed line.
            bool lines = ComputationMode == ImpWatershedComputationModeConstants.impWatershed;
            double last = f.Max();
            var queue = new SortedDictionary<double, Queue<int>>();
            var queued = new bool[count];
            Action<int> push = p =>
            {
                foreach (int q in neighbours[p].Where(q => label[q] == 0 && !queued[q]))
                {
                    if (!queue.ContainsKey(f[q])) queue[f[q]] = new Queue<int>();
                    queue[f[q]].Enqueue(q);
                    queued[q] = true;
                }
            };
            for (int p = 0; p < count; p++) if (label[p] > 0) push(p);
            while (queue.Count > 0)
            {
                var level = queue.First();
                int p = level.Value.Dequeue();
                if (level.Value.Count == 0) queue.Remove(level.Key);
                if (SkipLastLevel && f[p] == last) continue;
                var near = neighbours[p].Select(q => label[q]).Where(l => l > 0).Distinct().ToList();
                label[p] = lines && near.Count > 1 ? -1 : near[0];
                if (label[p] > 0) push(p);
            }
            Write(destination, source, (b, x, y) => lines ? (label[y * sizeX + x] > 0 ? destination.MaxValue : 0) : Math.Max(0, label[y * sizeX + x]));
        }

        /// <summary>Destination1 takes Source1, with LowReplaceValue where the pixel meets the condition.</summary>
        public void Clip(ImpConditionConstants Condition, double LowValue, double HighValue, double LowReplaceValue, double HighReplaceValue = 0)
        {
            var source = Image(Source1);
            Write(Image(Destination1), source, (b, x, y) => Holds(Condition, source[b, x, y], LowValue, HighValue) ? LowReplaceValue : source[b, x, y]);
        }

        /// <summary>Destination1 takes the bitwise And of Source1 and Source2.</summary>
        public void And()
        {
            AxMImage source = Image(Source1), other = Image(Source2);
            Write(Image(Destination1), source, (b, x, y) => (long)source[b, x, y] & (long)other[b, x, y]);
        }

        /// <summary>Destination1 takes the bitwise Not of Source1: its largest value less the pixel.</summary>
        public void Not()
        {
            var source = Image(Source1);
            Write(Image(Destination1), source, (b, x, y) => source.MaxValue - source[b, x, y]);
        }
    }
}
