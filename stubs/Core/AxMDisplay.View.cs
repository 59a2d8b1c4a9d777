// Stand-in for the imaging library's display control, the members a document program calls:
// zoom, fill, pan through scroll events, view and interpolation modes, a region of interest defined
// with the mouse, and its property pages.
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using Matrox.ActiveMIL;

namespace AxMatrox.ActiveMIL
{
    public delegate void IDisplayEvents_ScrollHorizontalEventHandler(object sender, IDisplayEvents_ScrollHorizontalEvent e);
    public delegate void IDisplayEvents_ScrollVerticalEventHandler(object sender, IDisplayEvents_ScrollVerticalEvent e);
    public delegate void IDisplayEvents_ZoomEventHandler(object sender, IDisplayEvents_ZoomEvent e);

    /// <summary>The visible part of the image along X: first pixel, pixels shown, and whether any are hidden.</summary>
    public class IDisplayEvents_ScrollHorizontalEvent
    {
        public int value, largeChangeValue;
        public bool enabled;
        public IDisplayEvents_ScrollHorizontalEvent(int value, int largeChangeValue, bool enabled) { this.value = value; this.largeChangeValue = largeChangeValue; this.enabled = enabled; }
    }

    public class IDisplayEvents_ScrollVerticalEvent
    {
        public int value, largeChangeValue;
        public bool enabled;
        public IDisplayEvents_ScrollVerticalEvent(int value, int largeChangeValue, bool enabled) { this.value = value; this.largeChangeValue = largeChangeValue; this.enabled = enabled; }
    }

    public class IDisplayEvents_ZoomEvent
    {
        public double zoomX, zoomY;
        public IDisplayEvents_ZoomEvent(double zoomX, double zoomY) { this.zoomX = zoomX; this.zoomY = zoomY; }
    }

    public partial class AxMDisplay
    {
        public event IDisplayEvents_ScrollHorizontalEventHandler ScrollHorizontal;
        public event IDisplayEvents_ScrollVerticalEventHandler ScrollVertical;
        public event IDisplayEvents_ZoomEventHandler ZoomEvent;
        public event EventHandler ROIChange;
        public event EventHandler ROIChangeEnd;

        public object OwnerSystem { get; set; }

        /// <summary>Allocated between Allocate and Free (which allocate and free its lookup table).</summary>
        public bool IsAllocated { get { return lut?.Entries != null; } }

        /// <summary>Stretches the image over the whole display; the zoom factors stay as set.</summary>
        public bool FillDisplay { get { return fill; } set { fill = value; Invalidate(); } }
        private bool fill;

        public DispNoTearingModeConstants NoTearingMode { get; set; }
        public DispInterpolationModeConstants InterpolationMode { get { return interpolation; } set { interpolation = value; Invalidate(); } }
        private DispInterpolationModeConstants interpolation = DispInterpolationModeConstants.M_DEFAULT;
        public DispViewModeConstants ViewMode { get { return viewMode; } set { viewMode = value; Invalidate(); } }
        private DispViewModeConstants viewMode = DispViewModeConstants.M_DEFAULT;
        public int ViewBitShift { get; set; }

        public bool OverlayWriting { get; set; }
        public DispDisplayTypeConstants DisplayType { get; set; }

        public bool ROIChangeEvent { get; set; }
        public bool ROIChangeEndEvent { get; set; }
        public IDisplayRegionOfInterest RegionOfInterest { get { return roi; } }
        private readonly DisplayRegionOfInterest roi = new DisplayRegionOfInterest();

        /// <summary>Sets the zoom factors, keeps the pan within the image and reports the visible part.</summary>
        public void Zoom(double ZoomX, double ZoomY, bool Reserved = false)
        {
            this.ZoomX = ZoomX;
            this.ZoomY = ZoomY;
            Scrolled();
            ZoomEvent?.Invoke(this, new IDisplayEvents_ZoomEvent(ZoomX, ZoomY));
        }

        public new void Update() { Invalidate(); base.Update(); }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            Scrolled();
        }

        private void Scrolled()
        {
            if (image == null) return;
            int shownX = (int)Math.Ceiling(Width / ZoomX), shownY = (int)Math.Ceiling(Height / ZoomY);
            PanX = Math.Max(0, Math.Min(PanX, image.SizeX - shownX));
            PanY = Math.Max(0, Math.Min(PanY, image.SizeY - shownY));
            ScrollHorizontal?.Invoke(this, new IDisplayEvents_ScrollHorizontalEvent((int)PanX, Math.Max(1, shownX), shownX < image.SizeX));
            ScrollVertical?.Invoke(this, new IDisplayEvents_ScrollVerticalEvent((int)PanY, Math.Max(1, shownY), shownY < image.SizeY));
        }

        /// <summary>Where the image goes on the display.</summary>
        private RectangleF Destination()
        {
            if (fill) return new RectangleF(0, 0, Width, Height);
            return new RectangleF((float)(-PanX * ZoomX), (float)(-PanY * ZoomY), (float)(image.SizeX * ZoomX), (float)(image.SizeY * ZoomY));
        }

        /// <summary>The default mode smooths a reduced image; the others take the nearest pixel.</summary>
        private InterpolationMode Interpolation()
        {
            var destination = Destination();
            bool reduced = destination.Width < image.SizeX || destination.Height < image.SizeY;
            return interpolation == DispInterpolationModeConstants.M_DEFAULT && reduced ? System.Drawing.Drawing2D.InterpolationMode.HighQualityBilinear : System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor;
        }

