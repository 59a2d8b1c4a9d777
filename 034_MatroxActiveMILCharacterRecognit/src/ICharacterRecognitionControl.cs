/*
 * Declares the dual COM interface through which .NET code drives the recognition control, with no
 * managed state of its own. The runtime routes each call to the native object, by vtable slot for
 * early-bound calls or by the DispId on the member for late-bound ones. Settings are read and
 * written as VARIANTs through Inquire and Control, keyed by an enum. Reading, verifying, font
 * calibration and persistence take only plain values, BSTRs or a by-reference VARIANT.
 */
namespace Matrox.ActiveMIL.CharacterRecognition
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport without an InterfaceType attribute makes the interface dual by default, so the
    /// order of the declarations below fixes the vtable slots that early-bound calls use.
    /// Reordering, inserting or removing a member shifts every later slot and sends calls to the
    /// wrong native method. The Guid must match the native IID, or the cast from the COM object
    /// fails.
    /// </summary>
    [ComImport, Guid("0C36A6BE-FE57-47EB-9D9D-D71308672B26"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden)]
    public interface ICharacterRecognitionControl : ICharacterRecognition
    {
        /// <summary>
        /// This member and the next share DispId 1 and form a write/read pair on one dispatch id:
        /// this one passes a string in, and the next returns one as a BSTR. Both are hidden from
        /// type browsers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1), TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable)]
        void Name_Deprecated([In, MarshalAs(UnmanagedType.BStr)] string retval);
        
        [DispId(1)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FNonBrowsable)]
        string Name_Deprecated();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(20)]
        void Allocate();
        
        [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Free();
        
        /// <summary>
        /// Inquire and Control carry values as VARIANTs (UnmanagedType.Struct on object), so the
        /// boxed .NET type decides the VARIANT type the native side receives. The enum argument
        /// picks which setting is read or written.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x16)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Inquire([In] OCRInquireAndControlConstants ParamToInquire);
        
        [DispId(0x17), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Control([In] OCRInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
        
        /// <summary>
        /// C# default values are fixed at the call site, so a caller that omits the argument passes
        /// 0x10000000 unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x18)]
        void Modified([In] int ModificationType = 0x10000000);
        
        [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ReadString([In] int NumberOfCharacters = 0);
        
        [DispId(0x1a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void VerifyString([In, MarshalAs(UnmanagedType.BStr)] string ExpectedString);
        
        [DispId(0x1b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void CalibrateFont([In, MarshalAs(UnmanagedType.BStr)] string SampleString, [In] double MinimumSizeX, [In] double MaximumSizeX, [In] double StepX, [In] double MinimumSizeY, [In] double MaximumSizeY, [In] double StepY);
        
        [DispId(0x1c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Load([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        
        [DispId(0x1d), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Save([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// All four parameters are optional, and omitted ones are filled at the call site with the
        /// defaults shown. The parent window handle travels as a 32-bit int.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x20)]
        void ShowPropertyPages([In] OCRPropertyPagesConstants Pages = OCRPropertyPagesConstants.ocrAllPropertyPages, [In, MarshalAs(UnmanagedType.BStr)] string Caption = "", [In] int hWndParent = 0, [In] bool Reserved = true);
        
        [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x23), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool CanChangePropertyNow([In, MarshalAs(UnmanagedType.BStr)] string PropertyName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x30)]
        void Preprocess();
        
        [DispId(0x31), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ConvertOCRType([In] OCRTypeConstants NewType);
        
        [DispId(50), TypeLibFunc(TypeLibFuncFlags.FBindable), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int StreamSize(double Version);
        
        /// <summary>
        /// The VARIANT goes by reference in both directions, so the native side may replace the
        /// caller's object; read the argument back after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x33)]
        void LoadStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] OCRStreamTypeConstants StreamType);
        
        /// <summary>
        /// SaveStream returns void, so any output can only come back through the by-reference
        /// VARIANT. An omitted Version passes 268435456.0.
        /// </summary>
        [DispId(0x34), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveStream([In, Out, MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In] OCRStreamTypeConstants StreamType, [In] double Version = 268435456.0);
        
        /// <summary>
        /// DispId -552 is the standard DISPID_ABOUTBOX that containers call to show an about box.
        /// </summary>
        [DispId(-552), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AboutBox();
    }
}
