/*
 * A list view row that keeps a reference to a performance node and, optionally, a counter item, so
 * code handling the row can reach the objects behind it. The row's columns come from the string
 * array passed in at construction. Two methods later rewrite numeric columns in place, formatted
 * to two decimals.
 */
using System.Drawing;
using Color = System.Drawing.Color;
using Brush = System.Drawing.Brush;
using Bitmap = System.Drawing.Bitmap;
using Pen = System.Drawing.Pen;
using Size = System.Drawing.Size;
using SolidBrush = System.Drawing.SolidBrush;
using Timer = System.Windows.Forms.Timer;
using System.Windows.Forms;
using System.Threading;
using System.Net.Sockets;

namespace MILPerfViewer
{
    /// <summary>
    /// Summary description for ListItem.
    /// </summary>
    public class PerfListItem : System.Windows.Forms.ListViewItem
    {
        // CTOR
        public PerfListItem(string[] ListString, PerfNode NodeRef, CounterItem CounterRef)
        : base(ListString)
        {
            m_PerfNodeRef = NodeRef;
            m_CounterItemRef = CounterRef;
        }

        /// <summary>
        /// Builds a row with no counter; Counter stays null until it is set.
        /// </summary>
        public PerfListItem(string[] ListString, PerfNode NodeRef)
        : base(ListString)
        {
            m_PerfNodeRef = NodeRef;
            m_CounterItemRef = null;
        }

        public PerfNode NodeItem
        {
            get
            {
                return m_PerfNodeRef;
            }

            set
            {
                m_PerfNodeRef = value;
            }
        }

        public CounterItem Counter
        {
            get
            {
                return m_CounterItemRef;
            }

            set
            {
                m_CounterItemRef = value;
            }
        }

        /// <summary>
        /// Needs at least six sub-items or the index throws; 3.14159 displays as 3.14.
        /// </summary>
        public void ChangeValue(double val)
        {
            SubItems[5].Text = val.ToString("0.00");
        }

        /// <summary>
        /// Index 1 is the first column after the item's own text, since sub-item 0 holds that text.
        /// </summary>
        public void ChangeBase(double val)
        {
            SubItems[1].Text = val.ToString("0.00");
        }

        //
        // Members
        //
        private PerfNode     m_PerfNodeRef;
        private CounterItem  m_CounterItemRef;

    };
};
