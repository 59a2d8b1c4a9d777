// Stand-in for the imaging library's application control: where the example images are, and the
// application timer.
using System;
using System.Diagnostics;
using System.IO;
using Matrox.ActiveMIL;

namespace AxMatrox.ActiveMIL
{
    public class AxMApplication : AxMControl
    {
        /// <summary>
        /// The folder of the example images, ending in a path separator: EXAMPLE_IMAGES_PATH where it
        /// is set, else the stubs/images folder found above the program.
        /// </summary>
        public string ActiveMILImagesPath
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
    }
}

namespace Matrox.ActiveMIL
{
    /// <summary>The application timer: Read gives the seconds since the last Reset.</summary>
    public class ApplicationTimer
    {
        private readonly Stopwatch clock = Stopwatch.StartNew();

        public AppTimerSynchronizationModeConstants SynchronizationMode { get; set; }

        public void Reset() { clock.Restart(); }

        public double Read() { return clock.Elapsed.TotalSeconds; }
    }
}
