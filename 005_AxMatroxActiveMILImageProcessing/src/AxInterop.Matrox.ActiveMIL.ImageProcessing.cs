namespace AxMatrox.ActiveMIL.ImageProcessing {
    using System;
    using System.Runtime.InteropServices;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;
    using System.Windows.Forms.Design;
    using System.Reflection;

    /// <summary>
    /// Matrox ImageProcessing Control - This control allows you to perform image processing operations.
    /// </summary>
    [DesignTimeVisible(true), ClsidAttribute("{4fd68bb6-a7e7-11d1-9f0d-00608cc9f9fb}")]
    public class AxMImageProcessing : AxMatrox.ActiveMIL.ActiveXContainer {
        /// <summary>
        /// The GUID string must match the ClsidAttribute on the class; AxHost uses it to create the
        /// ActiveX control.
        /// </summary>
        public AxMImageProcessing() : base("4fd68bb6-a7e7-11d1-9f0d-00608cc9f9fb") {
            // Registers AboutBox so the host's about-box command goes through the same ocx null
            // check as the public method.
            SetAboutBoxDelegate(new AxHost.AboutBoxDelegate(AboutBox));
        }

        /// <summary>
        /// Typed interface to the hosted control. It is null until AttachInterfaces succeeds, and
        /// every member below checks it first.
        /// </summary>
        private Matrox.ActiveMIL.ImageProcessing.IImageProcessingControl ocx;
        /// <summary>
        /// Receives the control's events and forwards them to RaiseOnResultsModified.
        /// </summary>
        private AxMImageProcessingEventMulticaster eventMulticaster;
        /// <summary>
        /// Holds the event connection made in CreateSink so that DetachSink can disconnect it.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;

        // <summary>
        // Automatic Allocation - This properties allows you to enable or disable Automatic
        // Allocation.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.AutomaticAllocation[Get|Set]"]/*' />
        [
        DispId(2),
        Bindable(true),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public virtual bool AutomaticAllocation {
            get {
                // Every member follows this pattern: it throws InvalidActiveXStateException,
                // naming the member and the kind of access, when the control is not yet attached
                // or its attachment failed.
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("AutomaticAllocation", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.AutomaticAllocation;
            }

            set {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("AutomaticAllocation", AxHost.ActiveXInvokeKind.PropertySet); }
                ocx.AutomaticAllocation = value;
            }
        }

        // <summary>
        // Property Validation - This properties allows you to enable or disable Property
        // Validation.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.PropertyValidation[Get|Set]"]/*' />
        [
        DispId(3),
        Bindable(true),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public virtual bool PropertyValidation {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("PropertyValidation", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.PropertyValidation;
            }

            set {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("PropertyValidation", AxHost.ActiveXInvokeKind.PropertySet); }
                ocx.PropertyValidation = value;
            }
        }

        // <summary>
        // Is Allocated - This properties allows you to know if the processing control is
        // allocated or not.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.IsAllocated"]/*' />
        [
        DispId(4),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        Bindable(true)
        ]
        public virtual bool IsAllocated {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("IsAllocated", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.IsAllocated;
            }
        }

        // <summary>
        // Owner System - This properties allows you to select the owner system of the control.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.OwnerSystem[Get|Set]"]/*' />
        [
        DispId(5),
        Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public virtual object OwnerSystem {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("OwnerSystem", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.OwnerSystem;
            }

            set {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("OwnerSystem", AxHost.ActiveXInvokeKind.PropertySet); }
                ocx.OwnerSystem = value;
            }
        }

        // <summary>
        // Source 1 - This properties allows you to select the first source image buffer of
        // the control.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Source1[Get|Set]"]/*' />
        [
        DispId(6),
        Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public virtual object Source1 {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Source1", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.Source1;
            }

            set {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Source1", AxHost.ActiveXInvokeKind.PropertySet); }
                ocx.Source1 = value;
            }
        }

        // <summary>
        // Source 2 - This properties allows you to select the second source image buffer
        // of the control.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Source2[Get|Set]"]/*' />
        [
        DispId(7),
        Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public virtual object Source2 {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Source2", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.Source2;
            }

            set {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Source2", AxHost.ActiveXInvokeKind.PropertySet); }
                ocx.Source2 = value;
            }
        }

        // <summary>
        // Source 3 - This properties allows you to select the third source image buffer
        // of the control.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Source3[Get|Set]"]/*' />
        [
        DispId(8),
        Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public virtual object Source3 {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Source3", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.Source3;
            }

            set {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Source3", AxHost.ActiveXInvokeKind.PropertySet); }
                ocx.Source3 = value;
            }
        }

        // <summary>
        // Source 4 - This properties allows you to select the fourth source image buffer
        // of the control.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Source4[Get|Set]"]/*' />
        [
        DispId(9),
        Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public virtual object Source4 {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Source4", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.Source4;
            }

            set {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Source4", AxHost.ActiveXInvokeKind.PropertySet); }
                ocx.Source4 = value;
            }
        }

        // <summary>
        // Source 5 - This properties allows you to select the fifth source image buffer
        // of the control.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Source5[Get|Set]"]/*' />
        [
        DispId(10),
        Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public virtual object Source5 {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Source5", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.Source5;
            }

            set {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Source5", AxHost.ActiveXInvokeKind.PropertySet); }
                ocx.Source5 = value;
            }
        }

        // <summary>
        // Destination 1 - This properties allows you to select the first destination image
        // buffer of the control.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Destination1[Get|Set]"]/*' />
        [
        DispId(11),
        Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public virtual object Destination1 {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Destination1", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.Destination1;
            }

            set {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Destination1", AxHost.ActiveXInvokeKind.PropertySet); }
                ocx.Destination1 = value;
            }
        }

        // <summary>
        // Destination 2 - This properties allows you to select the second destination image
        // buffer of the control.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Destination2[Get|Set]"]/*' />
        [
        DispId(12),
        Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public virtual object Destination2 {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Destination2", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.Destination2;
            }

            set {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Destination2", AxHost.ActiveXInvokeKind.PropertySet); }
                ocx.Destination2 = value;
            }
        }

        // <summary>
        // Result Type - This properties allows you to select the operation performed by
        // the processing control.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.ResultType[Get|Set]"]/*' />
        [
        DispId(13),
        Bindable(true),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public virtual Matrox.ActiveMIL.ImageProcessing.ImpResultTypeConstants ResultType {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("ResultType", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.ResultType;
            }

            set {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("ResultType", AxHost.ActiveXInvokeKind.PropertySet); }
                ocx.ResultType = value;
            }
        }

        // <summary>
        // Result Size - This properties allows you to select the number of results for
        // the processing control.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.ResultSize[Get|Set]"]/*' />
        [
        DispId(14),
        Bindable(true),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public virtual int ResultSize {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("ResultSize", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.ResultSize;
            }

            set {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("ResultSize", AxHost.ActiveXInvokeKind.PropertySet); }
                ocx.ResultSize = value;
            }
        }

        // <summary>
        // LUTs - This properties allows you to access the LUTs available on the system
        // owner of the control.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.LUTs"]/*' />
        [
        DispId(15),
        Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public virtual Matrox.ActiveMIL.LUTs LUTs {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("LUTs", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.LUTs;
            }
        }

        // <summary>
        // Kernels - This properties allows you to access the kernels available on the
        // system owner of the control.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Kernels"]/*' />
        [
        DispId(16),
        Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public virtual Matrox.ActiveMIL.ImageProcessing.Kernels Kernels {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Kernels", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.Kernels;
            }
        }

        // <summary>
        // Structuring Elements - This properties allows you to access the structuring elements
        // available on the system owner of the control.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.StructuringElements"]/*' />
        [
        DispId(17),
        Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public virtual Matrox.ActiveMIL.ImageProcessing.StructuringElements StructuringElements {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("StructuringElements", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.StructuringElements;
            }
        }

        // <summary>
        // Results - This properties allows you to access the processing results available
        // on the result buffer of the control.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Results"]/*' />
        [
        DispId(18),
        Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public virtual Matrox.ActiveMIL.ImageProcessing.ImageProcessingResults Results {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Results", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.Results;
            }
        }

        // <summary>
        // Polar Parameters - This properties allows you to access the polar
        // transform parameters available on the control.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.PolarParameters"]/*' />
        [
        DispId(19),
        Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public virtual Matrox.ActiveMIL.ImageProcessing.PolarParameters PolarParameters {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("PolarParameters", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.PolarParameters;
            }
        }

        // <summary>
        // Warp Parameters - This properties allows you to access the warping parameters
        // available on the control.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.WarpParameters"]/*' />
        [
        DispId(20),
        Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public virtual Matrox.ActiveMIL.ImageProcessing.WarpParameters WarpParameters {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("WarpParameters", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.WarpParameters;
            }
        }

        // <summary>
        // Script Text - This properties allows you to read and modify the script of the
        // control.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.ScriptText[Get|Set]"]/*' />
        [
        DispId(86),
        Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public virtual string ScriptText {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("ScriptText", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.ScriptText;
            }

            set {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("ScriptText", AxHost.ActiveXInvokeKind.PropertySet); }
                ocx.ScriptText = value;
            }
        }

        // <summary>
        // Script - This properties allows you to access the script available on the control.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Script"]/*' />
        [
        DispId(87),
        Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public virtual object Script {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Script", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.Script;
            }
        }

        // <summary>
        // Owner System Name - This properties allows you to select the owner system of
        // the control, by its name.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.OwnerSystemName[Get|Set]"]/*' />
        [
        DispId(90),
        Bindable(true),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public virtual string OwnerSystemName {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("OwnerSystemName", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.OwnerSystemName;
            }

            set {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("OwnerSystemName", AxHost.ActiveXInvokeKind.PropertySet); }
                ocx.OwnerSystemName = value;
            }
        }

        // <summary>
        // Result Data Type - This properties allows you to set/retrieve the data type of
        // the result buffer.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.ResultDataType[Get|Set]"]/*' />
        [
        DispId(93),
        Bindable(true),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public virtual Matrox.ActiveMIL.ImageProcessing.ImpResultDataTypeConstants ResultDataType {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("ResultDataType", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.ResultDataType;
            }

            set {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("ResultDataType", AxHost.ActiveXInvokeKind.PropertySet); }
                ocx.ResultDataType = value;
            }
        }

        // <summary>
        // Watershed algorithm - This properties allows to set/retrieve the Watershed algorithm.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.WatershedAlgorithm[Get|Set]"]/*' />
        [
        DispId(97),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        Bindable(true)
        ]
        public virtual Matrox.ActiveMIL.ImageProcessing.ImpWatershedAlgorithmConstants WatershedAlgorithm {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("WatershedAlgorithm", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.WatershedAlgorithm;
            }

            set {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("WatershedAlgorithm", AxHost.ActiveXInvokeKind.PropertySet); }
                ocx.WatershedAlgorithm = value;
            }
        }

        // <summary>
        // Deinterlace Parameters - This properties allows you to access the deinterlacing
        // parameters available on the control.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.DeinterlaceParameters"]/*' />
        [
        DispId(99),
        Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public virtual Matrox.ActiveMIL.ImageProcessing.DeinterlaceParameters DeinterlaceParameters {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("DeinterlaceParameters", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.DeinterlaceParameters;
            }
        }

        // <summary>
        // Matrices - This properties allows you to access the matrices available on the
        // system owner of the control.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Matrices"]/*' />
        [
        DispId(104),
        Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public virtual Matrox.ActiveMIL.ImageProcessing.Matrices Matrices {
            get {
                if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Matrices", AxHost.ActiveXInvokeKind.PropertyGet); }
                return ocx.Matrices;
            }
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.CartesianToPolar"]/*' />
        public virtual void CartesianToPolar(Matrox.ActiveMIL.ImageProcessing.ImpPolarCartesianComputationModeConstants computationMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("CartesianToPolar", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.CartesianToPolar(computationMode);
        }

        // <summary>
        // Display the About Box of the control.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.AboutBox"]/*' />
        public virtual void AboutBox() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.AboutBox();
        }

        // <summary>
        // Convert a polar image to a rectangular image using the specified interpolation
        // and overscan mode.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.PolarToRectangular"]/*' />
        public virtual void PolarToRectangular() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("PolarToRectangular", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Defaults to nearest-neighbour interpolation with overscan enabled, the same pair
            // used by the other geometric overloads that have no arguments.
            ocx.PolarToRectangular(Matrox.ActiveMIL.ImageProcessing.ImpInterpolationModeConstants.MIL_ImpInterpolationMode_NearestNeighbor, Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.MIL_ImpOverscanMode_Enable);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.PolarToRectangular__2"]/*' />
        public virtual void PolarToRectangular(Matrox.ActiveMIL.ImageProcessing.ImpInterpolationModeConstants interpolationMode, Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants overscanMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("PolarToRectangular", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.PolarToRectangular(interpolationMode, overscanMode);
        }

        // <summary>
        // Convert a rectangular image to a polar image using the specified interpolation
        // and overscan mode.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.RectangularToPolar"]/*' />
        public virtual void RectangularToPolar() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("RectangularToPolar", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Defaults to nearest-neighbour interpolation with overscan enabled.
            ocx.RectangularToPolar(Matrox.ActiveMIL.ImageProcessing.ImpInterpolationModeConstants.MIL_ImpInterpolationMode_NearestNeighbor, Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.MIL_ImpOverscanMode_Enable);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.RectangularToPolar__2"]/*' />
        public virtual void RectangularToPolar(Matrox.ActiveMIL.ImageProcessing.ImpInterpolationModeConstants interpolationMode, Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants overscanMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("RectangularToPolar", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.RectangularToPolar(interpolationMode, overscanMode);
        }

        // <summary>
        // Open the specified property pages, using the specified caption and parent window.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.ShowPropertyPages"]/*' />
        public virtual void ShowPropertyPages() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("ShowPropertyPages", AxHost.ActiveXInvokeKind.MethodInvoke); }
            
            // The defaults are passed as an object array because this overload calls the interface
            // method through reflection rather than directly. The array order must match the
            // parameters of the overload below: pages, caption, parent window handle, reserved
            // flag.
            object[] args = { Matrox.ActiveMIL.ImageProcessing.ImpPropertyPagesConstants.MIL_ImpPropertyPages_All, "", 0, true };
            Type type = typeof(Matrox.ActiveMIL.ImageProcessing.IImageProcessingControl);
            // The GetMethod lookup by name alone assumes the interface has exactly one
            // ShowPropertyPages method. If the interface had several overloads, the lookup would
            // throw an AmbiguousMatchException.
            MethodInfo info = type.GetMethod("ShowPropertyPages");
            // MethodInfo.Invoke wraps any exception thrown by the control in a
            // TargetInvocationException. Callers of this overload therefore see a different
            // exception type than callers of the four-argument overload, which calls the interface
            // directly.
            info.Invoke(ocx, args);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.ShowPropertyPages__2"]/*' />
        public virtual void ShowPropertyPages(Matrox.ActiveMIL.ImageProcessing.ImpPropertyPagesConstants pages, string caption, int hWndParent, bool reserved) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("ShowPropertyPages", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.ShowPropertyPages(pages, caption, hWndParent, reserved);
        }

        // <summary>
        // Performs a bitwise XNOR operation between two images.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Xnor"]/*' />
        public virtual void Xnor() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Xnor", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Xnor();
        }

        // <summary>
        // Informs that some allocation conditions were modified.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Modified"]/*' />
        public virtual void Modified() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Modified", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Forwards a fixed modification type to the control when the caller gives none. Use
            // the overload below to pass a specific value.
            ocx.Modified(268435456);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Modified__2"]/*' />
        public virtual void Modified(int modificationType) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Modified", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Modified(modificationType);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.CanChangePropertyNow"]/*' />
        public virtual bool CanChangePropertyNow(string propertyName) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("CanChangePropertyNow", AxHost.ActiveXInvokeKind.MethodInvoke); }
            bool __retVal = ocx.CanChangePropertyNow(propertyName);
            return  __retVal;
        }

        // <summary>
        // Calculates statistics on an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.CalculateStats"]/*' />
        public virtual void CalculateStats(Matrox.ActiveMIL.ImageProcessing.ImpStatTypeConstants statType) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("CalculateStats", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Defaults to no condition. The low and high values of 0 are passed along but go with
            // the None condition.
            ocx.CalculateStats(statType, Matrox.ActiveMIL.ImageProcessing.ImpConditionConstants.impNoCondition, 0, 0);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.CalculateStats__2"]/*' />
        public virtual void CalculateStats(Matrox.ActiveMIL.ImageProcessing.ImpStatTypeConstants statType, Matrox.ActiveMIL.ImageProcessing.ImpConditionConstants condition, double lowValue, double highValue) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("CalculateStats", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.CalculateStats(statType, condition, lowValue, highValue);
        }

        // <summary>
        // Performs image segmentation using Shen's filter.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Shen"]/*' />
        public virtual void Shen(Matrox.ActiveMIL.ImageProcessing.ImpFilterOperationConstants filterOperation, int filterSmoothness) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Shen", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Shen(filterOperation, filterSmoothness);
        }

        // <summary>
        // Performs image segmentation using Deriche's filter.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Deriche"]/*' />
        public virtual void Deriche(Matrox.ActiveMIL.ImageProcessing.ImpFilterOperationConstants filterOperation, int filterSmoothness) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Deriche", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Deriche(filterOperation, filterSmoothness);
        }

        // <summary>
        // Deinterlaces all the specified source field images and place the resulting frames
        // into all specified destination buffers.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Deinterlace"]/*' />
        public virtual void Deinterlace(object sourceImagesArray, object destinationImagesArray) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Deinterlace", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Deinterlace(sourceImagesArray, destinationImagesArray);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Deinterlace__2"]/*' />
        public virtual void Deinterlace() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Deinterlace", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Without arrays, the source is Source1 and the destination Destination1.
            ocx.Deinterlace(ocx.Source1, ocx.Destination1);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Deinterlace__3"]/*' />
        public virtual void Deinterlace(object sourceImagesArray) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Deinterlace", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Deinterlace(sourceImagesArray, ocx.Destination1);
        }

        // <summary>
        // Perform an area closing on an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.AreaClose"]/*' />
        public virtual void AreaClose(Matrox.ActiveMIL.ImageProcessing.ImpPredefinedStructuringElementConstants structuringElement, int minimumArea) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("AreaClose", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Processing mode defaults to grayscale.
            ocx.AreaClose(structuringElement, minimumArea, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.MIL_ImpProcessingMode_Grayscale);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.AreaClose__2"]/*' />
        public virtual void AreaClose(Matrox.ActiveMIL.ImageProcessing.ImpPredefinedStructuringElementConstants structuringElement, int minimumArea, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants processingMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("AreaClose", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.AreaClose(structuringElement, minimumArea, processingMode);
        }

        // <summary>
        // Remove small binary objects.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.AreaOpen"]/*' />
        public virtual void AreaOpen(Matrox.ActiveMIL.ImageProcessing.ImpPredefinedStructuringElementConstants structuringElement, int minimumArea) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("AreaOpen", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Processing mode defaults to grayscale.
            ocx.AreaOpen(structuringElement, minimumArea, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.MIL_ImpProcessingMode_Grayscale);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.AreaOpen__2"]/*' />
        public virtual void AreaOpen(Matrox.ActiveMIL.ImageProcessing.ImpPredefinedStructuringElementConstants structuringElement, int minimumArea, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants processingMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("AreaOpen", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.AreaOpen(structuringElement, minimumArea, processingMode);
        }

        // <summary>
        // Locates the one-dimensional peaks in an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.LocatePeak1d"]/*' />
        public virtual void LocatePeak1d(bool calculateDensityValues, int destinationRow, int peakWidth, double minimumIntensity) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("LocatePeak1d", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // The last argument is a fixed peak detection direction used when the caller gives
            // none. The overload below accepts any int direction.
            ocx.LocatePeak1d(calculateDensityValues, destinationRow, peakWidth, minimumIntensity, 0x4020);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.LocatePeak1d__2"]/*' />
        public virtual void LocatePeak1d(bool calculateDensityValues, int destinationRow, int peakWidth, double minimumIntensity, int peakDetectionDirection) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("LocatePeak1d", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.LocatePeak1d(calculateDensityValues, destinationRow, peakWidth, minimumIntensity, peakDetectionDirection);
        }

        // <summary>
        // Draw the results of an operation in an image or graphic context.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Draw"]/*' />
        public virtual void Draw(object imageOrGraphicContext, 
                        Matrox.ActiveMIL.ImageProcessing.ImpDrawOperationConstants operation, 
                        double sourceRow, double representationSize, 
                        int numberOfFractionalBits) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Draw", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Draw(imageOrGraphicContext, operation, sourceRow, representationSize, numberOfFractionalBits);
        }

        // <summary>
        // Find the local and absolute extrema values of an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.FindExtremesAbsolute"]/*' />
        public virtual void FindExtremesAbsolute() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("FindExtremesAbsolute", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Searches for both the minimum and the maximum by default.
            ocx.FindExtremesAbsolute(true, true);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.FindExtremesAbsolute__2"]/*' />
        public virtual void FindExtremesAbsolute(bool findMinimumAbsolute, bool findMaximumAbsolute) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("FindExtremesAbsolute", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.FindExtremesAbsolute(findMinimumAbsolute, findMaximumAbsolute);
        }

        // <summary>
        // Loads a script file and executes it.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Load"]/*' />
        public virtual void Load(string fileName) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Load", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Load(fileName);
        }

        // <summary>
        // Restores the processing context of the control and executes it.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.LoadStream"]/*' />
        public virtual void LoadStream(ref object arrayOfBytesOrFileName, Matrox.ActiveMIL.ImageProcessing.ImpStreamTypeConstants streamType) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("LoadStream", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // The first argument is passed by reference, so the control may replace the caller's
            // object.
            ocx.LoadStream(ref arrayOfBytesOrFileName, streamType);
        }

        // <summary>
        // Saves the current script to a file.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Save"]/*' />
        public virtual void Save(string fileName) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Save", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Save(fileName);
        }

        // <summary>
        // Saves the processing context of the control.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.SaveStream"]/*' />
        public virtual void SaveStream(ref object arrayOfBytesOrFileName, Matrox.ActiveMIL.ImageProcessing.ImpStreamTypeConstants streamType, double version) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("SaveStream", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // The first argument is passed by reference, so the control may replace the caller's
            // object. The version argument selects which control version the stream must be
            // loadable by.
            ocx.SaveStream(ref arrayOfBytesOrFileName, streamType, version);
        }

        // <summary>
        // Returns the size of a processing context stream according to the specified
        // version of the control it must be loaded with.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.StreamSize"]/*' />
        public virtual int StreamSize(double version) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("StreamSize", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // The version should match the one later passed to SaveStream so the size agrees with
            // the stream written.
            int __retVal = ocx.StreamSize(version);
            return  __retVal;
        }

        // <summary>
        // Convert a polar image to a Cartesian image using the specified computation mode.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.PolarToCartesian"]/*' />
        public virtual void PolarToCartesian(Matrox.ActiveMIL.ImageProcessing.ImpPolarCartesianComputationModeConstants computationMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("PolarToCartesian", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.PolarToCartesian(computationMode);
        }

        // <summary>
        // Apply pattern matching morphology.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Match"]/*' />
        public virtual void Match() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Match", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Defaults to index 1 in grayscale mode.
            ocx.Match(1, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.MIL_ImpProcessingMode_Grayscale);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Match__2"]/*' />
        public virtual void Match(int index, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants processingMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Match", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Match(index, processingMode);
        }

        // <summary>
        // Identifies unique components in a binary image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.ConnectMap"]/*' />
        public virtual void ConnectMap() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("ConnectMap", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Defaults to index 1.
            ocx.ConnectMap(1);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.ConnectMap__2"]/*' />
        public virtual void ConnectMap(int index) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("ConnectMap", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.ConnectMap(index);
        }

        // <summary>
        // Perform a distance transform on an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Distance"]/*' />
        public virtual void Distance() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Distance", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Defaults to the Chamfer34 distance transform.
            ocx.Distance(Matrox.ActiveMIL.ImageProcessing.ImpDistanceTransformConstants.impChamfer34);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Distance__2"]/*' />
        public virtual void Distance(Matrox.ActiveMIL.ImageProcessing.ImpDistanceTransformConstants distanceTransform) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Distance", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Distance(distanceTransform);
        }

        // <summary>
        // Label all connected components using the specified lattice.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Label"]/*' />
        public virtual void Label() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Label", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Defaults to an 8-connected lattice in grayscale mode.
            ocx.Label(Matrox.ActiveMIL.ImageProcessing.ImpLatticeConstants.MIL_ImpLattice_8, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.MIL_ImpProcessingMode_Grayscale);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Label__2"]/*' />
        public virtual void Label(Matrox.ActiveMIL.ImageProcessing.ImpLatticeConstants lattice, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants processingMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Label", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Label(lattice, processingMode);
        }

        // <summary>
        // Compute the zones of influence of the objects in an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.ZoneOfInfluence"]/*' />
        public virtual void ZoneOfInfluence() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("ZoneOfInfluence", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Defaults to the Chessboard distance transform, not the Chamfer34 transform that
            // Distance uses.
            ocx.ZoneOfInfluence(Matrox.ActiveMIL.ImageProcessing.ImpDistanceTransformConstants.impChessboard);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.ZoneOfInfluence__2"]/*' />
        public virtual void ZoneOfInfluence(Matrox.ActiveMIL.ImageProcessing.ImpDistanceTransformConstants distanceTransform) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("ZoneOfInfluence", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.ZoneOfInfluence(distanceTransform);
        }

        // <summary>
        // Resize an image using the specified scaling factors, interpolation and overscan
        // modes
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Resize"]/*' />
        public virtual void Resize(double scaleFactorX, double scaleFactorY) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Resize", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Defaults to nearest-neighbour interpolation with overscan enabled.
            ocx.Resize(scaleFactorX, scaleFactorY, Matrox.ActiveMIL.ImageProcessing.ImpInterpolationModeConstants.MIL_ImpInterpolationMode_NearestNeighbor, Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.MIL_ImpOverscanMode_Enable);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Resize__2"]/*' />
        public virtual void Resize(double scaleFactorX, double scaleFactorY, Matrox.ActiveMIL.ImageProcessing.ImpInterpolationModeConstants interpolationMode, Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants overscanMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Resize", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Resize(scaleFactorX, scaleFactorY, interpolationMode, overscanMode);
        }

        // <summary>
        // Translate an image using the specified interpolation and overscan modes.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Translate"]/*' />
        public virtual void Translate(double displacementX, double displacementY) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Translate", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Translate takes no interpolation mode; only overscan defaults to enabled.
            ocx.Translate(displacementX, displacementY, Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.MIL_ImpOverscanMode_Enable);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Translate__2"]/*' />
        public virtual void Translate(double displacementX, double displacementY, Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants overscanMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Translate", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Translate(displacementX, displacementY, overscanMode);
        }

        // <summary>
        // Rotate an image using the specified interpolation and overscan modes.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Rotate"]/*' />
        public virtual void Rotate(double angle) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Rotate", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // The four center coordinates are all passed as the same fixed literal when the caller
            // gives none. Interpolation defaults to nearest neighbour and overscan is enabled.
            ocx.Rotate(angle, Matrox.ActiveMIL.ImageProcessing.ImpInterpolationModeConstants.MIL_ImpInterpolationMode_NearestNeighbor, Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.MIL_ImpOverscanMode_Enable, 268435456.0, 268435456.0, 268435456.0, 268435456.0);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Rotate__2"]/*' />
        public virtual void Rotate(double angle, Matrox.ActiveMIL.ImageProcessing.ImpInterpolationModeConstants interpolationMode, Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants overscanMode, double sourceCenterX, double sourceCenterY, double destinationCenterX, double destinationCenterY) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Rotate", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Rotate(angle, interpolationMode, overscanMode, sourceCenterX, sourceCenterY, destinationCenterX, destinationCenterY);
        }

        // <summary>
        // Flip an image using the specified operation.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Flip"]/*' />
        public virtual void Flip(Matrox.ActiveMIL.ImageProcessing.ImpFlipConstants operation) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Flip", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Flip(operation);
        }

        // <summary>
        // Perform image smoothing oh an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Smooth"]/*' />
        public virtual void Smooth() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Smooth", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Overscan defaults to enabled, as in every filter overload below that takes no
            // arguments.
            ocx.Smooth(Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.MIL_ImpOverscanMode_Enable);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Smooth__2"]/*' />
        public virtual void Smooth(Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants overscanMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Smooth", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Smooth(overscanMode);
        }

        // <summary>
        // Perform image sharpenning using a ?3x3 kernel.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Sharpen1"]/*' />
        public virtual void Sharpen1() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Sharpen1", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Sharpen1(Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.MIL_ImpOverscanMode_Enable);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Sharpen1__2"]/*' />
        public virtual void Sharpen1(Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants overscanMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Sharpen1", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Sharpen1(overscanMode);
        }

        // <summary>
        // Perform image sharpenning using a ?5x5 kernel.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Sharpen2"]/*' />
        public virtual void Sharpen2() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Sharpen2", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Sharpen2(Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.MIL_ImpOverscanMode_Enable);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Sharpen2__2"]/*' />
        public virtual void Sharpen2(Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants overscanMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Sharpen2", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Sharpen2(overscanMode);
        }

        // <summary>
        // Detect edges running in approximately the horizontal direction in an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.HorizontalEdge"]/*' />
        public virtual void HorizontalEdge() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("HorizontalEdge", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.HorizontalEdge(Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.MIL_ImpOverscanMode_Enable);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.HorizontalEdge__2"]/*' />
        public virtual void HorizontalEdge(Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants overscanMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("HorizontalEdge", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.HorizontalEdge(overscanMode);
        }

        // <summary>
        // Detect edges running in approximately the vertical direction in an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.VerticalEdge"]/*' />
        public virtual void VerticalEdge() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("VerticalEdge", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.VerticalEdge(Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.MIL_ImpOverscanMode_Enable);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.VerticalEdge__2"]/*' />
        public virtual void VerticalEdge(Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants overscanMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("VerticalEdge", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.VerticalEdge(overscanMode);
        }

        // <summary>
        // Detect significant transitions in the image by performing a morphological gradiant.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.EdgeDetect1"]/*' />
        public virtual void EdgeDetect1() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("EdgeDetect1", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.EdgeDetect1(Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.MIL_ImpOverscanMode_Enable);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.EdgeDetect1__2"]/*' />
        public virtual void EdgeDetect1(Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants overscanMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("EdgeDetect1", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.EdgeDetect1(overscanMode);
        }

        // <summary>
        // Detect significant transitions in the image by extracting the crest lines.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.EdgeDetect2"]/*' />
        public virtual void EdgeDetect2() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("EdgeDetect2", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.EdgeDetect2(Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.MIL_ImpOverscanMode_Enable);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.EdgeDetect2__2"]/*' />
        public virtual void EdgeDetect2(Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants overscanMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("EdgeDetect2", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.EdgeDetect2(overscanMode);
        }

        // <summary>
        // Detect rounded edges in an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.LaplacianEdge1"]/*' />
        public virtual void LaplacianEdge1() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("LaplacianEdge1", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.LaplacianEdge1(Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.MIL_ImpOverscanMode_Enable);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.LaplacianEdge1__2"]/*' />
        public virtual void LaplacianEdge1(Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants overscanMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("LaplacianEdge1", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.LaplacianEdge1(overscanMode);
        }

        // <summary>
        // Detect significant variations in an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.LaplacianEdge2"]/*' />
        public virtual void LaplacianEdge2() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("LaplacianEdge2", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.LaplacianEdge2(Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.MIL_ImpOverscanMode_Enable);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.LaplacianEdge2__2"]/*' />
        public virtual void LaplacianEdge2(Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants overscanMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("LaplacianEdge2", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.LaplacianEdge2(overscanMode);
        }

        // <summary>
        // Convolve an image with a kernel.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Convolve"]/*' />
        public virtual void Convolve() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Convolve", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Defaults to index 1.
            ocx.Convolve(1);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Convolve__2"]/*' />
        public virtual void Convolve(int index) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Convolve", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Convolve(index);
        }

        // <summary>
        // Perform rank filtering based on a linear structuring element.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Rank"]/*' />
        public virtual void Rank(int index) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Rank", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // The second argument is a fixed rank number used when the caller gives only the
            // index. Processing mode defaults to grayscale.
            ocx.Rank(index, 65536, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.MIL_ImpProcessingMode_Grayscale);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Rank__2"]/*' />
        public virtual void Rank(int index, int number, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants processingMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Rank", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Rank(index, number, processingMode);
        }

        // <summary>
        // Locates edges in a grayscale image using a Sobel filter.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.EdgeDetect"]/*' />
        public virtual void EdgeDetect() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("EdgeDetect", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Defaults to fast angle and fast gradient computation, threshold 0, and overscan
            // enabled.
            ocx.EdgeDetect(true, true, 0, Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.MIL_ImpOverscanMode_Enable);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.EdgeDetect__2"]/*' />
        public virtual void EdgeDetect(bool fastAngleComputation, bool fastGradientComputation, int threshold = 0, Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants overscanMode = Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.MIL_ImpOverscanMode_Enable) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("EdgeDetect", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.EdgeDetect(fastAngleComputation, fastGradientComputation, threshold, overscanMode);
        }

        // <summary>
        // Perform a fast fourier transform on an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.FastFourierTransform"]/*' />
        public virtual void FastFourierTransform(Matrox.ActiveMIL.ImageProcessing.ImpFFTComputationModeConstants computationMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("FastFourierTransform", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Defaults to a forward transform, without normalizing and without centering the
            // spectrum.
            ocx.FastFourierTransform(computationMode, true, false, false);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.FastFourierTransform__2"]/*' />
        public virtual void FastFourierTransform(Matrox.ActiveMIL.ImageProcessing.ImpFFTComputationModeConstants computationMode, bool forwardTransform, bool normalize, bool centerSpectrum) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("FastFourierTransform", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.FastFourierTransform(computationMode, forwardTransform, normalize, centerSpectrum);
        }

        // <summary>
        // Perform a discrete cosine transform on an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.DiscreteCosineTransform"]/*' />
        public virtual void DiscreteCosineTransform() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("DiscreteCosineTransform", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Defaults to a forward transform without normalizing.
            ocx.DiscreteCosineTransform(true, false);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.DiscreteCosineTransform__2"]/*' />
        public virtual void DiscreteCosineTransform(bool forwardTransform, bool normalize) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("DiscreteCosineTransform", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.DiscreteCosineTransform(forwardTransform, normalize);
        }

        // <summary>
        // Convert an image to the specified data type.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Convert"]/*' />
        public virtual void Convert(Matrox.ActiveMIL.ImageProcessing.ImpConversionConstants conversionType) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Convert", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Convert(conversionType);
        }

        // <summary>
        // Extract the histogram of an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Histogram"]/*' />
        public virtual void Histogram() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Histogram", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Histogram();
        }

        // <summary>
        // Perform histogram equalization of an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.HistogramEqualize"]/*' />
        public virtual void HistogramEqualize(Matrox.ActiveMIL.ImageProcessing.ImpEqualizationMethodConstants equalizationMethod) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("HistogramEqualize", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Equalization defaults to a minimum of 0, a maximum of 255, an alpha of 0 and
            // transform LUT index 0.
            ocx.HistogramEqualize(equalizationMethod, 0, 255, 0, 0);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.HistogramEqualize__2"]/*' />
        public virtual void HistogramEqualize(Matrox.ActiveMIL.ImageProcessing.ImpEqualizationMethodConstants equalizationMethod, double minimumValue, double maximumValue, double alpha, int transformLUTIndex) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("HistogramEqualize", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.HistogramEqualize(equalizationMethod, minimumValue, maximumValue, alpha, transformLUTIndex);
        }

        // <summary>
        // Compute one-dimensional projection.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Project"]/*' />
        public virtual void Project(double projectionAngle) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Project", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Project(projectionAngle);
        }

        // <summary>
        // Find the local extrema of an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.FindExtremes"]/*' />
        public virtual void FindExtremes() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("FindExtremes", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Searches for both the minimum and the maximum by default.
            ocx.FindExtremes(true, true);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.FindExtremes__2"]/*' />
        public virtual void FindExtremes(bool findMinimum, bool findMaximum) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("FindExtremes", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.FindExtremes(findMinimum, findMaximum);
        }

        // <summary>
        // Locate the pixels in an image that share a relationship with a given value.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.LocateEvents"]/*' />
        public virtual void LocateEvents(Matrox.ActiveMIL.ImageProcessing.ImpConditionConstants condition, double lowValue) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("LocateEvents", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // The high value defaults to 0. Callers whose condition uses a range must use the
            // three-argument overload.
            ocx.LocateEvents(condition, lowValue, 0);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.LocateEvents__2"]/*' />
        public virtual void LocateEvents(Matrox.ActiveMIL.ImageProcessing.ImpConditionConstants condition, double lowValue, double highValue) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("LocateEvents", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.LocateEvents(condition, lowValue, highValue);
        }

        // <summary>
        // Count the number of pixel at which the source image differs from the first
        // destination image buffer.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.CountDifferences"]/*' />
        public virtual void CountDifferences() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("CountDifferences", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.CountDifferences();
        }

        // <summary>
        // Warp an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Warp"]/*' />
        public virtual void Warp() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Warp", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Defaults to nearest-neighbour interpolation with overscan enabled.
            ocx.Warp(Matrox.ActiveMIL.ImageProcessing.ImpInterpolationModeConstants.MIL_ImpInterpolationMode_NearestNeighbor, Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants.MIL_ImpOverscanMode_Enable);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Warp__2"]/*' />
        public virtual void Warp(Matrox.ActiveMIL.ImageProcessing.ImpInterpolationModeConstants interpolationMode, Matrox.ActiveMIL.ImageProcessing.ImpOverscanModeConstants overscanMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Warp", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Warp(interpolationMode, overscanMode);
        }

        // <summary>
        // Perform a watershed segmentation on an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Watershed"]/*' />
        public virtual void Watershed() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Watershed", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // The defaults are: minimum variation 1, watershed computation mode, a 4-connected
            // lattice, and every flag off.
            ocx.Watershed(1, Matrox.ActiveMIL.ImageProcessing.ImpWatershedComputationModeConstants.MIL_ImpWatershedComputationMode_Watershed, false, false, false, Matrox.ActiveMIL.ImageProcessing.ImpLatticeConstants.MIL_ImpLattice_4, false, false);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Watershed__2"]/*' />
        public virtual void Watershed(int minimumVariation, Matrox.ActiveMIL.ImageProcessing.ImpWatershedComputationModeConstants computationMode, bool maximaFilled, bool straightLines, bool skipLastLevel, Matrox.ActiveMIL.ImageProcessing.ImpLatticeConstants lattice = Matrox.ActiveMIL.ImageProcessing.ImpLatticeConstants.MIL_ImpLattice_4, bool labeledMarker = false, bool fillSource = false) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Watershed", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Watershed(minimumVariation, computationMode, maximaFilled, straightLines, skipLastLevel, lattice, labeledMarker, fillSource);
        }

        // <summary>
        // Allocate ressources for the control.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Allocate"]/*' />
        public virtual void Allocate() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Allocate", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Allocate();
        }

        // <summary>
        // Frees the ressources associated with this control.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Free"]/*' />
        public virtual void Free() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Free", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Free();
        }

        // <summary>
        // Performs an addition between the pixels of two image buffers.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Add"]/*' />
        public virtual void Add() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Add", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Saturation is off by default.
            ocx.Add(false);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Add__2"]/*' />
        public virtual void Add(bool saturation) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Add", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Add(saturation);
        }

        // <summary>
        // Performs a subtraction between the pixels of two image buffers.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Subtract"]/*' />
        public virtual void Subtract() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Subtract", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // By default neither the absolute value nor saturation is applied.
            ocx.Subtract(false, false);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Subtract__2"]/*' />
        public virtual void Subtract(bool absoluteValue, bool saturation) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Subtract", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Subtract(absoluteValue, saturation);
        }

        // <summary>
        // Performs a logical AND operation between the pixels of two image buffers.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.And"]/*' />
        public virtual void And() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("And", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.And();
        }

        // <summary>
        // Performs a logical NAND operation between the pixels of two image buffers.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Nand"]/*' />
        public virtual void Nand() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Nand", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Nand();
        }

        // <summary>
        // Performs a logical OR operation between the pixels of two image buffers.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Or"]/*' />
        public virtual void Or() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Or", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Or();
        }

        // <summary>
        // Performs a bitwise XOR between two image buffers.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Xor"]/*' />
        public virtual void Xor() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Xor", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Xor();
        }

        // <summary>
        // Performs a logical NOR operation between the pixels of two image buffers.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Nor"]/*' />
        public virtual void Nor() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Nor", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Nor();
        }

        // <summary>
        // Takes the minimum values between the pixels of two image buffers.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Minimum"]/*' />
        public virtual void Minimum() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Minimum", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Minimum();
        }

        // <summary>
        // Takes the maximum values between the pixels of two image buffers.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Maximum"]/*' />
        public virtual void Maximum() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Maximum", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Maximum();
        }

        // <summary>
        // Performs a multiplication between the pixels of two image buffers.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Multiply"]/*' />
        public virtual void Multiply() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Multiply", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Saturation is off by default.
            ocx.Multiply(false);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Multiply__2"]/*' />
        public virtual void Multiply(bool saturation) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Multiply", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Multiply(saturation);
        }

        // <summary>
        // Performs a division between the pixels of an image buffer.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Divide"]/*' />
        public virtual void Divide() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Divide", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Fixed-point division is off by default.
            ocx.Divide(false);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Divide__2"]/*' />
        public virtual void Divide(bool fixedPoint) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Divide", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Divide(fixedPoint);
        }

        // <summary>
        // Performs the negation of an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Negate"]/*' />
        public virtual void Negate() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Negate", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Negate();
        }

        // <summary>
        // Performs the logic complement of an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Not"]/*' />
        public virtual void Not() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Not", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Not();
        }

        // <summary>
        // Computes the absolute value of all pixels of an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.AbsoluteValue"]/*' />
        public virtual void AbsoluteValue() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("AbsoluteValue", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.AbsoluteValue();
        }

        // <summary>
        // Performs an offset/gain operation on an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.OffsetGain"]/*' />
        public virtual void OffsetGain() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("OffsetGain", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Saturation is off by default.
            ocx.OffsetGain(false);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.OffsetGain__2"]/*' />
        public virtual void OffsetGain(bool saturation) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("OffsetGain", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.OffsetGain(saturation);
        }

        // <summary>
        // Performs an average weighted between two images.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.WeightedAverage"]/*' />
        public virtual void WeightedAverage() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("WeightedAverage", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Saturation is off by default.
            ocx.WeightedAverage(false);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.WeightedAverage__2"]/*' />
        public virtual void WeightedAverage(bool saturation) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("WeightedAverage", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.WeightedAverage(saturation);
        }

        // <summary>
        // Performs a multiply and accumulate operation between accumulation image and
        // the destination.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.MultiplyAndAccumulate1"]/*' />
        public virtual void MultiplyAndAccumulate1() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("MultiplyAndAccumulate1", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Saturation is off by default.
            ocx.MultiplyAndAccumulate1(false);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.MultiplyAndAccumulate1__2"]/*' />
        public virtual void MultiplyAndAccumulate1(bool saturation) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("MultiplyAndAccumulate1", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.MultiplyAndAccumulate1(saturation);
        }

        // <summary>
        // Performs a multiply and accumulate operation between accumulation image and
        // the source buffer.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.MultiplyAndAccumulate2"]/*' />
        public virtual void MultiplyAndAccumulate2() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("MultiplyAndAccumulate2", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Saturation is off by default.
            ocx.MultiplyAndAccumulate2(false);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.MultiplyAndAccumulate2__2"]/*' />
        public virtual void MultiplyAndAccumulate2(bool saturation) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("MultiplyAndAccumulate2", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.MultiplyAndAccumulate2(saturation);
        }

        // <summary>
        // Shifts all pixels of an image to the left or the right.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Shift"]/*' />
        public virtual void Shift(int shiftFactor) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Shift", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Shift(shiftFactor);
        }

        // <summary>
        // Binarize an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Binarize"]/*' />
        public virtual void Binarize(Matrox.ActiveMIL.ImageProcessing.ImpConditionConstants condition, double lowValue) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Binarize", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // The high value defaults to 0. Callers whose condition uses a range must use the
            // three-argument overload.
            ocx.Binarize(condition, lowValue, 0);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Binarize__2"]/*' />
        public virtual void Binarize(Matrox.ActiveMIL.ImageProcessing.ImpConditionConstants condition, double lowValue, double highValue) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Binarize", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Binarize(condition, lowValue, highValue);
        }

        // <summary>
        // Clip an image (assign specified values to pixels situated outside a certain
        // condition).
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Clip"]/*' />
        public virtual void Clip(Matrox.ActiveMIL.ImageProcessing.ImpConditionConstants condition, double lowValue, double highValue, double lowReplaceValue) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Clip", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // The high replace value defaults to 0 when only the low one is given.
            ocx.Clip(condition, lowValue, highValue, lowReplaceValue, 0);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Clip__2"]/*' />
        public virtual void Clip(Matrox.ActiveMIL.ImageProcessing.ImpConditionConstants condition, double lowValue, double highValue, double lowReplaceValue, double highReplaceValue) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Clip", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Clip(condition, lowValue, highValue, lowReplaceValue, highReplaceValue);
        }

        // <summary>
        // Map an image based on a LUT.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.LUTMap"]/*' />
        public virtual void LUTMap() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("LUTMap", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Defaults to index 1.
            ocx.LUTMap(1);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.LUTMap__2"]/*' />
        public virtual void LUTMap(int index) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("LUTMap", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.LUTMap(index);
        }

        // <summary>
        // Perform a closing on an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Close"]/*' />
        public virtual void Close() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Close", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Defaults to one iteration in grayscale mode.
            ocx.Close(1, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.MIL_ImpProcessingMode_Grayscale);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Close__2"]/*' />
        public virtual void Close(int numberOfIterations, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants processingMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Close", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Close(numberOfIterations, processingMode);
        }

        // <summary>
        // Perform a opening on an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Open"]/*' />
        public virtual void Open() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Open", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Defaults to one iteration in grayscale mode.
            ocx.Open(1, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.MIL_ImpProcessingMode_Grayscale);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Open__2"]/*' />
        public virtual void Open(int numberOfIterations, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants processingMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Open", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Open(numberOfIterations, processingMode);
        }

        // <summary>
        // Dilate an image using the selected structuring element.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Dilate"]/*' />
        public virtual void Dilate() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Dilate", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Defaults to index 0 with one iteration in grayscale mode. Other single-argument-free
            // operations, such as Close, Open, Match and HitOrMiss, start their first numeric
            // argument at 1 instead.
            ocx.Dilate(0, 1, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.MIL_ImpProcessingMode_Grayscale);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Dilate__2"]/*' />
        public virtual void Dilate(int index, int numberOfIterations, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants processingMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Dilate", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Dilate(index, numberOfIterations, processingMode);
        }

        // <summary>
        // Erode an image using the selected structuring element.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Erode"]/*' />
        public virtual void Erode() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Erode", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Defaults to index 0 with one iteration in grayscale mode.
            ocx.Erode(0, 1, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.MIL_ImpProcessingMode_Grayscale);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Erode__2"]/*' />
        public virtual void Erode(int index, int numberOfIterations, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants processingMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Erode", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Erode(index, numberOfIterations, processingMode);
        }

        // <summary>
        // Thin an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Thin"]/*' />
        public virtual void Thin() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Thin", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Defaults to index 0 with one iteration in grayscale mode.
            ocx.Thin(0, 1, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.MIL_ImpProcessingMode_Grayscale);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Thin__2"]/*' />
        public virtual void Thin(int index, int numberOfIterations, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants processingMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Thin", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Thin(index, numberOfIterations, processingMode);
        }

        // <summary>
        // Thicken an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Thick"]/*' />
        public virtual void Thick() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Thick", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Defaults to index 0 with one iteration in grayscale mode.
            ocx.Thick(0, 1, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.MIL_ImpProcessingMode_Grayscale);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Thick__2"]/*' />
        public virtual void Thick(int index, int numberOfIterations, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants processingMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Thick", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.Thick(index, numberOfIterations, processingMode);
        }

        // <summary>
        // Applies an hit-or-miss morphology on an image.
        // </summary>
        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.HitOrMiss"]/*' />
        public virtual void HitOrMiss() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("HitOrMiss", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // Defaults to index 1 in grayscale mode.
            ocx.HitOrMiss(1, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants.MIL_ImpProcessingMode_Grayscale);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.HitOrMiss__2"]/*' />
        public virtual void HitOrMiss(int index, Matrox.ActiveMIL.ImageProcessing.ImpProcessingModeConstants processingMode) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("HitOrMiss", AxHost.ActiveXInvokeKind.MethodInvoke); }
            ocx.HitOrMiss(index, processingMode);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Name_Deprecated"]/*' />
        public virtual void Name_Deprecated(string retval) {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Name_Deprecated", AxHost.ActiveXInvokeKind.MethodInvoke); }
            // The setter and getter of the name are exposed as two overloads of one method rather
            // than as a property.
            ocx.Name_Deprecated(retval);
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.Name_Deprecated__2"]/*' />
        public virtual string Name_Deprecated() {
            if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Name_Deprecated", AxHost.ActiveXInvokeKind.MethodInvoke); }
            string __retVal = ocx.Name_Deprecated();
            return  __retVal;
        }

        protected override void CreateSink() {
            try {
                // The multicaster is created before the connection point, because the cookie needs
                // a live sink object to advise the control with. If either step throws, the
                // exception is swallowed and ResultsModified is never raised, but no error reaches
                // the host.
                eventMulticaster = new AxMImageProcessingEventMulticaster(this);
                // Connects the multicaster to the control's IImageProcessingEvents source. The
                // cookie is kept so that DetachSink can disconnect the same connection.
                cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(Matrox.ActiveMIL.ImageProcessing.IImageProcessingEvents));
            }
            catch (Exception) {
            }
        }

        protected override void DetachSink() {
            try {
                // Any exception is swallowed here, including the NullReferenceException raised
                // when CreateSink failed and cookie was never set. Teardown therefore never throws
                // from this point.
                cookie.Disconnect();
            }
            catch (Exception) {
            }
        }

        protected override void AttachInterfaces() {
            try {
                // The only place ocx is assigned. If the cast or GetOcx throws, the exception is
                // swallowed and ocx stays null, so every property and method afterwards throws
                // InvalidActiveXStateException instead of failing here.
                this.ocx = (Matrox.ActiveMIL.ImageProcessing.IImageProcessingControl)this.GetOcx();
            }
            catch (Exception) {
            }
        }

        /// <include file='docs\AxMImageProcessing.xml' path='docs/doc[@for="AxMImageProcessing.ResultsModified"]/*' />
        public event EventHandler ResultsModified;
        /// <summary>
        /// Called by the event multicaster when the control reports that its results changed. The
        /// sender passed in is forwarded unchanged to subscribers.
        /// </summary>
        internal void RaiseOnResultsModified(object sender, EventArgs e) {
            // Checking for null means raising the event with no subscribers does nothing. The
            // delegate field is read twice, so a handler removed on another thread between the
            // check and the call could still leave it null.
            if (ResultsModified != null) {
                ResultsModified(sender, e);
            }
        }
    }

}
