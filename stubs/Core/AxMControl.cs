// Stand-in for the ActiveX hosting of the imaging library's core controls: a plain Windows Forms
// control, so the designer code (BeginInit/EndInit, Location, Size, Visible, OcxState) runs as written.
using System.ComponentModel;
using System.Windows.Forms;

namespace AxMatrox.ActiveMIL
{
    public class AxMControl : Control, ISupportInitialize
    {
        /// <summary>Kept for the designer code; the state it held is set in InitializeComponent.</summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        /// <summary>The object behind the control: the control itself.</summary>
        public object GetOcx() { return this; }

        public virtual void BeginInit() { }

        public virtual void EndInit() { }
    }
}
