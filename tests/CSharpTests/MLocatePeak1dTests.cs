using System;
using System.Drawing;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace CSharpTests
{
  public class MLocatePeak1dTests
  {
    Form form;

    T Run<T>(Func<T> action) { return (T)form.Invoke(action); }

    void Next() { Run(() => { ((Button)form.Controls["cmdNext"]).PerformClick(); return 0; }); }

    string Comment() { return Run(() => form.Controls["lblComment"].Text); }

    /// <summary>The grey levels the display shows, [x, y].</summary>
    int[,] Display()
    {
      return Run(() =>
      {
        var shown = form.Controls["Display"];
        var picture = new Bitmap(shown.Width, shown.Height);
        shown.DrawToBitmap(picture, new Rectangle(0, 0, shown.Width, shown.Height));
        var grey = new int[picture.Width, picture.Height];
        for (int y = 0; y < picture.Height; y++)
          for (int x = 0; x < picture.Width; x++) grey[x, y] = picture.GetPixel(x, y).R;
        return grey;
      });
    }

    [Fact]
    public void FindsTheLaserLineInEachColumnAndShowsTheHeightOfTheHand()
    {
      var main = new Thread(MLocatePeak1d.frmExample.Main);
      main.SetApartmentState(ApartmentState.STA);
      main.IsBackground = true;
      main.Start();
      for (int i = 0; i < 600 && form == null; i++)
      {
        Thread.Sleep(50);
        form = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.IsHandleCreated && f.Visible);
      }
      Assert.NotNull(form);
      // Mono shows the form before its Load handler has run; it is ready once Shown has been raised.
      var shown = typeof(Form).GetField("shown_raised", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance);
      for (int i = 0; i < 600 && shown != null && !(bool)shown.GetValue(form); i++) Thread.Sleep(20);

      // Step 2 shows each frame as it is processed; the last one stays.
      Next();
      Assert.StartsWith("40 frames processed in", Comment());
      var frame = Display();

      // Step 3 draws the peaks found in the last frame: one point per column, on the laser line,
      // where the line is bright enough.
      Next();
      var drawn = Display();
      int width = frame.GetLength(0), height = frame.GetLength(1), lit = 0;
      for (int x = 0; x < width; x++)
      {
        int top = Enumerable.Range(0, height).OrderByDescending(y => frame[x, y]).First();
        var points = Enumerable.Range(0, height).Where(y => drawn[x, y] == 255).ToList();
        if (frame[x, top] < 100) { Assert.Empty(points); continue; }
        Assert.InRange(points.Single(), top - 1, top + 1);
        lit++;
      }
      Assert.InRange(lit, 180, 195);

      // Step 4: the height map, a row per frame stretched four times: the hand darker than the
      // table, the palm (highest) darkest; unlit columns take the largest height found, near the table.
      Next();
      Assert.StartsWith("Displaying the height buffer.", Comment());
      var map = Display();
      Assert.Equal(new[] { 200, 160 }, new[] { map.GetLength(0), map.GetLength(1) });
      int table = map[20, 10], largest = map.Cast<int>().Max();
      Assert.InRange(table, largest - 4, largest);
      Assert.InRange(map[76, 50], table - 2, table + 2);
      Assert.Equal(largest, map[1, 108]);
      Assert.Equal(largest, map[198, 50]);
      Assert.InRange(map[88, 50], 0, table - 40);
      Assert.InRange(map[100, 108], 0, map[88, 50] - 20);

      Next();
      Assert.True(main.Join(10000));
    }
  }
}
