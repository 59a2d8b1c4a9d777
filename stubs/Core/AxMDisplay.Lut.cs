// Stand-in for the imaging library display's lookup table (LUT): with it enabled, the display shows
// each pixel of an image deeper than 8 bits at the grey level that the table's entry for its value
// gives, so that a range of levels (a window) can be spread over the display's levels.
using System;
using Matrox.ActiveMIL;

namespace AxMatrox.ActiveMIL
{
    public partial class AxMDisplay
    {
        private DisplayLUT lut;

        /// <summary>The display's table; its settings take effect when the display is allocated.</summary>
        public DisplayLUT LUT { get { return lut ?? (lut = new DisplayLUT(Invalidate)); } }

        public bool LUTEnabled { get { return lutEnabled; } set { lutEnabled = value; Invalidate(); } }
        private bool lutEnabled;

        /// <summary>The bits of each level the display shows, as the screen gives them.</summary>
        public int DataDepth { get { return 8; } }

        /// <summary>Setting it again after changes shows them all at once.</summary>
        public bool UpdateEnabled { get { return updateEnabled; } set { updateEnabled = value; if (value) Invalidate(); } }
        private bool updateEnabled = true;

        /// <summary>Frees the table, so that its settings can change.</summary>
        public void Free() { LUT.Entries = null; }

        /// <summary>Allocates the table at its size, every entry 0.</summary>
        public void Allocate() { LUT.Entries = new double[LUT.Size]; }

        /// <summary>The grey level of each pixel value when the table applies, else null.</summary>
        private Func<double, double> ShownLevel()
        {
            if (!LUTEnabled || lut?.Entries == null || lut.Entries.Length == 0 || image.DataDepth <= 8 || image.DataDepth >= 32) return null;
            double scale = 255.0 / ((1 << DataDepth) - 1);
            return value => lut.Entries[Math.Max(0, Math.Min(lut.Entries.Length - 1, (int)Math.Round(value)))] * scale;
        }
    }
}

namespace Matrox.ActiveMIL
{
    public enum LUTDataTypeConstants
    {
        eLUTDataTypeUnsigned = 0,
    }

    /// <summary>A table of Size entries, from input level to output level.</summary>
    public partial class DisplayLUT
    {
        private readonly Action changed;

        internal DisplayLUT(Action changed) { this.changed = changed; }

        internal double[] Entries;

        public int Size { get; set; } = 256;
        public LUTDataTypeConstants DataType { get; set; }
        public int DataDepth { get; set; } = 8;
        public int MaximumPixelValue { get; set; } = 255;
        public int NumberOfBands { get; set; } = 1;

        /// <summary>
        /// Sets the entries from StartIndex to EndIndex on the straight line from StartValue to
        /// EndValue, rounded, within 0 and MaximumPixelValue.
        /// </summary>
        public void GenerateRamp(int StartIndex, int StartValue, int EndIndex, int EndValue)
        {
            for (int i = Math.Max(0, StartIndex); i <= EndIndex && i < Entries.Length; i++)
            {
                double value = EndIndex == StartIndex ? EndValue : StartValue + (double)(EndValue - StartValue) * (i - StartIndex) / (EndIndex - StartIndex);
                Entries[i] = Math.Max(0, Math.Min(MaximumPixelValue, Math.Round(value)));
            }
            changed();
        }
    }
}
