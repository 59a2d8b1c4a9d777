// Stand-in for the extremes search of the image processing engine: the smallest and largest pixel
// values of Source1.
using AxMatrox.ActiveMIL;

namespace Tools
{
    public partial class ImageProcessingEngine
    {
        /// <summary>Results(0) is the smallest value and Results(1) the largest; one not asked for is 0.</summary>
        public void FindExtremes(bool FindMinimum, bool FindMaximum)
        {
            var source = Image(Source1);
            double minimum = double.MaxValue, maximum = double.MinValue;
            source.ForEach((b, x, y) =>
            {
                minimum = System.Math.Min(minimum, source[b, x, y]);
                maximum = System.Math.Max(maximum, source[b, x, y]);
            });
            Results.Set(new[] { FindMinimum ? minimum : 0, FindMaximum ? maximum : 0 });
        }
    }
}
