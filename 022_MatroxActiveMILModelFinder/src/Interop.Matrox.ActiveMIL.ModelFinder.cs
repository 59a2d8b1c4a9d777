/*
 * Declares the COM bindings for a native model-finder control, through which managed code
 * configures, preprocesses and runs a search and reads the results. A sink class receives the
 * control's ResultsModified event and forwards it to a managed delegate. IModelFinder maps each
 * property and method to a dispatch ID, and the runtime routes calls to the native object
 * (InternalCall), so no logic runs in managed code. IModelFinderChains exposes a chain collection
 * by index and by enumeration.
 */
namespace Matrox.ActiveMIL.ModelFinder
{
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ClassInterfaceType.None stops the runtime from generating a class interface, so COM sees
    /// this object only through IModelFinderEvents. FHidden keeps the type out of type-library
    /// browsers.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class IModelFinderEvents_SinkHelper : IModelFinderEvents
    {
        /// <summary>
        /// The handler run when the control raises ResultsModified. It is a public field holding at
        /// most one delegate; assigning to it replaces the previous handler.
        /// </summary>
        public IModelFinderEvents_ResultsModifiedEventHandler m_ResultsModifiedDelegate;
        /// <summary>
        /// The connection cookie kept alongside the delegate. The constructor sets it to zero.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// The native side calls this when results change. The null check makes an event with no
        /// handler attached a no-op instead of a NullReferenceException.
        /// </summary>
        public void ResultsModified()
        {
            if (this.m_ResultsModifiedDelegate != null)
            {
                this.m_ResultsModifiedDelegate();
            }
        }

        /// <summary>
        /// The constructor is internal, so only this assembly can create sinks. Each one starts
        /// with no handler and a zero cookie.
        /// </summary>
        internal IModelFinderEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_ResultsModifiedDelegate = null;
        }
    }

    /// <summary>
    /// ComImport with this Guid makes the runtime query the native object for this interface ID.
    /// FDual allows calls either through the vtable or through IDispatch. For a vtable-bound
    /// ComImport interface, member declaration order sets slot order, so reordering or inserting
    /// members would send calls to the wrong native methods.
    /// </summary>
    [ComImport, Guid("FCC363B3-D856-452D-92C9-51F1FA6F26AC"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IModelFinder
    {
        /// <summary>
        /// This overload and the next share DispId 1 and act as the put and get halves of one
        /// hidden string member. The first passes a BSTR in; the second returns one.
        /// </summary>
        [DispId(1), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable | TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall)]
        void Name_Deprecated([In, MarshalAs(UnmanagedType.BStr)] string retval);
        [DispId(1), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable | TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string Name_Deprecated();

        [DispId(2)]
        bool AutomaticAllocation
        {
            [DispId(2), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(2), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        [DispId(3)]
        bool PropertyValidation
        {
            [DispId(3), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(3), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        [DispId(4)]
        bool IsAllocated
        {
            [DispId(4), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// The owner system travels as a late-bound IDispatch object rather than a typed interface.
        /// Callers cast or use dynamic dispatch to reach its members.
        /// </summary>
        [DispId(5)]
        object OwnerSystem
        {
            [DispId(5), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.IDispatch)]
            get;
            [DispId(5), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), MethodImpl(MethodImplOptions.InternalCall)]
            [param: In, MarshalAs(UnmanagedType.IDispatch)]
            set;
        }

        [DispId(6)]
        string OwnerSystemName
        {
            [DispId(6), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [DispId(6), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [DispId(7)]
        object Image
        {
            [DispId(7), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.IDispatch)]
            get;
            [DispId(7), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), MethodImpl(MethodImplOptions.InternalCall)]
            [param: In, MarshalAs(UnmanagedType.IDispatch)]
            set;
        }

        [DispId(8)]
        string ImageName
        {
            [DispId(8), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [DispId(8), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// Models and Results are read-only and return typed collection interfaces. Callers change
        /// a collection's contents through the returned object, not by assigning a new one.
        /// </summary>
        [DispId(9)]
        ModelFinderModels Models
        {
            [DispId(9), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        [DispId(10)]
        ModelFinderResults Results
        {
            [DispId(10), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        [DispId(11)]
        bool IsPreprocessed
        {
            [DispId(11), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        [DispId(12)]
        ModModelFinderTypeConstants ModelFinderType
        {
            [DispId(12), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(12), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        /// <summary>
        /// A read-only integer handle reported by the native object. No managed code checks it.
        /// </summary>
        [DispId(13)]
        int MilID
        {
            [DispId(13), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// Allocate and Free take no arguments and report failure only through COM exceptions.
        /// </summary>
        [DispId(14), MethodImpl(MethodImplOptions.InternalCall)]
        void Allocate();
        [DispId(15), MethodImpl(MethodImplOptions.InternalCall)]
        void Free();
        /// <summary>
        /// When the argument is omitted, the C# compiler inserts the declared default at the call
        /// site. Changing the default therefore affects only callers that are recompiled.
        /// </summary>
        [DispId(16), MethodImpl(MethodImplOptions.InternalCall)]
        void Modified([In] int ModificationType = 268435456);
        [DispId(17), MethodImpl(MethodImplOptions.InternalCall)]
        void Load([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [DispId(18), MethodImpl(MethodImplOptions.InternalCall)]
        void Save([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [DispId(19), MethodImpl(MethodImplOptions.InternalCall)]
        void Preprocess();
        [DispId(20), MethodImpl(MethodImplOptions.InternalCall)]
        void Find();
        /// <summary>
        /// Every parameter has a default, so ShowPropertyPages() with no arguments passes all
        /// pages, an empty caption, a zero parent window handle and true.
        /// </summary>
        [DispId(21), MethodImpl(MethodImplOptions.InternalCall)]
        void ShowPropertyPages([In] ModPropertyPagesConstants Pages = ModPropertyPagesConstants.modAllPropertyPages, [In, MarshalAs(UnmanagedType.BStr)] string Caption = "", [In] int hWndParent = 0, [In] bool Reserved = true);
        /// <summary>
        /// UnmanagedType.Struct on an object marshals it as a VARIANT, so Inquire can return values
        /// of different types. The caller must cast the result to the type the queried setting
        /// produces.
        /// </summary>
        [DispId(22), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Inquire([In] ModInquireAndControlConstants ParamToInquire);
        /// <summary>
        /// Control takes its value as a VARIANT. The boxed managed type decides the VARIANT type
        /// the native side receives.
        /// </summary>
        [DispId(23), MethodImpl(MethodImplOptions.InternalCall)]
        void Control([In] ModInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);

        [DispId(24)]
        string ScriptText
        {
            [DispId(24), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable | TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [DispId(24), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable | TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [DispId(25)]
        object Script
        {
            [DispId(25), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable | TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.IDispatch)]
            get;
        }

        /// <summary>
        /// Returns a bool for a property given by name as a string. A misspelled name is passed
        /// through unchecked.
        /// </summary>
        [DispId(26), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall)]
        bool CanChangePropertyNow([In, MarshalAs(UnmanagedType.BStr)] string PropertyName);

        [DispId(27)]
        bool TargetEdgesResultEnabled
        {
            [DispId(27), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(27), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        [DispId(28)]
        bool TargetCaching
        {
            [DispId(28), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(28), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        [DispId(29)]
        double AspectRatio
        {
            [DispId(29), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(29), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        [DispId(30), MethodImpl(MethodImplOptions.InternalCall)]
        void FindInEdgeFinderResults([In, MarshalAs(UnmanagedType.IDispatch)] object EdgeFinderControl);
        /// <summary>
        /// The VARIANT is passed by reference in and out, so the native call may replace its
        /// contents and the new value is copied back into the caller's variable.
        /// </summary>
        [DispId(31), MethodImpl(MethodImplOptions.InternalCall)]
        void LoadStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] ModStreamTypeConstants StreamType);
        /// <summary>
        /// StreamSize takes a double version number and returns an int size.
        /// </summary>
        [DispId(32), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
        int StreamSize([In] double Version);

        [DispId(33)]
        ModFilterModeConstants FilterMode
        {
            [DispId(33), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(33), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        [DispId(34)]
        int KernelWidth
        {
            [DispId(34), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(34), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        [DispId(35)]
        int KernelDepth
        {
            [DispId(35), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(35), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        /// <summary>
        /// Like LoadStream, this passes the VARIANT in and out, so the caller's variable may hold
        /// new contents after the call. An omitted Version is compiled into the caller as the
        /// declared default.
        /// </summary>
        [DispId(36), MethodImpl(MethodImplOptions.InternalCall)]
        void SaveStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] ModStreamTypeConstants StreamType, [In] double Version = 268435456.0);
        [DispId(37), MethodImpl(MethodImplOptions.InternalCall)]
        void UndoPreprocessing();
        /// <summary>
        /// DispId -552 is the standard OLE dispatch ID for an About box. Hosts can therefore call
        /// it without knowing this interface.
        /// </summary>
        [DispId(-552), MethodImpl(MethodImplOptions.InternalCall)]
        void AboutBox();
    }

    /// <summary>
    /// DefaultMember("Item") makes Item the default member, so late-bound clients can write
    /// chains(i) instead of chains.Item(i). Deriving from IEnumerable lets managed code use
    /// foreach.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual), Guid("1BD80608-AE5B-4A30-9B86-3E693633D7BA"), DefaultMember("Item")]
    public interface IModelFinderChains : IEnumerable
    {
        /// <summary>
        /// DispId 0 is the standard value ID, which makes Item the default dispatch member. The
        /// integer index goes straight to the native collection with no managed range check.
        /// </summary>
        [DispId(0), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ModelFinderChain Item([In] int Index);
        /// <summary>
        /// DispId -4 is the standard new-enumerator ID. The custom marshaler wraps the native
        /// IEnumVARIANT as an IEnumerator, so each element arrives as a boxed object. The new
        /// modifier hides IEnumerable.GetEnumerator so that the COM-backed version is the one
        /// bound.
        /// </summary>
        [DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }
}
