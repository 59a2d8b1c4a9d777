// Stand-in for the deinterlacing of the image processing engine. An interlaced frame holds two
// fields taken one after the other: the even rows, then the odd rows. Where the scene moved between
// them, edges comb. Discard keeps the first field and fills the rows of the second from the rows
// above and below; the motion types keep the second field where the pixel stayed still over the
// last frames and replace it only where it moved: MotionDiscard with the rows above and below,
// MotionComp with the second field's pixel shifted along the row by the motion, where one matches.
using System;
using System.Linq;
using AxMatrox.ActiveMIL;
using Matrox.ActiveMIL.ImageProcessing;

namespace Tools
{
    public partial class ImageProcessingEngine
    {
        public DeinterlaceParametersEngine DeinterlaceParameters { get; } = new DeinterlaceParametersEngine();

        /// <summary>
        /// Deinterlaces the source (an image, or an array of frames from the oldest to the newest, of
        /// which the newest is deinterlaced and the others tell where it moved) into the destination
        /// (an image, or the first image of an array).
        /// </summary>
        public void Deinterlace(object SourceImagesArray, object DestinationImagesArray)
        {
            var frames = Images(SourceImagesArray);
            AxMImage source = frames[frames.Length - 1], destination = Images(DestinationImagesArray)[0];
            var type = DeinterlaceParameters.DeinterlaceType;
            var motion = DeinterlaceParameters.MotionDetection;
            bool byMotion = type == ImpDeinterlaceTypeConstants.impDeinterlaceMotionComp || type == ImpDeinterlaceTypeConstants.impDeinterlaceMotionDiscard;
            int count = Math.Max(2, Math.Min(frames.Length, motion.NumberOfFrames));
            var result = new double[source.NumberOfBands, source.SizeX, source.SizeY];
            source.ForEach((b, x, y) =>
            {
                if (y % 2 == 0) { result[b, x, y] = source[b, x, y]; return; }
                bool moved = !byMotion || Enumerable.Range(frames.Length - count + 1, count - 1)
                    .Any(k => k > 0 && Math.Abs(frames[k][b, x, y] - frames[k - 1][b, x, y]) > motion.Threshold);
                double between = Between(source, b, x, y);
                double matched = moved && type == ImpDeinterlaceTypeConstants.impDeinterlaceMotionComp ? source[b, Clamp(x + Shift(source, b, x, y), source.SizeX), y] : between;
                result[b, x, y] = !moved ? source[b, x, y] : Math.Abs(matched - between) <= motion.Threshold ? matched : between;
            });
            Write(destination, source, (b, x, y) => result[b, x, y]);
        }

        private static AxMImage[] Images(object images)
        {
            return images is Array array ? array.Cast<object>().Select(Image).ToArray() : new[] { Image(images) };
        }

        /// <summary>The value the first field gives a row of the second: the mean of the rows above and below.</summary>
        private static double Between(AxMImage image, int b, int x, int y)
        {
            return y + 1 < image.SizeY ? (image[b, x, y - 1] + image[b, x, y + 1]) / 2 : image[b, x, y - 1];
        }

        /// <summary>
        /// How far along its row the second field has moved at (x, y): the shift, up to 16 pixels either
        /// way, that best matches 9 pixels of the row around it to the first field's values there.
        /// </summary>
        private static int Shift(AxMImage image, int b, int x, int y)
        {
            const int Reach = 16, Half = 4;
            return Enumerable.Range(-Reach, 2 * Reach + 1).OrderBy(d => Enumerable.Range(-Half, 2 * Half + 1).Sum(i =>
                Math.Abs(image[b, Clamp(x + i + d, image.SizeX), y] - Between(image, b, Clamp(x + i, image.SizeX), y))) + Math.Abs(d) * 1e-3).First();
        }
    }

    public class DeinterlaceParametersEngine
    {
        public ImpDeinterlaceTypeConstants DeinterlaceType { get; set; } = ImpDeinterlaceTypeConstants.impDeinterlaceDiscard;
        public DeinterlaceMotionDetectionEngine MotionDetection { get; } = new DeinterlaceMotionDetectionEngine();
    }

    /// <summary>How the motion types tell a moving pixel: by a change above Threshold over the last NumberOfFrames frames.</summary>
    public class DeinterlaceMotionDetectionEngine
    {
        public int NumberOfFrames { get; set; } = 3;
        public double Threshold { get; set; } = 20;
        public int Output { get; set; }
    }
}
