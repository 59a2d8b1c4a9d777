namespace MILPerfViewer
{
    using System;
    using System.Collections.Generic;
    using System.Diagnostics;
    using System.Drawing;
    using System.Windows.Forms;
    using Timer = System.Windows.Forms.Timer;

    /// <summary>
    /// How the panel draws its counters: each one's last samples as a line, or each one's
    /// current value as a bar.
    /// </summary>
    public enum GrpMode
    {
        Graph,
        Histogram
    }

    /// <summary>
    /// The counters a panel plots, in the order they were inserted.
    /// </summary>
    public class CounterList
    {
        public CounterList(CounterPanel Panel)
        {
            m_Panel = Panel;
        }

        public int GetCount()
        {
            return m_Items.Count;
        }

        public CounterItem this[int Index] { get { return m_Items[Index]; } }

        /// <summary>
        /// Appends the counter, with a colour of its own. Its first sample is taken at the panel's
        /// next tick: one read right after the caller's own would span almost no time.
        /// </summary>
        public void InsertCounter(PerformanceCounter PC, PerfListItem Item)
        {
            CounterItem Counter = new CounterItem(PC, Item, m_Panel.NbOfPoint, ColorManager.getNextColor());
            m_Items.Add(Counter);
            m_Panel.Invalidate();
        }

        public void RemoveCounter(PerformanceCounter PC)
        {
            CounterItem Counter = m_Items.Find(Item => Item.Matches(PC));
            if (Counter == null)
                return;
            m_Items.Remove(Counter);
            ColorManager.releaseColor(Counter.Color);
            m_Panel.Invalidate();
        }

        private CounterPanel m_Panel;
        private List<CounterItem> m_Items = new List<CounterItem>();
    }

    /// <summary>
    /// The graph: samples its counters every Interval ms into rings of NbOfPoint points, draws
    /// them, and repaints the owner form so that it shows the new values (and records them).
    /// </summary>
    public class CounterPanel : Control
    {
        public CounterPanel(Form Owner, int NbOfPoint, int Interval)
        {
            m_Owner = Owner;
            m_NbOfPoint = NbOfPoint;
            m_Counters = new CounterList(this);
            BackColor = Color.White;
            SetStyle(ControlStyles.ResizeRedraw, true);
            m_Timer = new Timer();
            m_Timer.Interval = Interval;
            m_Timer.Tick += new EventHandler(OnSample);
            m_Timer.Start();
        }

        public CounterList Counters { get { return m_Counters; } }
        public int NbOfPoint { get { return m_NbOfPoint; } }
        /// <summary>Ring index of the newest sample.</summary>
        public int CurrentDrawIndex { get { return m_CurrentDrawIndex; } }
        public GrpMode Mode { get { return m_Mode; } set { m_Mode = value; Invalidate(); } }
        /// <summary>Value drawn at the top of the graph (after each counter's scale).</summary>
        public double Maximum { get { return m_Maximum; } set { m_Maximum = value; Invalidate(); } }
        public bool Grid { get { return m_Grid; } set { m_Grid = value; Invalidate(); } }
        /// <summary>Sampling period in ms.</summary>
        public int Interval { get { return m_Timer.Interval; } set { m_Timer.Interval = value; } }

        /// <summary>
        /// While true, RecordTime counts the seconds since recording started.
        /// </summary>
        public bool Record
        {
            get { return m_Record; }
            set
            {
                m_Record = value;
                m_RecordMs = 0;
                m_RecordTime = 0;
            }
        }

        public long RecordTime { get { return m_RecordTime; } }

        public void Start()
        {
            m_Timer.Start();
        }

        public void Stop()
        {
            m_Timer.Stop();
        }

        /// <summary>
        /// Clears the graph: every counter starts again with no samples.
        /// </summary>
        public void ClearCounters()
        {
            for (int i = 0; i < m_Counters.GetCount(); i++)
                m_Counters[i].Clear();
            Invalidate();
            m_Owner.Invalidate();
        }

        private void OnSample(object sender, EventArgs e)
        {
            m_CurrentDrawIndex = (m_CurrentDrawIndex + 1) % m_NbOfPoint;
            for (int i = 0; i < m_Counters.GetCount(); i++)
                m_Counters[i].Sample(m_CurrentDrawIndex);
            if (m_Record)
            {
                m_RecordMs += m_Timer.Interval;
                m_RecordTime = m_RecordMs / 1000;
            }
            Invalidate();
            m_Owner.Invalidate();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Graphics G = e.Graphics;
            int W = ClientSize.Width - 1, H = ClientSize.Height - 1;
            if (W < 2 || H < 2)
                return;
            if (m_Grid)
                for (int i = 1; i < 10; i++)
                {
                    G.DrawLine(Pens.Gainsboro, 0, H * i / 10, W, H * i / 10);
                    G.DrawLine(Pens.Gainsboro, W * i / 10, 0, W * i / 10, H);
                }
            G.DrawRectangle(Pens.Gray, 0, 0, W, H);
            G.DrawString(m_Maximum.ToString(), Font, Brushes.Gray, 2, 2);

            for (int n = 0; n < m_Counters.GetCount(); n++)
            {
                CounterItem Counter = m_Counters[n];
                if (m_Mode == GrpMode.Histogram)
                {
                    int BarWidth = W / m_Counters.GetCount();
                    float Top = Y(Counter.Values[m_CurrentDrawIndex] * Counter.Scale, H);
                    RectangleF Bar = new RectangleF(n * BarWidth + 2, Top, Math.Max(BarWidth - 4, 1), H - Top);
                    using (Brush Fill = new SolidBrush(Counter.Color.color))
                        G.FillRectangle(Fill, Bar);
                    if (Counter.Bold)
                        using (Pen Edge = new Pen(Color.Black, 3))
                            G.DrawRectangle(Edge, Bar.X, Bar.Y, Bar.Width, Bar.Height);
                }
                else
                {
                    double[] Taken = Counter.Samples();
                    if (Taken.Length < 2)
                        continue;
                    PointF[] Line = new PointF[Taken.Length];
                    // The newest sample is at the right edge, the oldest NbOfPoint - 1 steps left.
                    for (int i = 0; i < Taken.Length; i++)
                        Line[i] = new PointF(W - (float)(Taken.Length - 1 - i) * W / (m_NbOfPoint - 1), Y(Taken[i] * Counter.Scale, H));
                    using (Pen Trace = new Pen(Counter.Color.color, Counter.Bold ? 3 : 1))
                        G.DrawLines(Trace, Line);
                }
            }
        }

        private float Y(double Value, int H)
        {
            return (float)(H - Math.Max(0, Math.Min(1, Value / m_Maximum)) * H);
        }

        //
        // Members
        //
        private Form m_Owner;
        private Timer m_Timer;
        private CounterList m_Counters;
        private int m_NbOfPoint;
        private int m_CurrentDrawIndex;
        private GrpMode m_Mode = GrpMode.Graph;
        private double m_Maximum = 100;
        private bool m_Grid = true;
        private bool m_Record;
        private int m_RecordMs;
        private long m_RecordTime;
    }
}
