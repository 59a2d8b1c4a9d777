// Stand-in for the digitizer's multiple buffering: a grab thread fills the buffers given, in turn,
// with consecutive camera frames, while a processing thread raises ProcessModifiedImage with the
// index of each filled buffer. A frame that would go into a buffer not yet processed is missed.
using System;
using System.Collections.Concurrent;
using System.Diagnostics;
using System.Linq;
using System.Threading;
using AxMatrox.ActiveMIL;
using Matrox.ActiveMIL;

namespace AxMatrox.ActiveMIL
{
    public delegate void IDigitizerEvents_ProcessModifiedImageEventHandler(object sender, IDigitizerEvents_ProcessModifiedImageEvent e);

    public class IDigitizerEvents_ProcessModifiedImageEvent
    {
        public int imageIndex;

        public IDigitizerEvents_ProcessModifiedImageEvent(int imageIndex) { this.imageIndex = imageIndex; }
    }

    public partial class AxMDigitizer
    {
        private DigitizerMultipleBuffering multipleBuffering;

        public DigitizerMultipleBuffering MultipleBuffering
        {
            get { return multipleBuffering ?? (multipleBuffering = new DigitizerMultipleBuffering(this)); }
        }

        public event IDigitizerEvents_ProcessModifiedImageEventHandler ProcessModifiedImage;

        internal void OnProcessModifiedImage(int index)
        {
            ProcessModifiedImage?.Invoke(this, new IDigitizerEvents_ProcessModifiedImageEvent(index));
        }
    }
}

namespace Matrox.ActiveMIL
{
    /// <summary>Operations of Process, added together.</summary>
    public enum DigOperationConstants
    {
        M_GRAB_SEQUENCE = 1,
        M_GRAB_CONTINUOUS = 2,
        M_LIVE_RECORD = 4,
    }

    public enum DigSynchronizationModeConstants
    {
        M_SYNCHRONOUS = 1,
    }

    public class DigitizerMultipleBuffering
    {
        private readonly AxMDigitizer digitizer;
        private readonly Stopwatch clock = new Stopwatch();
        private AxMImage[] buffers;
        private bool[] pending;
        private AxMImage nowhere;
        private object target;
        private BlockingCollection<Tuple<int, double>> filled;
        private Thread processor;
        private bool sequence;
        private int next, grabbed;
        private double first, last, ended;

        internal DigitizerMultipleBuffering(AxMDigitizer digitizer) { this.digitizer = digitizer; }

        /// <summary>M_SYNCHRONOUS: a sequence's Process returns once its frames are processed.</summary>
        public DigSynchronizationModeConstants SynchronizationMode { get; set; }

        /// <summary>The number of frames a sequence grabs.</summary>
        public int SequenceCount { get; set; }

        public int NumberOfFrameProcessed { get; private set; }
        public int NumberOfFrameMissed { get; private set; }

        /// <summary>Frames a second of the frames processed, from the first one's grab to the last one's.</summary>
        public double FrameRate { get { return NumberOfFrameProcessed > 1 ? (NumberOfFrameProcessed - 1) / (last - first) : 0; } }

        /// <summary>
        /// Grabs the camera's frames into the buffers (the array's leading ones that are set) in turn:
        /// SequenceCount frames with M_GRAB_SEQUENCE, else until Halt. The digitizer grabs
        /// continuously; at the end of each frame the next free buffer becomes its image (none when
        /// all wait to be processed: that frame is missed, as are frames the camera's clock skipped).
        /// </summary>
        public void Process(DigOperationConstants Operation, object Images)
        {
            buffers = ((Array)Images).Cast<object>().TakeWhile(image => image != null).Cast<AxMImage>().ToArray();
            sequence = (Operation & DigOperationConstants.M_GRAB_SEQUENCE) != 0;
            pending = new bool[buffers.Length];
            filled = new BlockingCollection<Tuple<int, double>>();
            NumberOfFrameProcessed = NumberOfFrameMissed = next = grabbed = 0;
            ended = 0;
            nowhere = new AxMImage { SizeX = 1, SizeY = 1 };
            nowhere.Allocate();
            nowhere.PixelsChanged += OnFilled;
            foreach (var buffer in buffers) buffer.PixelsChanged += OnFilled;
            processor = new Thread(Processing) { IsBackground = true, Name = "Multiple buffering processing" };
            processor.Start();
            clock.Restart();
            target = digitizer.Image;
            digitizer.Image = buffers[0];
            digitizer.GrabContinuous();
            if (sequence && SynchronizationMode == DigSynchronizationModeConstants.M_SYNCHRONOUS) processor.Join();
        }

        /// <summary>On the camera's clock, at the end of a frame.</summary>
        private void OnFilled(object sender, EventArgs e)
        {
            lock (pending)
            {
                if (sender != digitizer.Image || filled.IsAddingCompleted) return;
                double time = clock.Elapsed.TotalSeconds;
                if (ended > 0) NumberOfFrameMissed += Math.Max(0, (int)Math.Round((time - ended) / AxMDigitizer.FramePeriod) - 1);
                ended = time;
                if (sender == nowhere) NumberOfFrameMissed++;
                else
                {
                    pending[next] = true;
                    filled.Add(Tuple.Create(next, time));
                    next = (next + 1) % buffers.Length;
                    if (sequence && ++grabbed == SequenceCount) { Stop(); return; }
                }
                digitizer.Image = pending[next] ? nowhere : buffers[next];
            }
        }

        /// <summary>Hands each buffer filled to ProcessModifiedImage, in order.</summary>
        private void Processing()
        {
            foreach (var frame in filled.GetConsumingEnumerable())
            {
                digitizer.OnProcessModifiedImage(frame.Item1);
                lock (pending) pending[frame.Item1] = false;
                if (NumberOfFrameProcessed == 0) first = frame.Item2;
                last = frame.Item2;
                NumberOfFrameProcessed++;
            }
        }

        private void Stop()
        {
            digitizer.Halt();
            digitizer.Image = target;
            nowhere.PixelsChanged -= OnFilled;
            foreach (var buffer in buffers) buffer.PixelsChanged -= OnFilled;
            filled.CompleteAdding();
        }

        /// <summary>Stops grabbing and returns once the frames grabbed are processed.</summary>
        public void Halt()
        {
            if (filled == null) return;
            digitizer.Halt();
            lock (pending) if (!filled.IsAddingCompleted) Stop();
            processor.Join();
        }
    }
}
