using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using AxMatrox.ActiveMIL;
using Matrox.ActiveMIL;
using Xunit;

// MDigHook is a console program: its keys come from a terminal (Mono's Console.ReadKey reads no
// redirected input), so it runs here in a pseudo-terminal (script), on an X server of its own, and
// the test looks at its display window as the user would.
public class MDigHookTests
{
    [Fact]
    public void RecordsNumberedFramesInOrderAndPlaysThemBack()
    {
        var masks = Enumerable.Range(0, 19).ToDictionary(n => n, n => Mask(n));
        // A display number of its own, given outright: a server left to pick one (-displayfd) takes
        // over the sockets of servers already running, the test host's among them.
        int number = Enumerable.Range(200, 100).First(n => !File.Exists("/tmp/.X" + n + "-lock"));
        string display = ":" + number;
        using (var xserver = Start("Xvfb", display + " -noreset -nolisten tcp -screen 0 800x600x24", null))
        {
            Assert.True(SpinWait.SpinUntil(() => File.Exists("/tmp/.X11-unix/X" + number), 30000));
            var program = Start("script", "-qfec \"mono MDigHook.exe\" /dev/null", display);
            var output = new StringBuilder();
            new Thread(() => { int c; while ((c = program.StandardOutput.Read()) >= 0) lock (output) output.Append((char)c); }) { IsBackground = true }.Start();
            Func<string> text = () => { lock (output) return output.ToString(); };
            try
            {
                Assert.True(SpinWait.SpinUntil(() => text().Contains("Press <Enter> to record"), 30000), text());
                program.StandardInput.Write("\r");
                program.StandardInput.Flush();
                Assert.True(SpinWait.SpinUntil(() => text().Contains("Press <enter> to end the playback."), 30000), text());
                var shown = Playback(display, masks, TimeSpan.FromSeconds(2));
                program.StandardInput.Write("\r");
                program.StandardInput.Flush();
                Assert.True(program.WaitForExit(30000), text());
                Assert.Equal(0, program.ExitCode);

                var grabbed = Regex.Matches(text(), @"Buffer #(\d+) grabbed\.").Cast<Match>().Select(m => int.Parse(m.Groups[1].Value)).ToList();
                var rate = Regex.Match(text(), @"(\d+) frames grabbed, at a frame rate of ([\d.,]+) frames/sec");
                double perSecond = double.Parse(rate.Groups[2].Value.Replace(',', '.'), System.Globalization.CultureInfo.InvariantCulture);
                Assert.Equal("19", rate.Groups[1].Value);
                Assert.True(perSecond > 0);
                // Buffers 0 to 18 in order; ends that come close together are taken as one.
                Assert.True(grabbed.Count >= 4 && grabbed.Last() < 19 && grabbed.Zip(grabbed.Skip(1), (a, b) => a < b).All(x => x), string.Join(",", grabbed));

                // Each number shown is on the buffer it was drawn on, and the sequence comes back in the
                // order recorded: the numbers fall only where the sequence starts again, once per 19 frames.
                Assert.True(shown.Distinct().Count() >= 4 && shown.All(grabbed.Contains), string.Join(",", shown));
                int falls = shown.Zip(shown.Skip(1), (a, b) => b < a).Count(x => x);
                Assert.True(falls <= 2.5 * perSecond / 19 + 1, string.Join(",", shown));
            }
            finally
            {
                if (!program.HasExited) program.Kill();
                // Ended as a user ends it, so that it takes its lock file and socket with it.
                Process.Start("kill", xserver.Id.ToString()).WaitForExit();
                xserver.WaitForExit(10000);
            }
        }
    }

    private static Process Start(string file, string arguments, string display)
    {
        var info = new ProcessStartInfo(file, arguments)
        {
            UseShellExecute = false, RedirectStandardInput = true, RedirectStandardOutput = true,
            WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory,
        };
        if (display != null) { info.EnvironmentVariables["DISPLAY"] = display; info.EnvironmentVariables["TERM"] = "xterm"; }
        return Process.Start(info);
    }

    /// <summary>The numbers seen at (32, 32) of the display window while the sequence plays (repeats left out).</summary>
    private static List<int> Playback(string display, Dictionary<int, HashSet<int>> masks, TimeSpan time)
    {
        var shown = new List<int>();
        IntPtr x = XOpenDisplay(display);
        try
        {
            IntPtr window = Windows(x, XDefaultRootWindow(x)).First(w => XFetchName(x, w, out IntPtr name) != 0 && Marshal.PtrToStringAnsi(name) == "Display");
            for (var clock = Stopwatch.StartNew(); clock.Elapsed < time; Thread.Sleep(5))
            {
                IntPtr image = XGetImage(x, window, 32, 32, Width, Height, ~0UL, 2);
                var white = new HashSet<int>(Enumerable.Range(0, Width * Height).Where(i => (XGetPixel(image, i % Width, i / Width) & 0xFFFFFF) == 0xFFFFFF));
                XDestroyImage(image);
                var match = masks.Where(m => m.Value.SetEquals(white)).Select(m => (int?)m.Key).FirstOrDefault();
                if (match.HasValue && (shown.Count == 0 || shown.Last() != match)) shown.Add(match.Value);
            }
        }
        finally { XCloseDisplay(x); }
        return shown;
    }

    private const int Width = 60, Height = 24;

    /// <summary>The pixels that the number's text covers, drawn by the graphic context at the origin.</summary>
    private static HashSet<int> Mask(int number)
    {
        var image = new AxMImage { SizeX = Width, SizeY = Height };
        image.Allocate();
        new AxMGraphicContext { Image = image }.Text(number.ToString());
        object pixels = null;
        image.Get(ref pixels, default(ImFormatConstants), ImBandConstants.M_ALL_BANDS, 0, 0, Width, Height);
        return new HashSet<int>(((double[])pixels).Select((v, i) => v == 255 ? i : -1).Where(i => i >= 0));
    }

    /// <summary>The top-level windows.</summary>
    private static IEnumerable<IntPtr> Windows(IntPtr x, IntPtr root)
    {
        XQueryTree(x, root, out root, out IntPtr parent, out IntPtr children, out int count);
        return Enumerable.Range(0, count).Select(i => Marshal.ReadIntPtr(children, i * IntPtr.Size)).ToList();
    }

    [DllImport("libX11.so.6")] private static extern IntPtr XOpenDisplay(string name);
    [DllImport("libX11.so.6")] private static extern int XCloseDisplay(IntPtr display);
    [DllImport("libX11.so.6")] private static extern IntPtr XDefaultRootWindow(IntPtr display);
    [DllImport("libX11.so.6")] private static extern int XQueryTree(IntPtr display, IntPtr window, out IntPtr root, out IntPtr parent, out IntPtr children, out int count);
    [DllImport("libX11.so.6")] private static extern int XFetchName(IntPtr display, IntPtr window, out IntPtr name);
    [DllImport("libX11.so.6")] private static extern IntPtr XGetImage(IntPtr display, IntPtr drawable, int x, int y, int width, int height, ulong planes, int format);
    [DllImport("libX11.so.6")] private static extern ulong XGetPixel(IntPtr image, int x, int y);
    [DllImport("libX11.so.6")] private static extern int XDestroyImage(IntPtr image);
}
