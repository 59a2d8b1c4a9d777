// Stand-in for the imaging library's image buffer control: a buffer of SizeX x SizeY pixels in
// NumberOfBands bands, allocated at its design-time size when the designer ends its initialisation.
// A child image (ParentImage set) shows the region of its parent that ChildRegion gives.
using System;
using System.Linq;
using Matrox.ActiveMIL;

namespace AxMatrox.ActiveMIL
{
    public partial class AxMImage : AxMControl, IImage
    {
        private double[] data;
        private int sizeX, sizeY, bands = 1, depth = 8;
        private AxMImage parent;

        public int SizeX { get { return parent != null ? ChildRegion.SizeX : sizeX; } set { sizeX = value; } }
        public int SizeY { get { return parent != null ? ChildRegion.SizeY : sizeY; } set { sizeY = value; } }
        public int NumberOfBands { get { return parent != null ? (ChildRegion.Band == ImBandConstants.M_ALL_BANDS ? parent.NumberOfBands : 1) : bands; } set { bands = value; } }
        public int DataDepth { get { return parent != null ? parent.DataDepth : depth; } set { depth = value; } }

        /// <summary>The largest value the pixels hold, where the caller knows it.</summary>
        public int MaximumPixelValue { get; set; }

        /// <summary>What the buffer may be used for; every buffer here can do all of it.</summary>
        public bool CanGrab { get; set; }
        public bool CanDisplay { get; set; }
        public bool CanProcess { get; set; }

        public object ParentImage { get { return parent; } set { parent = (AxMImage)value; } }

        public ChildRegion ChildRegion { get; } = new ChildRegion();

        /// <summary>Raised when the pixels change, so that a display showing them repaints.</summary>
        internal event EventHandler PixelsChanged;

        public bool IsAllocated { get { return parent != null ? parent.IsAllocated : data != null; } }

        public override void EndInit()
        {
            if (!IsAllocated && parent == null && SizeX > 0 && SizeY > 0) Allocate();
        }

        /// <summary>Allocates the buffer at its size; a child uses its parent's pixels.</summary>
        public void Allocate()
        {
            if (parent != null) return;
            data = new double[sizeX * sizeY * bands];
            Changed();
        }

        public void Free() { data = null; }

        /// <summary>Fills the buffer with a colour (red + 256 green + 65536 blue) or, in one band, a value.</summary>
        public void Clear(int Color = 0)
        {
            ForEach((b, x, y) => this[b, x, y] = NumberOfBands == 3 ? (Color >> (8 * b)) & 255 : Color);
            Changed();
        }

        /// <summary>The calibration control whose model converts this image's pixels to world units.</summary>
        public object Calibration { get; set; }

        /// <summary>Links the calibration control of that name on the same form.</summary>
        public string CalibrationName
        {
            get { return (Calibration as System.Windows.Forms.Control)?.Name ?? ""; }
            set { Calibration = TopLevelControl?.Controls.Find(value, true).FirstOrDefault(); }
        }

        /// <summary>The largest value a pixel of this depth holds.</summary>
        internal double MaxValue { get { return DataDepth >= 32 ? double.MaxValue : (1L << DataDepth) - 1; } }

        /// <summary>The smallest value a pixel holds: 32-bit buffers hold floating-point values.</summary>
        internal double MinValue { get { return DataDepth >= 32 ? double.MinValue : 0; } }

        internal double this[int band, int x, int y]
        {
            get { return parent != null ? parent[ParentBand(band), x + ChildRegion.OffsetX, y + ChildRegion.OffsetY] : data[(band * sizeY + y) * sizeX + x]; }
            set
            {
                if (parent != null) parent[ParentBand(band), x + ChildRegion.OffsetX, y + ChildRegion.OffsetY] = value;
                else data[(band * sizeY + y) * sizeX + x] = Math.Max(MinValue, Math.Min(MaxValue, DataDepth >= 32 ? value : Math.Round(value)));
            }
        }

        /// <summary>The parent's band that a band of this child shows: a band child shows one band of its parent.</summary>
        private int ParentBand(int band) { return ChildRegion.Band == ImBandConstants.M_ALL_BANDS ? band : (int)ChildRegion.Band; }

        internal void ForEach(Action<int, int, int> action)
        {
            for (int b = 0; b < NumberOfBands; b++)
                for (int y = 0; y < SizeY; y++)
                    for (int x = 0; x < SizeX; x++)
                        action(b, x, y);
        }

        internal void Changed()
        {
            PixelsChanged?.Invoke(this, EventArgs.Empty);
            parent?.Changed();
        }

