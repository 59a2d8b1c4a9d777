namespace MILPerfViewer
{
    using System;
    using System.Diagnostics;

    /// <summary>
    /// Kind of a node in the counters tree.
    /// </summary>
    public enum NodeType
    {
        ROOT,
        CATEGORY,
        INSTANCE,
        COUNTER
    }

    /// <summary>
    /// One plotted counter: its last NbOfPoint samples (a ring indexed like the panel's draw
    /// index), its scale and colour on the graph, and the list row it belongs to (UserRef).
    /// </summary>
    public class CounterItem
    {
        public CounterItem(PerformanceCounter PC, object UserRef, int NbOfPoint, ColorManager.CounterColor Color)
        {
            m_Counter = PC;
            m_UserRef = UserRef;
            m_Values = new double[NbOfPoint];
            m_Color = Color;
        }

        public string CounterName { get { return m_Counter.CounterName; } }
        public string CounterHelp { get { return m_Counter.CounterHelp; } }
        public string InstanceName { get { return m_Counter.InstanceName; } }
        public string CategoryName { get { return m_Counter.CategoryName; } }
        public object UserRef { get { return m_UserRef; } set { m_UserRef = value; } }
        public double[] Values { get { return m_Values; } }
        public double Scale { get { return m_Scale; } set { m_Scale = value; } }
        public bool Bold { get { return m_Bold; } set { m_Bold = value; } }
        public ColorManager.CounterColor Color { get { return m_Color; } }

        /// <summary>
        /// True for the counter built from the same category, counter and instance names.
        /// </summary>
        public bool Matches(PerformanceCounter PC)
        {
            return PC.CategoryName == CategoryName && PC.CounterName == CounterName && PC.InstanceName == InstanceName;
        }

        /// <summary>
        /// Reads the counter into the ring at Index, the panel's new draw index.
        /// </summary>
        public void Sample(int Index)
        {
            try
            {
                m_Values[Index] = m_Counter.NextValue();
            }
            catch (InvalidOperationException)
            {
                // The instance has gone: it reads as 0 from now on.
                m_Values[Index] = 0;
            }
            m_Last = Index;
            if (m_Count < m_Values.Length)
                m_Count++;
        }

        /// <summary>
        /// Forgets the samples, so the graph starts again empty.
        /// </summary>
        public void Clear()
        {
            Array.Clear(m_Values, 0, m_Values.Length);
            m_Count = 0;
        }

        /// <summary>
        /// The samples taken, oldest first.
        /// </summary>
        public double[] Samples()
        {
            double[] Taken = new double[m_Count];
            for (int i = 0; i < m_Count; i++)
                Taken[i] = m_Values[(m_Last - m_Count + 1 + i + m_Values.Length) % m_Values.Length];
            return Taken;
        }

        public double MaxValue
        {
            get
            {
                double[] Taken = Samples();
                double Max = Taken.Length > 0 ? Taken[0] : 0;
                foreach (double Value in Taken)
                    Max = Math.Max(Max, Value);
                return Max;
            }
        }

        public double MinValue
        {
            get
            {
                double[] Taken = Samples();
                double Min = Taken.Length > 0 ? Taken[0] : 0;
                foreach (double Value in Taken)
                    Min = Math.Min(Min, Value);
                return Min;
            }
        }

        public double AverageValue
        {
            get
            {
                double[] Taken = Samples();
                double Sum = 0;
                foreach (double Value in Taken)
                    Sum += Value;
                return Taken.Length > 0 ? Sum / Taken.Length : 0;
            }
        }

        //
        // Members
        //
        private PerformanceCounter m_Counter;
        private object m_UserRef;
        private double[] m_Values;
        private int m_Last;
        private int m_Count;
        private double m_Scale = 1;
        private bool m_Bold;
        private ColorManager.CounterColor m_Color;
    }
}
