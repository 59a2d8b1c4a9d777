// Stand-in for the imaging library's application control: where the example images are, the
// application timer, and the objects that programs create by name.
using System;
using System.Collections;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Threading;
using Matrox.ActiveMIL;

namespace AxMatrox.ActiveMIL
{
    /// <summary>
    /// Also what CreateObject("MIL.Application") makes: the runtime's CreateObject passes over COM
    /// classes such as MApplicationClass.
    /// </summary>
    [ProgId("MIL.Application")]
    public class AxMApplication : AxMControl, MApplication
    {
        /// <summary>
        /// Makes New MApplication create an application control behind the COM wrapper (and an
        /// MGraphicContext a graphic context control). The runtime keeps the factories of COM classes
        /// in ExtensibleClassFactory, filled from the static constructor of a class derived from them;
        /// MApplicationClass is the COM class itself, so its factory goes in directly.
        /// </summary>
        static AxMApplication()
        {
            var factories = typeof(ExtensibleClassFactory).GetField("hashtable", BindingFlags.NonPublic | BindingFlags.Static)?.GetValue(null) as Hashtable;
            if (factories == null) return;
            factories[typeof(MApplicationClass)] = new ObjectCreationDelegate(outer => Marshal.GetIUnknownForObject(new AxMApplication()));
            factories[typeof(MGraphicContext)] = new ObjectCreationDelegate(outer => Marshal.GetIUnknownForObject(new AxMGraphicContext()));
        }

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

        /// <summary>
        /// Creates the object whose class carries the name as its ProgId; a tool engine (from the Tools
        /// stand-in) is handed out through the late-bound dispatch, as the tool controls hand theirs.
        /// </summary>
        public object CreateObject(string ObjectName, bool Allocate = false)
        {
            Func<Assembly, Type> named = assembly => assembly.GetTypes()
                .FirstOrDefault(t => t.GetCustomAttributes(typeof(ProgIdAttribute), false).Cast<ProgIdAttribute>().Any(p => p.Value == ObjectName));
            var type = named(typeof(AxMApplication).Assembly);
            if (type != null) return Activator.CreateInstance(type);
            type = named(Assembly.Load("Tools"));
            if (type == null) throw new COMException("No object is named " + ObjectName + ".");
            return Dispatch.Wrap(Activator.CreateInstance(type), typeof(object));
        }
    }
}

namespace Matrox.ActiveMIL
{
    /// <summary>The application's members that programs reach through MApplication.</summary>
    [ComVisible(true), Guid("0D5A1C27-5E0B-4C8E-9B47-3A1F6E2D8C01"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IApplication
    {
        ApplicationTimer Timer { get; }
        string ActiveMILImagesPath { get; }
        object CreateObject(string ObjectName, bool Allocate);
    }

    /// <summary>
    /// The application that programs create by name or with New (which makes an MApplicationClass).
    /// </summary>
    [ComImport, Guid("0D5A1C27-5E0B-4C8E-9B47-3A1F6E2D8C03"), CoClass(typeof(MApplicationClass))]
    public interface MApplication : IApplication
    {
    }

    /// <summary>
    /// Programs release the application they make with New as the COM object it is
    /// (Marshal.ReleaseComObject), so it is one: the runtime's wrapper around the COM face of an
    /// application control (see AxMApplication's static constructor).
    /// </summary>
    [ComImport, Guid("0D5A1C27-5E0B-4C8E-9B47-3A1F6E2D8C02"), ClassInterface(ClassInterfaceType.None)]
    public class MApplicationClass : MApplication
    {
        public virtual extern ApplicationTimer Timer { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
        public virtual extern string ActiveMILImagesPath { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern object CreateObject(string ObjectName, bool Allocate);
    }

    public interface IApplicationTimer
    {
        AppTimerSynchronizationModeConstants SynchronizationMode { get; set; }
        void Reset();
        double Read();
        void Wait(double Delay);
    }

    /// <summary>
    /// The application timer: Read gives the seconds since the last Reset. With UseGlobal it reads
    /// the one timer that all applications of the process share.
    /// </summary>
    public class ApplicationTimer : IApplicationTimer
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
