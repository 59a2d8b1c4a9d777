/*
 * Wraps the metrology control for a form host. AttachInterfaces stores the control's interface in
 * ocx, and every property and method forwards to ocx after a null check that throws
 * InvalidActiveXStateException. Control events reach ResultsModified subscribers through an
 * AxMMetrologyEventMulticaster connected in CreateSink. A caller sets Image, works through
 * Features and Tolerances, calls Calculate, then reads Results.
 */
namespace AxMatrox.ActiveMIL.Metrology
{
    using System;
    using System.ComponentModel;
    using System.Windows.Forms;
    using System.Runtime.InteropServices;
    using Matrox.ActiveMIL.Metrology;


    /// <summary>
    /// Hosts the metrology control on a form. It exposes the members the example programs use;
    /// each one forwards to the control once AttachInterfaces has run.
    /// </summary>
    [ClsidAttribute("{b247333c-5770-42a4-93dd-55d94988601d}")]
    [DesignTimeVisibleAttribute(true)]
    public class AxMMetrology : AxMatrox.ActiveMIL.ActiveXContainer
    {

        /// <summary>
        /// Every member below tests this before forwarding. If the cast in AttachInterfaces fails,
        /// it stays null and each call on the wrapper throws.
        /// </summary>
        private Matrox.ActiveMIL.Metrology.IMetrologyControl ocx;

        private AxMMetrologyEventMulticaster eventMulticaster;

        /// <summary>
        /// Holds the connection made in CreateSink so that DetachSink can disconnect it. If
        /// CreateSink failed, it stays null, and the resulting exception in DetachSink is
        /// swallowed.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// Null while nobody is subscribed. The add and remove accessors replace it with a newly
        /// combined delegate instead of changing it in place.
        /// </summary>
        private System.EventHandler resultsModifiedHandlers;

        public AxMMetrology() :
                base("b247333c-5770-42a4-93dd-55d94988601d")
        {
            // Registering AboutBox here means the about-box request takes the same ocx null check
            // and throws when the control is not attached.
            SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
        }

        /// <summary>
        /// The image the features are measured in.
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
                // Any object is passed on unchanged; the wrapper does no type check, so the
                // control alone decides what it accepts as an image.
                ocx.Image = value;
            }
        }

        /// <summary>
        /// Read after Calculate: the features found and the tolerances evaluated.
        /// </summary>
        [DispId(10)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual Matrox.ActiveMIL.Metrology.MetrologyResults Results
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
        /// Hidden serialization and Browsable(false) keep these control-backed properties out of
        /// designer-generated code and the property grid, where reading them before the control is
        /// attached would throw.
        /// </summary>
        [DispId(20)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual Matrox.ActiveMIL.Metrology.MetrologyFeatures Features
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Features", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Features;
            }
        }

        [DispId(30)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual Matrox.ActiveMIL.Metrology.MetrologyTolerances Tolerances
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Tolerances", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Tolerances;
            }
        }

        /// <summary>
        /// Synchronized accessors lock the wrapper instance, so concurrent subscribe and
        /// unsubscribe calls do not lose a handler while the delegate is rebuilt.
        /// </summary>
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
                // Removing a handler that was never added leaves the list unchanged. Removing the
                // last one sets the field back to null.
                resultsModifiedHandlers = ((System.EventHandler)(System.Delegate.Remove(resultsModifiedHandlers, value)));
            }
        }

        /// <summary>
        /// Measures and constructs the features, then evaluates the tolerances, into Results.
        /// </summary>
        public virtual void Calculate()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Calculate", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Calculate();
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
                eventMulticaster = new AxMMetrologyEventMulticaster(this);
                // If the connection cannot be made, for instance because ocx is null, the
                // exception is swallowed and cookie stays null, so ResultsModified is never
                // raised.
                cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(Matrox.ActiveMIL.Metrology.IMetrologyEvents));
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
                // The cast throws if the object from GetOcx lacks IMetrologyControl; the catch
                // then leaves ocx null.
                ocx = ((Matrox.ActiveMIL.Metrology.IMetrologyControl)(GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }

        internal void RaiseOnResultsModified(object sender, EventArgs e)
        {
            if (resultsModifiedHandlers != null)
            {
                // sender and e are passed on as received, so handlers see the sender the
                // multicaster supplies rather than this wrapper.
                resultsModifiedHandlers(sender, e);
            }
        }
    }
}
