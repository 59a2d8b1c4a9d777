/*
 * Drives the MILPerfViewer main form, started through its private Main on a thread of its own, and
 * reaches private handlers and fields by reflection. The tests check three things: a clicked
 * counter gets a row, a value and a graph line; a .lst configuration loads from the command line,
 * replaces on reload and saves unchanged; recording a .cnt file's counters writes one line per
 * sample. Every control access is marshalled onto the form's thread. Each test gets its own
 * temporary directory, which Dispose deletes after closing the form.
 */
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using MILPerfViewer;
using Xunit;

namespace CSharpTests
{
  public class PerfViewerTests : IDisposable
  {
    MainForm form;
    /// <summary>
    /// xUnit builds a new instance for every test, so each test writes its files into a fresh
    /// directory.
    /// </summary>
    readonly string dir = Path.Combine(Path.GetTempPath(), "perfviewer-" + Guid.NewGuid().ToString("N"));

    // Starts the program as it starts from the command line (administrator: the tests run as root).
    public PerfViewerTests() { Directory.CreateDirectory(dir); }

    void Start(params string[] args)
    {
      // The args array is wrapped in object[] so that Invoke passes it as Main's single string[]
      // parameter rather than spreading it.
      var main = new Thread(() => typeof(MainForm).GetMethod("Main", BindingFlags.NonPublic | BindingFlags.Static).Invoke(null, new object[] { args }));
      main.SetApartmentState(ApartmentState.STA);
      main.IsBackground = true;
      main.Start();
      // Polls for up to 30 s (600 × 50 ms) until the form has a handle and is visible; otherwise
      // the assertion fails.
      for (int i = 0; i < 600 && form == null; i++)
      {
        Thread.Sleep(50);
        form = Application.OpenForms.OfType<MainForm>().FirstOrDefault(f => f.IsHandleCreated && f.Visible);
      }
      Assert.NotNull(form);
    }

    /// <summary>
    /// Invoke runs the delegate on the thread that owns the form's handle, where its controls must
    /// be read and changed.
    /// </summary>
    T Run<T>(Func<T> action) { return (T)form.Invoke(action); }
    object Call(string name, params object[] args) { return Run(() => typeof(MainForm).GetMethod(name, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(form, args)); }
    T Field<T>(string name) { return (T)typeof(MainForm).GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(form); }

    // Rows of the counter list: Scale, Counter, Instance, Category, Value.
    string[][] Rows()
    {
      // Skip(1) drops the first subitem, the item's own text, so each returned array starts at the
      // Scale column.
      return Run(() => Field<ListView>("m_lCounterList").Items.Cast<ListViewItem>().Select(r => r.SubItems.Cast<ListViewItem.ListViewSubItem>().Skip(1).Select(s => s.Text).ToArray()).ToArray());
    }

    string File(string name, params string[] lines)
    {
      string path = Path.Combine(dir, name);
      // The class name is written in full because the File method here hides System.IO.File.
      System.IO.File.WriteAllLines(path, lines);
      return path;
    }

    public void Dispose()
    {
      // The form is closed on its own thread; its background thread does not keep the test process
      // alive.
      if (form != null) form.Invoke(new MethodInvoker(form.Close));
      if (Directory.Exists(dir)) Directory.Delete(dir, true);
    }

