// Stand-in for the imaging library's display and graphic context objects that programs make by
// name (Application.CreateObject): a display that paints its image into the window given by its
// handle, and a graphic context with a choice of font (the COM class MGraphicContext is in
// Interfaces.cs).
using System;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using AxMatrox.ActiveMIL;
using Matrox.ActiveMIL;

namespace AxMatrox.ActiveMIL
{
    public partial class AxMGraphicContext
    {
        /// <summary>The height in pixels of the text Text writes.</summary>
        internal float FontHeight = 12;

        public bool AutomaticAllocation { get; set; }

        /// <summary>The font of a graphic context made by name (MGraphicContext, see Interfaces.cs).</summary>
        GraFontConstants IGraphicContext.Font { get { return font; } set { font = value; FontHeight = 8 * (int)value; } }
        private GraFontConstants font = (GraFontConstants)1;
    }
}

namespace Matrox.ActiveMIL
{
    /// <summary>Display types; programs give them as numbers.</summary>
    public enum DispDisplayTypeConstants
    {
    }

    /// <summary>Fonts; programs give them as numbers (n: text n x 8 pixels high).</summary>
    public enum GraFontConstants
    {
    }

    [ProgId("MIL.Display")]
    public class MDisplay
    {
        private AxMImage image;
        private Control window;

        public bool AutomaticAllocation { get; set; }

        /// <summary>Allocated by itself, when automatic allocation is on, once it has a window; until Free.</summary>
        public bool IsAllocated { get; private set; }

        public DispDisplayTypeConstants DisplayType { get; set; }

        public object Image
        {
            get { return image; }
            set
            {
                if (image != null) image.PixelsChanged -= Repaint;
                image = value as AxMImage;
                if (image != null) image.PixelsChanged += Repaint;
                Repaint(this, EventArgs.Empty);
            }
        }

        /// <summary>The handle of the window the display paints its image into, from its top-left corner.</summary>
        public int UserWindow
        {
            get { return window == null ? 0 : window.Handle.ToInt32(); }
            set
            {
                if (window != null) window.Paint -= Paint;
                window = Control.FromHandle(new IntPtr(value));
                if (window != null) window.Paint += Paint;
                if (window != null && AutomaticAllocation) IsAllocated = true;
                Repaint(this, EventArgs.Empty);
            }
        }

        public void Free()
        {
            if (window != null) window.Paint -= Paint;
            IsAllocated = false;
        }

        private void Repaint(object sender, EventArgs e)
        {
            if (window == null || !window.IsHandleCreated) return;
            if (window.InvokeRequired) window.BeginInvoke(new MethodInvoker(window.Invalidate));
            else window.Invalidate();
        }

        private void Paint(object sender, PaintEventArgs e)
        {
            if (!IsAllocated || image == null || !image.IsAllocated) return;
            using (var bitmap = AxMDisplay.Render(image))
                e.Graphics.DrawImageUnscaled(bitmap, 0, 0);
        }
    }

}
