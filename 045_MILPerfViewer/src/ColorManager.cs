namespace MILPerfViewer
{
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// Gives each plotted counter its own colour and holds the list view's colour swatches, one
    /// image per colour, at the colour's index.
    /// </summary>
    public class ColorManager
    {
        public class CounterColor
        {
            public int index;
            public Color color;
        }

        private static readonly Color[] Palette =
        {
            Color.Red, Color.Blue, Color.Green, Color.DarkOrange, Color.Magenta, Color.DarkCyan,
            Color.Brown, Color.Purple, Color.Olive, Color.Navy, Color.Maroon, Color.Teal,
            Color.DeepPink, Color.SlateGray, Color.Gold, Color.Black
        };

        private static ImageList m_Imagelist;
        private static bool[] m_InUse;
        private static CounterColor m_Current;

        /// <summary>
        /// Builds the swatches; must run before Imagelist is used.
        /// </summary>
        public static void start()
        {
            m_Imagelist = new ImageList();
            m_Imagelist.ImageSize = new Size(16, 16);
            m_InUse = new bool[Palette.Length];
            foreach (Color Swatch in Palette)
            {
                Bitmap Image = new Bitmap(16, 16);
                using (Graphics G = Graphics.FromImage(Image))
                {
                    G.Clear(Swatch);
                    G.DrawRectangle(Pens.Black, 0, 0, 15, 15);
                }
                m_Imagelist.Images.Add(Image);
            }
        }

        public static ImageList Imagelist { get { return m_Imagelist; } }

        /// <summary>
        /// The first colour no counter holds (the first one again when all are taken); it becomes
        /// the current colour.
        /// </summary>
        public static CounterColor getNextColor()
        {
            int Free = System.Array.IndexOf(m_InUse, false);
            if (Free < 0)
                Free = 0;
            m_InUse[Free] = true;
            m_Current = new CounterColor();
            m_Current.index = Free;
            m_Current.color = Palette[Free];
            return m_Current;
        }

        /// <summary>
        /// The colour given out last.
        /// </summary>
        public static CounterColor getCurrentColor()
        {
            return m_Current;
        }

        public static void releaseColor(CounterColor Used)
        {
            m_InUse[Used.index] = false;
        }
    }
}
