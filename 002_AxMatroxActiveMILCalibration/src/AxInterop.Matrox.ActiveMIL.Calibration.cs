/*
 * Exposes a COM calibration control as a Windows Forms control. Every property and method first
 * checks that the control's interface pointer is present, then forwards the call to it unchanged.
 * AttachInterfaces fills that pointer, CreateSink registers an event sink on it, and DetachSink
 * later ends that registration. A call made before attachment, or after a failed attachment,
 * therefore throws InvalidActiveXStateException rather than a null reference error. Results
 * computed by the control come back either as return values or through ref parameters. The single
 * event, ResultsModified, keeps its handlers in a private delegate field and fires them through
 * RaiseOnResultsModified.
 */
namespace AxMatrox.ActiveMIL.Calibration {


  /// <summary>
  /// The GUID in ClsidAttribute is the same string the constructor passes to the base class, so
  /// both point at one COM class; keep the two identical when editing either.
  /// DesignTimeVisible(true) lets designers list the control as a visible component.
  /// </summary>
  [System.ComponentModel.DesignTimeVisible(true), System.Windows.Forms.AxHost.ClsidAttribute("{a1592493-137d-11d3-aec0-006008ab3788}")]
  public class AxMCalibration : AxMatrox.ActiveMIL.ActiveXContainer {
    /// <summary>
    /// Interface pointer to the live control. It is null until AttachInterfaces succeeds, and every
    /// member tests it before forwarding, which is what turns early use into
    /// InvalidActiveXStateException.
    /// </summary>
    private Matrox.ActiveMIL.Calibration.ICalibrationControl ocx;
    /// <summary>
    /// Sink object that CreateSink hands to the connection point. It is constructed with a
    /// reference to this wrapper so that events it receives can be routed back here.
    /// </summary>
    private AxMatrox.ActiveMIL.Calibration.AxMCalibrationEventMulticaster eventMulticaster;
    /// <summary>
    /// Registration returned by ConnectionPointCookie. DetachSink calls Disconnect on it to stop
    /// event delivery. It stays null when CreateSink fails before the assignment completes.
    /// </summary>
    private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
    /// <summary>
    /// Backing delegate for ResultsModified. It is null while no handler is attached, and
    /// RaiseOnResultsModified checks for that case before invoking.
    /// </summary>
    private System.EventHandler onResultsModified;

    /// <summary>
    /// Passes the class GUID, without braces, to the base constructor. No interface pointer exists
    /// yet, so ocx is still null when construction ends.
    /// </summary>
    public AxMCalibration() : base("a1592493-137d-11d3-aec0-006008ab3788") {
      // Registers AboutBox as the about-box delegate. A designer's about-box command therefore
      // goes through the same ocx guard as any direct call.
      SetAboutBoxDelegate(new System.Windows.Forms.AxHost.AboutBoxDelegate(this.AboutBox));
    }

    /// <summary>
    /// Read-only, because only a getter is defined. DispId(1) ties the member to the COM dispatch
    /// id. Hidden serialization keeps the designer from writing a value into generated
    /// initialization code, so the value is always read from the live control at run time.
    /// </summary>
    [System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(1)]
    public virtual int MilID {
      // The guard names the property and PropertyGet, so the exception reports exactly which read
      // was attempted before the control was attached. Every member below repeats this guard with
      // its own name and invoke kind.
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MilID", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.MilID;
      }
    }

