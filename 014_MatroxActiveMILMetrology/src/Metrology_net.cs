/*
 * Declares the managed COM interop views of a metrology component. IMetrology holds its properties
 * and methods, and IMetrologyControl derives from it and repeats its methods under the same
 * DispIds. IMetrologyFeature covers a single feature. None of the methods has a managed body: on
 * these ComImport interfaces, InternalCall hands each call to the runtime's COM interop layer,
 * which invokes the underlying COM object. Events come back through IMetrologyEvents, which
 * IMetrologyEvents_SinkHelper implements by forwarding each ResultsModified call to the delegate
 * in its public field, and doing nothing while that field is null.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace Matrox.ActiveMIL.Metrology
{
	/// <summary>
	/// Inherits every member of IMetrology and redeclares its methods with matching DispIds, so
	/// both interfaces name the same dispatch members. Its properties are reached through the
	/// inherited interface.
	/// </summary>
	[TypeLibType(((short)(4176)))]
	[Guid("6C90BB28-DB50-4E1C-8DE2-5A0C354BCE89")]
    [ComImport]
	public interface IMetrologyControl : IMetrology
	{
		/// <summary>
		/// Shares DispId 2 with the overload below. This one takes the value in as a BSTR and the
		/// other returns it, so together they act as a write and a read of one dispatch member.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(((short)(1088)))]
		[DispId(2)]
		void Name_Deprecated([In, MarshalAs(UnmanagedType.BStr)] string retval);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(((short)(1088)))]
		[DispId(2)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string Name_Deprecated();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(11)]
		void Allocate();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(12)]
		void Free();
		
		/// <summary>
		/// The result is marshalled from a VARIANT, so the caller gets a boxed value typed as
		/// object and has to cast it. The same MetInquireAndControlConstants enum selects what
		/// Control sets below.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(13)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object Inquire([In] MetInquireAndControlConstants ParamToInquire);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(14)]
		void Control([In] MetInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
		
		/// <summary>
		/// Optional plus DefaultParameterValue lets a C# caller omit ModificationType, in which
		/// case 268435456 is passed as the argument.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(15)]
		void Modified([In, Optional, DefaultParameterValue(((int)(268435456)))] int ModificationType);
		
		/// <summary>
		/// Every parameter has a default, so the shortest call, ShowPropertyPages(), passes
		/// metAllPropertyPages, an empty caption, parent handle 0 and Reserved set to true.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(18)]
		void ShowPropertyPages([In, Optional, DefaultParameterValue(MetPropertyPagesConstants.metAllPropertyPages)] MetPropertyPagesConstants Pages, [In, Optional, DefaultParameterValue(((string)(""))), MarshalAs(UnmanagedType.BStr)] string Caption, [In, Optional, DefaultParameterValue(((int)(0)))] int hWndParent, [In, Optional, DefaultParameterValue(((bool)(true)))] bool Reserved);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(((short)(64)))]
		[DispId(19)]
		bool CanChangePropertyNow([In, MarshalAs(UnmanagedType.BStr)] string PropertyName);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(((short)(4)))]
		[DispId(21)]
		int StreamSize([In] double Version);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(23)]
		void Calculate();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(24)]
		void Load([In, MarshalAs(UnmanagedType.BStr)] string FileName);
		
		/// <summary>
		/// ArrayOfBytesOrFileName travels as a VARIANT by reference and is marked In and Out. The
		/// COM side reads the caller's value and can write a new one back into the same variable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(25)]
		void LoadStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] MetStreamTypeConstants StreamType);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(26)]
		void Save([In, MarshalAs(UnmanagedType.BStr)] string FileName);
		
		/// <summary>
		/// Same by-reference VARIANT as LoadStream, plus a double Version that matches the
		/// parameter type of StreamSize.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(27)]
		void SaveStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] MetStreamTypeConstants StreamType, [In] double Version);
		
		/// <summary>
		/// The template image goes over as IDispatch, so any automation object fits the parameter;
		/// whether it is accepted is decided on the COM side.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(((short)(64)))]
		[DispId(29)]
		void AssignTemplateImage([In, MarshalAs(UnmanagedType.IDispatch)] object TemplateImage);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(32)]
		void AssignTemplateReferenceImage([In, MarshalAs(UnmanagedType.IDispatch)] object TemplateReferenceImage);
		
		/// <summary>
		/// Uses a negative DispId, unlike the members above, and shares it with AboutBox on
		/// IMetrology.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(-552)]
		void AboutBox();
	}
	
	/// <summary>
	/// Each property declares its DispId both on the property and on each accessor. A get/set pair
	/// shares one DispId, while read-only members such as MilID, IsAllocated and Results declare
	/// only get.
	/// </summary>
	[TypeLibType(((short)(4160)))]
	[Guid("0D0570C9-4B89-4EC5-AC3E-30881F410DE8")]
	[ComImport]
	public interface IMetrology
	{
		[DispId(1)]
		int MilID {[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(((short)(4))), DispId(1)] get;}
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(((short)(1088)))]
		[DispId(2)]
		void Name_Deprecated([In, MarshalAs(UnmanagedType.BStr)] string retval);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(((short)(1088)))]
		[DispId(2)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string Name_Deprecated();
		
		[DispId(3)]
		bool AutomaticAllocation {[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(((short)(4))), DispId(3)] get;[MethodImpl(MethodImplOptions.InternalCall), DispId(3), TypeLibFunc(((short)(4)))] [param:In] set;}
		
		[DispId(4)]
		bool PropertyValidation {[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(((short)(4))), DispId(4)] get;[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(((short)(4))), DispId(4)] [param:In] set;}
		
		[DispId(5)]
		bool IsAllocated {[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(((short)(4))), DispId(5)] get;}
		
		/// <summary>
		/// Exchanged as IDispatch in both directions; OwnerSystemName below is a separate string
		/// property with its own DispId.
		/// </summary>
		[DispId(6)]
		object OwnerSystem {[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(((short)(1024))), DispId(6)] [return: MarshalAs(UnmanagedType.IDispatch)] get;[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(((short)(1024))), DispId(6)] [param:In] [param:MarshalAs(UnmanagedType.IDispatch)] set;}
		
		[DispId(7)]
		string OwnerSystemName {[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(((short)(4))), DispId(7)] [return: MarshalAs(UnmanagedType.BStr)] get;[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(((short)(4))), DispId(7)] [param:In] [param:MarshalAs(UnmanagedType.BStr)] set;}
		
		[DispId(8)]
		object Image {[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(((short)(1024))), DispId(8)] [return: MarshalAs(UnmanagedType.IDispatch)] get;[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(((short)(1024))), DispId(8)] [param:In] [param:MarshalAs(UnmanagedType.IDispatch)] set;}
		
		[DispId(9)]
		string ImageName {[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(((short)(4))), DispId(9)] [return: MarshalAs(UnmanagedType.BStr)] get;[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(((short)(4))), DispId(9)] [param:In] [param:MarshalAs(UnmanagedType.BStr)] set;}
		
		/// <summary>
		/// Read-only and marshalled as a COM interface, so callers use the MetrologyResults object
		/// handed back and cannot assign another one.
		/// </summary>
		[DispId(10)]
		MetrologyResults Results {[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(((short)(1024))), DispId(10)] [return: MarshalAs(UnmanagedType.Interface)] get;}
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(11)]
		void Allocate();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(12)]
		void Free();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(13)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object Inquire([In] MetInquireAndControlConstants ParamToInquire);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(14)]
		void Control([In] MetInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(15)]
		void Modified([In, Optional, DefaultParameterValue(((int)(268435456)))] int ModificationType);
		
		[DispId(16)]
		string ScriptText {[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(((short)(1088))), DispId(16)] [return: MarshalAs(UnmanagedType.BStr)] get;[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(((short)(1088))), DispId(16)] [param:In] [param:MarshalAs(UnmanagedType.BStr)] set;}
		
		[DispId(17)]
		object Script {[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(((short)(1088))), DispId(17)] [return: MarshalAs(UnmanagedType.IDispatch)] get;}
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(18)]
		void ShowPropertyPages([In, Optional, DefaultParameterValue(MetPropertyPagesConstants.metAllPropertyPages)] MetPropertyPagesConstants Pages, [In, Optional, DefaultParameterValue(((string)(""))), MarshalAs(UnmanagedType.BStr)] string Caption, [In, Optional, DefaultParameterValue(((int)(0)))] int hWndParent, [In, Optional, DefaultParameterValue(((bool)(true)))] bool Reserved);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(((short)(64)))]
		[DispId(19)]
		bool CanChangePropertyNow([In, MarshalAs(UnmanagedType.BStr)] string PropertyName);
		
		[DispId(20)]
		MetrologyFeatures Features {[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(((short)(1024))), DispId(20)] [return: MarshalAs(UnmanagedType.Interface)] get;}
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(((short)(4)))]
		[DispId(21)]
		int StreamSize([In] double Version);
		
		/// <summary>
		/// A double that can be both read and set, unlike most of the other numeric members here.
		/// </summary>
		[DispId(22)]
		double Timeout {[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(((short)(4))), DispId(22)] get;[MethodImpl(MethodImplOptions.InternalCall), DispId(22), TypeLibFunc(((short)(4)))] [param:In] set;}
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(23)]
		void Calculate();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(24)]
		void Load([In, MarshalAs(UnmanagedType.BStr)] string FileName);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(25)]
		void LoadStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] MetStreamTypeConstants StreamType);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(26)]
		void Save([In, MarshalAs(UnmanagedType.BStr)] string FileName);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(27)]
		void SaveStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] MetStreamTypeConstants StreamType, [In] double Version);
		
		/// <summary>
		/// Has no setter. AssignTemplateImage, with its own DispId 29, is the member in this
		/// interface that takes a template image.
		/// </summary>
		[DispId(28)]
		MetrologyTemplateImage TemplateImage {[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(((short)(1088))), DispId(28)] [return: MarshalAs(UnmanagedType.Interface)] get;}
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(((short)(64)))]
		[DispId(29)]
		void AssignTemplateImage([In, MarshalAs(UnmanagedType.IDispatch)] object TemplateImage);
		
		[DispId(30)]
		MetrologyTolerances Tolerances {[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(((short)(1024))), DispId(30)] [return: MarshalAs(UnmanagedType.Interface)] get;}
		
		/// <summary>
		/// Also read-only; AssignTemplateReferenceImage is the matching member that takes an image
		/// in.
		/// </summary>
		[DispId(31)]
		MetrologyTemplateReferenceImage TemplateReferenceImage {[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(((short)(1024))), DispId(31)] [return: MarshalAs(UnmanagedType.Interface)] get;}
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(32)]
		void AssignTemplateReferenceImage([In, MarshalAs(UnmanagedType.IDispatch)] object TemplateReferenceImage);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(-552)]
		void AboutBox();
	}
	
	/// <summary>
	/// ClassInterface None stops COM from generating a class interface, so COM sees this object
	/// only through IMetrologyEvents.
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class IMetrologyEvents_SinkHelper : IMetrologyEvents
	{
		
		/// <summary>
		/// Set to 0 by the constructor. It is public so code outside the class can store and read
		/// it.
		/// </summary>
		public int m_dwCookie;
		
		/// <summary>
		/// A plain field rather than an event, so direct assignment replaces whatever handler was
		/// stored there before.
		/// </summary>
		public IMetrologyEvents_ResultsModifiedEventHandler m_ResultsModifiedDelegate;
		
		public void ResultsModified()
		{
			// The null check means a callback arriving before any handler is set is ignored
			// instead of throwing NullReferenceException.
			if ((m_ResultsModifiedDelegate != null))
			{
				m_ResultsModifiedDelegate();
			}
		}
		
		/// <summary>
		/// Internal, so only code in this assembly can create a sink; both fields start empty.
		/// </summary>
		internal IMetrologyEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_ResultsModifiedDelegate = null;
		}
	}
    
    /// <summary>
    /// ComVisible(false) keeps this delegate type out of what COM sees, so it is used only on the
    /// managed side.
    /// </summary>
    [ComVisible(false)]
    public delegate void IMetrologyEvents_ResultsModifiedEventHandler();
	
	/// <summary>
	/// Its one method is the callback the COM source invokes, and DispId 100 is the number it calls
	/// it by.
	/// </summary>
	[TypeLibType(((short)(4096)))]
	[InterfaceType(((short)(2)))]
	[Guid("704970D9-4A8F-498A-BD00-74468D46AB76")]
	[ComImport]
	public interface IMetrologyEvents
	{
		/// <summary>
		/// PreserveSig keeps the signature exactly as declared, instead of the default
		/// HRESULT-to-exception rewriting.
		/// </summary>
		[PreserveSig, DispId(100), MethodImpl(MethodImplOptions.InternalCall)]
		void ResultsModified();
	}
	
	/// <summary>
	/// DispIds here start at 11 and are counted apart from IMetrology's, because each interface has
	/// its own dispatch numbering.
	/// </summary>
	[TypeLibType(((short)(4160)))]
	[Guid("86956887-7D7A-41F4-90F3-C505D669CB32")]
	[ComImport]
	public interface IMetrologyFeature
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(11)]
		void Control([In] MetInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
		
		/// <summary>
		/// The target goes over as IDispatch, so an image or a graphic context object fits the same
		/// parameter, with Operation passed beside it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(12)]
		void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MetFeatureDrawingOperationConstants Operation);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(13)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object Inquire([In] MetInquireAndControlConstants ParamToInquire);
		
		/// <summary>
		/// Read-only and marshalled as a COM interface, like the collections on IMetrology.
		/// </summary>
		[DispId(14)]
		MetrologyMeasuredParameters MeasuredParameters {[MethodImpl(MethodImplOptions.InternalCall), DispId(14)] [return: MarshalAs(UnmanagedType.Interface)] get;}
		
		/// <summary>
		/// Takes an int Index and returns an int; SourceSubFeatures below has the same shape under
		/// DispId 16.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(((short)(4)))]
		[DispId(15)]
		int SourceFeatures([In] int Index);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(((short)(4)))]
		[DispId(16)]
		int SourceSubFeatures([In] int Index);
	}
}
