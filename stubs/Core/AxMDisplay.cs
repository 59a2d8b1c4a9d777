// Stand-in for the imaging library's display control: a visible control that paints the image it
// is given and repaints when the image changes.
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Windows.Forms;
using Matrox.ActiveMIL;

namespace AxMatrox.ActiveMIL
{
    public partial class AxMDisplay : AxMControl
    {
        private AxMImage image;

        public AxMDisplay()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint, true);
            BackColor = Color.Black;
        }

        public object Image
        {
            get { return image; }
            set
            {
                if (image != null) image.PixelsChanged -= OnImageModified;
                image = (AxMImage)value;
                if (image != null) image.PixelsChanged += OnImageModified;
                Invalidate();
            }
        }

        /// <summary>Each image pixel shows as ZoomX x ZoomY screen pixels.</summary>
        public double ZoomX { get; set; } = 1;
        public double ZoomY { get; set; } = 1;

        /// <summary>The image pixel shown at the display's top-left corner.</summary>
        public double PanX { get { return panX; } set { panX = value; Invalidate(); } }
        public double PanY { get { return panY; } set { panY = value; Invalidate(); } }
        private double panX, panY;

        /// <summary>A program's worker thread may change the image: the repaint is asked for on the display's thread.</summary>
        private void OnImageModified(object sender, EventArgs e)
        {
            FitOverlay();
            if (InvokeRequired && IsHandleCreated)
                try { BeginInvoke(new MethodInvoker(Invalidate)); } catch (InvalidOperationException) { } // closed meanwhile
            else Invalidate();
            if (UpdateSynchronizationMode == DispSynchronizationModeConstants.dispSynchronizationModeAutomatic && !InvokeRequired) Update();
        }

        /// <summary>In automatic mode the display repaints as soon as its image changes, even during a busy loop.</summary>
        public DispSynchronizationModeConstants UpdateSynchronizationMode { get; set; }

        /// <summary>The image as the display shows it: 8 bits a channel, grey for one band; a level function, where given, maps each pixel to its grey.</summary>
        internal static Bitmap Render(AxMImage image, Func<double, double> level = null)
        {
            var bitmap = new Bitmap(image.SizeX, image.SizeY, PixelFormat.Format24bppRgb);
            var bits = bitmap.LockBits(new Rectangle(0, 0, image.SizeX, image.SizeY), ImageLockMode.WriteOnly, bitmap.PixelFormat);
            var row = new byte[bits.Stride];
            double scale = image.DataDepth > 8 && image.DataDepth < 32 ? 255.0 / image.MaxValue : 1;
            for (int y = 0; y < image.SizeY; y++)
            {
                for (int x = 0; x < image.SizeX; x++)
                    for (int c = 0; c < 3; c++)
                    {
                        int band = image.NumberOfBands == 3 ? 2 - c : 0;
                        row[x * 3 + c] = (byte)Math.Max(0, Math.Min(255, level != null ? level(image[band, x, y]) : image[band, x, y] * scale));
                    }
                System.Runtime.InteropServices.Marshal.Copy(row, 0, bits.Scan0 + y * bits.Stride, bits.Stride);
            }
            bitmap.UnlockBits(bits);
            return bitmap;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (image == null || !image.IsAllocated) return;
            e.Graphics.InterpolationMode = Interpolation();
            e.Graphics.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.Half;
            using (var bitmap = Render(image, ShownLevel() ?? ViewLevel()))
                e.Graphics.DrawImage(bitmap, Destination());
            PaintOverlay(e.Graphics);
            PaintRegionOfInterest(e.Graphics);
        }
    }
}
