// Stand-in for the imaging library's image buffer control: a buffer of SizeX x SizeY pixels in
// NumberOfBands bands, allocated at its design-time size when the designer ends its initialisation.
using System;
using System.Drawing;
using System.IO;
using Matrox.ActiveMIL;

namespace AxMatrox.ActiveMIL
{
    public class AxMImage : AxMControl
    {
        private double[] data;

        public int SizeX { get; set; }
        public int SizeY { get; set; }
        public int NumberOfBands { get; set; } = 1;
        public int DataDepth { get; set; } = 8;

        /// <summary>Raised when the pixels change, so that a display showing them repaints.</summary>
        internal event EventHandler Modified;

        public bool IsAllocated { get { return data != null; } }

        public override void EndInit()
        {
            if (!IsAllocated && SizeX > 0 && SizeY > 0) Allocate();
        }

        public void Allocate()
        {
            data = new double[SizeX * SizeY * NumberOfBands];
            Changed();
        }

        public void Free() { data = null; }

        public void Clear()
        {
            Array.Clear(data, 0, data.Length);
            Changed();
        }

        /// <summary>The largest value a pixel of this depth holds.</summary>
        internal double MaxValue { get { return DataDepth >= 32 ? double.MaxValue : (1L << DataDepth) - 1; } }

        internal double this[int band, int x, int y]
        {
            get { return data[(band * SizeY + y) * SizeX + x]; }
            set { data[(band * SizeY + y) * SizeX + x] = Math.Max(0, Math.Min(MaxValue, value)); }
        }

        internal void Changed()
        {
            Modified?.Invoke(this, EventArgs.Empty);
        }

        public int FileInquire(string FileName, ImParameterConstants Parameter)
        {
            using (var bitmap = new Bitmap(FileName))
                return Parameter == ImParameterConstants.M_SIZE_X ? bitmap.Width : bitmap.Height;
        }
    }
}
