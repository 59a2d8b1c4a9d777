namespace AxMatrox.ActiveMIL.BlobAnalysis
{

using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

/// <summary>
///Provides methods for handling AxMBlobAnalysis ActiveX controls and events.
///<para> This class can be used to host the MBlobAnalysis control in Windows Forms. Instances of this class are created by the Windows Forms ActiveX control importer tool.</para>
///</summary>
///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/class[@name="AxMBlobAnalysis"]/*' />
[
	DesignTimeVisible(true),
	System.Windows.Forms.AxHost.ClsidAttribute("{154919d6-a7da-11d1-9f0c-00608cc9f9fb}")
] 
public class AxMBlobAnalysis : AxMatrox.ActiveMIL.ActiveXContainer
{
	/// <summary>
	/// Null until AttachInterfaces succeeds. Every property and method checks it and throws
	/// InvalidActiveXStateException naming the member and access kind, so failures show which call
	/// came too early.
	/// </summary>
	private Matrox.ActiveMIL.BlobAnalysis.IBlobAnalysisControl ocx = null;
	/// <summary>
	/// Created in CreateSink and kept alive by this field for as long as the connection point holds
	/// it.
	/// </summary>
	private AxMBlobAnalysisEventMulticaster eventMulticaster;
	/// <summary>
	/// Holds the event connection so DetachSink can disconnect it; it stays null if CreateSink
	/// fails.
	/// </summary>
	private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
	/// <summary>
	/// The GUID given to the base constructor must match the ClsidAttribute on the class, or the
	/// host creates a different COM class than the designer expects.
	/// </summary>
	public AxMBlobAnalysis() : base("154919d6-a7da-11d1-9f0c-00608cc9f9fb") 
	{
		// Registers AboutBox as the handler for the designer's About command; AboutBox throws if
		// the component is not yet loaded.
		SetAboutBoxDelegate(new System.Windows.Forms.AxHost.AboutBoxDelegate(AboutBox));
	}
	[Bindable(BindableSupport.Yes) ] 	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden) ] 	[DispId(2)]
	public virtual bool AutomaticAllocation
	{
		get
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutomaticAllocation", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);}
			// Every property accessor checks ocx first, so reading or writing before the component
			// has loaded throws InvalidActiveXStateException rather than NullReferenceException.
			return ocx.AutomaticAllocation;
		}
		set
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutomaticAllocation", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);}
			ocx.AutomaticAllocation = value;
		}
	}
	
	[Bindable(BindableSupport.Yes) ]   
	[DispId(3)]
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden) ]   
	public virtual bool PropertyValidation
	{
		get
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PropertyValidation", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);}
			return ocx.PropertyValidation;
		}
		set
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PropertyValidation", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);}
			ocx.PropertyValidation = value;
		}
	}
	
	[DispId(4)]
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden) ]   
	[Bindable(BindableSupport.Yes) ]   
	public virtual bool IsAllocated
	{
		get
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IsAllocated", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);}
			// This property is read-only; allocation state changes only through Allocate and Free.
			return ocx.IsAllocated;
		}
	}

	/// <summary>
	///Dispid 5.
	/// <para>Owner system that receives the control.</para>
	/// <para>To setup: Set the owner system at any time before allocating, copying, loading a file, restoring, or if the control is not allocated.</para>
	/// <para>To use: Read the owner system.</para>
	/// <para>The value can be a MIL identifier of type M_DEV_DISP_INDEX or a System.Windows.Forms.Control object, depending on the value set to the <see cref="P:AxMatrox.ActiveMIL.BlobAnalysis.AxMBlobAnalysis.OwnerSystemName" qualify="true" /> property.</para>
	/// </summary>
	///<include file='Docs/MBlobAnalysis.BlobAnalysis.AxCtl.AxMBlobAnalysisClass.OwnerSystem.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/OwnerSystem/*' />
	[Browsable(false) ] 	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden) ] 	[DispId(5)]
	public virtual object OwnerSystem
	{
		get
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OwnerSystem", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);}
			// The value may be a MIL identifier or a Control, depending on OwnerSystemName, so it
			// is typed as object.
			return ocx.OwnerSystem;
		}
		set
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OwnerSystem", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);}
			// Per the docs above, set this before allocating or while not allocated, and set
			// OwnerSystemName first so the value is interpreted correctly.
			ocx.OwnerSystem = value;
		}
	}

	/// <summary>
	///Dispid 6.
	/// <para>Image to be analyzed.</para>
	/// <para>To setup: Set the image buffer at any time before allocating, copying, loading a file, restoring, or if the control is not allocated.</para>
	/// <para>To use: Read the image buffer.</para>
	/// <para>The value can be a MIL identifier of type M_DISP_INDEX, a MIL identifier to an 8-bit image buffer and 256 gray level monochrome image buffer, an OLE_HANDLE to a bitmap image or another MIL identifier.</para>
	/// </summary>
	///<include file='Docs/MBlobAnalysis.BlobAnalysis.AxCtl.AxMBlobAnalysisClass.Image.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/Image/*' />
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden) ] 	[DispId(6)]
	[Browsable(false) ] 	
	public virtual object Image
	{
		get
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Image", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);}
			// Typed as object because the value may be a MIL identifier or a bitmap handle.
			return ocx.Image;
		}
		set
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Image", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);}
			ocx.Image = value;
		}
	}

	/// <summary>
	///Dispid 7.
	/// <para>Pixel value of the blobs to be analyzed.</para>
	/// <para>To setup: Set the foreground pixel value at any time before allocating, copying, loading a file, restoring, or if the control is not allocated.</para>
	/// </summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/ForegroundPixelValue/*' />
	[Bindable(BindableSupport.Yes) ] 	[DispId(7)] 	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden) ]
	public virtual Matrox.ActiveMIL.BlobAnalysis.BlobForegroundPixelValueConstants ForegroundPixelValue
	{
		get
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ForegroundPixelValue", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);}
			return ocx.ForegroundPixelValue;
		}
		set
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ForegroundPixelValue", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);}
			ocx.ForegroundPixelValue = value;
		}
	}

	/// <summary>
	///Dispid 8.
	/// <para>The type of the blob identifier image.</para>
	/// <para>To setup: Set the identifier pixel type at any time before allocating, copying, loading a file, restoring, or if the control is not allocated.</para>
	/// </summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/IdentifierPixelType/*' />
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden) ] 	[Bindable(BindableSupport.Yes) ] 	[DispId(8)]
	public virtual Matrox.ActiveMIL.BlobAnalysis.BlobPixelTypeConstants IdentifierPixelType
	{
		get
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IdentifierPixelType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);}
			return ocx.IdentifierPixelType;
		}
		set
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IdentifierPixelType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);}
			ocx.IdentifierPixelType = value;
		}
	}

	/// <summary>
	///Dispid 9.
	/// <para>Pixel aspect ratio to use for the feret calculation.</para>
	/// <para>To setup: Set the pixel aspect ration at any time before allocating, copying, loading a file, restoring, or if the control is not allocated.</para>
	/// </summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/PixelAspectRatio/*' />
	[DispId(9)]
	[Bindable(BindableSupport.Yes) ] 	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden) ]
	public virtual double PixelAspectRatio
	{
		get
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PixelAspectRatio", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);}
			return ocx.PixelAspectRatio;
		}
		set
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PixelAspectRatio", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);}
			ocx.PixelAspectRatio = value;
		}
	}

	/// <summary>
	///Dispid 10.
	/// <para>Blob lattice.</para>
	/// <para>To setup: Set the blob lattice at any time before allocating, copying, loading a file, restoring, or if the control is not allocated.</para>
	/// </summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/Lattice/*' />
	[Bindable(BindableSupport.Yes) ] 	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden) ] 	[DispId(10)]
	public virtual Matrox.ActiveMIL.BlobAnalysis.BlobLatticeConstants Lattice
	{
		get
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Lattice", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);}
			return ocx.Lattice;
		}
		set
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Lattice", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);}
			ocx.Lattice = value;
		}
	}

	/// <summary>
	///Dispid 11.
	/// <para>Number of feret angles.</para>
	/// <para>To setup: Set the number of Feret angles at any time before allocating, copying, loading a file, restoring, or if the control is not allocated.</para>
	/// </summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/NumberOfFeretAngles/*' />
	[DispId(11)]
	[Bindable(BindableSupport.Yes) ] 	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden) ]
	public virtual int NumberOfFeretAngles
	{
		get
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NumberOfFeretAngles", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);}
			return ocx.NumberOfFeretAngles;
		}
		set
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NumberOfFeretAngles", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);}
			ocx.NumberOfFeretAngles = value;
		}
	}

	/// <summary>
	///Dispid 12.
	/// <para>Type of blob to identify.</para>
	/// <para>To setup: Set the identifier blob type at any time before allocating, copying, loading a file, restoring, or if the control is not allocated.</para>
	/// </summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/IdentifierBlobType/*' />
	[Bindable(BindableSupport.Yes) ] 	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden) ] 	[DispId(12)]
	public virtual Matrox.ActiveMIL.BlobAnalysis.BlobIdentifierBlobTypeConstants IdentifierBlobType
	{
		get
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IdentifierBlobType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);}
			return ocx.IdentifierBlobType;
		}
		set
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IdentifierBlobType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);}
			ocx.IdentifierBlobType = value;
		}
	}

	/// <summary>
	///Dispid 13.
	/// <para>List of the features to extract.</para>
	/// <para>To setup: The list must not be M_NULL, which can be the case if the control is embedded in a project under development.</para>
	/// <para>To use: Read this property after the control is allocated.</para>
	/// </summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/FeatureList/*' />
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden) ] 	[Browsable(false) ] 	[DispId(13)]
	public virtual Matrox.ActiveMIL.BlobAnalysis.BlobFeatureList FeatureList
	{
		get
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FeatureList", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);}
			// FeatureList has no setter; configure the returned sub-object instead. It may be null
			// before allocation.
			return ocx.FeatureList;
		}
	}

	/// <summary>
	///Dispid 14.
	/// <para>Results of the analysis.</para>
	/// <para>To setup: Read the sub-object after a call to the Calculate method.</para>
	/// </summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/Results/*' />
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden) ] 	[Browsable(false) ] 	[DispId(14)]
	public virtual Matrox.ActiveMIL.BlobAnalysis.BlobResults Results
	{
		get
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Results",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);}
			// Read only after Calculate has completed and ResultsModified has been raised.
			return ocx.Results;
		}
	}

	/// <summary>
	///Dispid 15.
	/// <para>Optional input grayscale image used by custom features.</para>
	/// <para>To setup: Read or write this property at any time.</para>
	/// </summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/GrayscaleImage/*' />
	[Browsable(false) ] 	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden) ] 	[DispId(15)]
	public virtual object GrayscaleImage
	{
		get
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GrayscaleImage", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);}
			return ocx.GrayscaleImage;
		}
		set
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GrayscaleImage", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);}
			ocx.GrayscaleImage = value;
		}
	}

	/// <summary>
	///Dispid 16.
	/// <para>Filtering parameters.</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/Filters/*' />
	[Browsable(false) ] 	[DispId(16)]
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden) ] 	
	public virtual Matrox.ActiveMIL.BlobAnalysis.BlobFilters Filters
	{
		get
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Filters", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);}
			// Filters and SortingKeys have no setters; change them through the returned
			// sub-objects.
			return ocx.Filters;
		}
	}

	/// <summary>
	///Dispid 17.
	/// <para>Sorting parameters.</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/SortingKeys/*' />
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden) ] 	[Browsable(false) ] 	[DispId(17)]
	public virtual Matrox.ActiveMIL.BlobAnalysis.BlobSortingKeys SortingKeys
	{
		get
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SortingKeys",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);}
			return ocx.SortingKeys;
		}
	}

	/// <summary>
	///Dispid 31.
	/// <para>Script associated with a control.</para>
	/// <para>To setup: Write to the script without reading it first.</para>
	/// <para>By default, the script is in text format.</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/ScriptText/*' />
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden) ] 	[DispId(31)]
	[Browsable(false) ] 	
	public virtual string ScriptText
	{
		get
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ScriptText", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);}
			return ocx.ScriptText;
		}
		set
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ScriptText", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);}
			// Per the docs above, write the script without reading it first.
			ocx.ScriptText = value;
		}
	}
	
	/// <summary>
	///Dispid 32.
	/// <para>Script associated with a control.</para>
	/// <para>By default, the script is assigned a byte array.</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/Script/*' />
	[Browsable(false) ] 	[DispId(32)]
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden) ] 	
	public virtual object Script
	{
		get
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Script", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);}
			// The Script property is read-only here; it is set through ScriptText.
			return ocx.Script;
		}
	}
	
	/// <summary>
	///Dispid 34.
	/// <para>Owner system name to be assigned to the <see cref="P:AxMatrox.ActiveMIL.BlobAnalysis.AxMBlobAnalysis.OwnerSystem" qualify="true" /> property.</para>
	/// <para>To setup: Set this property to an acceptable value according to the description of the member before setting or reading the owner system.</para>
	/// </summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/OwnerSystemName/*' />
	[Bindable(BindableSupport.Yes) ] 	[DispId(34)] 	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden) ]
	public virtual string OwnerSystemName
	{
		get
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OwnerSystemName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);}
			return ocx.OwnerSystemName;
		}
		set
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OwnerSystemName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);}
			// Per the docs above, set this before OwnerSystem, since it decides how OwnerSystem's
			// value is interpreted.
			ocx.OwnerSystemName = value;
		}
	}

	/// <summary>
	///Dispid 35.
	/// <para>Image name to be assigned to the <see cref="P:AxMatrox.ActiveMIL.BlobAnalysis.AxMBlobAnalysis.Image" qualify="true" /> property.</para>
	/// <para>To setup: Write this property after setting the owner system, but before allocating, copying, loading or restoring an object.</para>
	/// <para>To use: Read or write this property after allocating, copying, loading or restoring an object.</para>
	/// <para>The name depends on the value set to <see cref="P:AxMatrox.ActiveMIL.BlobAnalysis.AxMBlobAnalysis.OwnerSystemName" qualify="true" />.</para>
	/// <para>To cancel the binding to a buffer, write 'None' to the property.</para>
	/// </summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/ImageName/*' />
	[Bindable(BindableSupport.Yes) ] 	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden) ] 	[DispId(35)]
	public virtual string ImageName
	{
		get
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ImageName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);}
			return ocx.ImageName;
		}
		set
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ImageName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);}
			// Writing 'None' cancels the binding to a buffer.
			ocx.ImageName = value;
		}
	}
	
	/// <summary>
	///Dispid 36.
	/// <para>Image name to be assigned to the <see cref="P:AxMatrox.ActiveMIL.BlobAnalysis.AxMBlobAnalysis.GrayscaleImage" qualify="true" /> property.</para>
	/// <para>To setup: Write this property after setting the owner system, but before allocating, copying, loading or restoring an object.</para>
	/// <para>To use: Read or write this property after allocating, copying, loading or restoring an object.</para>
	/// <para>The name depends on the value set to <see cref="P:AxMatrox.ActiveMIL.BlobAnalysis.AxMBlobAnalysis.OwnerSystemName" qualify="true" />.</para>
	/// <para>To cancel the binding to a buffer, write 'None' to the property.</para>
	/// </summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/GrayscaleImageName/*' />
	[Bindable(BindableSupport.Yes) ] 	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden) ] 	[DispId(36)]
	public virtual string GrayscaleImageName
	{
		get
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GrayscaleImageName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);}
			return ocx.GrayscaleImageName;
		}
		set
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GrayscaleImageName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);}
			ocx.GrayscaleImageName = value;
		}
	}

	/// <summary>
	///Dispid 38.
	/// <para>Save run-time properties in the .MIL file.</para>
	/// <para>To setup: Write this property at any time before saving a file.</para>
	/// <para>To use: Read this property at any time.</para>
	/// <para>Set the value of this property to true to save run-time properties in the .MIL file when a SaveFile command is issued.</para>
	/// </summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/SaveRunInformationEnabled/*' />
	[Bindable(BindableSupport.Yes) ] 	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden) ] 	[DispId(38)]
	public virtual bool SaveRunInformationEnabled
	{
		get
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SaveRunInformationEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);}
			return ocx.SaveRunInformationEnabled;
		}
		set
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SaveRunInformationEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);}
			ocx.SaveRunInformationEnabled = value;
		}
	}

	/// <summary>
	///Dispid 39.
	/// <para>Timeout value in milliseconds for the timer.</para>
	/// <para>To setup: Write this property at any time.</para>
	/// <para>To use: Read this property at any time.</para>
	/// <para>Set a timeout value in milliseconds.</para>
	/// <para>To disable the timer, set the timeout value to MappTimerValueConstants.MAPP_TIMER_DISABLE. The timer is disabled by default.</para>
	/// <para>When a timeout occurs, this event is generated.</para>
	/// <para>Set timeout to MappTimerValueConstants.MAPP_TIMER_ASYNC_RESTART to restart the asynchronous timer. This is used in a timeout event handler to restart the timer from 0.</para>
	/// </summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/Timeout/*' />
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden) ] 	[DispId(39)]
	[Bindable(BindableSupport.Yes) ] 	
	public virtual double Timeout
	{
		get
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Timeout", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);}
			return ocx.Timeout;
		}
		set
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Timeout", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);}
			// MAPP_TIMER_DISABLE turns the timer off, and MAPP_TIMER_ASYNC_RESTART restarts it
			// from 0 inside a timeout handler.
			ocx.Timeout = value;
		}
	}
	
	/// <summary>
	///Dispid 42.
	/// <para>Selects the type of event to generate.</para>
	/// <para>To setup: Write this property at any time.</para>
	/// <para>To use: Read this property at any time.</para>
	/// <para>The event parameters depend on its type.</para>
	/// <para>TRUE for ResultsModified.</para>
	/// <para>FALSE for SourceImageModified.</para>
	/// </summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/ResultsModifiedEvent/*' />
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden) ] 	[DispId(42)]
	[Bindable(BindableSupport.Yes) ] 	
	public virtual bool ResultsModifiedEvent
	{
		get
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ResultsModifiedEvent", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);}
			return ocx.ResultsModifiedEvent;
		}
		set
		{
			if (ocx == null)
			{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ResultsModifiedEvent", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);}
			// true raises ResultsModified after every analysis; false raises it only when there
			// are relevant changes since the last event.
			ocx.ResultsModifiedEvent = value;
		}
	}

	/// <summary>
	///Dispid 41.
	/// <para>Occurs when the blob analysis is finished and the results are available.</para>
	/// <para>If <see cref="P:AxMatrox.ActiveMIL.BlobAnalysis.AxMBlobAnalysis.ResultsModifiedEvent" qualify="true" /> is set to false, the ResultsModified event occurs only when pertinent modifications have taken place since the last event.</para>
	/// <para>If <see cref="P:AxMatrox.ActiveMIL.BlobAnalysis.AxMBlobAnalysis.ResultsModifiedEvent" qualify="true" /> is set to true, the ResultsModified event occurs every time the analysis is performed.</para>
	/// </summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/ResultsModified/*' />
	public event System.EventHandler ResultsModified;

	/// <summary>
	/// Called by the event multicaster when the component reports results; the sender and arguments
	/// are passed on as received.
	/// </summary>
	internal void RaiseOnResultsModified(object sender, System.EventArgs e)
	{
		// The null check skips the raise when no handlers are subscribed.
		if (ResultsModified != null)
			ResultsModified(sender, e);
	}

	/// <summary>
	///Controls execution of special functions.
	/// <para>This method takes the generic inquire and control parameter controlType . It is recommended to use the Control method to query and control certain internal properties and structures (known as Inquire and Control parameters).</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/Control/*' />
	public virtual void Control(Matrox.ActiveMIL.BlobAnalysis.BlobInquireAndControlConstants controlType, System.Object controlValue)
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Control", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		// controlValue is passed through without conversion; the component decides whether it
		// accepts the value for controlType.
		ocx.Control(controlType, controlValue);
	}

	/// <summary>
	///Informs the control that the image being analyzed has been modified.
	/// <para>Call this method after the image has been modified to inform the control that the image has changed and the analysis has to be recalculated.</para>
	/// <para>This method will automatically inform any linked controls or filters of the modification, and they will be updated when it is safe to do so, before a call to Calculate, or when reading one of their properties.</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/Modified/*' />
	public virtual void Modified()
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Modified", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		// This overload passes a fixed modification type of 0x10000000; to signal another kind of
		// change, use the overload that takes modificationType.
		ocx.Modified(0x10000000);
	}

	/// <summary>
	///Informs the control that the image being analyzed has been modified.
	/// <para>Call this method after the image has been modified to inform the control that the image has changed and the analysis has to be recalculated.</para>
	/// <para>This method will automatically inform any linked controls or filters of the modification, and they will be updated when it is safe to do so, before a call to Calculate, or when reading one of their properties.</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/Modified_2/*' />
	public virtual void Modified(int modificationType)
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Modified", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		ocx.Modified(modificationType);
	}

	/// <summary>
	///Starts the analysis, features computation and filtering.
	/// <para>This method complements the Calculate method, and should never be used on its own.</para>
	/// <para>The results of the analysis and the filtered results will not be finished until the ResultsModified event has been sent.</para>
	/// <para>If the analysis is asynchronous, the control takes charge of cloning the image if needed, and specifies to the analysis a different region of interest to avoid any problem of image modification while it is being analyzed.</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/Calculate/*' />
	public virtual void Calculate()
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Calculate", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		// The comment above says Calculate only starts the analysis. Results and filtered results
		// should be read after ResultsModified is raised, which needs the event sink to be
		// connected.
		ocx.Calculate();
	}

	/// <summary>
	///Allocates blob labels in an 8-bit image.
	/// <para>This calculates the equivalent of the BlobIdentifierLabel feature.</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/LabelImage/*' />
	public virtual void LabelImage(System.Object destinationImage, Matrox.ActiveMIL.BlobAnalysis.BlobLabelImageModeConstants mode)
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LabelImage", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		ocx.LabelImage(destinationImage , mode);
	}

	/// <summary>
	///Constructs blobs in an identifier image using the specified seed pixels.
	/// <para>The seed pixel image defines pixels from which blobs are reconstructed. The seed pixel image can be binary or grayscale (8-bit or floating).</para>
	/// <para>If the seed pixels are provided in a grayscale image, the processing mode is specified by the processing mode argument. The mode argument specifies if 4-way or 8-way processing is to be used.</para>
	/// <para>Any seed pixel (white pixels in a binary image or non-zero pixels in a grayscale image) that defines a hole is not a valid seed pixel. Any non-blob pixel is considered to be a background pixel. The reconstructed blobs cover the whole region of the grayscale source given to the Calculate method.</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/Reconstruct/*' />
	public virtual void Reconstruct(System.Object sourceImage, System.Object seedImage, System.Object destinationImage)
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Reconstruct", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		// This short overload fixes processing mode to binary, foreground to white
		// pixels, seedPixelsAllInBlobs to false and the lattice to 8-way.
		ocx.Reconstruct(sourceImage, seedImage, destinationImage, Matrox.ActiveMIL.BlobAnalysis.BlobPixelTypeConstants.blobBinary, Matrox.ActiveMIL.BlobAnalysis.BlobForegroundPixelValueConstants.blobNonZero, false, Matrox.ActiveMIL.BlobAnalysis.BlobLatticeConstants.blob8Connected);
	}

	/// <summary>
	///Constructs blobs in an identifier image using the specified seed pixels.
	/// <para>The seed pixels image defines pixels from which blobs are reconstructed. The seed pixels image can be binary or grayscale (8-bit or floating).</para>
	/// <para>If the seed pixels are provided in a grayscale image, the processing mode is specified by the processing mode argument. The mode argument specifies if 4-way or 8-way processing is to be used.</para>
	/// <para>Any seed pixel (white pixels in a binary image or non-zero pixels in a grayscale image) that defines a hole is not a valid seed pixel. Any non-blob pixel is considered to be a background pixel. The reconstructed blobs cover the whole region of the grayscale source given to the Calculate method.</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/Reconstruct_2/*' />
	public virtual void Reconstruct(System.Object sourceImage, System.Object seedImage, System.Object destinationImage, Matrox.ActiveMIL.BlobAnalysis.BlobPixelTypeConstants processingMode, Matrox.ActiveMIL.BlobAnalysis.BlobForegroundPixelValueConstants foregroundPixelValue, bool seedPixelsAllInBlobs, Matrox.ActiveMIL.BlobAnalysis.BlobLatticeConstants lattice)
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Reconstruct", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		ocx.Reconstruct(sourceImage, seedImage, destinationImage, processingMode, foregroundPixelValue, seedPixelsAllInBlobs, lattice);
	}

	/// <summary>
	///Reconstructs the border blobs in the destination image.
	/// <para>Blobs that intersect the border are most often artifacts of the acquisition process that must be filtered out in blob analysis. After this operation is performed, the destination image contains all the blobs in the source image except the blobs touching the border.</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/EraseBorderBlobs/*' />
	public virtual void EraseBorderBlobs(System.Object sourceImage, System.Object destinationImage)
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EraseBorderBlobs", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		// The defaults are the same as for Reconstruct: binary processing, white foreground
		// and an 8-way lattice.
		ocx.EraseBorderBlobs(sourceImage, destinationImage, Matrox.ActiveMIL.BlobAnalysis.BlobPixelTypeConstants.blobBinary, Matrox.ActiveMIL.BlobAnalysis.BlobForegroundPixelValueConstants.blobNonZero, Matrox.ActiveMIL.BlobAnalysis.BlobLatticeConstants.blob8Connected);
	}

	/// <summary>
	///Reconstructs the border blobs in the destination image.
	/// <para>Blobs that intersect the border are most often artifacts of the acquisition process that must be filtered out in blob analysis. After this operation is performed, the destination image contains all the blobs in the source image except the blobs touching the border.</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/EraseBorderBlobs_2/*' />
	public virtual void EraseBorderBlobs(System.Object sourceImage, System.Object destinationImage, Matrox.ActiveMIL.BlobAnalysis.BlobPixelTypeConstants processingMode, Matrox.ActiveMIL.BlobAnalysis.BlobForegroundPixelValueConstants foregroundPixelValue, Matrox.ActiveMIL.BlobAnalysis.BlobLatticeConstants lattice)
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EraseBorderBlobs", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		ocx.EraseBorderBlobs(sourceImage, destinationImage, processingMode, foregroundPixelValue, lattice);
	}

	/// <summary>
	///Fill the holes in the destination image.
	/// <para>If a blob encloses a region that is not part of the blob itself, the enclosed region is considered to be a hole in the blob. After this operation is performed, the destination image contains all the blobs of the source image, but without any holes.</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/FillHoles/*' />
	public virtual void FillHoles(System.Object sourceImage, System.Object destinationImage)
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FillHoles", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		// FillHoles takes the foreground value before the processing mode, the reverse of
		// EraseBorderBlobs, so keep the argument order when editing.
		ocx.FillHoles(sourceImage, destinationImage, Matrox.ActiveMIL.BlobAnalysis.BlobForegroundPixelValueConstants.blobNonZero, Matrox.ActiveMIL.BlobAnalysis.BlobPixelTypeConstants.blobBinary, Matrox.ActiveMIL.BlobAnalysis.BlobLatticeConstants.blob8Connected);
	}

	/// <summary>
	///Fill the holes in the destination image.
	/// <para>If a blob encloses a region that is not part of the blob itself, the enclosed region is considered to be a hole in the blob. After this operation is performed, the destination image contains all the blobs of the source image, but without any holes.</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/FillHoles_2/*' />
	public virtual void FillHoles(System.Object sourceImage, System.Object destinationImage, Matrox.ActiveMIL.BlobAnalysis.BlobForegroundPixelValueConstants foregroundPixelValue, Matrox.ActiveMIL.BlobAnalysis.BlobPixelTypeConstants processingMode, Matrox.ActiveMIL.BlobAnalysis.BlobLatticeConstants lattice)
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FillHoles", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		// The order foregroundPixelValue, processingMode matches this overload's own parameter
		// list and the COM signature used above.
		ocx.FillHoles(sourceImage, destinationImage, foregroundPixelValue, processingMode, lattice);
	}

	/// <summary>
	///Extracts the holes in the destination image.
	/// <para>If a blob encloses a region that is not part of the blob itself, the enclosed region is considered to be a hole in the blob. After this operation is performed, the destination image contains the selected holes in the source image.</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/ExtractHoles/*' />
	public virtual void ExtractHoles(System.Object sourceImage, System.Object destinationImage)
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ExtractHoles", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		// The argument order and defaults are the same as for FillHoles: foreground, processing
		// mode, lattice, with white, binary and 8-way.
		ocx.ExtractHoles(sourceImage, destinationImage, Matrox.ActiveMIL.BlobAnalysis.BlobForegroundPixelValueConstants.blobNonZero, Matrox.ActiveMIL.BlobAnalysis.BlobPixelTypeConstants.blobBinary, Matrox.ActiveMIL.BlobAnalysis.BlobLatticeConstants.blob8Connected);
	}

	/// <summary>
	///Extracts the holes in the destination image.
	/// <para>If a blob encloses a region that is not part of the blob itself, the enclosed region is considered to be a hole in the blob. After this operation is performed, the destination image contains the selected holes in the source image.</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/ExtractHoles_2/*' />
	public virtual void ExtractHoles(System.Object sourceImage, System.Object destinationImage, Matrox.ActiveMIL.BlobAnalysis.BlobForegroundPixelValueConstants foregroundPixelValue, Matrox.ActiveMIL.BlobAnalysis.BlobPixelTypeConstants processingMode, Matrox.ActiveMIL.BlobAnalysis.BlobLatticeConstants lattice)
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ExtractHoles", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		ocx.ExtractHoles(sourceImage, destinationImage, foregroundPixelValue, processingMode, lattice);
	}

	/// <summary>
	///Applies the filters to the results of the analysis.
	/// <para>If one or more filters are used, this method must be called after a call to Calculate has returned and the ResultsModified event has occurred.</para>
	/// <para>This method calculates only the filters needed by the selected filtering options.</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/ApplyFilter/*' />
	public virtual void ApplyFilter()
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ApplyFilter", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		// The default call passes index 1 with cumulative set to true; the second overload exposes
		// both values.
		ocx.ApplyFilter(1, true);
	}

	/// <summary>
	///Applies the filters to the results of the analysis.
	/// <para>If one or more filters are used, this method must be called after a call to Calculate has returned and the ResultsModified event has occurred.</para>
	/// <para>This method calculates only the filters needed by the selected filtering options.</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/ApplyFilter_2/*' />
	public virtual void ApplyFilter(int index, bool cumulative)
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ApplyFilter", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		ocx.ApplyFilter(index, cumulative);
	}

	/// <summary>
	///Draws each resulting blob corresponding to the specified criterion.
	/// <para>This method draws blobs in the filled mode, only if it has a valid value for the criterion and the value in FillBlobs is set to TRUE, else the blob is drawn in the non-filled mode.</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/DrawBlobs/*' />
	public virtual void DrawBlobs(System.Object destinationImage, Matrox.ActiveMIL.BlobAnalysis.BlobCriterionConstants criterion, int value)
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DrawBlobs", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		// fillBlobs defaults to true; blobs are then drawn filled only where the criterion has a
		// valid value.
		ocx.DrawBlobs(destinationImage, criterion, value, true);
	}

	/// <summary>
	///Draws each resulting blob corresponding to the specified criterion.
	/// <para>This method draws blobs in the filled mode, only if it has a valid value for the criterion and the value in FillBlobs is set to TRUE, else the blob is drawn in the non-filled mode.</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/DrawBlobs_2/*' />
	public virtual void DrawBlobs(System.Object destinationImage, Matrox.ActiveMIL.BlobAnalysis.BlobCriterionConstants criterion, int value, bool fillBlobs)
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DrawBlobs", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		ocx.DrawBlobs(destinationImage, criterion, value, fillBlobs);
	}

	/// <summary>
	///Displays a property page or all property pages supported by the control.
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/ShowPropertyPages/*' />
	public virtual void ShowPropertyPages()
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowPropertyPages", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		// Reflection is used to call ShowPropertyPages here, while the overload with explicit
		// arguments calls it directly; the argument array must match that method's parameter order
		// and types: pages, caption, parent window handle, reserved.
		object[] aobj = {Matrox.ActiveMIL.BlobAnalysis.BlobPropertyPagesConstants.blobAllPropertyPages, "" , 0, true};
		System.Type t = typeof(Matrox.ActiveMIL.BlobAnalysis.IBlobAnalysisControl);
	    System.Reflection.MethodInfo m = t.GetMethod("ShowPropertyPages");
		// MethodInfo.Invoke wraps any error raised by the component in a
		// TargetInvocationException, so callers of this overload see a different exception type
		// than callers of the explicit overload.
		m.Invoke(ocx, aobj);
	}

	/// <summary>
	///Displays a property page or all property pages supported by the control.
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/ShowPropertyPages_2/*' />
	public virtual void ShowPropertyPages(Matrox.ActiveMIL.BlobAnalysis.BlobPropertyPagesConstants pages, string caption, int hWndParent, bool reserved)
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowPropertyPages", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		ocx.ShowPropertyPages(pages, caption, hWndParent, reserved);
	}

	/// <summary>
	///Checks whether or not certain properties can be changed or read at the current time.
	/// <para>Some properties can be set or read only when the object is in a certain state. For example, size cannot be changed while the object is allocated.</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/CanChangePropertyNow/*' />
	public virtual bool CanChangePropertyNow(string propertyName)
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CanChangePropertyNow", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		// The COM return value is cast directly to bool; a non-boolean result would throw
		// InvalidCastException.
		bool ret = (bool) (ocx.CanChangePropertyNow(propertyName));
		return ret;
	}

	/// <summary>
	///This method stops the image calculation.
	/// <para>If the image calculation is asynchronous, this method can be issued any time after the Calculate method returns the master thread to application code.</para>
	/// <para>If the image calculation is synchronous, StopCalculate will never be executed. A synchronous image calculation takes charge of the master thread and returns it to the application only when the calculation is finished.</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/StopCalculate/*' />
	public virtual void StopCalculate()
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("StopCalculate", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		// This only takes effect for asynchronous calculation, after Calculate has returned.
		ocx.StopCalculate();
	}

	/// <summary>
	///Merge the results of two blob analysis objects into the current object.
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/MergeResults/*' />
	public virtual void MergeResults(System.Object blobAnalysisSource1, System.Object blobAnalysisSource2, Matrox.ActiveMIL.BlobAnalysis.BlobMergeOptionConstants mergeOptions)
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MergeResults", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		// The sources are passed on as received; the component decides whether they are valid.
		ocx.MergeResults(blobAnalysisSource1, blobAnalysisSource2, mergeOptions);
	}

	/// <summary>
	///[Refer to documentation of displayed version of this control.]
	/// <para>When the control was generated, an about box description was specified for the version being displayed.</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/AboutBox/*' />
	public virtual void AboutBox()
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutBox", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		// AboutBox is also registered as the designer About handler, so it can throw at design
		// time if the component is missing.
		ocx.AboutBox();
	}

	/// <summary>
	///Old binding method supporting an embedded image.
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/Name_Deprecated/*' />
	public virtual void Name_Deprecated(string retval)
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Name_Deprecated", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		ocx.Name_Deprecated(retval);
	}

	/// <summary>
	///Old binding method supporting an embedded image.
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/Name_Deprecated_2/*' />
	public virtual string Name_Deprecated()
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Name_Deprecated", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		// The COM return value is cast directly to string, so a null result is returned as null.
		string ret = (string) (ocx.Name_Deprecated());
		return ret;
	}
	
	/// <summary>
	///Allocates internal resources needed prior to processing.
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/Allocate/*' />
	public virtual void Allocate()
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Allocate", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		// Per the docs above, properties that must be set before allocating, such as Image and
		// OwnerSystem, should be set before this call.
		ocx.Allocate();
	}

	/// <summary>
	///Frees the internal resources allocated for the control.
	/// <para>This method is called before issuing any command that cause an allocation of internal resources.</para>
	/// <para>This method can also be called to temporarily free internal resources. Properties set to the object will be kept, but internal state will be reset.</para>
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/Free/*' />
	public virtual void Free()
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Free", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		// Properties are kept, but internal state is reset, so earlier Results should not be
		// relied on after this call.
		ocx.Free();
	}

	/// <summary>
	///Handles control-specific inquiries about the image analysis.
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/Inquire/*' />
	public virtual object Inquire(Matrox.ActiveMIL.BlobAnalysis.BlobInquireAndControlConstants paramToInquire)
	{
		if (ocx == null)
		{ throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Inquire", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);}
		// The result is returned without conversion; its runtime type depends on paramToInquire.
		object ret = (object) (ocx.Inquire(paramToInquire ));
		return ret;
	}
	
	///<summary>
	/// Create the the event sink.
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/CreateSink/*' />
	protected override void CreateSink()
	{
		// Eventsink interface is Matrox.ActiveMIL.BlobAnalysis.IBlobAnalysisEvents
		try 
		{
			// The multicaster receives the component's COM events and forwards them to this host
			// through RaiseOnResultsModified.
			eventMulticaster = new AxMBlobAnalysisEventMulticaster(this);
			// Connecting the sink needs ocx, so it assumes AttachInterfaces has already run; if
			// ocx is null the connection throws and is swallowed.
			cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(ocx, eventMulticaster , typeof(Matrox.ActiveMIL.BlobAnalysis.IBlobAnalysisEvents));
		}
		catch (System.Exception ) 
		{
		}
	}

	///<summary>
	/// Detaches the eventsink interface.
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/DetachSink/*' />
	protected override void DetachSink()
	{	
		try 
		{
			// cookie is null if CreateSink failed; the NullReferenceException that follows is
			// swallowed along with any COM disconnect error, so detaching never throws.
			cookie.Disconnect();
		}
		catch (System.Exception ) 
		{
		}
	}

	///<summary>
	/// Attaches the interface.
	///</summary>
	///<include file='Docs/MBlobAnalysis.AxMBlobAnalysis.doc.xml' path='docs/members[@name="AxMBlobAnalysis"]/AttachInterfaces/*' />
	protected override void AttachInterfaces()
	{
		try 
		{
			// AxHost calls this once the component has been created; the interface cast is the
			// only place that sets ocx, so every member that checks ocx depends on it.
			ocx = (Matrox.ActiveMIL.BlobAnalysis.IBlobAnalysisControl) GetOcx();
		}
		catch (System.Exception ) 
		{
		}
	}
}
}
