/*
 * Hosts an ActiveX measurement control in Windows Forms and exposes its properties, methods and
 * one event through a typed wrapper. AttachInterfaces casts the hosted object to
 * IMeasurementControl and stores it in ocx. Every property and method then checks ocx and forwards
 * the call to it, throwing InvalidActiveXStateException while ocx is null. Events travel the other
 * way: CreateSink connects an AxMMeasurementEventMulticaster to the control's IMeasurementEvents
 * connection point, and RaiseOnResultsModified passes its arguments on to handlers added through
 * ResultsModified. DetachSink later disconnects that connection through the stored cookie.
 */
namespace AxMatrox.ActiveMIL.Measurement
{

    #pragma warning disable 1591

    /// <summary>
    /// DesignTimeVisible lets the wrapper appear on design surfaces, and ClsidAttribute names the
    /// COM class that is created. The same class id is passed again to the base constructor below.
    /// </summary>
    [System.ComponentModel.DesignTimeVisible(true)]
    [System.Windows.Forms.AxHost.ClsidAttribute("{242F02F6-A862-11d1-9F0D-00608CC9F9FB}")]
    public class AxMMeasurement : AxMatrox.ActiveMIL.ActiveXContainer
    {
        /// <summary>
        /// The string handed to the base constructor is the ClsidAttribute value in lower case
        /// without braces, so the two must be edited together. SetAboutBoxDelegate routes the
        /// host's about-box request to AboutBox, which throws until ocx is attached.
        /// </summary>
        public AxMMeasurement() : base("242f02f6-a862-11d1-9f0d-00608cc9f9fb")
        {
            this.SetAboutBoxDelegate(new System.Windows.Forms.AxHost.AboutBoxDelegate(this.AboutBox));
        }

/// <summary>
/// MilID is read-only here and read from the control on every access, with nothing cached in the
/// wrapper. Hidden serialization keeps the designer from writing it into generated form code.
/// </summary>
[System.ComponentModel.Bindable(true), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(1)]
public virtual int MilID {
get {
    if ((this.ocx == null)) {
        throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MilID", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
    }
    return this.ocx.MilID;
}
}
/// <summary>
/// The getter and setter both go straight to the control, so the wrapper stores no copy. Setting
/// this before ocx is attached throws instead of being remembered for later.
/// </summary>
[System.ComponentModel.Bindable(true), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(3)]
public virtual bool AutomaticAllocation {
get {
    if ((this.ocx == null)) {
        throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutomaticAllocation", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
    }
    return this.ocx.AutomaticAllocation;
}
set {
    if ((this.ocx == null)) {
        throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutomaticAllocation", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
    }
    this.ocx.AutomaticAllocation = value;
}
}
/// <summary>
/// PropertyValidation has the same shape as AutomaticAllocation: a live read and write on the
/// control, guarded by the null check on ocx.
/// </summary>
[System.ComponentModel.Bindable(true), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(4)]
public virtual bool PropertyValidation {
get {
    if ((this.ocx == null)) {
        throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PropertyValidation", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
    }
    return this.ocx.PropertyValidation;
}
set {
    if ((this.ocx == null)) {
        throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PropertyValidation", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
    }
    this.ocx.PropertyValidation = value;
}
}
/// <summary>
/// IsAllocated has no setter, so only the control can change it, for example through Allocate or
/// Free below.
/// </summary>
[System.ComponentModel.Bindable(true), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(5)]
public virtual bool IsAllocated {
get {
    if ((this.ocx == null)) {
        throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IsAllocated", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
    }
    return this.ocx.IsAllocated;
}
}
/// <summary>
/// Browsable(false) hides Markers from the property grid. The getter returns whatever object the
/// control gives back, without wrapping it.
/// </summary>
[System.ComponentModel.Browsable(false), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(6)]
public virtual Matrox.ActiveMIL.Measurement.MeasurementMarkers Markers {
get {
    if ((this.ocx == null)) {
        throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Markers", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
    }
    return this.ocx.Markers;
}
}
/// <summary>
/// Results and the two collection-like properties after it follow the same read-only,
/// hidden-from-the-grid pattern as Markers.
/// </summary>
[System.ComponentModel.Browsable(false), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(7)]
public virtual Matrox.ActiveMIL.Measurement.MeasurementResults Results {
get {
    if ((this.ocx == null)) {
        throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Results", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
    }
    return this.ocx.Results;
}
}
/// <summary>
/// OwnerSystem is typed as object, so any value is passed to the control unchanged. The wrapper
/// does no type check; the control decides what it accepts.
/// </summary>
[System.ComponentModel.Browsable(false), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(8)]
public virtual object OwnerSystem {
get {
    if ((this.ocx == null)) {
        throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OwnerSystem", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
    }
    return this.ocx.OwnerSystem;
}
set {
    if ((this.ocx == null)) {
        throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OwnerSystem", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
    }
    this.ocx.OwnerSystem = value;
}
}
/// <summary>
/// Image is also an untyped object that goes through unchanged in both directions. It pairs with
/// ImageName further down, which is the string-typed, bindable counterpart.
/// </summary>
[System.ComponentModel.Browsable(false), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(9)]
public virtual object Image {
get {
    if ((this.ocx == null)) {
        throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Image", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
    }
    return this.ocx.Image;
}
set {
    if ((this.ocx == null)) {
        throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Image", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
    }
    this.ocx.Image = value;
}
}
[System.ComponentModel.Browsable(false), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(10)]
public virtual Matrox.ActiveMIL.Measurement.MeasurementList MeasurementList {
get {
    if ((this.ocx == null)) {
        throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MeasurementList", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
    }
    return this.ocx.MeasurementList;
}
}
[System.ComponentModel.Browsable(false), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(11)]
public virtual Matrox.ActiveMIL.Measurement.MeasurementPixelAspectRatio PixelAspectRatio {
get {
    if ((this.ocx == null)) {
        throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PixelAspectRatio", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
    }
    return this.ocx.PixelAspectRatio;
}
}
/// <summary>
/// ScriptText can be read and written. Script, just below, can only be read.
/// </summary>
[System.ComponentModel.Browsable(false), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(19)]
public virtual string ScriptText {
get {
    if ((this.ocx == null)) {
        throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ScriptText", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
    }
    return this.ocx.ScriptText;
}
set {
    if ((this.ocx == null)) {
        throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ScriptText", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
    }
    this.ocx.ScriptText = value;
}
}
[System.ComponentModel.Browsable(false), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(20)]
public virtual object Script {
get {
    if ((this.ocx == null)) {
        throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Script", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
    }
    return this.ocx.Script;
}
}
/// <summary>
/// OwnerSystemName is the bindable string form next to the object-typed OwnerSystem. Both are
/// separate calls on the control.
/// </summary>
[System.ComponentModel.Bindable(true), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(22)]
public virtual string OwnerSystemName {
get {
    if ((this.ocx == null)) {
        throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OwnerSystemName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
    }
    return this.ocx.OwnerSystemName;
}
set {
    if ((this.ocx == null)) {
        throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OwnerSystemName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
    }
    this.ocx.OwnerSystemName = value;
}
}
[System.ComponentModel.Bindable(true), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(23)]
public virtual string ImageName {
get {
    if ((this.ocx == null)) {
        throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ImageName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
    }
    return this.ocx.ImageName;
}
set {
    if ((this.ocx == null)) {
        throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ImageName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
    }
    this.ocx.ImageName = value;
}
}
/// <summary>
/// The custom accessors keep handlers in the private resultsModified delegate.
/// MethodImplOptions.Synchronized locks on the wrapper instance, so concurrent add and remove calls
/// cannot lose a handler.
/// </summary>
public event System.EventHandler ResultsModified {
[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
  add {
    resultsModified += value;
}
[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
  remove {
    resultsModified -= value;
}
}
/// <summary>
/// AboutBox is also the target of the delegate registered in the constructor.
/// </summary>
public virtual void AboutBox() {
if ((this.ocx == null)) {
throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutBox", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
}
this.ocx.AboutBox();
}
/// <summary>
/// The two Name_Deprecated overloads are split by direction: this one passes a string into the
/// control, and the parameterless one returns the control's string.
/// </summary>
public virtual void Name_Deprecated(string retval) {
if ((this.ocx == null)) {
throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Name_Deprecated", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
}
this.ocx.Name_Deprecated(retval);
}
public virtual string Name_Deprecated() {
if ((this.ocx == null)) {
throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Name_Deprecated", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
}
string retval = this.ocx.Name_Deprecated();
return retval;
}
public virtual void Allocate() {
if ((this.ocx == null)) {
throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Allocate", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
}
this.ocx.Allocate();
}
public virtual void Free() {
if ((this.ocx == null)) {
throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Free", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
}
this.ocx.Free();
}
/// <summary>
/// Inquire returns object, so callers must cast the result to the type that fits the constant they
/// asked for.
/// </summary>
public virtual object Inquire(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants paramToInquire) {
if ((this.ocx == null)) {
throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Inquire", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
}
object retval = this.ocx.Inquire(paramToInquire);
return retval;
}
public virtual void Control(Matrox.ActiveMIL.Measurement.MeasInquireAndControlConstants controlType, object controlValue) {
if ((this.ocx == null)) {
throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Control", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
}
this.ocx.Control(controlType, controlValue);
}
/// <summary>
/// The parameterless overload always passes one fixed value to ocx.Modified. The int overload below
/// forwards whatever modification type the caller gives.
/// </summary>
public virtual void Modified() {
if ((this.ocx == null)) {
throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Modified", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
}
this.ocx.Modified(268435456);
}
public virtual void Modified(int modificationType) {
if ((this.ocx == null)) {
throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Modified", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
}
this.ocx.Modified(modificationType);
}
/// <summary>
/// The parameterless Calculate uses indices 1 and 2. For example, Calculate() behaves exactly like
/// Calculate(1, 2).
/// </summary>
public virtual void Calculate() {
if ((this.ocx == null)) {
throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Calculate", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
}
this.ocx.Calculate(1, 2);
}
public virtual void Calculate(int index1, int index2) {
if ((this.ocx == null)) {
throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Calculate", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
}
this.ocx.Calculate(index1, index2);
}
/// <summary>
/// The parameterless FindMarker always uses index 1, the same as FindMarker(1).
/// </summary>
public virtual void FindMarker() {
if ((this.ocx == null)) {
throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FindMarker", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
}
this.ocx.FindMarker(1);
}
public virtual void FindMarker(int index) {
if ((this.ocx == null)) {
throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FindMarker", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
}
this.ocx.FindMarker(index);
}
/// <summary>
/// Unlike the other default overloads, this one calls the control through reflection on the
/// IMeasurementControl interface type instead of calling ocx directly. Exceptions thrown by the
/// control therefore come out wrapped in TargetInvocationException.
/// </summary>
public virtual void ShowPropertyPages() {
if ((this.ocx == null)) {
throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowPropertyPages", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
}
// Default arguments, in the order of the four-parameter overload: a fixed pages value cast to
// MeasPropertyPagesConstants, an empty caption, a parent window handle of 0, and reserved set to
// true.
object[] paramsArray = new object[] {
((Matrox.ActiveMIL.Measurement.MeasPropertyPagesConstants)(16777215)),
"",
((int)(0)),
true};
System.Type targetType = typeof(Matrox.ActiveMIL.Measurement.IMeasurementControl);
// GetMethod looks the method up by name alone. If the interface ever gained a second
// ShowPropertyPages overload, this lookup would throw AmbiguousMatchException.
System.Reflection.MethodInfo methodInfo = targetType.GetMethod("ShowPropertyPages");
methodInfo.Invoke(this.ocx, paramsArray);
}
public virtual void ShowPropertyPages(Matrox.ActiveMIL.Measurement.MeasPropertyPagesConstants pages, string caption, int hWndParent, bool reserved) {
if ((this.ocx == null)) {
throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowPropertyPages", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
}
this.ocx.ShowPropertyPages(pages, caption, hWndParent, reserved);
}
/// <summary>
/// Returns the control's answer for the given property name; the wrapper itself performs no check
/// on the name.
/// </summary>
public virtual bool CanChangePropertyNow(string propertyName) {
if ((this.ocx == null)) {
throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CanChangePropertyNow", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
}
bool retval = this.ocx.CanChangePropertyNow(propertyName);
return retval;
}
        /// <summary>
        /// Builds the event multicaster and connects it to the control's IMeasurementEvents
        /// connection point. Any exception is swallowed, which leaves cookie unset, and
        /// ResultsModified handlers then never fire.
        /// </summary>
        protected override void CreateSink()
        {
            try {
                eventMulticaster = new AxMMeasurementEventMulticaster(this);
                cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, eventMulticaster, typeof(Matrox.ActiveMIL.Measurement.IMeasurementEvents));
            }
            catch (System.Exception) {
            }
        }

        /// <summary>
        /// Disconnects the event sink. If CreateSink failed, cookie is null, and the resulting
        /// exception is caught here as well.
        /// </summary>
        protected override void DetachSink()
        {
            try {
                cookie.Disconnect();
            }
            catch (System.Exception ) {
            }
        }

        /// <summary>
        /// Stores the hosted object as IMeasurementControl. If the cast throws, the exception is
        /// swallowed and ocx stays null, so every member above then throws
        /// InvalidActiveXStateException.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try {
                this.ocx = ((Matrox.ActiveMIL.Measurement.IMeasurementControl)(this.GetOcx()));
            }
            catch (System.Exception) {
            }
        }

        /// <summary>
        /// Forwards sender and e unchanged to the registered handlers, and does nothing when none
        /// are attached.
        /// </summary>
        internal void RaiseOnResultsModified(object sender, System.EventArgs e)
        {
            if ((this.resultsModified != null)) {
                this.resultsModified(sender, e);
            }
        }

        /// <summary>
        /// ocx is null until AttachInterfaces succeeds, and all forwarding members test it first.
        /// eventMulticaster and cookie are set together in CreateSink, and cookie is used again in
        /// DetachSink.
        /// </summary>
        private Matrox.ActiveMIL.Measurement.IMeasurementControl ocx;
        private AxMMeasurementEventMulticaster eventMulticaster;
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
        private System.EventHandler resultsModified;
    }

    #pragma warning restore 1591
}
