// Stand-in for the imaging library's display overlay: a colour image of the size of the displayed
// image, painted over it, where pixels of the key colour let the image show through. Graphic
// contexts draw into it; clearing it to the key colour erases their drawings.
using System.Drawing;
using System.Drawing.Imaging;
using Matrox.ActiveMIL;

namespace AxMatrox.ActiveMIL
{
    public partial class AxMDisplay
    {
        private AxMImage overlay;

        /// <summary>The colour of the overlay's see-through pixels.</summary>
        public Color OverlayKeyColor { get; set; } = Color.FromArgb(255, 0, 255);

        /// <summary>The overlay: 3 bands of 8 bits, made on first use and kept at the size of the displayed image.</summary>
        public AxMImage OverlayImage
        {
            get
            {
                if (overlay == null)
                {
                    overlay = new AxMImage { NumberOfBands = 3 };
                    overlay.PixelsChanged += OnImageModified;
                    FitOverlay();
                }
                return overlay;
            }
        }

        /// <summary>Whether the overlay is painted over the image.</summary>
        public bool OverlayVisible { get { return overlayVisible; } set { overlayVisible = value; Invalidate(); } }
        private bool overlayVisible = true;

        /// <summary>Erases the drawings: every overlay pixel takes the key colour.</summary>
        public void ClearOverlay(DispClearOverlayConstants Color = DispClearOverlayConstants.M_DEFAULT)
        {
            OverlayImage.Clear(ColorTranslator.ToOle(OverlayKeyColor));
        }

        /// <summary>Gives the overlay the displayed image's size, see-through, when that size changes.</summary>
        private void FitOverlay()
        {
            if (overlay == null || image == null || !image.IsAllocated) return;
            if (overlay.IsAllocated && overlay.SizeX == image.SizeX && overlay.SizeY == image.SizeY) return;
            overlay.Free();
            overlay.SizeX = image.SizeX;
            overlay.SizeY = image.SizeY;
            overlay.Allocate();
            overlay.Clear(ColorTranslator.ToOle(OverlayKeyColor));
        }

        private void PaintOverlay(Graphics graphics)
        {
            if (overlay == null || !overlay.IsAllocated || !OverlayVisible) return;
            int key = ColorTranslator.ToOle(OverlayKeyColor);
            using (var bitmap = new Bitmap(overlay.SizeX, overlay.SizeY, PixelFormat.Format32bppArgb))
            {
                for (int y = 0; y < overlay.SizeY; y++)
                    for (int x = 0; x < overlay.SizeX; x++)
                    {
                        int red = (int)overlay[0, x, y], green = (int)overlay[1, x, y], blue = (int)overlay[2, x, y];
                        if (red + 256 * green + 65536 * blue != key) bitmap.SetPixel(x, y, Color.FromArgb(red, green, blue));
                    }
                graphics.DrawImage(bitmap, Destination());
            }
        }
    }
}