    /// <summary>
    /// Read/write flag. The setter performs no check of its own, so any validation of the value
    /// happens inside the wrapped control.
    /// </summary>
    [System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(3)]
    public virtual bool AutomaticAllocation {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutomaticAllocation", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.AutomaticAllocation;
      }
      // The setter's guard uses PropertySet, so the exception message identifies a write rather
      // than a read.
      set {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutomaticAllocation", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
        ocx.AutomaticAllocation = value;
      }
    }

    /// <summary>
    /// Read/write flag forwarded both ways. The wrapper keeps no copy, so each read asks the
    /// control again.
    /// </summary>
    [System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(4)]
    public virtual bool PropertyValidation {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PropertyValidation", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.PropertyValidation;
      }
      set {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PropertyValidation", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
        ocx.PropertyValidation = value;
      }
    }

    /// <summary>
    /// Read-only. There is no cached value, so the result reflects the control's state at the
    /// moment of the call.
    /// </summary>
    [System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(5)]
    public virtual bool IsAllocated {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IsAllocated", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.IsAllocated;
      }
    }

    /// <summary>
    /// Browsable(false) hides this flag from the property grid, unlike the Bindable members around
    /// it. Code can still read it.
    /// </summary>
    [System.ComponentModel.Browsable(false), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(6)]
    public virtual bool IsCalibrated {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IsCalibrated", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.IsCalibrated;
      }
    }

    /// <summary>
    /// Enum-typed mode. The wrapper does no range check, so a value cast from an arbitrary integer
    /// reaches the control exactly as given.
    /// </summary>
    [System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(7)]
    public virtual Matrox.ActiveMIL.Calibration.CalCalibrationModeConstants CalibrationMode {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CalibrationMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.CalibrationMode;
      }
      set {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CalibrationMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
        ocx.CalibrationMode = value;
      }
    }

    /// <summary>
    /// Read/write flag with the standard guard-then-forward pattern in both accessors.
    /// </summary>
    [System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(8)]
    public virtual bool TransformCacheEnabled {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TransformCacheEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.TransformCacheEnabled;
      }
      set {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TransformCacheEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
        ocx.TransformCacheEnabled = value;
      }
    }

    /// <summary>
    /// Typed with CalOldConstants, an enum separate from the coordinate-system constants that
    /// ConvertCoordinate3dList takes. Moving values between the two requires an explicit cast.
    /// </summary>
    [System.ComponentModel.Browsable(false), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(9)]
    public virtual Matrox.ActiveMIL.Calibration.CalOldConstants OutputCoordinateSystem {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OutputCoordinateSystem", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.OutputCoordinateSystem;
      }
      set {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OutputCoordinateSystem", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
        ocx.OutputCoordinateSystem = value;
      }
    }

    /// <summary>
    /// Returns whatever results object the control hands back, without wrapping it. There is no
    /// setter.
    /// </summary>
    [System.ComponentModel.Browsable(false), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(10)]
    public virtual Matrox.ActiveMIL.Calibration.ICalibrationResults Results {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Results", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.Results;
      }
    }

    /// <summary>
    /// Getter-only accessor for a sub-object. The wrapper offers no way to replace the object
    /// itself.
    /// </summary>
    [System.ComponentModel.Browsable(false), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(11)]
    public virtual Matrox.ActiveMIL.Calibration.ICalibrationGrid Grid {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Grid", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.Grid;
      }
    }

    /// <summary>
    /// Getter-only accessor that returns the control's object as given.
    /// </summary>
    [System.ComponentModel.Browsable(false), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(12)]
    public virtual Matrox.ActiveMIL.Calibration.ICalibrationRelativeOrigin RelativeOrigin {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RelativeOrigin", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.RelativeOrigin;
      }
    }

    /// <summary>
    /// Getter-only accessor that forwards to the control after the guard.
    /// </summary>
    [System.ComponentModel.Browsable(false), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(13)]
    public virtual Matrox.ActiveMIL.Calibration.ICalibrationToolPosition ToolPosition {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ToolPosition", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.ToolPosition;
      }
    }

    /// <summary>
    /// Getter-only accessor for the points object. It follows the same pattern as Grid above.
    /// </summary>
    [System.ComponentModel.Browsable(false), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(14)]
    public virtual Matrox.ActiveMIL.Calibration.ICalibrationPoints CalibrationPoints {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CalibrationPoints", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.CalibrationPoints;
      }
    }

    /// <summary>
    /// Read/write string. The dispatch ids jump from 14 to 29 here. Ids need not be contiguous, but
    /// each one must match its COM member.
    /// </summary>
    [System.ComponentModel.Browsable(false), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(29)]
    public virtual string ScriptText {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ScriptText", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.ScriptText;
      }
      set {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ScriptText", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
        ocx.ScriptText = value;
      }
    }

    /// <summary>
    /// Read-only and typed only as object, so callers must cast the result themselves.
    /// </summary>
    [System.ComponentModel.Browsable(false), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(30)]
    public virtual object Script {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Script", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.Script;
      }
    }

    /// <summary>
    /// Accepts any object on set. The wrapper does not check its type, and any mismatch is left to
    /// the control.
    /// </summary>
    [System.ComponentModel.Browsable(false), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(35)]
    public virtual object OwnerSystem {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OwnerSystem", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.OwnerSystem;
      }
      set {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OwnerSystem", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
        ocx.OwnerSystem = value;
      }
    }

    /// <summary>
    /// String counterpart of OwnerSystem. It is Bindable, whereas the object-typed OwnerSystem is
    /// hidden from browsing.
    /// </summary>
    [System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(36)]
    public virtual string OwnerSystemName {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OwnerSystemName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.OwnerSystemName;
      }
      set {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OwnerSystemName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
        ocx.OwnerSystemName = value;
      }
    }

    /// <summary>
    /// Enum-typed setting passed through unchanged in both directions.
    /// </summary>
    [System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(40)]
    public virtual Matrox.ActiveMIL.Calibration.CalCalibrationAlgorithmConstants CalibrationAlgorithm {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CalibrationAlgorithm", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.CalibrationAlgorithm;
      }
      set {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CalibrationAlgorithm", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
        ocx.CalibrationAlgorithm = value;
      }
    }

    /// <summary>
    /// Enum-typed units setting with no local validation.
    /// </summary>
    [System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(41)]
    public virtual Matrox.ActiveMIL.Calibration.CalOutputUnitConstants OutputUnits {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OutputUnits", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.OutputUnits;
      }
      set {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OutputUnits", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
        ocx.OutputUnits = value;
      }
    }

    /// <summary>
    /// Carries both Bindable and Browsable(false), so it can take part in binding from code while
    /// staying out of the property grid. It is read-only.
    /// </summary>
    [System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes), System.ComponentModel.Browsable(false), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(42)]
    public virtual Matrox.ActiveMIL.Calibration.ICalibrationCoordinateSystem CoordinateSystem {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CoordinateSystem", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.CoordinateSystem;
      }
    }

    /// <summary>
    /// Double forwarded unchanged. The wrapper imposes no range, so zero or negative values go
    /// straight to the control.
    /// </summary>
    [System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(43)]
    public virtual double CCDAspectRatio {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CCDAspectRatio", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.CCDAspectRatio;
      }
      set {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CCDAspectRatio", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
        ocx.CCDAspectRatio = value;
      }
    }

    /// <summary>
    /// Enum-typed setting with the standard guard-then-forward accessors.
    /// </summary>
    [System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(44)]
    public virtual Matrox.ActiveMIL.Calibration.CalCalibrationPlaneConstants CalibrationPlane {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CalibrationPlane", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.CalibrationPlane;
      }
      set {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CalibrationPlane", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
        ocx.CalibrationPlane = value;
      }
    }

    /// <summary>
    /// Read/write flag forwarded unchanged.
    /// </summary>
    [System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(45)]
    public virtual bool LinkToolAndCameraEnabled {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LinkToolAndCameraEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.LinkToolAndCameraEnabled;
      }
      set {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LinkToolAndCameraEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
        ocx.LinkToolAndCameraEnabled = value;
      }
    }

    /// <summary>
    /// Double coefficient passed straight through. The setter does no clamping.
    /// </summary>
    [System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(46)]
    public virtual double DistortionRadial1 {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DistortionRadial1", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.DistortionRadial1;
      }
      set {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DistortionRadial1", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
        ocx.DistortionRadial1 = value;
      }
    }

    /// <summary>
    /// Double forwarded both ways. Range rules, if any, live in the control.
    /// </summary>
    [System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(47)]
    public virtual double FocalLength {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FocalLength", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.FocalLength;
      }
      set {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FocalLength", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
        ocx.FocalLength = value;
      }
    }

    /// <summary>
    /// X coordinate double forwarded unchanged. It pairs with PrincipalPointY below, and each must
    /// be set separately.
    /// </summary>
    [System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(48)]
    public virtual double PrincipalPointX {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrincipalPointX", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.PrincipalPointX;
      }
      set {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrincipalPointX", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
        ocx.PrincipalPointX = value;
      }
    }

    /// <summary>
    /// Y counterpart of PrincipalPointX, using the same pattern.
    /// </summary>
    [System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(49)]
    public virtual double PrincipalPointY {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrincipalPointY", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.PrincipalPointY;
      }
      set {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrincipalPointY", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
        ocx.PrincipalPointY = value;
      }
    }

    /// <summary>
    /// Read-only status enum taken from the control on every read.
    /// </summary>
    [System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(50)]
    public virtual Matrox.ActiveMIL.Calibration.CalCalibrationStatusConstants CalibrationStatus {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CalibrationStatus", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.CalibrationStatus;
      }
    }

    /// <summary>
    /// Enum-typed setting. Dispatch id 52 follows 50, since ids need not be sequential.
    /// </summary>
    [System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(52)]
    public virtual Matrox.ActiveMIL.Calibration.CalForegroundPixelValueConstants ForegroundPixelValue {
      get {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ForegroundPixelValue", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
        return ocx.ForegroundPixelValue;
      }
      set {
        if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ForegroundPixelValue", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
        ocx.ForegroundPixelValue = value;
      }
    }

    /// <summary>
    /// Custom accessors store handlers in onResultsModified instead of a field generated by the
    /// compiler. This is what lets RaiseOnResultsModified reach them.
    /// </summary>
    public event System.EventHandler ResultsModified {
      // Synchronized makes the accessor lock on this instance, so an add and a remove running at
      // the same time cannot lose each other's change to the delegate.
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
      add {
        // Delegate.Combine returns value itself when the field is null, so the first subscription
        // needs no special case. Adding the same handler twice makes it run twice.
        onResultsModified = (System.EventHandler)System.Delegate.Combine(onResultsModified, value);
    }
      // Remove is serialized against add by the same instance lock.
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
      remove {
        // Delegate.Remove drops the last matching occurrence. It leaves the list unchanged if the
        // handler was never added, and it leaves null once the last handler is removed.
        onResultsModified = (System.EventHandler)System.Delegate.Remove(onResultsModified, value);
      }
    }

    /// <summary>
    /// Takes three source arrays as object and receives three result arrays back through ref. The
    /// wrapper checks neither their types nor their lengths.
    /// </summary>
    public virtual void ConvertCoordinate3dList(object image, Matrox.ActiveMIL.Calibration.CalCoordinateSystemConstants sourceCoordinateSystem, Matrox.ActiveMIL.Calibration.CalCoordinateSystemConstants destinationCoordinateSystem, Matrox.ActiveMIL.Calibration.CalConvertCoordinateSystemModeConstants mode, object sourceArrayX, object sourceArrayY, object sourceArrayZ, ref object resultArrayX, ref object resultArrayY, ref object resultArrayZ) {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ConvertCoordinate3dList", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.ConvertCoordinate3dList(image, sourceCoordinateSystem, destinationCoordinateSystem, mode, sourceArrayX, sourceArrayY, sourceArrayZ, ref resultArrayX, ref resultArrayY, ref resultArrayZ);
    }

    /// <summary>
    /// Also reached through the delegate registered in the constructor, so it carries the same
    /// guard.
    /// </summary>
    public virtual void AboutBox() {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutBox", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.AboutBox();
    }

    /// <summary>
    /// Converts one scalar of the kind selected by resultType. The answer is written into
    /// outputResult, so callers pass a variable: for example, double w = 0; then
    /// ConvertResultPixelToWorld(t, 5.0, ref w) leaves the converted value in w.
    /// </summary>
    public virtual void ConvertResultPixelToWorld(Matrox.ActiveMIL.Calibration.CalConvertResultTypeConstants resultType, double inputResult, ref double outputResult) {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ConvertResultPixelToWorld", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.ConvertResultPixelToWorld(resultType, inputResult, ref outputResult);
    }

    /// <summary>
    /// Inverse direction of ConvertResultPixelToWorld, with the same parameter shape and the result
    /// delivered through the ref double.
    /// </summary>
    public virtual void ConvertResultWorldToPixel(Matrox.ActiveMIL.Calibration.CalConvertResultTypeConstants resultType, double inputResult, ref double outputResult) {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ConvertResultWorldToPixel", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.ConvertResultWorldToPixel(resultType, inputResult, ref outputResult);
    }

    /// <summary>
    /// Parameterless overload that supplies four fixed arguments: a pages value cast from an
    /// integer constant, an empty caption, zero for the parent handle, and true.
    /// </summary>
    public virtual void ShowPropertyPages() {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowPropertyPages", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      object[] args = new object[] {((Matrox.ActiveMIL.Calibration.CalPropertyPagesConstants)16777215), "", 0, true};
      // Type.InvokeMember binds ShowPropertyPages by name on the interface type at run time, with
      // ocx as the target. Exceptions from the call arrive wrapped in TargetInvocationException,
      // unlike the direct overload below.
      typeof(Matrox.ActiveMIL.Calibration.ICalibrationControl).InvokeMember("ShowPropertyPages", System.Reflection.BindingFlags.InvokeMethod, null, ocx, args);
    }

    /// <summary>
    /// Explicit overload that calls the interface method directly, so the control's exceptions
    /// propagate unwrapped.
    /// </summary>
    public virtual void ShowPropertyPages(Matrox.ActiveMIL.Calibration.CalPropertyPagesConstants pages, string caption, int hWndParent, bool reserved) {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowPropertyPages", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.ShowPropertyPages(pages, caption, hWndParent, reserved);
    }

    /// <summary>
    /// The wrapper adds only the guard. The answer for the given property name comes entirely from
    /// the control.
    /// </summary>
    public virtual bool CanChangePropertyNow(string propertyName) {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CanChangePropertyNow", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      bool _ret;
      _ret = ocx.CanChangePropertyNow(propertyName);
      return _ret;
    }

    /// <summary>
    /// Converts parallel X and Y arrays. The control fills the two ref results, which callers must
    /// cast from object.
    /// </summary>
    public virtual void ConvertCoordinateListPixelToWorld(object sourceArrayX, object sourceArrayY, ref object resultArrayX, ref object resultArrayY) {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ConvertCoordinateListPixelToWorld", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.ConvertCoordinateListPixelToWorld(sourceArrayX, sourceArrayY, ref resultArrayX, ref resultArrayY);
    }

    /// <summary>
    /// Inverse of ConvertCoordinateListPixelToWorld, with the same array-in, ref-array-out shape.
    /// </summary>
    public virtual void ConvertCoordinateListWorldToPixel(object sourceArrayX, object sourceArrayY, ref object resultArrayX, ref object resultArrayY) {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ConvertCoordinateListWorldToPixel", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.ConvertCoordinateListWorldToPixel(sourceArrayX, sourceArrayY, ref resultArrayX, ref resultArrayY);
    }

    /// <summary>
    /// The first argument is passed by ref, so the control may replace the caller's object during
    /// the call.
    /// </summary>
    public virtual void LoadStream(ref object arrayOfBytesOrFileName, Matrox.ActiveMIL.Calibration.CalStreamTypeConstants streamType) {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LoadStream", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.LoadStream(ref arrayOfBytesOrFileName, streamType);
    }

    /// <summary>
    /// Returns the int the control reports for the given version. It takes the same version type as
    /// the three-argument SaveStream.
    /// </summary>
    public virtual int StreamSize(double version) {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("StreamSize", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      int _ret;
      _ret = ocx.StreamSize(version);
      return _ret;
    }

    /// <summary>
    /// Two-argument overload. No version is passed, so the control uses whatever it applies when
    /// none is given.
    /// </summary>
    public virtual void SaveStream(ref object arrayOfBytesOrFileName, Matrox.ActiveMIL.Calibration.CalStreamTypeConstants streamType) {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SaveStream", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.SaveStream(ref arrayOfBytesOrFileName, streamType);
    }

    /// <summary>
    /// Adds an explicit version. The first argument is again by ref and may be replaced by the
    /// control.
    /// </summary>
    public virtual void SaveStream(ref object arrayOfBytesOrFileName, Matrox.ActiveMIL.Calibration.CalStreamTypeConstants streamType, double version) {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SaveStream", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.SaveStream(ref arrayOfBytesOrFileName, streamType, version);
    }

    /// <summary>
    /// Overload that passes a string into the control. It pairs with the parameterless overload
    /// below that reads one back.
    /// </summary>
    public virtual void Name_Deprecated(string retval) {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Name_Deprecated", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.Name_Deprecated(retval);
    }

    /// <summary>
    /// Reads the string back from the control and returns it unchanged.
    /// </summary>
    public virtual string Name_Deprecated() {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Name_Deprecated", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      string _ret;
      _ret = ocx.Name_Deprecated();
      return _ret;
    }

    /// <summary>
    /// Forwards without touching any wrapper state. Nothing local needs to be undone if the call
    /// throws.
    /// </summary>
    public virtual void Allocate() {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Allocate", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.Allocate();
    }

    /// <summary>
    /// Forwards to the control. The wrapper keeps ocx afterwards, so later calls still pass the
    /// guard.
    /// </summary>
    public virtual void Free() {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Free", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.Free();
    }

    /// <summary>
    /// Returns an untyped object, and callers cast it according to the parameter they queried.
    /// </summary>
    public virtual object Inquire(Matrox.ActiveMIL.Calibration.CalInquireAndControlConstants paramToInquire) {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Inquire", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      object _ret;
      _ret = ocx.Inquire(paramToInquire);
      return _ret;
    }

    /// <summary>
    /// Passes controlValue as an object, unchanged and unchecked, for the given control type.
    /// </summary>
    public virtual void Control(Matrox.ActiveMIL.Calibration.CalInquireAndControlConstants controlType, object controlValue) {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Control", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.Control(controlType, controlValue);
    }

    /// <summary>
    /// Parameterless overload forwarded as is.
    /// </summary>
    public virtual void Modified() {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Modified", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.Modified();
    }

    /// <summary>
    /// Passes modificationType through without checking its value.
    /// </summary>
    public virtual void Modified(int modificationType) {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Modified", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.Modified(modificationType);
    }

    /// <summary>
    /// Passes the image object untyped to the control.
    /// </summary>
    public virtual void CalibrateGrid(object sourceImage) {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CalibrateGrid", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.CalibrateGrid(sourceImage);
    }

    /// <summary>
    /// Adds the invertYAxis flag. Otherwise it is identical to the single-argument overload.
    /// </summary>
    public virtual void CalibrateGrid(object sourceImage, bool invertYAxis) {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CalibrateGrid", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.CalibrateGrid(sourceImage, invertYAxis);
    }

    /// <summary>
    /// Takes no arguments, so everything it uses must already be held by the control.
    /// </summary>
    public virtual void CalibratePoints() {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CalibratePoints", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.CalibratePoints();
    }

    /// <summary>
    /// Source and destination are passed untyped. The wrapper does not check that they differ.
    /// </summary>
    public virtual void CorrectImage(object sourceImage, object destinationImage) {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CorrectImage", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.CorrectImage(sourceImage, destinationImage);
    }

    /// <summary>
    /// Adds explicit interpolation and overscan modes, both forwarded without range checks.
    /// </summary>
    public virtual void CorrectImage(object sourceImage, object destinationImage, Matrox.ActiveMIL.Calibration.CalInterpolationModeConstants interpolationMode, Matrox.ActiveMIL.Calibration.CalOverscanModeConstants overscanMode) {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CorrectImage", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.CorrectImage(sourceImage, destinationImage, interpolationMode, overscanMode);
    }

    /// <summary>
    /// Parameterless overload that builds a one-element argument array holding an empty string.
    /// </summary>
    public virtual void Load() {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Load", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      object[] args = new object[] {""};
      // Binds Load by name through reflection on the interface type, so failures surface wrapped
      // in TargetInvocationException.
      typeof(Matrox.ActiveMIL.Calibration.ICalibrationControl).InvokeMember("Load", System.Reflection.BindingFlags.InvokeMethod, null, ocx, args);
    }

    /// <summary>
    /// Direct call with the caller's file name. Exceptions from the control propagate as thrown.
    /// </summary>
    public virtual void Load(string fileName) {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Load", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.Load(fileName);
    }

    /// <summary>
    /// Parameterless overload that mirrors Load() with a one-element array holding an empty string.
    /// </summary>
    public virtual void Save() {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Save", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      object[] args = new object[] {""};
      // Same reflective, name-bound invocation as Load(), so exceptions arrive wrapped.
      typeof(Matrox.ActiveMIL.Calibration.ICalibrationControl).InvokeMember("Save", System.Reflection.BindingFlags.InvokeMethod, null, ocx, args);
    }

    /// <summary>
    /// Direct counterpart of Save() using the caller's file name.
    /// </summary>
    public virtual void Save(string fileName) {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Save", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.Save(fileName);
    }

    /// <summary>
    /// Converts one point. Results come back through resultX and resultY, so callers pass variables
    /// rather than values.
    /// </summary>
    public virtual void ConvertCoordinatePixelToWorld(double x, double y, ref double resultX, ref double resultY) {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ConvertCoordinatePixelToWorld", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.ConvertCoordinatePixelToWorld(x, y, ref resultX, ref resultY);
    }

    /// <summary>
    /// Inverse of ConvertCoordinatePixelToWorld, with the same two-in, two-ref-out shape.
    /// </summary>
    public virtual void ConvertCoordinateWorldToPixel(double x, double y, ref double resultX, ref double resultY) {
      if (ocx == null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ConvertCoordinateWorldToPixel", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
      ocx.ConvertCoordinateWorldToPixel(x, y, ref resultX, ref resultY);
    }

    /// <summary>
    /// Any exception while building or connecting the sink is caught and dropped. The control keeps
    /// working for calls and properties, but cookie may stay null and control events are then not
    /// delivered.
    /// </summary>
    protected override void CreateSink() {
      try {
        eventMulticaster = new AxMatrox.ActiveMIL.Calibration.AxMCalibrationEventMulticaster(this);
        // ConnectionPointCookie looks up the ICalibrationEvents connection point on ocx and
        // advises eventMulticaster on it. It uses ocx, so it depends on AttachInterfaces having
        // set it first.
        cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(Matrox.ActiveMIL.Calibration.ICalibrationEvents));
      } catch (System.Exception) {
      } 
    }

    /// <summary>
    /// Disconnect ends the advise set up in CreateSink. Any exception from it, including one caused
    /// by cookie never having been assigned, is caught here.
    /// </summary>
    protected override void DetachSink() {
      try {
        cookie.Disconnect();
      } catch (System.Exception) {
      } 
    }

    /// <summary>
    /// If GetOcx returns an object that does not implement ICalibrationControl, the cast throws and
    /// the catch leaves ocx null. Every member then throws InvalidActiveXStateException.
    /// </summary>
    protected override void AttachInterfaces() {
      try {
        ocx = (Matrox.ActiveMIL.Calibration.ICalibrationControl)GetOcx();
      } catch (System.Exception) {
      } 
    }

    /// <summary>
    /// Passes sender and event args unchanged to every attached handler. It does nothing when no
    /// handler is attached. Being internal, it can be called only from within this assembly.
    /// </summary>
    internal void RaiseOnResultsModified(object sender, System.EventArgs e) {
      if (onResultsModified != null) onResultsModified(sender, e);
    }
  }

}
