/*
 * Hosts a pattern-matching ActiveX control in Windows Forms and forwards each property and public
 * method to the control through the ocx interface field. That field is set in AttachInterfaces by
 * casting the result of GetOcx(); until that succeeds, each forwarding member throws
 * AxHost.InvalidActiveXStateException naming the member and the kind of access. CreateSink
 * connects an AxMPatternMatchingEventMulticaster built around this instance to the control's
 * IPatternMatchingEvents connection point and keeps the returned cookie, which DetachSink later
 * disconnects. ResultsModified subscriptions are stored in a private delegate field that
 * RaiseOnResultsModified invokes. Several parameterless overloads fill in fixed arguments before
 * making the same call as their full overloads.
 */
namespace AxMatrox.ActiveMIL.PatternMatching
{
    using System;
    using System.ComponentModel;
    using System.Windows.Forms;
    using System.Runtime.InteropServices;
    using Matrox.ActiveMIL.PatternMatching;
    
    
    /// <summary>
    /// The CLSID here is the same one the constructor passes to the base class, so the attribute
    /// and the created control refer to the same COM class.
    /// </summary>
    [ClsidAttribute("{b1599d66-a7ca-11d1-9f0c-00608cc9f9fb}")]
    [DesignTimeVisibleAttribute(true)]
    public class AxMPatternMatching : AxMatrox.ActiveMIL.ActiveXContainer
    {
        
        /// <summary>
        /// Typed interface to the hosted control; it stays null until AttachInterfaces succeeds,
        /// and every forwarding member tests it first.
        /// </summary>
        private Matrox.ActiveMIL.PatternMatching.IPatternMatchingControl ocx;
        
        /// <summary>
        /// Sink object created in CreateSink and given this instance, so control events can reach
        /// this wrapper's handlers.
        /// </summary>
        private AxMPatternMatchingEventMulticaster eventMulticaster;
        
        /// <summary>
        /// Handle for the event connection made in CreateSink; DetachSink uses it to disconnect
        /// that sink.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// Combined ResultsModified subscribers; null when nobody is subscribed, because
        /// Delegate.Remove returns null once the last handler is removed.
        /// </summary>
        private System.EventHandler resultsModifiedHandlers;

        /// <summary>
        /// Passes the CLSID without braces to the base constructor, which matches the
        /// ClsidAttribute value on the class.
        /// </summary>
        public AxMPatternMatching() : 
                base("b1599d66-a7ca-11d1-9f0c-00608cc9f9fb")
        {
            // Registers this class's AboutBox method through a delegate passed to the base class.
            SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
        }
        
        /// <summary>
        /// Hidden serialization keeps the designer from writing this value into generated form
        /// code, and the DispId matches the member's dispatch ID on the control; every property
        /// below follows the same check-then-forward pattern.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(2)]
        [Bindable(BindableSupport.Yes)]
        public virtual bool AutomaticAllocation
        {
            get
            {
                // Reading or writing before the control's interface is attached fails with the
                // property name and PropertyGet or PropertySet, not with a NullReferenceException.
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("AutomaticAllocation", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.AutomaticAllocation;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("AutomaticAllocation", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.AutomaticAllocation = value;
            }
        }
        
        [DispId(3)]
        [Bindable(BindableSupport.Yes)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool PropertyValidation
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PropertyValidation", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.PropertyValidation;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PropertyValidation", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.PropertyValidation = value;
            }
        }
        
        /// <summary>
        /// Read-only: only a getter is exposed, so the allocation state can be read here but is
        /// changed only through Allocate and Free.
        /// </summary>
        [Bindable(BindableSupport.Yes)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(4)]
        public virtual bool IsAllocated
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("IsAllocated", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.IsAllocated;
            }
        }

        /// <summary>
        /// Browsable(false) hides this object-typed property from the property grid, while code can
        /// still read and assign it.
        /// </summary>
        [Browsable(false)]
        [DispId(5)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual object OwnerSystem
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("OwnerSystem", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.OwnerSystem;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("OwnerSystem", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.OwnerSystem = value;
            }
        }
        
        [DispId(6)]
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
        /// Read-only; returns the control's model collection as given by the ocx interface.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(7)]
        [Browsable(false)]
        public virtual Matrox.ActiveMIL.PatternMatching.PatternMatchingModels Models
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
        
        /// <summary>
        /// Read-only; returns the control's results collection as given by the ocx interface.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(8)]
        [Browsable(false)]
        public virtual Matrox.ActiveMIL.PatternMatching.PatternMatchingResults Results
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
        
        [Bindable(BindableSupport.Yes)]
        [DispId(9)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool MultipleModelMode
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MultipleModelMode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.MultipleModelMode;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MultipleModelMode", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.MultipleModelMode = value;
            }
        }
        
