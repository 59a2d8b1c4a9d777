/*
 * Rows are compared by a single column, and the caller chooses ascending or descending order when
 * constructing the comparer.
 */
namespace MILPerfViewer
{
    using System;
    using System.Collections;
    using System.Windows.Forms;

    /// <summary>
    /// Orders list rows by one column: as numbers when both cells are numbers, else as text.
    /// </summary>
    public class ListViewItemComparer : IComparer
    {
        public ListViewItemComparer(int Column, SortOrder Order)
        {
            m_Column = Column;
            m_Order = Order;
        }

        public int Compare(object x, object y)
        {
            // The column index must exist in both rows; otherwise the SubItems indexer throws.
            string Left = ((ListViewItem)x).SubItems[m_Column].Text;
            string Right = ((ListViewItem)y).SubItems[m_Column].Text;
            double LeftValue, RightValue;
            int Result;
            // Numeric comparison orders "9" before "10", where text comparison would put "10"
            // first. A pair where one cell is not a number falls back to text comparison.
            if (double.TryParse(Left, out LeftValue) && double.TryParse(Right, out RightValue))
                Result = LeftValue.CompareTo(RightValue);
            else
                Result = String.Compare(Left, Right);
            // Negating the result reverses the order for Descending. Any other SortOrder,
            // including None, sorts ascending.
            return m_Order == SortOrder.Descending ? -Result : Result;
        }

        private int m_Column;
        private SortOrder m_Order;
    }
}
