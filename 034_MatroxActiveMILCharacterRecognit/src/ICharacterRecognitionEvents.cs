/*
 * Declares the outgoing event interface that the control calls back on, plus matching delegate
 * types for managed handlers.
 */
namespace Matrox.ActiveMIL.CharacterRecognition
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// This is a pure IDispatch interface: events arrive through Invoke by DispId, so the DispIds,
    /// not the member order, must match the source.
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("A0EEEC95-A7D2-11D1-9F0C-00608CC9F9FB"), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface ICharacterRecognitionEvents
    {
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig, MethodCodeType=MethodCodeType.Runtime), DispId(100)]
        void ResultsModified();
        /// <summary>
        /// AcceptString is passed by reference, so the value a handler sets goes back to the firing
        /// object.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig, MethodCodeType=MethodCodeType.Runtime)]
        void ValidateString([MarshalAs(UnmanagedType.BStr)] string StringToValidate, ref bool AcceptString);
    }

    [ComVisible(false)]
    public delegate void ICharacterRecognitionEvents_ResultsModifiedEventHandler();

    [ComVisible(false)]
    public delegate void ICharacterRecognitionEvents_ValidateStringEventHandler([MarshalAs(UnmanagedType.BStr)] string StringToValidate, ref bool AcceptString);
}
