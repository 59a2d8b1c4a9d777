// Stand-in for the digitizer's automatic focusing: a search for the lens position at which the
// digitizer's image is sharpest. The lens is the program's: each move raises MoveLens, whose
// handler moves the lens and brings the image that position gives into Image; the search then
// scores that image by its contrast between neighbouring pixels.
using System;
using Matrox.ActiveMIL;

namespace AxMatrox.ActiveMIL
{
    public partial class AxMDigitizer
    {
        /// <summary>MoveLens event types: a move during the search, and the last move, to the best position.</summary>
        private const int LensMoved = 99, LensAtBest = 100;

        public FocusParameters FocusParameters { get; } = new FocusParameters();

        public event IDigitizerEvents_MoveLensEventHandler MoveLens;

        /// <summary>
        /// Moves the lens to StartPosition, then in steps of MaximumPositionVariation, within
        /// MinimumPosition to MaximumPosition, the way the image gets sharper; where it gets no
        /// sharper, the search turns and halves its step, down to one position, and stops when
        /// neither neighbour of the best position is sharper. Ends with a move to the best position,
        /// which it returns. The mode and the three flags the programs pass change nothing here.
        /// </summary>
        public int Focus(DigFocusModeConstants Mode, bool Flag1, bool Flag2, bool Flag3)
        {
            var range = FocusParameters;
            Func<double, int> within = p => Math.Max(range.MinimumPosition, Math.Min(range.MaximumPosition, (int)Math.Round(p)));
            int best = within(range.StartPosition), direction = 1, turnsAtOne = 0;
            double bestSharpness = Sharpness(best), step = Math.Max(1, range.MaximumPositionVariation);
            while (turnsAtOne < 2)
            {
                int next = within(best + direction * step);
                double sharpness = next == best ? double.MinValue : Sharpness(next);
                if (sharpness > bestSharpness) { best = next; bestSharpness = sharpness; turnsAtOne = 0; continue; }
                if (step == 1) turnsAtOne++;
                direction = -direction;
                step = Math.Max(1, step / 2);
            }
            Move(LensAtBest, best);
            return best;
        }

        /// <summary>Raises MoveLens, then lets the form paint what the move changed, so each move shows while the search runs.</summary>
        private void Move(int eventType, int position)
        {
            MoveLens?.Invoke(this, new IDigitizerEvents_MoveLensEvent(eventType, position));
            System.Windows.Forms.Application.DoEvents();
        }

        /// <summary>Moves the lens to the position and scores Image: the mean square difference between neighbouring pixels.</summary>
        private double Sharpness(int position)
        {
            Move(LensMoved, position);
            var image = (AxMImage)Image;
            double sum = 0;
            image.ForEach((b, x, y) =>
            {
                if (x > 0) sum += Math.Pow(image[b, x, y] - image[b, x - 1, y], 2);
                if (y > 0) sum += Math.Pow(image[b, x, y] - image[b, x, y - 1], 2);
            });
            return sum / ((double)image.SizeX * image.SizeY * image.NumberOfBands);
        }
    }

    public delegate void IDigitizerEvents_MoveLensEventHandler(object sender, IDigitizerEvents_MoveLensEvent e);

    /// <summary>A lens move: its type and the position to move to.</summary>
    public class IDigitizerEvents_MoveLensEvent
    {
        public int eventType;
        public int position;

        public IDigitizerEvents_MoveLensEvent(int eventType, int position)
        {
            this.eventType = eventType;
            this.position = position;
        }
    }
}

namespace Matrox.ActiveMIL
{
    /// <summary>The range and the largest step of the focus search.</summary>
    public class FocusParameters
    {
        public int StartPosition { get; set; }
        public int MinimumPosition { get; set; }
        public int MaximumPosition { get; set; }
        public double MaximumPositionVariation { get; set; }
    }

    /// <summary>Focus modes; the programs give them as numbers.</summary>
    public enum DigFocusModeConstants
    {
    }
}
