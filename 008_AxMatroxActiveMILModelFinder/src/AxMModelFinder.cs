/*
 * Wraps the model finder control for a form host. AttachInterfaces stores the control's interface
 * in ocx, and every property and method forwards to ocx after a null check. Control events reach
 * ResultsModified subscribers through an AxMModelFinderEventMulticaster connected in CreateSink. A
 * caller sets Image, works through Models, calls Preprocess and then Find, and reads Results. The
 * wrapper holds no state beyond the control reference, the event connection and the handler list.
 */
namespace AxMatrox.ActiveMIL.ModelFinder
{
    using System;
    using System.ComponentModel;
    using System.Windows.Forms;
    using System.Runtime.InteropServices;
    using Matrox.ActiveMIL.ModelFinder;


    /// <summary>
    /// Hosts the model finder control on a form. It exposes the members the example programs use;
    /// each one forwards to the control once AttachInterfaces has run.
    /// </summary>
    [ClsidAttribute("{7991bcb1-1735-4699-a3ff-90590f019281}")]
    [DesignTimeVisibleAttribute(true)]
    public class AxMModelFinder : AxMatrox.ActiveMIL.ActiveXContainer
    {

        /// <summary>
        /// Stays null if the control never attached or the cast failed. In that case every member
        /// throws instead of forwarding.
        /// </summary>
        private Matrox.ActiveMIL.ModelFinder.IModelFinderControl ocx;

        private AxMModelFinderEventMulticaster eventMulticaster;

        /// <summary>
        /// Disconnected in DetachSink. If CreateSink failed, it is null; Disconnect then throws,
        /// and the catch swallows the exception.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;

        private System.EventHandler resultsModifiedHandlers;

        public AxMModelFinder() :
                base("7991bcb1-1735-4699-a3ff-90590f019281")
        {
            // Because AboutBox is registered here, the about-box request also fails with
            // InvalidActiveXStateException when the control is not attached.
            SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
        }

        /// <summary>
        /// The image the models are searched in.
        /// </summary>
        [DispId(7)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual object Image
        {
            get
            {
                if ((ocx == null))
                {
                    // The exception carries the member name and whether the access was a get, a
                    // set or a method call, so the failing access can be told apart.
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
                // The value goes to the control unchanged; the wrapper checks no type.
                ocx.Image = value;
            }
        }

        /// <summary>
        /// Models and Results have only getters, so callers cannot replace them through this
        /// wrapper; they can only use the objects the control returns.
        /// </summary>
        [DispId(9)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual Matrox.ActiveMIL.ModelFinder.ModelFinderModels Models
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Models", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Models;
            }
        }

        [DispId(10)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual Matrox.ActiveMIL.ModelFinder.ModelFinderResults Results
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

        public event System.EventHandler ResultsModified
        {
            // Synchronized locks the wrapper instance during add and remove, so parallel
            // subscriptions do not overwrite each other's combined delegate.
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
        /// Prepares the models for a search; Find uses what this step computed.
        /// </summary>
        public virtual void Preprocess()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Preprocess", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Preprocess();
        }

        /// <summary>
        /// The wrapper does not enforce calling Preprocess first. It only checks ocx and forwards,
        /// so the order is left to the caller and the control.
        /// </summary>
        public virtual void Find()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Find", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Find();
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
                eventMulticaster = new AxMModelFinderEventMulticaster(this);
                // Any failure here, such as a null ocx, is swallowed and leaves cookie null.
                // ResultsModified is then never raised, while property and method calls still
                // forward normally.
                cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(Matrox.ActiveMIL.ModelFinder.IModelFinderEvents));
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
                // A control object without IModelFinderControl makes this cast throw; the catch
                // leaves ocx null.
                ocx = ((Matrox.ActiveMIL.ModelFinder.IModelFinderControl)(GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }

        internal void RaiseOnResultsModified(object sender, EventArgs e)
        {
            // The test covers the case where no handler was ever added, or all were removed,
            // because Delegate.Remove on the last handler yields null.
            if (resultsModifiedHandlers != null)
            {
                resultsModifiedHandlers(sender, e);
            }
        }
    }
}
