// Stand-in for the imaging library's function-style interface: the functions and constants that
// the programs call (the constants' values are this stand-in's own). The objects behind the
// identifiers are the core stand-in's: its application, system, digitizer (the camera), image
// buffers, graphic context, application timer, and a display shown in a window of its own.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Threading;
using System.Windows.Forms;
using AxMatrox.ActiveMIL;
using Matrox.ActiveMIL;

namespace Matrox.MatroxImagingLibrary
{
    public static partial class MIL
    {
        public static readonly MIL_ID M_NULL = new MIL_ID(0);

        public const long M_DEFAULT = 0x10000000;
        public const long M_ERROR = 1;
        public const long M_PRINT_DISABLE = 0;
        public const long M_PRINT_ENABLE = 1;
        public const long M_SIZE_X = 1536;
        public const long M_SIZE_Y = 1537;
        /// <summary>A buffer type is M_UNSIGNED plus its number of bits.</summary>
        public const long M_UNSIGNED = 0;
        public const long M_EVENT = 1;
        public const long M_EVENT_WAIT_AND_RESET = 2;
        public const long M_EVENT_SET = 3;
        public const long M_SIGNALED = 16;
        public const long M_GRAB_START = 1;
        public const long M_GRAB_END = 2;
        /// <summary>Added to a hook type, removes the hook.</summary>
        public const long M_UNHOOK = 0x1000;
        public const long M_GRAB_SCALE = 1;
        public const long M_GRAB_MODE = 2;
        /// <summary>Grab mode: a grab returns at once, queued behind the grab in progress.</summary>
        public const long M_ASYNCHRONOUS_QUEUED = 3;
        /// <summary>Timer operations in the low three bits; the higher bits (M_SYNCHRONOUS, 8) choose a timer resolution, all alike here.</summary>
        public const long M_TIMER_READ = 1;
        public const long M_TIMER_RESET = 2;
        public const long M_TIMER_WAIT = 3;
        public const long M_SYNCHRONOUS = 16;

        private static readonly Dictionary<long, object> objects = new Dictionary<long, object>();
        private static long lastId;
        private static bool printErrors = true;
        private static readonly ApplicationTimer timer = new ApplicationTimer();

        private static MIL_ID Add(object item)
        {
            lock (objects) { objects[++lastId] = item; return new MIL_ID(lastId); }
        }

        private static T Get<T>(MIL_ID id) where T : class
        {
            lock (objects) return objects.TryGetValue(id.Value, out object item) ? item as T : null;
        }

        private static void Remove(MIL_ID id)
        {
            lock (objects) objects.Remove(id.Value);
        }

        /// <summary>Reports an error on the console unless error printing is disabled.</summary>
        private static void Error(string message)
        {
            if (printErrors) Console.Error.WriteLine("Error: " + message);
        }

        /// <summary>
        /// Allocates the application, the system, the display, the system's digitizer and an 8-bit
        /// image of the digitizer's size, which the display shows in its window.
        /// </summary>
        public static void MappAllocDefault(long InitFlag, ref MIL_ID ApplicationId, ref MIL_ID SystemId, ref MIL_ID DisplayId, ref MIL_ID DigitizerId, ref MIL_ID ImageId)
        {
            ApplicationId = Add(new AxMApplication());
            var system = new AxMSystem();
            SystemId = Add(system);
            var digitizer = new AxMDigitizer();
            if (system.NumberOfDigitizers > 0) { digitizer.Allocate(); DigitizerId = Add(digitizer); }
            else Error("the system has no digitizer.");
            var image = new AxMImage { SizeX = digitizer.SizeX, SizeY = digitizer.SizeY };
            image.Allocate();
            ImageId = Add(image);
            DisplayId = Add(new DisplayWindow(image));
        }

        public static void MappFreeDefault(MIL_ID ApplicationId, MIL_ID SystemId, MIL_ID DisplayId, MIL_ID DigitizerId, MIL_ID ImageId)
        {
            Get<DisplayWindow>(DisplayId)?.Close();
            Get<AxMImage>(ImageId)?.Free();
            foreach (var id in new[] { ImageId, DigitizerId, DisplayId, SystemId, ApplicationId })
            {
                (Get<object>(id) as IDisposable)?.Dispose();
                Remove(id);
            }
        }

        public static void MappControl(long ControlType, long ControlValue)
        {
            if (ControlType == M_ERROR) printErrors = ControlValue == M_PRINT_ENABLE;
        }

        public static void MappTimer(long Mode)
        {
            double time = 0;
            MappTimer(Mode, ref time);
        }

