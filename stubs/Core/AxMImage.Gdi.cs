// Stand-in for the imaging library's drawing into an image buffer through GDI: once enabled, the
// buffer hands out the device context of a bitmap that holds its pixels; releasing it copies what
// was drawn there back into the buffer, and Modified shows the change.
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Runtime.InteropServices;
using Matrox.ActiveMIL;

namespace AxMatrox.ActiveMIL
{
    public partial class AxMImage
    {
        private const int GdiEnable = 9000, GdiRelease = 9001, GdiDeviceContext = 9002;
        private Bitmap gdiBitmap;
        private Graphics gdiGraphics;
        private IntPtr deviceContext;

        /// <summary>9000 enables GDI drawing (8-bit colour buffers only), 9001 releases it.</summary>
        public void Control(ImInquireAndControlConstants Item, ActiveMILDefaultConstants Value)
        {
            if ((int)Item == GdiEnable)
            {
                if (NumberOfBands != 3 || DataDepth != 8) throw new InvalidOperationException("Only an 8-bit colour buffer takes GDI drawing.");
                if (gdiBitmap == null) gdiBitmap = AxMDisplay.Render(this);
            }
            else if ((int)Item == GdiRelease) ReleaseGdi();
            else throw new ArgumentException("Control item not supported: " + (int)Item);
        }

        /// <summary>9002: the device context of the buffer's GDI surface, a number.</summary>
        public object Inquire(ImInquireAndControlConstants Item)
        {
            if ((int)Item != GdiDeviceContext) throw new ArgumentException("Inquire item not supported: " + (int)Item);
            if (gdiBitmap == null) throw new InvalidOperationException("GDI drawing is not enabled on this buffer.");
            if (gdiGraphics == null)
            {
                gdiGraphics = Graphics.FromImage(gdiBitmap);
                deviceContext = gdiGraphics.GetHdc();
            }
            return deviceContext.ToInt64();
        }

        /// <summary>The pixels have changed: displays showing them repaint.</summary>
        public void Modified(int ModificationType, int OffsetX, int OffsetY, int SizeX, int SizeY) { Changed(); }

        private void ReleaseGdi()
        {
            if (gdiBitmap == null) return;
            if (gdiGraphics != null)
            {
                gdiGraphics.ReleaseHdc(deviceContext);
                gdiGraphics.Dispose();
                gdiGraphics = null;
            }
            var bits = gdiBitmap.LockBits(new Rectangle(0, 0, SizeX, SizeY), ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb);
            var row = new byte[bits.Stride];
            for (int y = 0; y < SizeY; y++)
            {
                Marshal.Copy(bits.Scan0 + y * bits.Stride, row, 0, bits.Stride);
                for (int x = 0; x < SizeX; x++)
                    for (int b = 0; b < 3; b++) this[b, x, y] = row[x * 3 + 2 - b];
            }
            gdiBitmap.UnlockBits(bits);
            gdiBitmap.Dispose();
            gdiBitmap = null;
        }
    }
}
