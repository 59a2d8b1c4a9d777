namespace AxMatrox.ActiveMIL.EdgeFinder
{
    using System;
    using System.ComponentModel;
    using System.Windows.Forms;
    using System.Runtime.InteropServices;
    using Matrox.ActiveMIL.EdgeFinder;


    /// <summary>
    /// Hosts the edge finder control on a form. It exposes the members the example programs use;
    /// each one forwards to the control once AttachInterfaces has run.
    /// </summary>
    [ClsidAttribute("{ddb937a1-0d5c-48e4-b798-42fc14a150a9}")]
    [DesignTimeVisibleAttribute(true)]
    public class AxMEdgeFinder : AxMatrox.ActiveMIL.ActiveXContainer
    {

        /// <summary>
        /// Stays null until AttachInterfaces succeeds; every public member throws
        /// InvalidActiveXStateException while it is null.
        /// </summary>
        private Matrox.ActiveMIL.EdgeFinder.IEdgeFinderControl ocx;

        private AxMEdgeFinderEventMulticaster eventMulticaster;

        private AxHost.ConnectionPointCookie cookie;

        private System.EventHandler resultsModifiedHandlers;

        /// <summary>
        /// The GUID passed to the base must match the ClsidAttribute on the class, because AxHost
        /// creates the control from it.
        /// </summary>
        public AxMEdgeFinder() :
                base("ddb937a1-0d5c-48e4-b798-42fc14a150a9")
        {
            SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
        }

        [DispId(10)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual Matrox.ActiveMIL.EdgeFinder.EdgeResults Results
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Results", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Results;
            }
        }

        /// <summary>
        /// The image whose edges Calculate extracts.
        /// </summary>
        [DispId(8)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual object Image
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Image", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Image;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Image", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Image = value;
            }
        }

        /// <summary>
        /// The filters ApplyFilter takes by position.
        /// </summary>
        [DispId(0x22)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual Matrox.ActiveMIL.EdgeFinder.EdgeFilters Filters
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Filters", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Filters;
            }
        }

        public event System.EventHandler ResultsModified
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                resultsModifiedHandlers = ((System.EventHandler)(System.Delegate.Combine(resultsModifiedHandlers, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                resultsModifiedHandlers = ((System.EventHandler)(System.Delegate.Remove(resultsModifiedHandlers, value)));
            }
        }

        /// <summary>
        /// Extracts the edges of the image into Results.
        /// </summary>
        public virtual void Calculate()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Calculate", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Calculate();
        }

        /// <summary>
        /// Applies the filter at the given position of the Filters collection to Results; with
        /// cumulative true it filters what earlier filters left.
        /// </summary>
        public virtual void ApplyFilter(int index, bool cumulative)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ApplyFilter", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.ApplyFilter(index, cumulative);
        }

        public virtual void AboutBox()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.AboutBox();
        }

        /// <summary>
        /// Connects the control's event interface to the multicaster so control events reach
        /// RaiseOnResultsModified; if connecting fails, events are absent but the form still loads.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                eventMulticaster = new AxMEdgeFinderEventMulticaster(this);
                cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(Matrox.ActiveMIL.EdgeFinder.IEdgeFinderEvents));
            }
            catch (System.Exception)
            {
            }
        }

        protected override void DetachSink()
        {
            try
            {
                cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// AxHost calls this once the control exists; ocx is set only here.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                ocx = ((Matrox.ActiveMIL.EdgeFinder.IEdgeFinderControl)(GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Called by the multicaster when the control reports modified results; sender and e are
        /// forwarded unchanged.
        /// </summary>
        internal void RaiseOnResultsModified(object sender, EventArgs e)
        {
            if (resultsModifiedHandlers != null)
            {
                resultsModifiedHandlers(sender, e);
            }
        }
    }
}