        /// <summary>Loads a file; with Allocate the buffer takes the file's size, else the file fills its top-left part.</summary>
        public void Load(string FileName, bool Allocate)
        {
            var file = ImageFile.Read(FileName);
            if (Allocate)
            {
                Free();
                sizeX = file.SizeX; sizeY = file.SizeY; bands = file.Bands; depth = file.Depth;
                this.Allocate();
            }
            Fill(file.SizeX, file.SizeY, file.Bands, (b, x, y) => file[b, x, y]);
        }

        /// <summary>Copies the source's pixels into this buffer, as far as both reach.</summary>
        public void Copy(object Source, ImBandConstants Band = ImBandConstants.M_ALL_BANDS)
        {
            var source = (AxMImage)Source;
            Fill(source.SizeX, source.SizeY, source.NumberOfBands, (b, x, y) => Compressed(source[b, x, y]));
        }

        private void Fill(int sizeX, int sizeY, int bands, Func<int, int, int, double> value)
        {
            for (int b = 0; b < NumberOfBands; b++)
                for (int y = 0; y < Math.Min(SizeY, sizeY); y++)
                    for (int x = 0; x < Math.Min(SizeX, sizeX); x++)
                        this[b, x, y] = value(Math.Min(b, bands - 1), x, y);
            Changed();
        }

        /// <summary>Reads the pixels of a region into the array given (or a new one), band by band, row by row.</summary>
        public void Get(ref object Array, ImFormatConstants Format, ImBandConstants Band, int OffsetX, int OffsetY, int SizeX, int SizeY)
        {
            var values = Region(Band, OffsetX, OffsetY, SizeX, SizeY).Select(p => this[p.Item1, p.Item2, p.Item3]).ToArray();
            var target = Array as Array ?? new double[values.Length];
            for (int i = 0; i < Math.Min(values.Length, target.Length); i++)
                target.SetValue(Convert.ChangeType(values[i], target.GetType().GetElementType()), i);
            Array = target;
        }

        /// <summary>Writes the array's values into a region, band by band, row by row.</summary>
        public void Put(object Array, ImFormatConstants Format, ImBandConstants Band, int OffsetX, int OffsetY, int SizeX, int SizeY)
        {
            var values = ((Array)Array).Cast<object>().Select(Convert.ToDouble).ToArray();
            int i = 0;
            foreach (var p in Region(Band, OffsetX, OffsetY, SizeX, SizeY))
                if (i < values.Length) this[p.Item1, p.Item2, p.Item3] = values[i++];
            Changed();
        }

        private System.Collections.Generic.IEnumerable<Tuple<int, int, int>> Region(ImBandConstants band, int offsetX, int offsetY, int sizeX, int sizeY)
        {
            int first = band == ImBandConstants.M_ALL_BANDS ? 0 : (int)band;
            int last = band == ImBandConstants.M_ALL_BANDS ? NumberOfBands - 1 : (int)band;
            for (int b = first; b <= last; b++)
                for (int y = offsetY; y < offsetY + sizeY; y++)
                    for (int x = offsetX; x < offsetX + sizeX; x++)
                        yield return Tuple.Create(b, x, y);
        }

        /// <summary>A file's size, or an AVI file's number of frames and frame rate.</summary>
        public int FileInquire(string FileName, ImParameterConstants Parameter)
        {
            if (Parameter == ImParameterConstants.M_NUMBER_OF_IMAGES) return AviFile.Read(FileName).Frames.Count;
            if (Parameter == ImParameterConstants.M_FRAME_RATE) return (int)Math.Round(AviFile.Read(FileName).FrameRate);
            var file = ImageFile.Read(FileName);
            return Parameter == ImParameterConstants.M_SIZE_X ? file.SizeX : file.SizeY;
        }

        /// <summary>The buffer's identifier for code outside the controls; each buffer has its own.</summary>
        public int MilID { get; } = System.Threading.Interlocked.Increment(ref lastId);
        private static int lastId;
    }
}

namespace Matrox.ActiveMIL
{
    /// <summary>The image buffer that programs create by name: it starts at the camera's frame size, one band of 8 bits.</summary>
    [System.Runtime.InteropServices.ProgId("MIL.Image")]
    public class MImage : AxMatrox.ActiveMIL.AxMImage
    {
        public MImage() { SizeX = AxMatrox.ActiveMIL.AxMDigitizer.FrameSizeX; SizeY = AxMatrox.ActiveMIL.AxMDigitizer.FrameSizeY; }
    }

    /// <summary>The region of its parent that a child image shows.</summary>
    public class ChildRegion
    {
        public int OffsetX { get; set; }
        public int OffsetY { get; set; }
        public int SizeX { get; set; }
        public int SizeY { get; set; }

        /// <summary>The one band of the parent that the child shows; all of them by default.</summary>
        public ImBandConstants Band { get; set; } = ImBandConstants.M_ALL_BANDS;
    }
}
