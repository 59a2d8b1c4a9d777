/*
 * These three small dialogs are built entirely in code. Each constructor adds its own labels and
 * fields, then calls ItemProperty.AddButtons, which adds OK and Cancel, fixes the dialog's size
 * and border, and centres it on its parent. OK runs the dialog's own handler, which writes the
 * edited values back to the list item or graph panel and sets DialogResult. Cancel writes nothing
 * back.
 */
namespace MILPerfViewer
{
    using System;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// Sets the scale a counter's values are multiplied by on the graph.
    /// </summary>
    public class ItemProperty : Form
    {
        public ItemProperty(PerfListItem Item, CounterPanel Panel)
        {
            m_Item = Item;
            m_Panel = Panel;
            Text = "Counter Properties";
            Label Name = new Label();
            // A blank middle part is left out so the path gets no doubled separator. For example,
            // cells "A", "" and "C" give A\C, while "A", "B" and "C" give A\B\C.
            Name.Text = Item.SubItems[4].Text + @"\" + (Item.SubItems[3].Text.Equals("") ? "" : Item.SubItems[3].Text + @"\") + Item.SubItems[2].Text;
            Name.SetBounds(10, 10, 330, 20);
            Label ScaleLabel = new Label();
            ScaleLabel.Text = "Scale :";
            ScaleLabel.SetBounds(10, 42, 60, 20);
            m_Scale = new ComboBox();
            m_Scale.Name = "m_Scale";
            m_Scale.SetBounds(80, 40, 120, 20);
            // The list offers nine powers of ten, from 10^-4 up to 10^4. The box stays editable,
            // so other values can be typed and are parsed in OkClick.
            for (int Power = -4; Power <= 4; Power++)
                m_Scale.Items.Add(Math.Pow(10, Power).ToString());
            // The current scale is shown as text, so it need not match any entry in the list.
            m_Scale.Text = Item.Counter.Scale.ToString();
            Controls.AddRange(new Control[] { Name, ScaleLabel, m_Scale });
            AddButtons(this, new EventHandler(OkClick));
        }

        private void OkClick(object sender, EventArgs e)
        {
            double Scale;
            // If the text is not a number, or is zero or negative, the dialog stays open, nothing
            // changes and no message is shown.
            if (!double.TryParse(m_Scale.Text, out Scale) || Scale <= 0)
                return;
            // The counter's scale is set first, then the list item is given the same value.
            // Invalidate makes the panel repaint with the new scale.
            m_Item.Counter.Scale = Scale;
            m_Item.ChangeBase(Scale);
            m_Panel.Invalidate();
            DialogResult = DialogResult.OK;
        }

        /// <summary>
        /// OK (runs Ok, which closes the box when the values are good) and Cancel, at the bottom.
        /// </summary>
        public static void AddButtons(Form Box, EventHandler Ok)
        {
            Button OkButton = new Button();
            OkButton.Text = "OK";
            OkButton.Name = "OK";
            OkButton.SetBounds(170, 110, 80, 26);
            // The OK button has no DialogResult of its own, unlike Cancel. Clicking it, or
            // pressing Enter since it is the AcceptButton, only runs Ok, so the dialog closes only
            // when that handler sets DialogResult.
            OkButton.Click += Ok;
            Button CancelButton = new Button();
            CancelButton.Text = "Cancel";
            CancelButton.DialogResult = DialogResult.Cancel;
            CancelButton.SetBounds(260, 110, 80, 26);
            Box.Controls.AddRange(new Control[] { OkButton, CancelButton });
            Box.AcceptButton = OkButton;
            Box.CancelButton = CancelButton;
            // The size and button positions are fixed, so every dialog must fit its own controls
            // above y = 110.
            Box.ClientSize = new Size(350, 146);
            Box.FormBorderStyle = FormBorderStyle.FixedDialog;
            Box.StartPosition = FormStartPosition.CenterParent;
            Box.MaximizeBox = false;
            Box.MinimizeBox = false;
        }

        private PerfListItem m_Item;
        private CounterPanel m_Panel;
        private ComboBox m_Scale;
    }

    /// <summary>
    /// Sets the graph's vertical maximum, its sampling period and its grid.
    /// </summary>
    public class GraphProperty : Form
    {
        public GraphProperty(CounterPanel Panel)
        {
            m_Panel = Panel;
            Text = "Graph Properties";
            // Field clamps the panel's current value into range. A maximum of 0 shows as 1 and an
            // interval of 50 shows as 100, and pressing OK writes the clamped value back.
            m_Maximum = Field("Vertical maximum :", 10, 1, 1000000000, (decimal)Panel.Maximum);
            m_Interval = Field("Update interval (ms) :", 40, 100, 60000, Panel.Interval);
            m_Grid = new CheckBox();
            m_Grid.Text = "Grid";
            m_Grid.Checked = Panel.Grid;
            m_Grid.SetBounds(10, 70, 150, 22);
            Controls.Add(m_Grid);
            ItemProperty.AddButtons(this, new EventHandler(OkClick));
        }

        private NumericUpDown Field(string Caption, int Top, decimal Min, decimal Max, decimal Value)
        {
            Label Text = new Label();
            Text.Text = Caption;
            Text.SetBounds(10, Top + 2, 150, 20);
            NumericUpDown Number = new NumericUpDown();
            Number.Minimum = Min;
            Number.Maximum = Max;
            // Clamping is needed because NumericUpDown.Value throws when given a value outside
            // Minimum and Maximum.
            Number.Value = Math.Max(Min, Math.Min(Max, Value));
            Number.SetBounds(170, Top, 120, 20);
            Controls.AddRange(new Control[] { Text, Number });
            return Number;
        }

        private void OkClick(object sender, EventArgs e)
        {
            // No checks are needed here, because the number boxes already hold their values within
            // the ranges set in the constructor.
            m_Panel.Maximum = (double)m_Maximum.Value;
            m_Panel.Interval = (int)m_Interval.Value;
            m_Panel.Grid = m_Grid.Checked;
            DialogResult = DialogResult.OK;
        }

        private CounterPanel m_Panel;
        private NumericUpDown m_Maximum;
        private NumericUpDown m_Interval;
        private CheckBox m_Grid;
    }

    /// <summary>
    /// The program's name and what it does.
    /// </summary>
    public class About : Form
    {
        public About()
        {
            Text = "About";
            Label Info = new Label();
            Info.Text = "Performance Monitor\n\nBrowses the system's performance counters, graphs the checked ones and records their values to a file.";
            Info.SetBounds(10, 10, 330, 80);
            Controls.Add(Info);
            // The OK handler only sets DialogResult. The next line removes the Cancel button that
            // AddButtons created, locating it through the form's CancelButton property.
            ItemProperty.AddButtons(this, delegate { DialogResult = DialogResult.OK; });
            Controls.Remove(CancelButton as Control);
        }
    }
}
