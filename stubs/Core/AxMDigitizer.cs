// Stand-in for the imaging library's digitizer control (the camera and frame grabber). The camera
// looks at the scene image Scene.mim in the images folder and pans slowly around it, so each frame
// differs a little from the one before. Its frame clock gives 30 frames a second: frame k starts at
// k/30 s (GrabStart), its pixels are written into the target while it lasts, and it ends at three
// quarters of the frame period (GrabEnd); a grab asked for in the blanking time that follows
// catches the next frame. A clock thread per digitizer runs while there is something to grab; the
// GrabStart and GrabEnd handlers run on it.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Threading;
using Matrox.ActiveMIL;

namespace AxMatrox.ActiveMIL
{
    public partial class AxMDigitizer : AxMControl, IDigitizer
    {
        internal const double FramePeriod = 1.0 / 30;
        private const double ActiveTime = FramePeriod * 0.75;
        private static readonly Stopwatch Time = Stopwatch.StartNew();
        private static ImageFile scene;

        private readonly object sync = new object();
        private readonly Queue<AxMImage> queue = new Queue<AxMImage>();
        private AxMImage grabbing;
        private bool continuous, busy;
        private Thread clock;
        private object image;

        /// <summary>The camera's frame size, which an image made by name also starts at.</summary>
        internal const int FrameSizeX = 640, FrameSizeY = 480;

        public int SizeX { get; } = FrameSizeX;
        public int SizeY { get; } = FrameSizeY;
        public int NumberOfBands { get; } = 1;
        public double ScaleX { get; set; } = 1;
        public double ScaleY { get; set; } = 1;

        public bool IsAllocated { get; private set; }

        /// <summary>The buffer the next grab fills.</summary>
        public object Image { get { lock (sync) return image; } set { lock (sync) image = value; } }

        /// <summary>Synchronous: Grab returns once its frame is in. Asynchronous (2): Grab waits for the grab before it to end, then returns at once. Queued (3): Grab returns at once.</summary>
        public DigGrabModeConstants GrabMode { get; set; } = DigGrabModeConstants.digSynchronous;

        public bool GrabStartEvent { get; set; }
        public bool GrabEndEvent { get; set; }
        public event EventHandler GrabStart;
        public event EventHandler GrabEnd;

        public bool GrabInProgress { get { lock (sync) return continuous || busy || queue.Count > 0; } }

        /// <summary>Allocated at design time when the system has a camera.</summary>
        public override void EndInit() { if (AxMSystem.Cameras > 0) Allocate(); }

        public void Allocate()
        {
            if (AxMSystem.Cameras == 0) throw new InvalidOperationException("The system has no digitizer.");
            IsAllocated = true;
        }

        public void Free() { Halt(); IsAllocated = false; }

        public void Grab()
        {
            var target = Target();
            lock (sync)
            {
                if ((int)GrabMode != 3) WaitForGrabs();
                queue.Enqueue(target);
                Start();
                if (GrabMode == DigGrabModeConstants.digSynchronous) WaitForGrabs();
            }
        }

        /// <summary>Fills Image with every frame, until Halt.</summary>
        public void GrabContinuous()
        {
            Target();
            lock (sync) { continuous = true; Start(); }
        }

        /// <summary>Stops grabbing once the frame in progress is in; the image keeps the last frame.</summary>
        public void Halt()
        {
            lock (sync)
            {
                continuous = false;
                queue.Clear();
                while (busy && Thread.CurrentThread != clock) Monitor.Wait(sync);
            }
        }

        /// <summary>Returns when the grabs asked for have ended.</summary>
        public void GrabWait(DigGrabWaitConstants Operation) { lock (sync) WaitForGrabs(); }

        private void WaitForGrabs()
        {
            while ((queue.Count > 0 || grabbing != null) && Thread.CurrentThread != clock) Monitor.Wait(sync);
        }

        private AxMImage Target()
        {
            if (!IsAllocated) throw new InvalidOperationException("The digitizer is not allocated.");
            return Image as AxMImage ?? throw new InvalidOperationException("The digitizer has no image to grab into.");
        }