        /// <summary>
        /// String form paired with the read-only Script object property below; both go straight to
        /// the control.
        /// </summary>
        [Browsable(false)]
        [DispId(15)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string ScriptText
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ScriptText", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.ScriptText;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ScriptText", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.ScriptText = value;
            }
        }
        
        /// <summary>
        /// Getter only, so the script object can be read here but cannot be replaced through this
        /// wrapper.
        /// </summary>
        [Browsable(false)]
        [DispId(16)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual object Script
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Script", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Script;
            }
        }

        /// <summary>
        /// Bindable string counterpart of the object-typed OwnerSystem property; each forwards to
        /// its own member on the control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Bindable(BindableSupport.Yes)]
        [DispId(18)]
        public virtual string OwnerSystemName
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("OwnerSystemName", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.OwnerSystemName;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("OwnerSystemName", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.OwnerSystemName = value;
            }
        }
        
        [DispId(19)]
        [Bindable(BindableSupport.Yes)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string ImageName
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ImageName", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.ImageName;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ImageName", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.ImageName = value;
            }
        }
        
        [Bindable(BindableSupport.Yes)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(20)]
        public virtual bool TargetCaching
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("TargetCaching", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.TargetCaching;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("TargetCaching", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.TargetCaching = value;
            }
        }
        
        /// <summary>
        /// Takes and returns the control's PatSearchModeConstants enumeration unchanged, so only
        /// that type's values can be passed.
        /// </summary>
        [Bindable(BindableSupport.Yes)]
        [DispId(22)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual Matrox.ActiveMIL.PatternMatching.PatSearchModeConstants SearchMode
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SearchMode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SearchMode;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SearchMode", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SearchMode = value;
            }
        }
        
        [Bindable(BindableSupport.Yes)]
        [DispId(23)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool SaveSumsEnabled
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SaveSumsEnabled", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SaveSumsEnabled;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SaveSumsEnabled", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SaveSumsEnabled = value;
            }
        }
        
        /// <summary>
        /// Custom accessors store subscribers in resultsModifiedHandlers instead of a
        /// compiler-generated field, so RaiseOnResultsModified can invoke them.
        /// </summary>
        public event System.EventHandler ResultsModified
        {
            // Synchronized makes add and remove lock on this instance, so concurrent subscriptions
            // cannot lose a handler during the read-combine-write of the field.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // Delegate.Combine on a null field returns value itself, so the first subscription
                // needs no special case.
                resultsModifiedHandlers = ((System.EventHandler)(System.Delegate.Combine(resultsModifiedHandlers, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                // Removing a handler that is not in the list leaves the field unchanged; removing
                // the last one sets it to null.
                resultsModifiedHandlers = ((System.EventHandler)(System.Delegate.Remove(resultsModifiedHandlers, value)));
            }
        }

        /// <summary>
        /// Setter-style overload: the value is handed to the control through its Name_Deprecated
        /// method taking a string.
        /// </summary>
        public virtual void Name_Deprecated(string retval)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Name_Deprecated", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Name_Deprecated(retval);
        }

        /// <summary>
        /// Getter-style overload returning the string that the control's parameterless
        /// Name_Deprecated produces.
        /// </summary>
        public virtual string Name_Deprecated()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Name_Deprecated", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnValue = ocx.Name_Deprecated();
            return returnValue;
        }
        
        /// <summary>
        /// Forwards to the control; afterwards IsAllocated reports the control's own allocation
        /// state.
        /// </summary>
        public virtual void Allocate()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Allocate", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Allocate();
        }
        
        /// <summary>
        /// Forwards to the control; like the other members, it throws if ocx was never attached.
        /// </summary>
        public virtual void Free()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Free", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Free();
        }

        /// <summary>
        /// Parameterless overload that always reports the fixed modification type 268435456; use
        /// the other overload to pass a different value.
        /// </summary>
        public virtual void Modified()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Modified", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Modified(268435456);
        }
        
        /// <summary>
        /// Passes the caller's modification type through without validation; the control interprets
        /// the number.
        /// </summary>
        public virtual void Modified(int modificationType)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Modified", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Modified(modificationType);
        }
        
        /// <summary>
        /// With no index supplied, the call goes through reflection so the optional argument can be
        /// sent as omitted.
        /// </summary>
        public virtual void FindModel()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("FindModel", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Type.Missing in the single argument slot makes COM interop treat the index as
            // omitted, so the control uses its own default.
            object[] args = new object[1];
            args[0] = Type.Missing;
            // The method is looked up by name on the interface type, and MethodInfo.Invoke runs it
            // on ocx with the argument array built above.
            System.Type t = typeof(Matrox.ActiveMIL.PatternMatching.IPatternMatchingControl);
            System.Reflection.MethodInfo m = t.GetMethod("FindModel");
            m.Invoke(ocx, args);
        }
        
        /// <summary>
        /// Forwards the index object as given; its accepted forms are decided by the control.
        /// </summary>
        public virtual void FindModel(object index)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("FindModel", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.FindModel(index);
        }
        
        /// <summary>
        /// Parameterless overload that always passes 1 as the index-or-range argument.
        /// </summary>
        public virtual void FindOrientation_Deprecated()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("FindOrientation_Deprecated", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.FindOrientation_Deprecated(1);
        }
        
        /// <summary>
        /// Passes the caller's index-or-range value through unchanged.
        /// </summary>
        public virtual void FindOrientation_Deprecated(int indexOrRange)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("FindOrientation_Deprecated", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.FindOrientation_Deprecated(indexOrRange);
        }
        
        /// <summary>
        /// Shows the property pages with a fixed set of arguments, invoked through reflection in
        /// the same way as parameterless FindModel.
        /// </summary>
        public virtual void ShowPropertyPages()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ShowPropertyPages", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Fixed arguments in the interface's parameter order: pages as the enumeration value
            // 16777215, an empty caption, 0 for the parent window handle and true for reserved.
            object[] args = new object[4];
            args[0] = ((Matrox.ActiveMIL.PatternMatching.PatPropertyPagesConstants)(16777215));
            args[1] = "";
            args[2] = 0;
            args[3] = true;
            System.Type t = typeof(Matrox.ActiveMIL.PatternMatching.IPatternMatchingControl);
            // Looks ShowPropertyPages up by name on the interface and invokes it on ocx with the
            // four arguments above.
            System.Reflection.MethodInfo m = t.GetMethod("ShowPropertyPages");
            m.Invoke(ocx, args);
        }
        
        /// <summary>
        /// Full overload: all four values go to the control unchanged, with the parent window
        /// passed as an int.
        /// </summary>
        public virtual void ShowPropertyPages(Matrox.ActiveMIL.PatternMatching.PatPropertyPagesConstants pages, string caption, int hWndParent, bool reserved)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ShowPropertyPages", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.ShowPropertyPages(pages, caption, hWndParent, reserved);
        }
        
        /// <summary>
        /// Also the method registered as the about-box delegate in the constructor, so that path
        /// throws as well if ocx is not attached.
        /// </summary>
        public virtual void AboutBox()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.AboutBox();
        }
        
        /// <summary>
        /// Returns the control's answer for the named property; the name is passed as given, with
        /// no check here.
        /// </summary>
        public virtual bool CanChangePropertyNow(string propertyName)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("CanChangePropertyNow", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue = ocx.CanChangePropertyNow(propertyName);
            return returnValue;
        }
        
        /// <summary>
        /// Any exception while building the multicaster or connecting it is caught and dropped, so
        /// on failure cookie can remain unset and no events arrive.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                // The multicaster gets this instance so the events it receives can be routed back
                // to this wrapper.
                eventMulticaster = new AxMPatternMatchingEventMulticaster(this);
                // Connects the multicaster to the control's IPatternMatchingEvents connection
                // point; ocx must already be set for this to succeed.
                cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(Matrox.ActiveMIL.PatternMatching.IPatternMatchingEvents));
            }
            catch (System.Exception)
            {
            }
        }
        
        /// <summary>
        /// Disconnects the sink made in CreateSink; if cookie was never set, the resulting
        /// exception is caught and ignored.
        /// </summary>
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
        /// Sets ocx, which every forwarding member needs; if GetOcx() fails or the cast fails, the
        /// exception is swallowed and ocx keeps its previous value.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                // A control object that does not implement IPatternMatchingControl raises
                // InvalidCastException here, which the catch below absorbs.
                ocx = ((Matrox.ActiveMIL.PatternMatching.IPatternMatchingControl)(GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Internal, so only code in this assembly can raise ResultsModified; the sender and
        /// arguments are passed to subscribers as received.
        /// </summary>
        internal void RaiseOnResultsModified(object sender, EventArgs e)
        {
            // With no subscribers the field is null and the call is skipped.
            if (resultsModifiedHandlers != null)
            {
                resultsModifiedHandlers(sender, e);
            }
        }
    }
}
