/*
 * Connects a registration COM component to .NET code through two types. The sink class receives
 * the component's ResultsModified callback and passes it to one managed delegate. The
 * IRegistration interface exposes the component's properties and methods, each bound to the COM
 * object by its DispId. Calls on the interface go straight to the COM object. The sink's cookie
 * field starts at zero.
 */
namespace Matrox.ActiveMIL.Registration
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ClassInterfaceType.None means COM clients reach this object only through
    /// IRegistrationEvents, not through a class interface built from its public members.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class IRegistrationEvents_SinkHelper : IRegistrationEvents
    {
        /// <summary>
        /// There is one delegate slot, so assigning it replaces any earlier handler rather than
        /// adding to it.
        /// </summary>
        public IRegistrationEvents_ResultsModifiedEventHandler m_ResultsModifiedDelegate;
        /// <summary>
        /// Only the constructor writes this field, setting it to zero. It is public so code outside
        /// the class can store a connection cookie here.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Does nothing when no delegate is set, so a callback that arrives before a handler is
        /// assigned is dropped without an error.
        /// </summary>
        public void ResultsModified()
        {
            if (this.m_ResultsModifiedDelegate != null)
            {
                this.m_ResultsModifiedDelegate();
            }
        }

        /// <summary>
        /// The constructor is internal, so only this assembly can create sinks. Both fields start
        /// empty.
        /// </summary>
        internal IRegistrationEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_ResultsModifiedDelegate = null;
        }
    }

    /// <summary>
    /// The COM object implements every member, and each call is matched by its DispId. Changing a
    /// DispId or attribute breaks the binding to the component.
    /// </summary>
    [TypeLibType(0x1040), Guid("5FC4313C-560E-11DA-9BC5-00123F70602D"), ComImport]
    public interface IRegistration
    {
        [DispId(1)]
        int MilID { get; }
        /// <summary>
        /// Two methods share DispId 2. This one takes a string, and the next one returns a string.
        /// </summary>
        [DispId(2), TypeLibFunc(0x440)]
        void Name_Deprecated([In, MarshalAs(UnmanagedType.BStr)] string retval);
        [DispId(2), TypeLibFunc(0x440)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string Name_Deprecated();
        [DispId(3)]
        bool AutomaticAllocation { get; [param: In] set; }
        [DispId(4)]
        bool PropertyValidation { get; [param: In] set; }
        [DispId(5)]
        bool IsAllocated { get; }
        [DispId(6)]
        object OwnerSystem { [return: MarshalAs(UnmanagedType.IDispatch)] get; [param: In, MarshalAs(UnmanagedType.IDispatch)] set; }
        [DispId(7)]
        string OwnerSystemName { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(8)]
        RegistrationResults Results { [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// InternalCall with MethodCodeType.Runtime means there is no managed body. The runtime's
        /// COM interop supplies the call.
        /// </summary>
        [DispId(9), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Allocate();
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Free();
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Inquire([In] RegInquireAndControlConstants ParamToInquire);
        [DispId(12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Control([In] RegInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
        /// <summary>
        /// When no argument is passed, the default ModificationType is the constant written here.
        /// </summary>
        [DispId(13), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Modified([In] int ModificationType = 0x10000000);
        [DispId(14)]
        string ScriptText { [DispId(14), TypeLibFunc(0x440)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(14), TypeLibFunc(0x440)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(15)]
        object Script { [DispId(15), TypeLibFunc(0x440)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }
        /// <summary>
        /// Every parameter has a default, so a bare ShowPropertyPages() call passes all pages, an
        /// empty caption, a zero parent window handle and true for Reserved.
        /// </summary>
        [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ShowPropertyPages([In] RegPropertyPagesConstants Pages = RegPropertyPagesConstants.regAllPropertyPages, [In, MarshalAs(UnmanagedType.BStr)] string Caption = "", [In] int hWndParent = 0, [In] bool Reserved = true);
        [TypeLibFunc(0x40), DispId(0x11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool CanChangePropertyNow([In, MarshalAs(UnmanagedType.BStr)] string PropertyName);
        [DispId(0x12)]
        RegAccuracyConstants Accuracy { get; [param: In] set; }
        [DispId(0x13)]
        double LocationDelta { get; [param: In] set; }
        [DispId(20)]
        double MinimumOverlap { get; [param: In] set; }
        [DispId(0x15)]
        RegistrationElements RegistrationElements { [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(0x16)]
        RegRegistrationTypeConstants RegistrationType { get; [param: In] set; }
        [DispId(0x17), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int StreamSize([In] double Version);
        [DispId(0x18)]
        RegTransformationTypeConstants TransformationType { get; [param: In] set; }
        [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Calculate([In, MarshalAs(UnmanagedType.Struct)] object SourceObjectsArray);
        [DispId(0x1a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Load([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [DispId(0x1b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Save([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// The object goes in and comes back by reference as a VARIANT. Depending on StreamType, it
        /// holds either a byte array or a file name, and the component can replace it.
        /// </summary>
        [DispId(0x1c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void LoadStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] RegStreamTypeConstants StreamType);
        /// <summary>
        /// Like LoadStream, the by-reference VARIANT lets the component return data through the
        /// same argument. Version chooses the stream format version, which StreamSize also takes.
        /// </summary>
        [DispId(0x1d), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] RegStreamTypeConstants StreamType, [In] double Version);
        /// <summary>
        /// Converts one point. The results come back through ResultX and ResultY, not as a return
        /// value.
        /// </summary>
        [DispId(30), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ConvertCoordinate([In] int SourceCoordinateSystem, [In] int DestinationCoordinateSystem, [In] double X, [In] double Y, [In, Out] ref double ResultX, [In, Out] ref double ResultY);
        /// <summary>
        /// The list form takes parallel X and Y arrays as VARIANTs and writes the converted arrays
        /// back through the two by-reference results.
        /// </summary>
        [DispId(0x1f), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ConvertCoordinateList([In] int SourceCoordinateSystem, [In] int DestinationCoordinateSystem, [In, MarshalAs(UnmanagedType.Struct)] object SourceArrayX, [In, MarshalAs(UnmanagedType.Struct)] object SourceArrayY, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ResultArrayX, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ResultArrayY);
        [DispId(0x20), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ComposeMosaic([In, MarshalAs(UnmanagedType.Struct)] object SourceImagesArray, [In, MarshalAs(UnmanagedType.IDispatch)] object DestinationImage);
        [DispId(0x21)]
        RegScoreTypeConstants ScoreType { get; [param: In] set; }
        [DispId(-552), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AboutBox();
    }
}