        private void Start()
        {
            if (clock != null) return;
            clock = new Thread(Clock) { IsBackground = true, Name = "Digitizer clock" };
            clock.Start();
        }

        private static long FrameAt(double seconds) { return (long)Math.Floor(seconds / FramePeriod); }

        private static void SleepUntil(double seconds)
        {
            double wait = seconds - Time.Elapsed.TotalSeconds;
            if (wait > 0) Thread.Sleep(TimeSpan.FromSeconds(wait));
        }

        private void Clock()
        {
            for (long frame = FrameAt(Time.Elapsed.TotalSeconds) + 1; ; frame = Math.Max(frame + 1, FrameAt(Time.Elapsed.TotalSeconds) + 1))
            {
                SleepUntil(frame * FramePeriod);
                AxMImage grab, live;
                lock (sync)
                {
                    if (queue.Count == 0 && !continuous) { clock = null; return; }
                    grab = grabbing = queue.Count > 0 ? queue.Dequeue() : null;
                    live = continuous ? image as AxMImage : null;
                    busy = true;
                }
                if (grab != null && GrabStartEvent) GrabStart?.Invoke(this, EventArgs.Empty);
                Expose(grab, frame);
                if (live != grab) Expose(live, frame);
                SleepUntil(frame * FramePeriod + ActiveTime);
                grab?.Changed();
                if (live != grab) live?.Changed();
                lock (sync) { grabbing = null; busy = false; Monitor.PulseAll(sync); }
                if (grab != null && GrabEndEvent) GrabEnd?.Invoke(this, EventArgs.Empty);
            }
        }

        /// <summary>
        /// Writes frame k into the target at its size: the middle of the scene, shifted along an
        /// ellipse that the camera goes round once every 4 seconds, sampled between pixels.
        /// </summary>
        private static void Expose(AxMImage target, long frame)
        {
            if (target == null || !target.IsAllocated) return;
            var view = Scene;
            const double Radius = 10;
            double angle = 2 * Math.PI * frame * FramePeriod / 4;
            double shiftX = Radius * Math.Cos(angle), shiftY = 0.6 * Radius * Math.Sin(angle);
            double stepX = (view.SizeX - 2 * Radius - 2) / target.SizeX, stepY = (view.SizeY - 2 * Radius - 2) / target.SizeY;
            for (int y = 0; y < target.SizeY; y++)
            {
                double v = view.SizeY / 2.0 + shiftY + (y + 0.5 - target.SizeY / 2.0) * stepY - 0.5;
                int y0 = (int)Math.Floor(v);
                double fy = v - y0;
                for (int x = 0; x < target.SizeX; x++)
                {
                    double u = view.SizeX / 2.0 + shiftX + (x + 0.5 - target.SizeX / 2.0) * stepX - 0.5;
                    int x0 = (int)Math.Floor(u);
                    double fx = u - x0;
                    double value = (1 - fy) * ((1 - fx) * view[0, x0, y0] + fx * view[0, x0 + 1, y0]) + fy * ((1 - fx) * view[0, x0, y0 + 1] + fx * view[0, x0 + 1, y0 + 1]);
                    for (int b = 0; b < target.NumberOfBands; b++) target[b, x, y] = value;
                }
            }
        }

        private static ImageFile Scene
        {
            get { return scene ?? (scene = ImageFile.Read(Path.Combine(AxMApplication.ImagesPath, "Scene.mim"))); }
        }

        protected override void Dispose(bool disposing)
        {
            lock (sync) { continuous = false; queue.Clear(); }
            base.Dispose(disposing);
        }
    }
}

namespace Matrox.ActiveMIL
{
    /// <summary>The digitizer that programs create by name.</summary>
    [System.Runtime.InteropServices.ProgId("MIL.Digitizer")]
    public partial class MDigitizer : AxMatrox.ActiveMIL.AxMDigitizer
    {
    }
}