    [Fact]
    public void ClickedCounterShowsItsValuesInItsRowAndGraph()
    {
      Start();
      Run(() =>
      {
        var tree = Field<TreeView>("m_tCountersTree");
        tree.Nodes[0].Expand();
        TreeNode category = tree.Nodes[0].Nodes.Cast<TreeNode>().First(n => n.Text == "Processor");
        category.Expand();
        TreeNode counter = category.Nodes.Cast<TreeNode>().First(n => n.Text == "_Total").Nodes.Cast<TreeNode>().First(n => n.Text == "% Processor Time");
        // Calls the click handler directly with a synthetic left click on the counter node, in
        // place of a real mouse event.
        typeof(MainForm).GetMethod("m_tCountersTree_NodeMouseClick", BindingFlags.NonPublic | BindingFlags.Instance)
          .Invoke(form, new object[] { tree, new TreeNodeMouseClickEventArgs(counter, MouseButtons.Left, 1, 0, 0) });
        Field<ListView>("m_lCounterList").Items[0].Selected = true;
        return counter.ImageIndex;
      });
      // Gives the form time to sample the counter before the row and text box are read.
      Thread.Sleep(2500);
      string[] row = Rows().Single();
      Assert.Equal(new[] { "1.00", "% Processor Time", "_Total", "Processor" }, row.Take(4));
      double value = double.Parse(row[4]);
      Assert.InRange(value, 0, 100);
      Assert.Equal(row[4], Run(() => Field<TextBox>("m_tCurrent").Text));
      // Its line is on the graph, in the row's colour.
      var graph = Run(() =>
      {
        Control panel = Field<Panel>("m_ContainerPanel").Controls[0];
        var picture = new System.Drawing.Bitmap(panel.Width, panel.Height);
        panel.DrawToBitmap(picture, new System.Drawing.Rectangle(0, 0, panel.Width, panel.Height));
        return picture;
      });
      // The colour ColorManager reports as current is taken as the colour of the row just added.
      var colour = ColorManager.getCurrentColor().color.ToArgb();
      // Passes if any pixel of the captured panel has exactly that colour.
      Assert.Contains(Enumerable.Range(0, graph.Width), x => Enumerable.Range(0, graph.Height).Any(y => graph.GetPixel(x, y).ToArgb() == colour));
    }

    [Fact]
    public void ConfigurationLoadsFromTheCommandLineAndSavesTheSame()
    {
      string[] configuration = { @"Processor\_Total\% Processor Time", @"Processor\1\% User Time" };
      Start(File("counters.lst", configuration));
      // One row per configuration line, in file order, each compared as counter|instance.
      Assert.Equal(new[] { "% Processor Time|_Total", "% User Time|1" }, Rows().Select(r => r[1] + "|" + r[2]));
      // Loading again replaces the counters rather than adding to them.
      Run(() => { form.LoadLSTFile(Path.Combine(dir, "counters.lst")); return 0; });
      Assert.Equal(2, Rows().Length);
      string saved = Path.Combine(dir, "saved.lst");
      Run(() => { form.SaveLSTFile(saved); return 0; });
      // The saved file must match the loaded one line for line.
      Assert.Equal(configuration, System.IO.File.ReadAllLines(saved));
    }

    [Fact]
    public void RecordWritesOneRowPerSampleForTheCountersOfACounterFile()
    {
      // A counter file of category then counter yields one row for each instance of that counter.
      Start(File("processor.cnt", "Processor", "% User Time"));
      string[] instances = Rows().Select(r => r[2]).ToArray();
      Assert.Contains("_Total", instances);
      string record = Path.Combine(dir, "record.txt");
      // Recording goes InitRecord, StartRecord, StopRecord; the file is read only after
      // StopRecord.
      Call("InitRecord", record);
      Call("StartRecord");
      Thread.Sleep(3600);
      Call("StopRecord");
      string[][] lines = System.IO.File.ReadAllLines(record).Select(l => l.TrimEnd('\t').Split('\t')).ToArray();
      Assert.Equal(new[] { "Time (sec)" }.Concat(instances.Select(i => @"Processor\" + i + @"\% User Time")), lines[0]);
      // About 3.6 s of recording allows two to four sample lines after the header, leaving room
      // for timing jitter.
      Assert.InRange(lines.Length - 1, 2, 4);
      for (int row = 1; row < lines.Length; row++)
      {
        // The first column counts seconds, so sample n is stamped n.
        Assert.Equal(row.ToString(), lines[row][0]);
        // Percentages, read over the counter's own clock ticks: a fully loaded processor may read just over 100.
        Assert.All(lines[row].Skip(1), value => Assert.InRange(double.Parse(value), 0, 101));
        // Each line holds the time plus one value per instance, matching the header.
        Assert.Equal(instances.Length + 1, lines[row].Length);
      }
    }
  }
}
