// Stand-in for the imaging library's property pages: a plain dialog that lists the object's
// properties and lets the user change them.
using System.Drawing;
using System.Windows.Forms;

namespace AxMatrox.ActiveMIL
{
    internal static class PropertyPages
    {
        internal static void Show(object target, string caption)
        {
            using (var dialog = new Form { Text = string.IsNullOrEmpty(caption) ? "Properties" : caption, ClientSize = new Size(360, 400), StartPosition = FormStartPosition.CenterParent, MinimizeBox = false, MaximizeBox = false, ShowInTaskbar = false })
            {
                var ok = new Button { Text = "OK", DialogResult = DialogResult.OK, Dock = DockStyle.Bottom };
                dialog.Controls.Add(new PropertyGrid { SelectedObject = target, Dock = DockStyle.Fill, ToolbarVisible = false });
                dialog.Controls.Add(ok);
                dialog.AcceptButton = ok;
                dialog.ShowDialog();
            }
        }
    }
}
