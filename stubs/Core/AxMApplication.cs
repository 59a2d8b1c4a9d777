// Stand-in for the imaging library's application control: where the example images are, the
// application timer, and the objects that programs create by name.
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Threading;
using Matrox.ActiveMIL;

namespace AxMatrox.ActiveMIL
{
    public class AxMApplication : AxMControl
    {
        /// <summary>
        /// The folder of the example images, ending in a path separator: EXAMPLE_IMAGES_PATH where it
        /// is set, else the stubs/images folder found above the program.
        /// </summary>
        public string ActiveMILImagesPath { get { return ImagesPath; } }

        internal static string ImagesPath
        {
            get
            {
                string path = Environment.GetEnvironmentVariable("EXAMPLE_IMAGES_PATH");
                for (var folder = new DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory); path == null && folder != null; folder = folder.Parent)
                    if (Directory.Exists(Path.Combine(folder.FullName, "stubs", "images"))) path = Path.Combine(folder.FullName, "stubs", "images");
                path = path ?? "";
                return path.EndsWith(Path.DirectorySeparatorChar.ToString()) ? path : path + Path.DirectorySeparatorChar;
            }
        }

        public ApplicationTimer Timer { get; } = new ApplicationTimer();

        /// <summary>Creates the object whose class carries the name (for example "MIL.Image").</summary>
        public object CreateObject(string ObjectName, bool Allocate)
        {
            var type = typeof(AxMApplication).Assembly.GetTypes()
                .FirstOrDefault(t => t.GetCustomAttributes(typeof(ProgIdAttribute), false).Cast<ProgIdAttribute>().Any(p => p.Value == ObjectName));
            if (type == null) throw new COMException("No object is named " + ObjectName + ".");
            return Activator.CreateInstance(type);
        }
    }
}

namespace Matrox.ActiveMIL
{
    /// <summary>The application that programs create by name or with New.</summary>
    [ProgId("MIL.Application")]
    public class MApplication : AxMatrox.ActiveMIL.AxMApplication
    {
    }

    /// <summary>
    /// The application timer: Read gives the seconds since the last Reset. With UseGlobal it reads
    /// the one timer that all applications of the process share.
    /// </summary>
    public class ApplicationTimer
    {
        private static readonly Stopwatch Global = Stopwatch.StartNew();
        private readonly Stopwatch own = Stopwatch.StartNew();

        public bool UseGlobal { get; set; }

        public AppTimerSynchronizationModeConstants SynchronizationMode { get; set; }

        private Stopwatch Clock { get { return UseGlobal ? Global : own; } }

        public void Reset() { Clock.Restart(); }

        public double Read() { return Clock.Elapsed.TotalSeconds; }

        /// <summary>Waits the given number of seconds (nothing when it is not positive).</summary>
        public void Wait(double Delay) { if (Delay > 0) Thread.Sleep(TimeSpan.FromSeconds(Delay)); }
    }
}