        /// <summary>
        /// The grey level of each pixel value in the view mode, else null: auto-scale stretches the
        /// image's range of values to 0-255, bit shift divides the values by 2^ViewBitShift.
        /// </summary>
        private Func<double, double> ViewLevel()
        {
            if (viewMode == DispViewModeConstants.M_BIT_SHIFT) return v => (long)v >> ViewBitShift;
            if (viewMode != DispViewModeConstants.M_AUTO_SCALE) return null;
            double low = double.MaxValue, high = double.MinValue;
            image.ForEach((b, x, y) => { low = Math.Min(low, image[b, x, y]); high = Math.Max(high, image[b, x, y]); });
            return v => high > low ? (v - low) * 255 / (high - low) : 0;
        }

        private PointF ToImage(Point point)
        {
            var destination = Destination();
            return new PointF((point.X - destination.X) * image.SizeX / destination.Width, (point.Y - destination.Y) * image.SizeY / destination.Height);
        }

        private PointF anchor;

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            if (!roi.DefineModeEnabled || image == null || e.Button != MouseButtons.Left) return;
            if (roi.ResetMode != DispROIResetModeConstants.ImResetROIOutput) roi.Set(0, 0, 0, 0);
            anchor = ToImage(e.Location);
            Invalidate();
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            if (!roi.DefineModeEnabled || image == null || e.Button != MouseButtons.Left) return;
            var point = ToImage(e.Location);
            int x0 = (int)Math.Max(0, Math.Min(anchor.X, point.X)), y0 = (int)Math.Max(0, Math.Min(anchor.Y, point.Y));
            int x1 = (int)Math.Min(image.SizeX, Math.Max(anchor.X, point.X)), y1 = (int)Math.Min(image.SizeY, Math.Max(anchor.Y, point.Y));
            roi.Set(x0, y0, Math.Max(1, x1 - x0), Math.Max(1, y1 - y0));
            Invalidate();
            if (ROIChangeEvent) ROIChange?.Invoke(this, EventArgs.Empty);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            if (!roi.DefineModeEnabled || image == null || e.Button != MouseButtons.Left) return;
            if (ROIChangeEndEvent) ROIChangeEnd?.Invoke(this, EventArgs.Empty);
            if (roi.ResetMode != DispROIResetModeConstants.ImResetROIInput) { roi.Set(0, 0, 0, 0); Invalidate(); }
        }

        /// <summary>Outlines the region of interest when it is visible.</summary>
        private void PaintRegionOfInterest(Graphics graphics)
        {
            if (!roi.Visible || roi.ImageSizeX <= 0 || roi.ImageSizeY <= 0) return;
            var destination = Destination();
            float scaleX = destination.Width / image.SizeX, scaleY = destination.Height / image.SizeY;
            using (var pen = new Pen(Color.Lime) { DashStyle = DashStyle.Dash })
                graphics.DrawRectangle(pen, destination.X + roi.ImageOffsetX * scaleX, destination.Y + roi.ImageOffsetY * scaleY, roi.ImageSizeX * scaleX - 1, roi.ImageSizeY * scaleY - 1);
        }

        /// <summary>Shows the display's property pages: page 64 is the region of interest.</summary>
        public void ShowPropertyPages(DispPropertyPagesConstants Pages, string Caption = "", int hWndParent = 0, bool Reserved = true)
        {
            PropertyPages.Show((int)Pages == 64 ? (object)roi : this, Caption);
            Invalidate();
        }
    }
}

namespace Matrox.ActiveMIL
{
    /// <summary>The region of interest of a display, in image pixels.</summary>
    public interface IDisplayRegionOfInterest
    {
        bool DefineModeEnabled { get; set; }
        bool Visible { get; set; }
        int ImageOffsetX { get; }
        int ImageOffsetY { get; }
        int ImageSizeX { get; }
        int ImageSizeY { get; }
        DispROIResetModeConstants ResetMode { get; set; }
    }

    public class DisplayRegionOfInterest : IDisplayRegionOfInterest
    {
        public bool DefineModeEnabled { get; set; }
        public bool Visible { get; set; } = true;
        public int ImageOffsetX { get; private set; }
        public int ImageOffsetY { get; private set; }
        public int ImageSizeX { get; private set; }
        public int ImageSizeY { get; private set; }
        public DispROIResetModeConstants ResetMode { get; set; } = DispROIResetModeConstants.ImResetROIInput;

        internal void Set(int offsetX, int offsetY, int sizeX, int sizeY)
        {
            ImageOffsetX = offsetX; ImageOffsetY = offsetY; ImageSizeX = sizeX; ImageSizeY = sizeY;
        }
    }
}

namespace Matrox.ActiveMIL
{
    public partial class DisplayLUT
    {
        /// <summary>Entries StartIndex to EndIndex take the grey level of the colour given (red in the low byte): its brightest component.</summary>
        public void GenerateColor(int StartIndex, int EndIndex, uint Color)
        {
            var color = System.Drawing.ColorTranslator.FromOle((int)Color);
            for (int i = Math.Max(0, StartIndex); i <= EndIndex && i < Entries.Length; i++)
                Entries[i] = Math.Max(color.R, Math.Max(color.G, color.B));
            changed();
        }
    }
}
