/*
 * Declares the COM interop surface for a pattern-matching control and its models, so managed code
 * can call the native object and receive its events. Every member is an extern InternalCall mapped
 * to a dispatch id, so the managed declarations carry no logic of their own. Events take a
 * separate path: the native source calls IPatternMatchingEvents.ResultsModified on
 * IPatternMatchingEvents_SinkHelper, which forwards the call to a delegate field. The control
 * interface derives from IPatternMatching and redeclares some of its members with new.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Matrox.ActiveMIL.PatternMatching
{
    /// <summary>
    /// ClassInterfaceType.None stops the runtime from generating a class interface, so COM callers
    /// reach this object only through IPatternMatchingEvents. FHidden keeps it out of type-library
    /// browsers.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class IPatternMatchingEvents_SinkHelper : IPatternMatchingEvents
    {
        /// <summary>
        /// Public so code outside the class can attach a handler; while it is null, incoming
        /// ResultsModified calls are ignored.
        /// </summary>
        public IPatternMatchingEvents_ResultsModifiedEventHandler m_ResultsModifiedDelegate;

        /// <summary>
        /// Starts at 0 and is public so outside code can store a value in it; nothing in this class
        /// reads it.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// The null-conditional call reads the delegate once, so a handler detached between the
        /// null check and the call cannot cause a NullReferenceException, and an unset handler
        /// makes the event a no-op.
        /// </summary>
        public void ResultsModified() => m_ResultsModifiedDelegate?.Invoke();


        /// <summary>
        /// Internal, so only code in this assembly can create a sink; both fields are reset to the
        /// values they would default to anyway.
        /// </summary>
        internal IPatternMatchingEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_ResultsModifiedDelegate = null;
        }
    }

    /// <summary>
    /// For a ComImport interface the runtime builds the vtable from declaration order, so
    /// reordering, inserting or removing members here shifts every later slot and sends calls to
    /// the wrong native method.
    /// </summary>
    [Guid("B1599D64-A7CA-11D1-9F0C-00608CC9F9FB")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface IPatternMatching
    {
        /// <summary>
        /// Together with the next declaration this forms a setter and getter pair under DispId 1,
        /// written as two methods instead of a property; both are hidden from browsers.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        void Name_Deprecated([In][MarshalAs(UnmanagedType.BStr)] string retval);

        [TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string Name_Deprecated();

        [DispId(2)]
        bool AutomaticAllocation { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(2)] [TypeLibFunc(TypeLibFuncFlags.FBindable)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(2)] [TypeLibFunc(TypeLibFuncFlags.FBindable)] [param: In] set; }

        [DispId(3)]
        bool PropertyValidation { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(3)] [TypeLibFunc(TypeLibFuncFlags.FBindable)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(3)] [TypeLibFunc(TypeLibFuncFlags.FBindable)] [param: In] set; }

        [DispId(4)]
        bool IsAllocated { [MethodImpl(MethodImplOptions.InternalCall)] [TypeLibFunc(TypeLibFuncFlags.FBindable)] [DispId(4)] get; }

        /// <summary>
        /// Marshaled as IDispatch, so any object assigned must expose IDispatch to the native side.
        /// </summary>
        [DispId(5)]
        object OwnerSystem { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(5)] [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)] [return: MarshalAs(UnmanagedType.IDispatch)] get; [MethodImpl(MethodImplOptions.InternalCall)] [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)] [DispId(5)] [param: In] [param: MarshalAs(UnmanagedType.IDispatch)] set; }

        [DispId(6)]
        object Image { [MethodImpl(MethodImplOptions.InternalCall)] [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)] [DispId(6)] [return: MarshalAs(UnmanagedType.IDispatch)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(6)] [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)] [param: In] [param: MarshalAs(UnmanagedType.IDispatch)] set; }

        /// <summary>
        /// Read-only and returned as an interface pointer; code gets the model collection through
        /// this getter and cannot replace it.
        /// </summary>
        [DispId(7)]
        PatternMatchingModels Models { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(7)] [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(8)]
        PatternMatchingResults Results { [MethodImpl(MethodImplOptions.InternalCall)] [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)] [DispId(8)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(9)]
        bool MultipleModelMode { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(9)] [TypeLibFunc(TypeLibFuncFlags.FBindable)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(9)] [TypeLibFunc(TypeLibFuncFlags.FBindable)] [param: In] set; }

        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Allocate();

        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Free();

        /// <summary>
        /// Callers that omit the argument pass 0x10000000, because the C# default is compiled into
        /// each call site.
        /// </summary>
        [DispId(12)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Modified([In] int ModificationType = 0x10000000);

        /// <summary>
        /// UnmanagedType.Struct on an object sends it as a VARIANT, so Index may hold different
        /// value types, and [Optional] lets callers omit it.
        /// </summary>
        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void FindModel([Optional][In][MarshalAs(UnmanagedType.Struct)] object Index);

        [DispId(14)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void FindOrientation_Deprecated([In] int IndexOrRange = 1);

        [DispId(15)]
        string ScriptText { [MethodImpl(MethodImplOptions.InternalCall)] [TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable)] [DispId(15)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable)] [DispId(15)] [param: In] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(16)]
        object Script { [MethodImpl(MethodImplOptions.InternalCall)] [TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable)] [DispId(16)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }

        /// <summary>
        /// Every parameter has a default, so ShowPropertyPages() alone passes patAllPropertyPages,
        /// an empty caption, a parent window handle of 0 and Reserved true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(17)]
        void ShowPropertyPages(
            [In] PatPropertyPagesConstants Pages = PatPropertyPagesConstants.patAllPropertyPages,
            [In] [MarshalAs(UnmanagedType.BStr)] string Caption = "",
            [In] int hWndParent = 0, [In] bool Reserved = true);

        /// <summary>
        /// -552 is the standard OLE dispatch id for an about box, which is why it breaks from the
        /// numbering of the other members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-552)]
        void AboutBox();

        [DispId(18)]
        string OwnerSystemName { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(18)] [TypeLibFunc(TypeLibFuncFlags.FBindable)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [TypeLibFunc(TypeLibFuncFlags.FBindable)] [DispId(18)] [param: In] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(19)]
        string ImageName { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(19)] [TypeLibFunc(TypeLibFuncFlags.FBindable)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [TypeLibFunc(TypeLibFuncFlags.FBindable)] [DispId(19)] [param: In] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(20)]
        bool TargetCaching { [MethodImpl(MethodImplOptions.InternalCall)] [TypeLibFunc(TypeLibFuncFlags.FBindable)] [DispId(20)] get; [MethodImpl(MethodImplOptions.InternalCall)] [TypeLibFunc(TypeLibFuncFlags.FBindable)] [DispId(20)] [param: In] set; }

        /// <summary>
        /// 0x15 is 21, the same id that IPatternMatchingControl.CanChangePropertyNow uses in
        /// decimal.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(0x15)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool CanChangePropertyNow([In][MarshalAs(UnmanagedType.BStr)] string PropertyName);

        /// <summary>
        /// The setter's parameter is marked Optional; the getter returns a single
        /// PatSearchModeConstants value.
        /// </summary>
        [DispId(22)]
        PatSearchModeConstants SearchMode { [MethodImpl(MethodImplOptions.InternalCall)] [TypeLibFunc(TypeLibFuncFlags.FBindable)] [DispId(22)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(22)] [TypeLibFunc(TypeLibFuncFlags.FBindable)] [param: In] [param: Optional] set; }

        [DispId(23)]
        bool SaveSumsEnabled { [MethodImpl(MethodImplOptions.InternalCall)] [TypeLibFunc(TypeLibFuncFlags.FBindable)] [DispId(23)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(23)] [TypeLibFunc(TypeLibFuncFlags.FBindable)] [param: In] [param: Optional] set; }
    }


    /// <summary>
    /// Each member marked new hides the base member of the same name. A call made through an
    /// IPatternMatchingControl reference binds to the declaration here, and the DispIds match the
    /// base.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    [Guid("55ADF5DC-30AE-4576-8BEC-56134BDE9DA7")]
    public interface IPatternMatchingControl : IPatternMatching
    {
        /// <summary>
        /// Keeps the same setter/getter split and DispId 1 as the base, so both interfaces dispatch
        /// to the same native member.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable)]
        new void Name_Deprecated([In][MarshalAs(UnmanagedType.BStr)] string retval);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable)]
        [return: MarshalAs(UnmanagedType.BStr)]
        new string Name_Deprecated();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        new void Allocate();

        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        new void Free();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(12)]
        new void Modified([In] int ModificationType = 0x10000000);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        new void FindModel([Optional][In][MarshalAs(UnmanagedType.Struct)] object Index);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        new void FindOrientation_Deprecated([In] int IndexOrRange = 1);

        [DispId(17)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        new void ShowPropertyPages(
            [In] PatPropertyPagesConstants Pages = PatPropertyPagesConstants.patAllPropertyPages,
            [In] [MarshalAs(UnmanagedType.BStr)] string Caption = "",
            [In] int hWndParent = 0, [In] bool Reserved = true);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-552)]
        new void AboutBox();

        /// <summary>
        /// Written in decimal here; it is the same id as 0x15 on the base interface.
        /// </summary>
        [DispId(21)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        new bool CanChangePropertyNow([In][MarshalAs(UnmanagedType.BStr)] string PropertyName);
    }

    /// <summary>
    /// Dispatch-only, so events arrive through IDispatch::Invoke and are matched by DispId, not by
    /// vtable slot or method name.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [Guid("B1599D65-A7CA-11D1-9F0C-00608CC9F9FB")]
    [ComImport]
    public interface IPatternMatchingEvents
    {
        /// <summary>
        /// ResultsModified carries no arguments. PreserveSig keeps the managed signature exactly as
        /// declared.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [DispId(100)]
        void ResultsModified();
    }

    /// <summary>
    /// The handler type stored in the sink helper's delegate field. ComVisible(false) keeps it out
    /// of any exported type library.
    /// </summary>
    [ComVisible(false)] public delegate void IPatternMatchingEvents_ResultsModifiedEventHandler();

    /// <summary>
    /// DispIds here do not follow the vtable order: the methods carry ids 18 to 27 but are declared
    /// before properties 1 to 8. The vtable is built from declaration order, so that order must
    /// stay as it is.
    /// </summary>
    [Guid("00EE1ED2-FBDF-11D1-AE25-0020AFD7E8FE")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface IPatternMatchingModel
    {
        [DispId(18)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Save([In][MarshalAs(UnmanagedType.BStr)] string FileName);

        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(19)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ExportImage([In][MarshalAs(UnmanagedType.IDispatch)] object DestinationImage);

        /// <summary>
        /// PixelsValue defaults to 0 and ClearBackground to false when omitted.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(20)]
        void ExportDontCareImage([In][MarshalAs(UnmanagedType.IDispatch)] object DestinationImage,
                                 [In] int PixelsValue = 0, [In] bool ClearBackground = false);

        /// <summary>
        /// Both offsets default to 0, and PixelsValue also defaults to 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(21)]
        void ImportDontCareImage([In][MarshalAs(UnmanagedType.IDispatch)] object SourceImage,
                                 [In] int PixelsValue = 0, [In] int OffsetX = 0, [In] int OffsetY = 0);

        /// <summary>
        /// Returns a VARIANT whose contents depend on ParamToInquire, so callers must cast the
        /// object to the type they expect.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(22)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Inquire([In] PatInquireAndControlConstants ParamToInquire);

        /// <summary>
        /// ControlValue is sent as a VARIANT, so one method serves every
        /// PatInquireAndControlConstants setting whatever its value type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(23)]
        void Control([In] PatInquireAndControlConstants ControlType,
                     [In][MarshalAs(UnmanagedType.Struct)] object ControlValue);

        [DispId(24)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Preprocess();

        [DispId(25)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Draw([In][MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext,
                  [In] PatDrawOperationConstants Operation);

        /// <summary>
        /// Takes Version by value with no In or MarshalAs attribute, unlike the other parameters,
        /// and returns an int.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FBindable)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(26)]
        int StreamSize(double Version);

        /// <summary>
        /// The first argument is passed by reference as an in/out VARIANT, so the native side can
        /// replace it and callers must read the variable again afterwards. When omitted, Version is
        /// 268435456.0, the same number as 0x10000000.
        /// </summary>
        [DispId(27)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SaveStream([In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName,
                        [In] PatStreamTypeConstants StreamType,
                        [In] double Version = 268435456.0);

        /// <summary>
        /// SizeX and SizeY are read-only, with getters only.
        /// </summary>
        [DispId(1)]
        int SizeX { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] get; }

        [DispId(2)]
        int SizeY { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(2)] get; }

        [DispId(3)]
        double OriginalPositionX { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(3)] get; }

        [DispId(4)]
        double OriginalPositionY { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(4)] get; }

        /// <summary>
        /// Unlike the position and size properties above, this one can be both read and set.
        /// </summary>
        [DispId(5)]
        double AcceptanceThreshold { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(5)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(5)] [param: In] set; }

        [DispId(6)]
        PatHighLowConstants PositionAccuracy { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(6)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(6)] [param: In] set; }

        [DispId(7)]
        PatHighLowConstants Speed { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(7)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(7)] [param: In] set; }

        /// <summary>How far (in degrees, either way) the model is searched turned; 0 searches it upright only.</summary>
        [DispId(8)]
        double SearchAngleRange { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(8)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(8)] [param: In] set; }
    }
}
