// Stand-in for the engine behind the image processing control: plain computations on the pixels
// of the images it is given. Only the members the programs call are here; the control reaches
// them by name through the container's dispatch.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using AxMatrox.ActiveMIL;

namespace Tools
{
    [Guid("4FD68BB6-A7E7-11D1-9F0D-00608CC9F9FB")]
    public partial class ImageProcessingEngine
    {
        public object Source1 { get; set; }
        public object Source2 { get; set; }
        public object Destination1 { get; set; }
        public object Destination2 { get; set; }

        public KernelList Kernels { get; } = new KernelList();

        public ResultList Results { get; } = new ResultList();

        /// <summary>The number of bins Histogram counts into.</summary>
        private const int ResultSize = 256;

        internal static AxMImage Image(object image) { return image as AxMImage; }

        /// <summary>
        /// Convolves Source1 with the kernel at Index (from 1) into Destination1. The weighted sum is
        /// divided by the sum of the weights when that is not zero; pixels beyond the border repeat the
        /// nearest border pixel.
        /// </summary>
        public void Convolve(int Index)
        {
            var kernel = Kernels.Item(Index);
            AxMImage source = Image(Source1), destination = Image(Destination1);
            double sum = kernel.Weights.Cast<double>().Sum();
            double divisor = sum == 0 ? 1 : sum;
            int rows = kernel.Weights.GetLength(0), columns = kernel.Weights.GetLength(1);
            var result = new double[source.NumberOfBands, source.SizeX, source.SizeY];
            source.ForEach((b, x, y) =>
            {
                double total = 0;
                for (int j = 0; j < rows; j++)
                    for (int i = 0; i < columns; i++)
                        total += kernel.Weights[j, i] * source[b, Clamp(x + i - columns / 2, source.SizeX), Clamp(y + j - rows / 2, source.SizeY)];
                result[b, x, y] = total / divisor;
            });
            Write(destination, source, (b, x, y) => result[b, x, y]);
        }

        internal static int Clamp(int value, int size) { return Math.Max(0, Math.Min(size - 1, value)); }

        /// <summary>Writes the computed pixels into the destination, as far as both images reach.</summary>
        internal static void Write(AxMImage destination, AxMImage source, Func<int, int, int, double> pixel)
        {
            for (int b = 0; b < destination.NumberOfBands; b++)
                for (int y = 0; y < Math.Min(destination.SizeY, source.SizeY); y++)
                    for (int x = 0; x < Math.Min(destination.SizeX, source.SizeX); x++)
                        destination[b, x, y] = pixel(Math.Min(b, source.NumberOfBands - 1), x, y);
            destination.Changed();
        }

        /// <summary>Counts the pixels of Source1 of each value into ResultSize bins; Results(i) is bin i.</summary>
        public void Histogram()
        {
            var source = Image(Source1);
            var bins = new double[ResultSize];
            double width = (source.MaxValue + 1) / ResultSize;
            source.ForEach((b, x, y) => bins[Clamp((int)(source[b, x, y] / width), ResultSize)]++);
            Results.Set(bins);
        }
    }

    /// <summary>The kernels of the processing engine, numbered from 1.</summary>
    public class KernelList
    {
        private readonly List<KernelEngine> kernels = new List<KernelEngine>();

        public int Add(object DataType, int DataDepth, int SizeX, int SizeY)
        {
            kernels.Add(new KernelEngine { Weights = new double[SizeY, SizeX] });
            return kernels.Count;
        }

        public KernelEngine Item(int Index) { return kernels[Index - 1]; }
    }

    public class KernelEngine
    {
        /// <summary>The weights, row by row.</summary>
        internal double[,] Weights;

        public int OverscanType { get; set; }

        /// <summary>Sets the weights from an array of rows (or from a flat array, row by row).</summary>
        public void Put(object UserArray)
        {
            var values = ((Array)UserArray).Cast<object>().Select(Convert.ToDouble).ToArray();
            if (UserArray is Array array && array.Rank == 2) Weights = new double[array.GetLength(0), array.GetLength(1)];
            for (int i = 0; i < values.Length; i++) Weights[i / Weights.GetLength(1), i % Weights.GetLength(1)] = values[i];
        }
    }

    /// <summary>The results of the last operation that has any, numbered from 0.</summary>
    public class ResultList : System.Collections.IEnumerable
    {
        private double[] values = new double[0];

        internal void Set(double[] results) { values = results; }

        public int Count { get { return values.Length; } }

        /// <summary>The extremes that CalculateStats found.</summary>
        public StatsResult Stats { get; internal set; } = new StatsResult();

        public object Item(int Index) { return values[Index]; }

        public System.Collections.IEnumerator GetEnumerator() { return values.GetEnumerator(); }
    }
}