        /// <summary>Reads the seconds since the last reset, resets the timer (reading 0), or waits the seconds given.</summary>
        public static void MappTimer(long Mode, ref double Time)
        {
            switch (Mode & 7)
            {
                case M_TIMER_READ: Time = timer.Read(); break;
                case M_TIMER_RESET: timer.Reset(); Time = 0; break;
                case M_TIMER_WAIT: timer.Wait(Time); break;
            }
        }

        public static MIL_INT MdigInquire(MIL_ID DigitizerId, long InquireType, ref MIL_ID UserVarPtr)
        {
            var digitizer = Get<AxMDigitizer>(DigitizerId);
            if (digitizer == null) { Error("no such digitizer."); return 0; }
            long value = InquireType == M_SIZE_X ? digitizer.SizeX : InquireType == M_SIZE_Y ? digitizer.SizeY : 0;
            UserVarPtr = new MIL_ID(value);
            return value;
        }

        /// <summary>Allocates a one-band image of the type's number of bits; M_NULL where the size is not positive.</summary>
        public static void MbufAlloc2d(MIL_ID SystemId, MIL_INT SizeX, MIL_INT SizeY, long Type, long Attribute, ref MIL_ID BufferId)
        {
            BufferId = M_NULL;
            if (SizeX.Value <= 0 || SizeY.Value <= 0) { Error("buffer size not positive."); return; }
            var image = new AxMImage { SizeX = (int)SizeX.Value, SizeY = (int)SizeY.Value, DataDepth = (int)(Type & 0xFF) };
            image.Allocate();
            BufferId = Add(image);
        }

        public static void MbufClear(MIL_ID BufferId, double Color)
        {
            Get<AxMImage>(BufferId).Clear((int)Color);
        }

        public static void MbufCopy(MIL_ID SourceBufferId, MIL_ID DestBufferId)
        {
            Get<AxMImage>(DestBufferId).Copy(Get<AxMImage>(SourceBufferId));
        }

        public static void MbufFree(MIL_ID BufferId)
        {
            Get<AxMImage>(BufferId)?.Free();
            Remove(BufferId);
        }

        /// <summary>Writes the string into the image with its top-left corner at (XStart, YStart), in the default graphic context's white.</summary>
        public static void MgraText(long GraphContextId, MIL_ID DestImageId, double XStart, double YStart, string String)
        {
            using (var context = new AxMGraphicContext { Image = Get<AxMImage>(DestImageId) })
            {
                context.DrawingRegion.StartX = XStart;
                context.DrawingRegion.StartY = YStart;
                context.Text(String);
            }
        }

        /// <summary>Allocates an event, not signalled.</summary>
        public static void MthrAlloc(MIL_ID SystemId, long ObjectType, long InitFlag, MIL_ID UserFunctionPtr, MIL_ID UserDataPtr, ref MIL_ID ThreadEventId)
        {
            ThreadEventId = Add(new ManualResetEvent(false));
        }

        public static void MthrControl(MIL_ID ThreadEventId, long ControlType, long ControlValue)
        {
            var signal = Get<ManualResetEvent>(ThreadEventId);
            if (ControlValue == M_SIGNALED) signal.Set(); else signal.Reset();
        }

        /// <summary>Waits until the event is signalled, then resets it.</summary>
        public static void MthrWait(MIL_ID ThreadEventId, long WaitOption)
        {
            var signal = Get<ManualResetEvent>(ThreadEventId);
            signal.WaitOne();
            signal.Reset();
        }

        public static void MthrFree(MIL_ID ThreadEventId)
        {
            Get<ManualResetEvent>(ThreadEventId)?.Close();
            Remove(ThreadEventId);
        }

        /// <summary>The display: a window of the image's size, on a thread of its own, that paints the image as it changes.</summary>
        private class DisplayWindow
        {
            private Form form;
            private readonly Thread thread;

            public DisplayWindow(AxMImage image)
            {
                var shown = new ManualResetEvent(false);
                thread = new Thread(() =>
                {
                    form = new Form { Text = "Display", ClientSize = new Size(image.SizeX, image.SizeY) };
                    form.Controls.Add(new AxMDisplay { Dock = DockStyle.Fill, Image = image });
                    form.Shown += (sender, e) => shown.Set();
                    Application.Run(form);
                }) { IsBackground = true, Name = "Display" };
                thread.SetApartmentState(ApartmentState.STA);
                thread.Start();
                shown.WaitOne();
            }

            public void Close()
            {
                form.BeginInvoke(new MethodInvoker(form.Close));
                thread.Join();
            }
        }
    }
}
